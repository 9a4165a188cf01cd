Imports ClosedXML.Excel

''' <summary>
''' Writes the estimate and its cover as Excel workbooks with ClosedXML.
''' </summary>
Public Class 帳票エクセル出力クラス

    ''' <summary>
    ''' Writes the sheets' rows (the output settings of 引親父) from 引現在ノードID into パス.
    ''' Grid columns 10 to 17 (22 with the budget) go to columns C to J (O), so the amount is in
    ''' column I, and row index i goes to sheet row i + 2 below the title row. With the user's
    ''' template its first sheet is copied for each detail sheet and then removed. Returns False
    ''' when the range holds no sheet.
    ''' </summary>
    Public Shared Function 明細書作成(ByVal 引親父 As 親父クラス, ByVal 引現在ノードID As Integer, ByVal パス As String) As Boolean
        Dim 設定 As ポプリ動作設定クラス = 引親父.ポプリ設定
        Dim ノード順リスト As List(Of ノードクラス) = 引親父.対象ノード順リスト_エクセル(引現在ノードID, 設定.出力設定_エクセル出力範囲)
        If ノード順リスト.Count = 0 Then Return False

        Dim ひな形パス As String = 宣言.パス_エクセルひな形明細ファイルフルパス()
        Dim ひな形シート As IXLWorksheet = Nothing
        Dim ブック As XLWorkbook
        If System.IO.File.Exists(ひな形パス) Then
            ブック = New XLWorkbook(ひな形パス)
            ひな形シート = ブック.Worksheet(1)
        Else
            ブック = New XLWorkbook()
        End If

        ' 金抜 leaves out prices and amounts, 数量金抜 the quantities too.
        Dim 最終列 As Integer = If(設定.出力設定_エクセル内容 = エクセル出力内容.予算, 22, 17)
        Dim 抜く列 As New List(Of Integer)
        If 設定.出力設定_エクセル内容 >= エクセル出力内容.金抜 Then 抜く列.AddRange({15, 16, 20, 21})
        If 設定.出力設定_エクセル内容 = エクセル出力内容.数量金抜 Then 抜く列.AddRange({引親父._数量列0, 引親父._数量列1})
        ' The cells the user may still edit on a protected sheet.
        Dim 解除列 As New List(Of Integer)
        Select Case 設定.出力設定_エクセル保護する
            Case エクセルシート保護.単価備考以外
                解除列.AddRange({15, 17, 20, 22})
            Case エクセルシート保護.単価備考数量以外
                解除列.AddRange({15, 17, 20, 22, 引親父._数量列0, 引親父._数量列1})
            Case エクセルシート保護.書式のみ
                解除列.AddRange(Enumerable.Range(10, 13))
        End Select

        Using プログレ As New _プログレスフォーム
            プログレ.PB下.Maximum = ノード順リスト.Count
            プログレ.Show()
            For 順 As Integer = 0 To ノード順リスト.Count - 1
                Dim ノード As ノードクラス = ノード順リスト(順)
                ' The workbook is saved only once every sheet is done, so a cancel leaves nothing behind.
                プログレ.LB1.Text = "エクセル作成中　" & (順 + 1) & " / " & ノード順リスト.Count & vbCrLf & ノード._タイトル名称
                Application.DoEvents()
                If モジュール宣言用_処理中断 Then Return False
                Dim シート名 As String = 標準.文字列取得_パス禁止文字置換((順 + 1) & " " & ノード._タイトル名称).Replace("[", "_").Replace("]", "_")
                シート名 = Left(シート名, 31).Trim()
                Dim シート As IXLWorksheet
                If ひな形シート Is Nothing Then
                    シート = ブック.AddWorksheet(シート名)
                    For 列 As Integer = 10 To 最終列
                        シート.Cell(1, 列 - 7).SetValue(引親父.アプリ設定(引親父.列番号_から_列種別取得(列)))
                    Next
                Else
                    シート = ひな形シート.CopyTo(シート名)
                End If

                For 行 As Integer = 0 To ノード.最大行idx
                    For 列 As Integer = 10 To 最終列
                        If 抜く列.Contains(列) Then Continue For
                        Dim セル As IXLCell = シート.Cell(行 + 2, 列 - 7)
                        Dim 文字 As String = ノード._文字列表示用_セル指定_PDFと画面用(列, 行, 引親父, False)
                        If 文字 = "" Then Continue For
                        Dim 数値 As Decimal
                        Select Case 列
                            Case 15, 16, 20, 21, 引親父._数量列0, 引親父._数量列1
                                If Decimal.TryParse(文字, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, 数値) Then
                                    セル.SetValue(数値)
                                    If 列 = 16 OrElse 列 = 21 Then セル.Style.NumberFormat.Format = "#,##0"
                                    Continue For
                                End If
                        End Select
                        セル.SetValue(文字)
                    Next
                    For Each 列 As Integer In 解除列
                        If 列 > 最終列 Then Continue For
                        シート.Cell(行 + 2, 列 - 7).Style.Protection.SetLocked(False)
                        If 設定.出力設定_エクセル保護解除着色する = エクセルシート保護.選択ロック解除範囲を着色 Then
                            シート.Cell(行 + 2, 列 - 7).Style.Fill.SetBackgroundColor(XLColor.LightYellow)
                        End If
                    Next
                Next
                If 設定.出力設定_エクセル保護する <> エクセルシート保護.シート保護しない Then シート.Protect()
                プログレ.PB下.Value = 順 + 1
            Next
        End Using
        If ひな形シート IsNot Nothing Then ひな形シート.Delete()

        ブック.SaveAs(パス)
        Return True
    End Function

    ''' <summary>
    ''' Writes the cover texts and the estimate total at the layout's cell addresses into パス.
    ''' The total is that of the top sheet. Items whose address is empty in the layout are not
    ''' written.
    ''' </summary>
    Public Shared Function 表紙作成(ByVal 引親父 As 親父クラス, ByVal パス As String) As Boolean
        Dim 表紙 As 表紙内容クラス = 引親父.表紙内容くん
        Dim ひな形パス As String = 宣言.パス_エクセルひな形表紙ファイルフルパス()
        Dim ブック As XLWorkbook = If(System.IO.File.Exists(ひな形パス), New XLWorkbook(ひな形パス), New XLWorkbook())
        Dim シート As IXLWorksheet = Nothing
        If ブック.TryGetWorksheet(表紙.表紙シート名, シート) = False Then シート = ブック.AddWorksheet(表紙.表紙シート名)

        Dim 合計 As Long = 引親父.指定ノード(0)._ノード合計_フル計算ではない(0, 引親父)
        Dim 書込 = Sub(アドレス As String, 文字 As String)
                     If アドレス <> "" Then シート.Cell(アドレス).SetValue(文字)
                 End Sub
        書込(表紙.表紙_セルアドレス11, 表紙.表紙11番号)
        書込(表紙.表紙_セルアドレス12, 表紙.表紙12宛名)
        書込(表紙.表紙_セルアドレス14, 表紙.表紙14)
        書込(表紙.表紙_セルアドレス15, 表紙.表紙15)
        書込(表紙.表紙_セルアドレス16, 表紙.表紙16)
        書込(表紙.表紙_セルアドレス17, 表紙.表紙17)
        書込(表紙.表紙_セルアドレス18, 表紙.表紙18)
        書込(表紙.表紙_セルアドレス19, 表紙.表紙19)
        書込(表紙.表紙_セルアドレス20, 表紙.表紙20)
        If 表紙.表紙_セルアドレス13金額 <> "" Then シート.Cell(表紙.表紙_セルアドレス13金額).SetValue(合計).Style.NumberFormat.Format = "#,##0"

        ブック.SaveAs(パス)
        Return True
    End Function

End Class

''' <summary>
''' Writes the estimate as a PDF with iTextSharp, through PDF位置取得クラス.
''' </summary>
Public Class 帳票PDF出力クラス

    Private Const フォントパス_ゴシック As String = "/usr/share/fonts/opentype/ipafont-gothic/ipag.ttf"
    Private Const フォントパス_明朝 As String = "/usr/share/fonts/opentype/ipafont-mincho/ipam.ttf"

    ''' <summary>
    ''' Header and footer slots, in the order the 位置 settings number them.
    ''' </summary>
    Friend Shared ReadOnly ヘッダー位置名 As String() = {"上左", "上中", "上右", "下左", "下中", "下右"}

    ''' <summary>
    ''' Page number styles, in the order 帳票設定ヘッダー_ページ表示方法 numbers them.
    ''' </summary>
    Friend Shared ReadOnly ページ表示方法名 As String() = {"1", "1 / 5"}

    ''' <summary>
    ''' Writes the sheets in output order (the output settings of 引親父) from 引現在ノードID into
    ''' パス. Returns False when nothing was written or the output was cancelled.
    ''' </summary>
    Public Shared Function PDF作成(ByVal 引親父 As 親父クラス, ByVal 引現在ノードID As Integer, ByVal パス As String) As Boolean
        Dim ノード順リスト As List(Of ノードクラス) = 出力ノード順リスト(引親父, 引現在ノードID)
        If ノード順リスト.Count = 0 Then Return False

        Dim 用紙 As iTextSharp.text.Rectangle = If(引親父.ポプリ設定.出力設定_A4です, iTextSharp.text.PageSize.A4, iTextSharp.text.PageSize.A3)
        If 引親父.アプリ設定.帳票設定_用紙ヨコ向き Then 用紙 = 用紙.Rotate()

        Dim doc As New iTextSharp.text.Document(用紙)
        ' The file is written only once every sheet is done, so a cancel leaves nothing behind.
        Dim 中身 As New System.IO.MemoryStream
        Dim writer As iTextSharp.text.pdf.PdfWriter = iTextSharp.text.pdf.PdfWriter.GetInstance(doc, 中身)
        doc.Open()
        Dim 位置くん As New PDF位置取得クラス(doc, 引親父)
        Dim 全頁数 As Integer = 引親父.全頁数(ノード順リスト)
        Dim 頁番号 As Integer = 0

        Using プログレ As New _プログレスフォーム
            プログレ.PB下.Maximum = ノード順リスト.Count
            プログレ.Show()
            For ノード順idx As Integer = 0 To ノード順リスト.Count - 1
                Dim ノード As ノードクラス = ノード順リスト(ノード順idx)
                プログレ.LB1.Text = "PDF作成中　" & (ノード順idx + 1) & " / " & ノード順リスト.Count & vbCrLf & ノード._タイトル名称
                Application.DoEvents()
                If モジュール宣言用_処理中断 Then Return False

                For 頁 As Integer = 0 To ノード.頁数_現在行要素数による(引親父) - 1
                    頁番号 += 1
                    If 頁番号 > 1 Then doc.NewPage()
                    頁を描く(writer.DirectContent, 位置くん, 引親父, ノード, 頁, 頁番号, 全頁数)
                Next
                プログレ.PB下.Value = ノード順idx + 1
            Next
        End Using

        doc.Close()
        System.IO.File.WriteAllBytes(パス, 中身.ToArray())
        Return True
    End Function

    ''' <summary>
    ''' The sheets in output order. 別紙明細出力場所 places the separate sheets (with the sheets under
    ''' them) after their parent sheet, at the end, or nowhere; 出力しない sheets are never listed.
    ''' </summary>
    Private Shared Function 出力ノード順リスト(ByVal 引親父 As 親父クラス, ByVal 引現在ノードID As Integer) As List(Of ノードクラス)
        Dim 範囲 As 宣言.処理範囲 = 引親父.ポプリ設定.出力設定_出力範囲
        Dim 場所 As 宣言.別紙明細出力場所 = 引親父.ポプリ設定.出力設定_別紙明細出力場所
        If 場所 = 宣言.別紙明細出力場所.明細の後 OrElse 範囲 = 宣言.処理範囲.現在明細のみ Then
            Return 引親父.対象ノード順リスト(引現在ノードID, 宣言.別紙明細は.通常と別紙全部, 範囲, True)
        End If
        ' 通常明細のみ still walks into a separate sheet's children, which belong to that sheet.
        Dim 別紙リスト As List(Of ノードクラス) = 引親父.対象ノード順リスト(引現在ノードID, 宣言.別紙明細は.別紙明細のみ, 範囲, True)
        Dim リスト As List(Of ノードクラス) = 引親父.対象ノード順リスト(引現在ノードID, 宣言.別紙明細は.通常明細のみ, 範囲, True)
        リスト.RemoveAll(Function(ノード) 別紙リスト.Contains(ノード))
        If 場所 = 宣言.別紙明細出力場所.最後 Then リスト.AddRange(別紙リスト)
        Return リスト
    End Function

    ''' <summary>
    ''' One page of a sheet: title row, the page's rows, rule lines, then header and footer.
    ''' </summary>
    Private Shared Sub 頁を描く(ByVal cb As iTextSharp.text.pdf.PdfContentByte, ByVal 位置くん As PDF位置取得クラス, ByVal 引親父 As 親父クラス, ByVal ノード As ノードクラス, ByVal 頁 As Integer, ByVal 頁番号 As Integer, ByVal 全頁数 As Integer)
        Dim 設定くん As アプリ帳票設定クラス = 引親父.アプリ設定
        Dim 頁行数 As Integer = 設定くん.帳票設定_頁行数
        Dim 文字サイズ As Single = 位置くん.文字サイズ変換(設定くん.フォント_文字サイズ_印刷)
        Dim 文字フォント As iTextSharp.text.pdf.BaseFont = PDFフォント(設定くん.フォント_フォント番号_文字_印刷画面とも)
        Dim タイトルフォント As iTextSharp.text.pdf.BaseFont = PDFフォント(設定くん.フォント_フォント番号_タイトル_印刷画面とも)

        ' 予 prints the budget values in the estimate columns.
        Dim 列リスト As New List(Of 宣言.列種別) From {宣言.列種別.記号, 宣言.列種別.名称, 宣言.列種別.仕様, 宣言.列種別.単位0, 宣言.列種別.数量0, 宣言.列種別.単価0, 宣言.列種別.金額0, 宣言.列種別.備考0}
        If 設定くん.出力設定_出力対象 = 宣言.出力対象.見予 Then
            列リスト.AddRange({宣言.列種別.単位1, 宣言.列種別.数量1, 宣言.列種別.単価1, 宣言.列種別.金額1, 宣言.列種別.備考1})
        End If
        Dim 値の列ずれ As Integer = If(設定くん.出力設定_出力対象 = 宣言.出力対象.予, 5, 0)

        '項目行.
        Dim 項目レクト As Drawing.RectangleF = 位置くん.項目行レクト()
        cb.SetColorFill(New iTextSharp.text.BaseColor(設定くん.帳票設定_タイトル背景色))
        cb.Rectangle(項目レクト.X, 項目レクト.Y, 項目レクト.Width, 項目レクト.Height)
        cb.Fill()
        cb.SetColorFill(iTextSharp.text.BaseColor.Black)
        For Each 列 As 宣言.列種別 In 列リスト
            Dim 値の列 As 宣言.列種別 = If(列 >= 宣言.列種別.単位0, 列 + 値の列ずれ, 列)
            Dim セル As Drawing.RectangleF = 位置くん.セルレクト(列, -1)
            文字を置く(cb, タイトルフォント, 文字サイズ, 設定くん(値の列), 位置くん.セル中レクト(セル, 文字サイズ, 引親父), iTextSharp.text.Element.ALIGN_CENTER, 引親父.ポプリ設定.出力設定_自動縮小する)
        Next

        '明細行.
        For 頁内行 As Integer = 0 To 頁行数 - 1
            Dim 行 As Integer = 頁 * 頁行数 + 頁内行
            Dim 行要素 As 行要素クラス = ノード.指定行要素_行指定(行)
            If IsNothing(行要素) Then Exit For
            Dim 計の行です As Boolean = False
            Select Case 行要素.パブ行属性
                Case 宣言.行属性.I小小計, 宣言.行属性.J小計, 宣言.行属性.K中計, 宣言.行属性.L合計, 宣言.行属性.N改計行
                    計の行です = True
            End Select

            For Each 列 As 宣言.列種別 In 列リスト
                Dim 値の列 As 宣言.列種別 = If(列 >= 宣言.列種別.単位0, 列 + 値の列ずれ, 列)
                Dim セル As Drawing.RectangleF = 位置くん.セルレクト(列, 頁内行)
                If 行要素.名称と仕様を連結する Then
                    If 列 = 宣言.列種別.仕様 Then Continue For
                    If 列 = 宣言.列種別.名称 Then セル.Width += 位置くん.幅変換後_仕様
                End If
                Dim 文字列 As String = ノード._文字列表示用_セル指定_PDFと画面用(引親父.列種別_から_列番号取得(値の列), 行, 引親父, pdfです:=True)
                If 文字列 = "" Then Continue For

                Dim 揃え As Integer
                Select Case 列
                    Case 宣言.列種別.記号, 宣言.列種別.単位0, 宣言.列種別.単位1
                        揃え = iTextSharp.text.Element.ALIGN_CENTER
                    Case 宣言.列種別.名称, 宣言.列種別.仕様
                        揃え = If(計の行です, iTextSharp.text.Element.ALIGN_CENTER, iTextSharp.text.Element.ALIGN_LEFT)
                    Case 宣言.列種別.備考0, 宣言.列種別.備考1
                        揃え = iTextSharp.text.Element.ALIGN_LEFT
                    Case Else
                        揃え = iTextSharp.text.Element.ALIGN_RIGHT
                End Select

                ' Two-line text takes the upper and lower halves of the cell, set small enough for both.
                Dim 行文字 As String() = 文字列.Replace(vbCrLf, vbLf).Split(vbLf)
                If 行文字.Length > 1 Then
                    Dim 二行サイズ As Single = Math.Min(文字サイズ, セル.Height / 2.6F)
                    文字を置く(cb, 文字フォント, 二行サイズ, 行文字(0), 位置くん.セル上レクト(セル, 二行サイズ, 引親父), 揃え, 引親父.ポプリ設定.出力設定_自動縮小する)
                    文字を置く(cb, 文字フォント, 二行サイズ, 行文字(1), 位置くん.セル下レクト(セル, 二行サイズ, 引親父), 揃え, 引親父.ポプリ設定.出力設定_自動縮小する)
                Else
                    文字を置く(cb, 文字フォント, 文字サイズ, 文字列, 位置くん.セル中レクト(セル, 文字サイズ, 引親父), 揃え, 引親父.ポプリ設定.出力設定_自動縮小する)
                End If
            Next
        Next

        Call 罫線を引く(cb, 位置くん, 設定くん, ノード, 頁, 列リスト)
        Call ヘッダーフッターを書く(cb, 位置くん, 引親父, ノード, 頁番号, 全頁数)
    End Sub

    ''' <summary>
    ''' The rule widths are tenths of a point; 0 draws no line. Rows joined to the next row get no
    ''' line between them, and a joined name and spec no line between those columns.
    ''' </summary>
    Private Shared Sub 罫線を引く(ByVal cb As iTextSharp.text.pdf.PdfContentByte, ByVal 位置くん As PDF位置取得クラス, ByVal 設定くん As アプリ帳票設定クラス, ByVal ノード As ノードクラス, ByVal 頁 As Integer, ByVal 列リスト As List(Of 宣言.列種別))
        Dim 頁行数 As Integer = 設定くん.帳票設定_頁行数
        Dim 表レクト As Drawing.RectangleF = 位置くん.表範囲レクト()
        cb.SetColorStroke(iTextSharp.text.BaseColor.Black)

        'タテ線.
        If 設定くん.帳票設定_罫線タテ線 > 0 Then
            cb.SetLineWidth(設定くん.帳票設定_罫線タテ線 / 10.0F)
            For Each 列 As 宣言.列種別 In 列リスト
                If 列 = 宣言.列種別.記号 Then Continue For
                For 頁内行 As Integer = -1 To 頁行数 - 1
                    If 頁内行 >= 0 AndAlso 列 = 宣言.列種別.仕様 Then
                        Dim 行要素 As 行要素クラス = ノード.指定行要素_行指定(頁 * 頁行数 + 頁内行)
                        If Not IsNothing(行要素) AndAlso 行要素.名称と仕様を連結する Then Continue For
                    End If
                    Dim セル As Drawing.RectangleF = 位置くん.セルレクト(列, 頁内行)
                    cb.MoveTo(セル.Left, セル.Top)
                    cb.LineTo(セル.Left, セル.Bottom)
                Next
            Next
            cb.Stroke()
        End If

        'ヨコ線.
        If 設定くん.帳票設定_罫線ヨコ線 > 0 Then
            cb.SetLineWidth(設定くん.帳票設定_罫線ヨコ線 / 10.0F)
            For 頁内行 As Integer = 0 To 頁行数 - 2
                Dim 行要素 As 行要素クラス = ノード.指定行要素_行指定(頁 * 頁行数 + 頁内行)
                If Not IsNothing(行要素) AndAlso 行要素.下と結合する Then Continue For
                Dim 行枠 As Drawing.RectangleF = 位置くん.一行枠レクト(頁内行)
                cb.MoveTo(表レクト.Left, 行枠.Top)
                cb.LineTo(表レクト.Right, 行枠.Top)
            Next
            cb.Stroke()
        End If

        '項目下.
        If 設定くん.帳票設定_罫線項目下 > 0 Then
            Dim 項目下 As Single = 位置くん.項目行レクト().Top
            cb.SetLineWidth(設定くん.帳票設定_罫線項目下 / 10.0F)
            cb.MoveTo(表レクト.Left, 項目下)
            cb.LineTo(表レクト.Right, 項目下)
            If 設定くん.帳票設定_罫線項目下二重線です Then
                cb.MoveTo(表レクト.Left, 項目下 - 1.5F)
                cb.LineTo(表レクト.Right, 項目下 - 1.5F)
            End If
            cb.Stroke()
        End If

        '外枠.
        If 設定くん.帳票設定_罫線外 > 0 Then
            cb.SetLineWidth(設定くん.帳票設定_罫線外 / 10.0F)
            cb.Rectangle(表レクト.X, 表レクト.Y, 表レクト.Width, 表レクト.Height)
            cb.Stroke()
        End If
    End Sub

    ''' <summary>
    ''' Each of the six slots (ヘッダー位置名) gets its own text, then the sheet's mark, the date and
    ''' the page number when they are on and placed there. 帳票設定ヘッダー_離れ is the gap to the
    ''' table in millimetres.
    ''' </summary>
    Private Shared Sub ヘッダーフッターを書く(ByVal cb As iTextSharp.text.pdf.PdfContentByte, ByVal 位置くん As PDF位置取得クラス, ByVal 引親父 As 親父クラス, ByVal ノード As ノードクラス, ByVal 頁番号 As Integer, ByVal 全頁数 As Integer)
        Dim 設定くん As アプリ帳票設定クラス = 引親父.アプリ設定
        Dim 文字サイズ As Single = 位置くん.文字サイズ変換(設定くん.フォント_文字サイズ_印刷_ヘッダー)
        Dim フォント As iTextSharp.text.pdf.BaseFont = PDFフォント(設定くん.フォント_フォント番号_文字_印刷_ヘッダー)
        Dim 表レクト As Drawing.RectangleF = 位置くん.表範囲レクト()
        Dim 離れ As Single = CSng(設定くん.帳票設定ヘッダー_離れ * 2.834645669291339)

        Dim 文字 As String() = {設定くん.帳票設定ヘッダー_文字上左, 設定くん.帳票設定ヘッダー_文字上中, 設定くん.帳票設定ヘッダー_文字上右,
                                設定くん.帳票設定ヘッダー_文字下左, 設定くん.帳票設定ヘッダー_文字下中, 設定くん.帳票設定ヘッダー_文字下右}
        If 設定くん.帳票設定ヘッダー_記号あり Then 文字(設定くん.帳票設定ヘッダー_記号位置) &= "　" & ノード.タイトル記号_上位から累積(引親父)
        If 設定くん.帳票設定ヘッダー_日付あり Then 文字(設定くん.帳票設定ヘッダー_日付位置) &= "　" & Date.Today.ToString("yyyy年M月d日")
        Dim ページ文字 As String = ""
        If 引親父.ポプリ設定.出力設定_ページ数記載する Then
            ページ文字 = If(設定くん.帳票設定ヘッダー_ページ表示方法 = 1, 頁番号 & " / " & 全頁数, CStr(頁番号))
            文字(設定くん.帳票設定ヘッダー_ページ数位置) &= "　" & ページ文字
        End If

        Dim 揃え表 As Integer() = {iTextSharp.text.Element.ALIGN_LEFT, iTextSharp.text.Element.ALIGN_CENTER, iTextSharp.text.Element.ALIGN_RIGHT}
        For 位置 As Integer = 0 To 5
            Dim 書く文字 As String = 文字(位置).Trim("　"c)
            If 書く文字 = "" Then Continue For
            Dim 揃え As Integer = 揃え表(位置 Mod 3)
            Dim 枠Y As Single = If(位置 < 3, 表レクト.Bottom + 離れ, 表レクト.Top - 離れ - 文字サイズ)
            Dim 枠 As New Drawing.RectangleF(表レクト.Left, 枠Y, 表レクト.Width, 文字サイズ)
            文字を置く(cb, フォント, 文字サイズ, 書く文字, 枠, 揃え, 引親父.ポプリ設定.出力設定_自動縮小する)

            If 設定くん.帳票設定ヘッダー_ページ下線あり AndAlso 位置 = 設定くん.帳票設定ヘッダー_ページ数位置 Then
                Dim 幅 As Single = フォント.GetWidthPoint(書く文字, 文字サイズ)
                Dim 左 As Single = 枠.Left + (枠.Width - 幅) * (位置 Mod 3) / 2
                cb.SetLineWidth(0.5F)
                cb.MoveTo(左, 枠Y - 2)
                cb.LineTo(左 + 幅, 枠Y - 2)
                cb.Stroke()
            End If
        Next
    End Sub

    ''' <summary>
    ''' One line of text in a box from PDF位置取得クラス (Top is its lower edge). With 自動縮小する a
    ''' text wider than the box is set smaller to fit.
    ''' </summary>
    Private Shared Sub 文字を置く(ByVal cb As iTextSharp.text.pdf.PdfContentByte, ByVal フォント As iTextSharp.text.pdf.BaseFont, ByVal 文字サイズ As Single, ByVal 文字列 As String, ByVal 枠 As Drawing.RectangleF, ByVal 揃え As Integer, ByVal 縮小する As Boolean)
        If 文字列 = "" Then Return
        Dim 幅 As Single = フォント.GetWidthPoint(文字列, 文字サイズ)
        If 幅 > 枠.Width AndAlso 枠.Width > 0 AndAlso 縮小する Then 文字サイズ = 文字サイズ * 枠.Width / 幅
        Dim x As Single
        Select Case 揃え
            Case iTextSharp.text.Element.ALIGN_CENTER
                x = 枠.Left + 枠.Width / 2
            Case iTextSharp.text.Element.ALIGN_RIGHT
                x = 枠.Right
            Case Else
                x = 枠.Left
        End Select
        ' The baseline sits so that the glyphs (descent about 0.12 of the size) centre in the box.
        Dim y As Single = 枠.Top + (枠.Height - 文字サイズ) / 2 + 文字サイズ * 0.12F
        cb.BeginText()
        cb.SetFontAndSize(フォント, 文字サイズ)
        cb.ShowTextAligned(揃え, 文字列, x, y, 0)
        cb.EndText()
    End Sub

    ''' <summary>
    ''' 明朝体 is IPA Mincho; every other font number falls back to IPA Gothic, as the settings'
    ''' font properties fall back to ゴシック.
    ''' </summary>
    Private Shared Function PDFフォント(ByVal フォント番号 As 宣言.フォント定義番号) As iTextSharp.text.pdf.BaseFont
        Dim パス As String = If(フォント番号 = 宣言.フォント定義番号.明朝体, フォントパス_明朝, フォントパス_ゴシック)
        Return iTextSharp.text.pdf.BaseFont.CreateFont(パス, iTextSharp.text.pdf.BaseFont.IDENTITY_H, iTextSharp.text.pdf.BaseFont.EMBEDDED)
    End Function

End Class

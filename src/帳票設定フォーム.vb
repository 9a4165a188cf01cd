''' <summary>
''' Edits one group of the report layout (用紙, 書式, 文字罫線 or ヘッダーフッター): one labelled box per
''' field of アプリ帳票設定クラス (paper size from ポプリ動作設定クラス). The caller writes the values back
''' with 書き戻す after OK.
''' </summary>
Public Class 帳票設定フォーム
    Inherits Form

    ''' <summary>
    ''' The order of these values must match 組の題, since the constructor uses the group as an index
    ''' into that array; 組の項目 gives the ヘッダーフッター fields through its Case Else.
    ''' </summary>
    Public Enum 設定の組
        用紙
        書式
        文字罫線
        ヘッダーフッター
    End Enum

    ''' <summary>
    ''' One field: its label, the field's name, and for a combo box its choices (a Boolean takes the
    ''' first choice as True, a number or enum the choice's index).
    ''' </summary>
    Private Class 項目
        Public 名前 As String
        ''' <summary>
        ''' Used twice: as the field name that reflection looks up on the owner object, and as the
        ''' Name of the box, so that 書き戻す can find the box again.
        ''' </summary>
        Public フィールド As String
        ''' <summary>
        ''' When this is set, the box is a combo box even for a Boolean field, because the
        ''' constructor tests the choices before the value's type.
        ''' </summary>
        Public 選択肢 As String()
        ''' <summary>
        ''' Minimum for a NumericUpDown box; the maximum is always 9999.
        ''' </summary>
        Public 最小 As Decimal
        Public Sub New(ByVal 引名前 As String, ByVal 引フィールド As String, Optional ByVal 引選択肢 As String() = Nothing, Optional ByVal 引最小 As Decimal = 0)
            名前 = 引名前
            フィールド = 引フィールド
            選択肢 = 引選択肢
            最小 = 引最小
        End Sub
    End Class

    ''' <summary>
    ''' The chosen index is what is stored as the font number.
    ''' </summary>
    Private Shared ReadOnly フォント選択肢 As String() = {"明朝体", "ゴシック体"}

    ''' <summary>
    ''' The window title of each group, as its menu item reads.
    ''' </summary>
    Friend Shared ReadOnly 組の題 As String() = {"用紙設定", "帳票の書式設定", "文字フォント、罫線設定", "ヘッダーフッター設定"}

    ''' <summary>
    ''' Builds the field list for one group. Example: 向き on 帳票設定_用紙ヨコ向き with {"横", "縦"} shows 横
    ''' (index 0) when the field is True and stores True only when 横 is picked.
    ''' </summary>
    Private Shared Function 組の項目(ByVal 組 As 設定の組) As 項目()
        Select Case 組
            Case 設定の組.用紙
                Return {New 項目("用紙", "出力設定_A4です", {"A4", "A3"}), New 項目("向き", "帳票設定_用紙ヨコ向き", {"横", "縦"}),
                        New 項目("余白 上 (mm)", "帳票設定_用紙の余白上"), New 項目("余白 下 (mm)", "帳票設定_用紙の余白下"),
                        New 項目("余白 左 (mm)", "帳票設定_用紙の余白左"), New 項目("余白 右 (mm)", "帳票設定_用紙の余白右"),
                        New 項目("微調整 上下 (pt)", "帳票設定_用紙微調整上下", 引最小:=-99), New 項目("微調整 左右 (pt)", "帳票設定_用紙微調整左右", 引最小:=-99)}
            Case 設定の組.書式
                Return {New 項目("1頁の行数", "帳票設定_頁行数", 引最小:=1), New 項目("明細行の高さ", "帳票設定_印刷_明細高", 引最小:=1), New 項目("項目行の高さ", "帳票設定_印刷_項目高", 引最小:=1),
                        New 項目("記号の幅", "帳票設定_印刷_記号幅"), New 項目("名称の幅", "帳票設定_印刷_名称幅"), New 項目("仕様の幅", "帳票設定_印刷_仕様幅"),
                        New 項目("数量の幅", "帳票設定_印刷_数量幅"), New 項目("単位の幅", "帳票設定_印刷_単位幅"), New 項目("単価の幅", "帳票設定_印刷_単価幅"),
                        New 項目("金額の幅", "帳票設定_印刷_金額幅"), New 項目("備考の幅", "帳票設定_印刷_備考幅"),
                        New 項目("記号の項目名", "帳票設定_タイトル文字_記号"), New 項目("名称の項目名", "帳票設定_タイトル文字_名称"), New 項目("仕様の項目名", "帳票設定_タイトル文字_仕様"),
                        New 項目("数量の項目名", "帳票設定_タイトル文字_数量"), New 項目("単位の項目名", "帳票設定_タイトル文字_単位"), New 項目("単価の項目名", "帳票設定_タイトル文字_単価"),
                        New 項目("金額の項目名", "帳票設定_タイトル文字_金額"), New 項目("備考の項目名", "帳票設定_タイトル文字_備考"),
                        New 項目("予算数量の項目名", "帳票設定_タイトル文字_数量1"), New 項目("予算単位の項目名", "帳票設定_タイトル文字_単位1"), New 項目("予算単価の項目名", "帳票設定_タイトル文字_単価1"),
                        New 項目("予算金額の項目名", "帳票設定_タイトル文字_金額1"), New 項目("予算備考の項目名", "帳票設定_タイトル文字_備考1")}
            Case 設定の組.文字罫線
                Return {New 項目("文字のフォント", "フォント_フォント番号_文字_印刷画面とも", フォント選択肢), New 項目("項目行のフォント", "フォント_フォント番号_タイトル_印刷画面とも", フォント選択肢),
                        New 項目("文字の大きさ", "フォント_文字サイズ_印刷", 引最小:=1), New 項目("セル内の余白", "帳票設定_セル内余白_印刷"),
                        New 項目("外枠の太さ (0.1pt)", "帳票設定_罫線外"), New 項目("項目下の線の太さ (0.1pt)", "帳票設定_罫線項目下"), New 項目("項目下を二重線にする", "帳票設定_罫線項目下二重線です"),
                        New 項目("ヨコ線の太さ (0.1pt)", "帳票設定_罫線ヨコ線"), New 項目("タテ線の太さ (0.1pt)", "帳票設定_罫線タテ線")}
            ' Catches ヘッダーフッター. Its ページ数を書く field starts with 出力設定_, so 持ち主 reads and writes it on
            ' ポプリ設定.
            Case Else
                Return {New 項目("ヘッダー 左", "帳票設定ヘッダー_文字上左"), New 項目("ヘッダー 中", "帳票設定ヘッダー_文字上中"), New 項目("ヘッダー 右", "帳票設定ヘッダー_文字上右"),
                        New 項目("フッター 左", "帳票設定ヘッダー_文字下左"), New 項目("フッター 中", "帳票設定ヘッダー_文字下中"), New 項目("フッター 右", "帳票設定ヘッダー_文字下右"),
                        New 項目("ページ数を書く", "出力設定_ページ数記載する"), New 項目("ページ数の書き方", "帳票設定ヘッダー_ページ表示方法", 帳票PDF出力クラス.ページ表示方法名),
                        New 項目("ページ数の位置", "帳票設定ヘッダー_ページ数位置", 帳票PDF出力クラス.ヘッダー位置名), New 項目("ページ数に下線", "帳票設定ヘッダー_ページ下線あり"),
                        New 項目("明細の記号を書く", "帳票設定ヘッダー_記号あり"), New 項目("記号の位置", "帳票設定ヘッダー_記号位置", 帳票PDF出力クラス.ヘッダー位置名),
                        New 項目("日付を書く", "帳票設定ヘッダー_日付あり"), New 項目("日付の位置", "帳票設定ヘッダー_日付位置", 帳票PDF出力クラス.ヘッダー位置名),
                        New 項目("表との間 (mm)", "帳票設定ヘッダー_離れ"), New 項目("文字の大きさ", "フォント_文字サイズ_印刷_ヘッダー", 引最小:=1),
                        New 項目("フォント", "フォント_フォント番号_文字_印刷_ヘッダー", フォント選択肢)}
        End Select
    End Function

    Private 参親父 As 親父クラス
    ''' <summary>
    ''' The same array drives both building the boxes and 書き戻す, so every box has a matching field.
    ''' </summary>
    Private 項目リスト As 項目()

    Public Sub New(ByVal 引親父 As 親父クラス, ByVal 組 As 設定の組)
        参親父 = 引親父
        項目リスト = 組の項目(組)
        Me.Text = 組の題(組)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent

        ' One row more than the fields, so the last field's row keeps its height.
        Dim 表 As New TableLayoutPanel With {.ColumnCount = 2, .RowCount = 項目リスト.Length + 1, .Dock = DockStyle.Fill, .AutoScroll = True, .Padding = New Padding(8)}
        For Each 一項目 As 項目 In 項目リスト
            ' Reads the field's current value by reflection. The type of that value decides which
            ' kind of box is made below.
            Dim 値 As Object = 持ち主(一項目).GetType().GetField(一項目.フィールド).GetValue(持ち主(一項目))
            Dim 欄 As Control
            If Not IsNothing(一項目.選択肢) Then
                Dim 箱 As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
                箱.Items.AddRange(一項目.選択肢)
                箱.SelectedIndex = If(TypeOf 値 Is Boolean, If(値, 0, 1), CInt(値))
                欄 = 箱
            ElseIf TypeOf 値 Is Boolean Then
                欄 = New CheckBox With {.Checked = 値}
            ElseIf TypeOf 値 Is String Then
                欄 = New TextBox With {.Text = 値}
            Else
                欄 = New NumericUpDown With {.Minimum = 一項目.最小, .Maximum = 9999, .DecimalPlaces = If(TypeOf 値 Is Single, 1, 0), .Value = CDec(値)}
            End If
            欄.Name = 一項目.フィールド
            欄.Width = 180
            表.Controls.Add(New Label With {.Text = 一項目.名前, .AutoSize = True, .Anchor = AnchorStyles.Left})
            表.Controls.Add(欄)
        Next

        ' Each button closes the dialog with its own result, and no field changes until the caller
        ' runs 書き戻す.
        Dim OKボタン As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Right}
        Dim キャンセルボタン As New Button With {.Text = "キャンセル", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Right}
        Dim 下 As New Panel With {.Height = 34, .Dock = DockStyle.Bottom, .Padding = New Padding(4)}
        下.Controls.Add(OKボタン)
        下.Controls.Add(キャンセルボタン)
        ' The Fill table is added before the bottom panel, so in docking order it is laid out last
        ' and takes only the space left above the buttons.
        Me.Controls.Add(表)
        Me.Controls.Add(下)
        ' Enter acts as OK and Esc as キャンセル.
        Me.AcceptButton = OKボタン
        Me.CancelButton = キャンセルボタン
        ' About 29 px per field plus room for the buttons, capped at 640. For example, 用紙 with 8
        ' fields gives 292, while 書式 with 24 fields would give 756 and is capped, so the table
        ' scrolls.
        Me.ClientSize = New Size(400, Math.Min(項目リスト.Length * 29 + 60, 640))
    End Sub

    ''' <summary>
    ''' The paper size lives in the behaviour settings; every other field in the report layout.
    ''' </summary>
    Private Function 持ち主(ByVal 一項目 As 項目) As Object
        ' A prefix test. Both 出力設定_A4です and 出力設定_ページ数記載する resolve to ポプリ設定.
        If 一項目.フィールド.StartsWith("出力設定_") Then Return 参親父.ポプリ設定
        Return 参親父.アプリ設定
    End Function

    ''' <summary>
    ''' Writes every box back to its field.
    ''' </summary>
    Public Sub 書き戻す()
        For Each 一項目 As 項目 In 項目リスト
            Dim フィールド As Reflection.FieldInfo = 持ち主(一項目).GetType().GetField(一項目.フィールド)
            ' The search looks through child controls because the boxes sit inside the table, not
            ' directly on the form. It takes the first box with the field's name.
            Dim 欄 As Control = Me.Controls.Find(一項目.フィールド, True)(0)
            Dim 値 As Object
            If TypeOf 欄 Is ComboBox Then
                Dim 番号 As Integer = CType(欄, ComboBox).SelectedIndex
                ' The combo's index is turned back into the field's type. For a Boolean, index 0
                ' becomes True; for an enum, the index becomes its member; otherwise the plain
                ' index is stored.
                If フィールド.FieldType Is GetType(Boolean) Then
                    値 = (番号 = 0)
                ElseIf フィールド.FieldType.IsEnum Then
                    値 = [Enum].ToObject(フィールド.FieldType, 番号)
                Else
                    値 = 番号
                End If
            ElseIf TypeOf 欄 Is CheckBox Then
                値 = CType(欄, CheckBox).Checked
            ElseIf TypeOf 欄 Is TextBox Then
                値 = 欄.Text
            Else
                値 = Convert.ChangeType(CType(欄, NumericUpDown).Value, フィールド.FieldType)
            End If
            フィールド.SetValue(持ち主(一項目), 値)
        Next
    End Sub

End Class

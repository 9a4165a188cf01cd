' Clipboard commands for the grid. Cell text copied from a spreadsheet is pasted in, and a cell
' rectangle is copied back out in the same tab-separated form. Whole rows are copied, cut, pasted
' or inserted through row lists saved to files. Cell paste parses the clipboard into rows of
' strings and adds blank rows to the node where needed. It then sends each value through
' 表コマンド_セル貼り付け_共通処理, which filters it, adjusts the row kind and writes only to editable cells.
' Commands that change the grid end by redrawing it with 画面更新_表テキスト.
Option Strict Off
Option Explicit On
Imports System.Text
Imports Microsoft.VisualBasic
Imports System.Windows.Forms

Partial Public Class _表画面クラス
    Inherits System.Windows.Forms.DataGridView

    ''' <summary>
    ''' Pastes clipboard text with the single selected cell as its top-left corner. 引024 picks the
    ''' layout: 0 maps clipboard rows to grid rows one to one, 2 merges each pair of clipboard rows
    ''' into one grid row, and 4 merges a configured number of clipboard rows per grid row and maps
    ''' configured source columns to fixed target columns.
    ''' </summary>
    Public Sub 表コマンド_セル貼り付け(ByVal 引024 As Integer) 'Handles 表貼付.Click, 表貼付2行毎, 表貼付4行毎.Click

        Debug.Print("表コマンド_セル貼り付け")

        プラ手動で変更中 = False

        Me.セル選択_0から9を選択解除する()

        ' The helper above runs before this check, so the one-cell rule applies to the selection
        ' it leaves behind.
        If Me.SelectedCells.Count <> 1 Then
            MsgBox("貼付のときは、セルを「ひとつだけ」選択して実行してください")
            Exit Sub
        End If

        Dim 貼付先 As List(Of 宣言.セルの記憶)
        貼付先 = Me.リスト取得_選択セルリスト

        Dim 始行 As Integer = 貼付先(0).行
        Dim 始列 As Integer = 貼付先(0).列

        ' Only mode 4 restricts the start column. It must be column 10, the same column mode 4
        ' writes its first field to.
        Select Case 引024
            Case 0
            Case 2
            Case 4
                If 始列 <> 10 Then
                    MsgBox("エクセル貼付では記号列に貼り付けしてください")
                    Exit Sub
                End If
        End Select

        'エクセル出力機能: エクセルにコピーした二次元テーブルをNOMOMORIに貼り付ける
        '2014/12      
        If My.Computer.Clipboard.ContainsText = False Then Exit Sub

        Dim クリップ As String = Clipboard.GetText
        ' Non-text or empty clipboard content ends the command without a message.
        If String.IsNullOrEmpty(クリップ) Then Exit Sub


        ' Rows can differ in length, so every later loop bounds its column index by that row's own
        ' count.
        Dim C左用_クリップボード行列 As List(Of List(Of String)) = 標準.リスト取得_エクセルコピー文字(クリップ)


        For a As Integer = 0 To C左用_クリップボード行列.Count - 1

            Dim 行文字 As List(Of String) = C左用_クリップボード行列.Item(a)

            For b As Integer = 0 To 行文字.Count - 1

                Dim C内容 As String = 行文字.Item(b)

                ' A cell holding a line feed came from a multi-line spreadsheet cell. One double
                ' quote is stripped from each end and LF becomes CRLF, so a quoted "a LF b"
                ' becomes a CRLF b. Cells without LF are left as they are.
                If C内容.Contains(vbLf) = True Then

                    If C内容.EndsWith(ChrW(&H22)) Then
                        C内容 = 標準.文字列取得_削る文末(C内容, 1, False)
                    End If

                    If C内容.StartsWith(ChrW(&H22)) Then
                        C内容 = 標準.文字列取得_削る文頭(C内容, 1, False)
                    End If

                    C内容 = C内容.Replace(vbLf, vbCrLf)
                    行文字.Item(b) = C内容
                    Continue For
                Else
                    Continue For
                End If

            Next
        Next


        '戻り文字があるなら、vbcgにして書き込む()

        Dim 貼付行数 As Integer = 0
        ' Counts the grid rows to fill. Modes 2 and 4 first pad the row list with one-empty-cell
        ' rows up to a multiple of T, so every group is complete and the division is exact.
        Select Case 引024
            Case 0
                貼付行数 = C左用_クリップボード行列.Count
            Case 2
                Const T As Integer = 2
                ' Example: 5 clipboard rows give 5 Mod 2 = 1, so 1 empty row is added, making 6
                ' rows and 3 grid rows.
                If C左用_クリップボード行列.Count Mod T <> 0 Then
                    Dim あまり As Integer = C左用_クリップボード行列.Count Mod T
                    Dim 足りない個数 As Integer = T - あまり
                    For b As Integer = 1 To 足りない個数
                        Dim 行文字 As New List(Of String)
                        行文字.Add("")
                        C左用_クリップボード行列.Add(行文字)
                    Next
                End If
                貼付行数 = C左用_クリップボード行列.Count / T
            Case 4
                ' T comes from the settings. For example, T = 3 with 7 clipboard rows leaves
                ' remainder 1, so 2 padding rows are added, making 9 rows and 3 grid rows.
                Dim T As Integer = Me.参親父.ポプリ設定.オプション貼付_貼付行数
                If C左用_クリップボード行列.Count Mod T <> 0 Then
                    Dim あまり As Integer = C左用_クリップボード行列.Count Mod T
                    Dim 足りない個数 As Integer = T - あまり
                    For b As Integer = 1 To 足りない個数
                        Dim 行文字 As New List(Of String)
                        行文字.Add("")
                        C左用_クリップボード行列.Add(行文字)
                    Next
                End If

                貼付行数 = C左用_クリップボード行列.Count / T
        End Select


        ' Above 300 target rows the user must confirm; only No cancels.
        If 貼付行数 > 300 Then
            Dim ret As MsgBoxResult
            ret = MsgBox(貼付行数 & "行の明細を貼付をします。" & _
                                     vbCrLf & "行数が多い場合、パソコンの能力によってフリーズする可能性があります。" & _
                                    vbCrLf & "このまま貼付してもよろしいですか?", MsgBoxStyle.YesNo)
            If ret = MsgBoxResult.Yes Then
            ElseIf ret = MsgBoxResult.No Then
                Exit Sub

            End If
        End If

        '貼付先 は、現在ノードのビュー行indexを見ている
        'まず不足の場合は空行追加する

        Dim ビュー行最終indexは As Integer = 始行 + 貼付行数 - 1
        ' Grows the current node with blank rows so the last target index exists. For example,
        ' start row 5 with 3 rows to paste needs index 7.
        Me.参現在ノード.行不足の場合_指定行まで空行追加(ビュー行最終indexは, 参親父)


        Dim 合計下使用済み As Boolean = False

        ' Stops at the first subtotal, middle-total or grand-total row among the targets. Targets
        ' past the end of the row list are skipped.
        For a1_try As Integer = 0 To 貼付行数 - 1

            Dim 確認行index As Integer = 始行 + a1_try
            If 確認行index > Me.現在行要素リストcount - 1 Then Continue For

            Select Case Me.指定行要素_行指定(確認行index).パブ行属性
                Case 宣言.行属性.J小計, 宣言.行属性.K中計, 宣言.行属性.L合計
                    '合計行があったら警告
                    合計下使用済み = True
                    Exit For
                Case Else
                    Continue For

            End Select

        Next

        ' Any answer but Yes cancels the paste.
        If 合計下使用済み = True Then
            If MsgBox("貼付先に小計行がありますが続けますか?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Else
                Exit Sub
            End If


        End If


        'コピー元の合計行を消す
        For i As Integer = 0 To 貼付行数 - 1

            Dim 確認行index As Integer = 始行 + i
            If 確認行index > Me.現在行要素リストcount - 1 Then Continue For

            ' Only the first grand-total row in the target range is turned into a blank row before
            ' writing. Subtotal and middle-total rows stay as they are.
            Select Case Me.指定行要素_行指定(確認行index).パブ行属性
                Case 宣言.行属性.L合計
                    Me.指定行要素_行指定(確認行index).属性セット(宣言.行属性.B空白行, 参親父, 参現在ノード)
                    Exit For

                Case Else
                    Continue For

            End Select

        Next


        Select Case 引024
            Case 0
                ' Mode 0: clipboard cell (r, c) goes to grid cell (start row + r, start column +
                ' c). Cells that would fall right of the last column are dropped for that row.
                For 貼付行idx As Integer = 0 To C左用_クリップボード行列.Count - 1
                    Dim クリ行文字 As List(Of String) = C左用_クリップボード行列.Item(貼付行idx)

                    For c As Integer = 0 To クリ行文字.Count - 1

                        Dim 貼付文字 As String = クリ行文字.Item(c)

                        Dim 仮行 As Integer = 始行 + 貼付行idx
                        Dim 仮列 As Integer = 始列 + c
                        If 仮列 > Me.ColumnCount - 1 Then Exit For
                        Call Me.表コマンド_セル貼り付け_共通処理(仮行, 仮列, 貼付文字)
                    Next
                Next
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Case 2
                '2行ごとに貼付
                Const T As Integer = 2
                ' Mode 2: grid row k takes clipboard rows 2k and 2k+1. Each column is built from
                ' both rows, and the longer row sets how many columns are filled.
                For 貼付行idx As Integer = 0 To 貼付行数 - 1

                    Dim 今行index As Integer = 貼付行idx * T
                    Dim 今行文字 As List(Of String) = C左用_クリップボード行列.Item(今行index)
                    Dim 次行文字 As List(Of String) = C左用_クリップボード行列.Item(今行index + 1)

                    '2つの行の長い方を取得する

                    Dim 長い方の列数 As Integer
                    If 今行文字.Count > 次行文字.Count Then
                        長い方の列数 = 今行文字.Count
                    Else
                        長い方の列数 = 次行文字.Count
                    End If

                    '2行の長い方の指定idxに沿ってループ

                    For c As Integer = 0 To 長い方の列数 - 1

                        ' Line breaks are removed inside each half, so the only break in the
                        ' pasted text is the one joining the two halves.
                        Dim 表示ネタ1 As String = ""
                        If c <= 今行文字.Count - 1 Then

                            表示ネタ1 = 今行文字.Item(c)
                            表示ネタ1 = 表示ネタ1.Replace(vbCrLf, "")
                            表示ネタ1 = 表示ネタ1.Replace(vbCr, "")
                            表示ネタ1 = 表示ネタ1.Replace(vbLf, "")

                        End If

                        Dim 表示ネタ2 As String = ""
                        If c <= 次行文字.Count - 1 Then

                            表示ネタ2 = 次行文字.Item(c)
                            表示ネタ2 = 表示ネタ2.Replace(vbCrLf, "")
                            表示ネタ2 = 表示ネタ2.Replace(vbCr, "")
                            表示ネタ2 = 表示ネタ2.Replace(vbLf, "")

                        End If

                        Dim 貼付文字 As String
                        ' Halves A and B give A CRLF B. An empty first half with B gives just B,
                        ' and A with an empty second half gives A followed by CRLF.
                        If 表示ネタ1 = "" Then
                            貼付文字 = 表示ネタ2
                        Else
                            貼付文字 = 表示ネタ1 & vbCrLf & 表示ネタ2
                        End If

                        Dim 仮行 As Integer = 始行 + 貼付行idx
                        Dim 仮列 As Integer = 始列 + c
                        If 仮列 > Me.ColumnCount - 1 Then Exit For
                        Call Me.表コマンド_セル貼り付け_共通処理(仮行, 仮列, 貼付文字)
                    Next

                Next

            Case 4

                ' Mode 4: each field's source column index comes from the settings, and -1 means
                ' the field is not taken. Symbol, name, spec, unit price, amount and remarks go to
                ' columns 10, 11, 12, 15, 16 and 17. Quantity and unit go to the parent's _数量列0
                ' and _単位列0.
                Dim アプリ帳票設定 As アプリ帳票設定クラス = Me.参親父.アプリ設定
                Dim ポプリ動作設定 As ポプリ動作設定クラス = Me.参親父.ポプリ設定

                ' This is the same setting used for T above, so each grid row consumes exactly one
                ' padded group.
                Dim 一行毎の列数 As Integer = Me.参親父.ポプリ設定.オプション貼付_貼付行数
                Dim 記号idx As Integer = ポプリ動作設定.オプション貼付_記号idx
                Dim 名称idx As Integer = ポプリ動作設定.オプション貼付_名称idx
                Dim 仕様idx As Integer = ポプリ動作設定.オプション貼付_仕様idx
                Dim 単位idx As Integer = ポプリ動作設定.オプション貼付_単位idx
                Dim 数量idx As Integer = ポプリ動作設定.オプション貼付_数量idx
                Dim 単価idx As Integer = ポプリ動作設定.オプション貼付_単価idx
                Dim 金額idx As Integer = ポプリ動作設定.オプション貼付_金額idx
                Dim 備考idx As Integer = ポプリ動作設定.オプション貼付_備考idx

                Dim 単位貼付先 As Integer = 参親父._単位列0
                Dim 数量貼付先 As Integer = 参親父._数量列0

                '貼付行数は入力される行数
                For 貼付行idx As Integer = 0 To 貼付行数 - 1

                    Dim 記号 As String = ""
                    Dim 名称 As String = ""
                    Dim 仕様 As String = ""
                    Dim 単位 As String = ""
                    Dim 数量 As String = ""
                    Dim 単価 As String = ""
                    Dim 金額 As String = ""
                    Dim 備考 As String = ""

                    Dim 記号a As New List(Of String)
                    Dim 名称a As New List(Of String)
                    Dim 仕様a As New List(Of String)
                    Dim 単位a As New List(Of String)
                    Dim 数量a As New List(Of String)
                    Dim 単価a As New List(Of String)
                    Dim 金額a As New List(Of String)
                    Dim 備考a As New List(Of String)


                    Dim 現在のビュー行index As Integer = 始行 + 貼付行idx

                    '1行なら4列をループな訳
                    For 列idx1 As Integer = 0 To 一行毎の列数 - 1

                        ' With 3 rows per group, grid row 2 reads clipboard rows 6, 7 and 8.
                        Dim クリップボードの意味不明行列行index As Integer = 貼付行idx * 一行毎の列数 + 列idx1
                        Dim 現在の行 As List(Of String) = C左用_クリップボード行列.Item(クリップボードの意味不明行列行index)

                        ' A field takes a value from each group row long enough to hold its
                        ' column, so it can collect anywhere from none to T pieces.
                        If 記号idx <= 現在の行.Count - 1 And 記号idx <> -1 Then
                            記号a.Add(現在の行.Item(記号idx))
                        End If

                        If 名称idx <= 現在の行.Count - 1 And 名称idx <> -1 Then
                            名称a.Add(現在の行.Item(名称idx))
                        End If

                        If 仕様idx <= 現在の行.Count - 1 And 仕様idx <> -1 Then
                            仕様a.Add(現在の行.Item(仕様idx))
                        End If

                        If 数量idx <= 現在の行.Count - 1 And 数量idx <> -1 Then
                            数量a.Add(現在の行.Item(数量idx))
                        End If

                        If 単位idx <= 現在の行.Count - 1 And 単位idx <> -1 Then
                            単位a.Add(現在の行.Item(単位idx))
                        End If

                        If 単価idx <= 現在の行.Count - 1 And 単価idx <> -1 Then
                            単価a.Add(現在の行.Item(単価idx))
                        End If

                        If 金額idx <= 現在の行.Count - 1 And 金額idx <> -1 Then
                            金額a.Add(現在の行.Item(金額idx))
                        End If

                        If 備考idx <= 現在の行.Count - 1 And 備考idx <> -1 Then
                            備考a.Add(現在の行.Item(備考idx))
                        End If

                    Next


                    '合成なら
                    If 記号a.Count > 0 Then 記号 = 参親父.合成文字列(記号a, False)
                    ' The collected pieces of each field are joined by the parent's 合成文字列.
                    ' Quantity, unit price and amount pass True, and the text fields pass False.
                    If 名称a.Count > 0 Then 名称 = 参親父.合成文字列(名称a, False)
                    If 仕様a.Count > 0 Then 仕様 = 参親父.合成文字列(仕様a, False)
                    If 数量a.Count > 0 Then 数量 = 参親父.合成文字列(数量a, True)
                    If 単位a.Count > 0 Then 単位 = 参親父.合成文字列(単位a, False)
                    If 単価a.Count > 0 Then 単価 = 参親父.合成文字列(単価a, True)
                    If 金額a.Count > 0 Then 金額 = 参親父.合成文字列(金額a, True)
                    If 備考a.Count > 0 Then 備考 = 参親父.合成文字列(備考a, False)

                    ' Empty fields are not written, so a cell keeps its text when the group
                    ' supplied nothing for it.
                    If 記号 <> "" Then Call Me.表コマンド_セル貼り付け_共通処理(現在のビュー行index, 10, 記号)
                    If 名称 <> "" Then Call Me.表コマンド_セル貼り付け_共通処理(現在のビュー行index, 11, 名称)
                    If 仕様 <> "" Then Call Me.表コマンド_セル貼り付け_共通処理(現在のビュー行index, 12, 仕様)
                    If 数量 <> "" Then Call Me.表コマンド_セル貼り付け_共通処理(現在のビュー行index, 数量貼付先, 数量)
                    If 単位 <> "" Then Call Me.表コマンド_セル貼り付け_共通処理(現在のビュー行index, 単位貼付先, 単位)
                    If 単価 <> "" Then Call Me.表コマンド_セル貼り付け_共通処理(現在のビュー行index, 15, 単価)
                    If 金額 <> "" Then Call Me.表コマンド_セル貼り付け_共通処理(現在のビュー行index, 16, 金額)
                    If 備考 <> "" Then Call Me.表コマンド_セル貼り付け_共通処理(現在のビュー行index, 17, 備考)

                Next
        End Select

        ' After all writes the node is reorganised, the grid redrawn and the paste logged.
        Me.参現在ノード.再配置_行数整理(参親父)

        Me.画面更新_表テキスト(False)
        Me.安藤ログ追加("データ貼付")

        Me.ClearSelection()

        ' After ClearSelection, focus goes back to the cell where the paste began.
        For Each S As 宣言.セルの記憶 In 貼付先
            Me.CurrentCell = Me(S.列, S.行)
        Next

    End Sub

    ''' <summary>
    ''' Writes one pasted value to one cell, and ignores empty text and "0". Values for columns 15,
    ''' 16, 20, 21 and the two quantity columns lose their commas, so "1,200" is checked as "1200".
    ''' Such a value is dropped unless 標準.判定_計算文字列です accepts it.
    ''' </summary>
    Public Sub 表コマンド_セル貼り付け_共通処理(ByVal 仮行 As Integer, ByVal 仮列 As Integer, ByVal 今文字 As String)
        Dim 仮行要素 As 行要素クラス = Me.指定行要素_行指定(仮行)

        Select Case 今文字
            Case "", "0"
                Exit Sub
        End Select

        Dim 数量列0 As Integer = Me.参親父._数量列0
        Dim 数量列1 As Integer = Me.参親父._数量列1

        Select Case 仮列
            Case 数量列0, 15, 16, 数量列1, 20, 21

                今文字 = 今文字.Replace(",", "")
                If 標準.判定_計算文字列です(今文字) = False Then
                    Exit Sub
                End If

        End Select

        ' The row takes a kind that fits the column. A blank row becomes a text row for columns
        ' 10, 11, 12, 17 and 22, a discount row for 16 and 21, and a normal row for any other
        ' column. A text row changes only for the numeric columns, and other kinds are left alone.
        Select Case 仮行要素.パブ行属性
            Case 宣言.行属性.B空白行
                Select Case 仮列
                    Case 10, 11, 12, 17, 22
                        Me.参現在ノード.属性セット_ビューから(仮行, 宣言.行属性.D文字行, 参親父)
                    Case 16, 21
                        Me.参現在ノード.属性セット_ビューから(仮行, 宣言.行属性.F値引行, 参親父)
                    Case 13, 14, 15, 18, 19, 20
                        Me.参現在ノード.属性セット_ビューから(仮行, 宣言.行属性.E通常行, 参親父)
                    Case Else
                        Me.参現在ノード.属性セット_ビューから(仮行, 宣言.行属性.E通常行, 参親父)
                End Select
            Case 宣言.行属性.D文字行
                Select Case 仮列
                    Case 16, 21
                        Me.参現在ノード.属性セット_ビューから(仮行, 宣言.行属性.F値引行, 参親父)
                    Case 13, 14, 15, 18, 19, 20
                        Me.参現在ノード.属性セット_ビューから(仮行, 宣言.行属性.E通常行, 参親父)

                End Select
        End Select

        ' The value is written only when the row element reports the column as not read-only;
        ' otherwise it is skipped without a message.
        If 仮行要素.読取専用(仮列, 参親父) = False Then

            '校正マジックワードだけ注意
            Call 仮行要素.外部からの文字列セット(今文字, 仮列, 参親父)


        End If

    End Sub

    ''' <summary>
    ''' Copies the bounding rectangle of the selected cells to the clipboard as tab-separated lines
    ''' ending in CRLF, the shape the cell paste parses. Every cell inside the rectangle is copied,
    ''' selected or not.
    ''' </summary>
    Public Sub 表コマンド_セルコピー_クリップボードにコピー() 'Handles 表コピー.Click

        Debug.Print("表コマンド_セルコピー_クリップボードにコピー0")

        ' Each bound starts at the opposite extreme, so the loop below narrows them to the minimum
        ' and maximum selected row and column.
        Dim 始行 As Integer = Me.RowCount - 1
        Dim 終行 As Integer = 0
        Dim 始列 As Integer = Me.ColumnCount - 1
        Dim 終列 As Integer = 0

        プラ手動で変更中 = False

        Me.セル選択_0から9を選択解除する()

        If Me.判定_セル選択中_単複セル_10以上を含む = False Then
            MsgBox("Me.判定_セル選択中_単複セル_10以上を含む = False ")
            Exit Sub
        End If

        If Me.SelectedCells.Count = 0 Then
            MsgBox("Me.SelectedCells.Count = 0  ")
            Clipboard.Clear()
            Exit Sub
        End If

        For Each cel As System.Windows.Forms.DataGridViewCell In Me.SelectedCells
            If cel.ColumnIndex < 始列 Then 始列 = cel.ColumnIndex
            If cel.ColumnIndex > 終列 Then 終列 = cel.ColumnIndex
            If cel.RowIndex < 始行 Then 始行 = cel.RowIndex
            If cel.RowIndex > 終行 Then 終行 = cel.RowIndex
        Next

        ' Columns before 10 are clamped to 10, so a selection spanning columns 8 to 12 copies
        ' columns 10 to 12.
        If 始列 < 10 Then 始列 = 10
        If 終列 < 10 Then 終列 = 10


        Dim クリップボード用文字列 As New StringBuilder

        For row As Integer = 始行 To 終行
            Dim clip As String = ""
            For col As Integer = 始列 To 終列

                Dim M文字 As String
                If IsNothing(Me(col, row).Value) Then
                    M文字 = ""
                Else
                    M文字 = Me(col, row).Value.ToString
                End If
                '2016/10/4折返文字取得削除

                M文字 = 標準.文字列_最初の改行だけ残した文字列(M文字)

                ' Leading and trailing LFs are trimmed. A value that still holds an LF is wrapped
                ' in double quotes, which the cell paste strips again.
                M文字 = M文字.Trim(vbLf)
                If M文字.Contains(vbLf) = True Then
                    clip += """" & M文字 & """"
                Else
                    clip += M文字
                End If

                If col <> 終列 Then clip += vbTab
            Next

            クリップボード用文字列.Append(clip & vbCrLf)

            ' Copy
            Dim d As New System.Windows.Forms.DataObject
            ' Each row pass replaces the clipboard with all text built so far, so after the last
            ' row it holds the whole rectangle.
            d.SetData(DataFormats.Text, クリップボード用文字列.ToString)
            Clipboard.SetDataObject(d)

        Next

    End Sub


    ''' <summary>
    ''' Overwrites blank rows with rows saved by the row copy or cut command, starting at the
    ''' selected row. 切り取りです chooses between the copy file and the cut file, and a cut paste also
    ''' calls 標準.クリップボード削除_切り取り行.
    ''' </summary>
    Public Sub 行コマンド_コピー行貼付(Optional ByVal 切り取りです As Boolean = False) 'Handles 行貼付.Click, 行切取.Click


        'クリップボード行コピーファイルの場合切り取り行ファイル
        'にすべきでない

        Dim 行データのファイル名 As String = ""

        Select Case 切り取りです
            Case False
                行データのファイル名 = 宣言.パス_クリップボード行コピーファイルフルパス
            Case True
                行データのファイル名 = 宣言.パス_クリップボード行切り取りファイルフルパス
        End Select


        Dim 行データのリスト As New List(Of 行要素クラス)
        Dim クリップボード用ファイル As New FSOクラス
        Dim 返事 As Boolean
        返事 = クリップボード用ファイル.既存ファイル開く_クリップボード行要素リスト(行データのファイル名, 行データのリスト)
        ' An empty list ends the command.
        If 行データのリスト.Count < 1 Then
            MsgBox("クリップボードに行データがありません")
            Exit Sub
        End If

        If Me.判定_行選択状態_単行選択() = False Then
            MsgBox("単一行を選択して実行してください")
            Exit Sub
        End If


        '貼付位置行idxを取得する
        Dim 貼付位置行idx As Integer
        ' Finds the selected row's index; if several rows are selected, the last index wins.
        For a As Integer = 0 To Me.RowCount - 1
            If Me.Rows(a).Selected Then
                貼付位置行idx = a
            End If
        Next


        ' The pasted block must end inside the node. For example, 3 rows at index 48 end at index
        ' 50, which is refused when 最大行idx is 49.
        If 行データのリスト.Count + 貼付位置行idx - 1 > 参現在ノード.最大行idx Then
            MsgBox("行が足りません、ページ追加してから実行してください")
            Exit Sub
        End If


        Dim 貼付位置_ビュー行_set As New List(Of Integer)

        For i As Integer = 0 To Me.RowCount - 1
            If Me.Rows(i).Selected Then 貼付位置_ビュー行_set.Add(i)
        Next

        Dim 貼付位置_ビュー行_最上導 As Integer = 貼付位置_ビュー行_set.Item(0)

        プラ手動で変更中 = False

        '確認qc # 問題1 子明細行も貼付可能と思うが? 2011/04/30
        '→ 50行のみの明細がコピーされたなら出来て良い
        '貼付先の行種別を判定する処理が必要、行属性設定も必要
        ' 判断: forseeとは若干違うが子明細行 = 空白行でない内容がきれいに残ってればよい, 中ほどに空白行があったら?

        For i As Integer = 0 To 行データのリスト.Count - 1
            ' Every target row must be blank, and the first non-blank row ends the command before
            ' anything is written. Each target is selected as it is checked, so the selection
            ' rebuilt afterwards covers the whole block.
            Dim 貼付位置_行要素 As 行要素クラス = Me.指定行要素_行指定(貼付位置行idx + i)
            Me.Rows(貼付位置行idx + i).Selected = True
            Select Case 貼付位置_行要素.パブ行属性
                Case 宣言.行属性.B空白行
                    Continue For

            End Select

            '子明細貼付不可

            MsgBox("空白行に貼付してください")
            Exit Sub

        Next

        貼付位置_ビュー行_set = New List(Of Integer)

        For i As Integer = 0 To Me.RowCount - 1
            If Me.Rows(i).Selected Then 貼付位置_ビュー行_set.Add(i)
        Next

        ' Items are laid in reverse order: item i goes to offset Count - 1 - i. With 3 items, item
        ' 2 lands on the paste row and item 0 lands two rows below it.
        For i As Integer = 行データのリスト.Count - 1 To 0 Step -1

            Dim 現在のビュー行 As Integer = 行データのリスト.Count - 1 - i
            Dim 現在の行 As 行要素クラス = 行データのリスト.Item(i)
            Call 参現在ノード.行コマンド_コピー行貼付_行要素セット(貼付位置行idx + 現在のビュー行, 現在の行)

        Next

        Call 画面更新_表テキスト(False)

        Select Case 切り取りです
            Case False
                Call 安藤ログ追加("コピー行を貼付")
            Case True
                Call 標準.クリップボード削除_切り取り行()
                Call 安藤ログ追加("切り取り行を貼付")
        End Select
        Me.ClearSelection()
        ' Focus returns to column 10 of the top selected row, and the pasted block is reselected.
        Me.CurrentCell = Me(10, 貼付位置_ビュー行_最上導)
        Me.セル選択_選択行リスト再選択(貼付位置_ビュー行_set)

    End Sub

    ''' <summary>
    ''' Inserts the saved rows instead of overwriting: blank rows are opened at the last selected
    ''' row, then filled. The file choice and the reverse item order work as in 行コマンド_コピー行貼付.
    ''' </summary>
    Public Sub 行コマンド_コピー行挿入(Optional ByVal 切り取りです As Boolean = False) 'Handles 行貼付.Click, 行切取.Click

        'クリップボード行コピーファイルの場合切り取り行ファイル
        'にすべきでない

        Dim 行データのファイル名 As String = ""

        Select Case 切り取りです
            Case False
                行データのファイル名 = 宣言.パス_クリップボード行コピーファイルフルパス
            Case True
                行データのファイル名 = 宣言.パス_クリップボード行切り取りファイルフルパス
        End Select


        Dim 行データのリスト As New List(Of 行要素クラス)
        Dim クリップボード用ファイル As New FSOクラス
        Dim 返事 As Boolean
        返事 = クリップボード用ファイル.既存ファイル開く_クリップボード行要素リスト(行データのファイル名, 行データのリスト)

        If 行データのリスト.Count < 1 Then
            MsgBox("クリップボードに行データがありません")
            Exit Sub
        End If

        If Me.判定_行選択状態_単行選択() = False Then
            MsgBox("単一行を選択して実行してください")
            Exit Sub
        End If

        プラ手動で変更中 = False

        Dim 貼付位置_ビュー行_set As New List(Of Integer)

        For i As Integer = 0 To Me.RowCount - 1
            If Me.Rows(i).Selected Then 貼付位置_ビュー行_set.Add(i)
        Next

        If Me.SelectedRows.Count = 0 Then Exit Sub

        Dim 貼付位置_ビュー行_最上導 As Integer = 貼付位置_ビュー行_set.Item(0)

        Dim 貼付位置_ビュー行_最後尾 As Integer
        For i As Integer = 0 To Me.RowCount - 1
            If Me.Rows(i).Selected Then 貼付位置_ビュー行_最後尾 = i
        Next


        ' Opens one blank row per item at the last selected index, so the writes below have room.
        Call 参現在ノード.空行追加_指定行_個数(行データのリスト.Count, 貼付位置_ビュー行_最後尾)

        For i As Integer = 0 To 行データのリスト.Count - 1

            Dim 現在のビュー行 As Integer = 行データのリスト.Count - 1 - i
            Dim 現在の行 As 行要素クラス = 行データのリスト.Item(i)
            Call 参現在ノード.行コマンド_コピー行貼付_行要素セット(貼付位置_ビュー行_最後尾 + 現在のビュー行, 現在の行)
            ' After each write a blank last row is removed, which offsets one inserted row. If the
            ' last row is not blank, the node is reorganised instead.
            If Me.行要素_現在ノードの最終行.パブ行属性 = 宣言.行属性.B空白行 Then
                Call 参現在ノード.行要素リスト.RemoveAt(参現在ノード.最大行idx)
            Else
                Call 参現在ノード.再配置_行数整理(参親父)
            End If
        Next

        Call 画面更新_表テキスト(False)

        Select Case 切り取りです
            Case False
                Call 安藤ログ追加("コピーした行を挿入")
            Case True
                Call 安藤ログ追加("切り取りした行を挿入")
                Call 標準.クリップボード削除_切り取り行()
        End Select
        Me.ClearSelection()
        Me.CurrentCell = Me(10, 貼付位置_ビュー行_最上導)
        Me.セル選択_選択行リスト再選択(貼付位置_ビュー行_set)
    End Sub

    ''' <summary>
    ''' Only child-detail and price rows point to a child node. Other rows, and rows or nodes
    ''' that are not found, are skipped silently.
    ''' </summary>
    Public Sub 行コマンド_引子明細出力設定切替(ByVal 引子明細出力設定 As 宣言.子明細出力設定) 'Handles 子明細出力ＯＮＯＦＦ.Click

        System.Diagnostics.Debug.Print("★★★行コマンド_別紙明細")

        Me.セル選択_0から9を選択解除する()
        ' Only rows in SelectedRows after this helper runs are processed, so the count check below
        ' uses that widened selection.
        Me.セル選択_選択セルを全部行選択する()
        If Me.SelectedRows.Count = 0 Then Exit Sub


        '2018/10/26: ２回選択していた、Forを片付ける

        Dim 行index_set As New List(Of Integer)
        For Each 行 As System.Windows.Forms.DataGridViewRow In Me.SelectedRows
            行index_set.Add(行.Index)
        Next

        '項目が消え、基比較は統合消えなど原因かも

        For Each 行 As System.Windows.Forms.DataGridViewRow In Me.SelectedRows


            Dim 現在の行index As Integer = 行.Index
            Dim 現在の行 As 行要素クラス = Me.指定行要素_行指定(現在の行index)
            Select Case 現在の行.パブ行属性
                Case 宣言.行属性.G親行, 宣言.行属性.H代価行
                Case Else
                    Continue For
            End Select


            ' The row element for the child lookup is read from the current node at the same
            ' index. Its 子明細ID then locates the child node through the parent.
            Dim 子明細行 As 行要素クラス = Me.参現在ノード.指定行要素_行指定(現在の行index)
            If IsNothing(子明細行) Then Continue For


            Dim 子明細ノード As ノードクラス = Me.参親父.指定ノード(子明細行.子明細ID)
            If IsNothing(子明細ノード) Then Continue For


            子明細ノード.子明細出力設定 = 引子明細出力設定

        Next
        ' The redraw and the parent's edited flag are set even when no row qualified.
        Me.画面更新_表テキスト(True)
        Me.参親父.編集されました = True

    End Sub


    ''' <summary>
    ''' Saves copies of the selected rows, made with 拡張.深コピ, to the row-copy file. The row paste and
    ''' insert commands read that file back. Nothing in the grid changes.
    ''' </summary>
    Public Sub 行コマンド_行コピー() 'Handles 行コピー.Click
        Me.セル選択_0から9を選択解除する()
        Me.セル選択_選択セルを全部行選択する()
        If Me.SelectedRows.Count = 0 Then Exit Sub

        Dim コピー行_リスト As New List(Of 行要素クラス)

        For Each 行 As System.Windows.Forms.DataGridViewRow In Me.SelectedRows
            Dim 現在の行indexは As Integer = 行.Index
            Dim 現在の行 As 行要素クラス = Me.参現在ノード.指定行要素_行指定(現在の行indexは)
            Dim 深copy現在の行 As 行要素クラス = 拡張.深コピ(Of 行要素クラス)(現在の行)
            コピー行_リスト.Add(深copy現在の行)
        Next

        'ファイル保存してからシリ化  
        Dim C内部処理用大部屋ファイル As New FSOクラス
        Dim C行コピーのクリップわーくフルパス As String = 宣言.パス_クリップボード行コピーファイルフルパス()

        Dim コピー行_リスト2 As New List(Of 行要素クラス)
        コピー行_リスト2 = 拡張.深コピ(Of List(Of 行要素クラス))(コピー行_リスト)

        Dim ret As Boolean
        ret = C内部処理用大部屋ファイル.ファイル保存_クリップボード行リスト(C行コピーのクリップわーくフルパス, コピー行_リスト2)

#If DEBUG Then
        ' Only debug builds report the count.
        MsgBox(コピー行_リスト.Count & "行分の行をコピーしました")
#End If
    End Sub

    ''' <summary>
    ''' Saves copies of the selected rows to the cut file, then sets every selected row's kind to
    ''' blank. The rows are blanked, not removed from the node.
    ''' </summary>
    Public Sub 行コマンド_行切り取り()  'Handles 行切取.Click
        Me.セル選択_0から9を選択解除する()
        Me.セル選択_選択セルを全部行選択する()
        If Me.SelectedRows.Count = 0 Then Exit Sub

        Dim 行index_set As New List(Of Integer)
        For Each 行 As System.Windows.Forms.DataGridViewRow In Me.SelectedRows
            行index_set.Add(行.Index)
        Next

        Dim 最上位置 As Integer = 行index_set.Item(0)

        Dim C子明細行ある As Boolean = False

        ' Cutting is refused when any selected row is a child-detail or price row, because those
        ' rows carry a child detail.
        For i As Integer = 行index_set.Count - 1 To 0 Step -1
            Dim 現在の行index As Integer = 行index_set.Item(i)
            Dim 現在の行属性 As 宣言.行属性 = Me.参現在ノード.行要素リスト(現在の行index).パブ行属性
            Select Case 現在の行属性
                Case 宣言.行属性.G親行, 宣言.行属性.H代価行
                    C子明細行ある = True
                    Continue For
            End Select
        Next

        If C子明細行ある Then
            MsgBox("指定行に子明細行がありますので切り取りできません。")
            Exit Sub
        End If


        Dim 行copy_set As New List(Of 行要素クラス)

        For Each 行 As System.Windows.Forms.DataGridViewRow In Me.SelectedRows
            Dim 現在の行indexは As Integer = 行.Index
            Dim 現在の行 As 行要素クラス = Me.参現在ノード.指定行要素_行指定(現在の行indexは)
            Dim 深copy現在の行 As 行要素クラス = 拡張.深コピ(Of 行要素クラス)(現在の行)
            行copy_set.Add(深copy現在の行)
        Next

        'ファイル保存してからシリ化
        Dim C内部処理用大部屋ファイル As New FSOクラス
        Dim C行コピーのクリップわーくフルパス As String = 宣言.パス_クリップボード行切り取りファイルフルパス()

        Dim 行copy_set2 As New List(Of 行要素クラス)
        行copy_set2 = 拡張.深コピ(Of List(Of 行要素クラス))(行copy_set)

        Dim ret As Boolean
        ret = C内部処理用大部屋ファイル.ファイル保存_クリップボード行リスト(C行コピーのクリップわーくフルパス, 行copy_set2)
        ' Rows are blanked only after the save succeeds, so a failed save leaves the grid
        ' unchanged.
        If ret = False Then
            MsgBox("切り取った行を保存できませんでした")
            Exit Sub
        End If

        For Each 行 As System.Windows.Forms.DataGridViewRow In Me.SelectedRows
            Call Me.参現在ノード.属性セット_ビューから(行.Index, 宣言.行属性.B空白行, 参親父)
        Next

        Me.ClearSelection()

        Call 画面更新_表テキスト(False)
        Me.参親父.編集されました = True
        Me.安藤ログ追加("行を切り取り")
        Me.ClearSelection()
        ' Focus goes to column 10 of the first recorded row, and the original row selection is
        ' restored.
        Me.CurrentCell = Me(10, 最上位置)

        Call セル選択_選択行リスト再選択(行index_set)

        MsgBox(行copy_set.Count & "行分の行を切り取りしました")

    End Sub


End Class

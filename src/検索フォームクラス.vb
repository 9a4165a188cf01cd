''' <summary>
''' A search window that walks the nodes returned by 参親父.対象ノード順リスト, gathers each node's 検索結果要素クラス
''' results into one list, and shows them in LV1, with one row per hit. Choosing a row calls
''' 本体.検索結果切替 with the node ID and row ID kept in LV1's hidden columns 3 and 4. Replacement reads
''' those same IDs back, so a search must fill LV1 before Button3 or Button4 can act. The
''' constructor flags pick one of three layouts: text search, replace, or ふせん search. The 開いてません
''' field makes the first search of either kind resize the window only once.
''' </summary>
Public Class 検索フォームクラス

    Dim 参親父 As 親父クラス
    Dim 本体 As _MForm
    ''' <summary>
    ''' Stays True until the first search, which sets it False and moves and resizes the window;
    ''' later searches skip that step.
    ''' </summary>
    Dim 開いてません As Boolean = True
    ''' <summary>
    ''' Closes and disposes the window; Button5 does the same.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()

        Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        検索実行()

    End Sub
    ''' <summary>
    ''' Runs the ふせん search over the same node range as 検索実行, but looks for the chosen ふせん number
    ''' instead of text, then hands the merged results to 検索結果表示.
    ''' </summary>
    Public Sub 検索実行_ふせん()
        Debug.Print("入った")
        If 開いてません Then
            開いてません = False
            画面検索後に処理_他ボタン表示_サイズ変更_ふせん()
        End If

        ' The assignment before the If is always overwritten, so the net result is TopMost =
        ' Ch2.Checked.
        Me.TopMost = True
        If Ch2.Checked Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If

        Dim 処理範囲 As 宣言.処理範囲
        ' Select Case True takes the first checked button; if none is checked, the range falls
        ' back to 現在明細のみ, the same as R23.
        Select Case True
            Case R21.Checked
                処理範囲 = 宣言.処理範囲.最上位以下全て
            Case R22.Checked
                処理範囲 = 宣言.処理範囲.現在明細以下
            Case R23.Checked
                処理範囲 = 宣言.処理範囲.現在明細のみ

            Case Else
                処理範囲 = 宣言.処理範囲.現在明細のみ
        End Select

        Debug.Print(処理範囲.ToString)

        Dim 仮本ノードID As Integer
        仮本ノードID = 本体.DGV.現在ノードID
        Debug.Print("仮ノードID" & 仮本ノードID)

        Dim 仮ノード順リスト = 参親父.対象ノード順リスト(仮本ノードID, 宣言.別紙明細は.通常と別紙全部, 処理範囲, False)
        Debug.Print("仮ノード順リスト.Count●" & 仮ノード順リスト.Count)

        Dim ふせんno As Integer '検索するふせん
        ' Gives ふせんno a value from 0 to 8; if no button is checked it falls back to 0, the same as
        ' Rふせん0.
        Select Case True
            Case Rふせん0.Checked
                ふせんno = 0
            Case Rふせん1.Checked
                ふせんno = 1
            Case Rふせん2.Checked
                ふせんno = 2
            Case Rふせん3.Checked
                ふせんno = 3
            Case Rふせん4.Checked
                ふせんno = 4
            Case Rふせん5.Checked
                ふせんno = 5
            Case Rふせん6.Checked
                ふせんno = 6
            Case Rふせん7.Checked
                ふせんno = 7
            Case Rふせん8.Checked
                ふせんno = 8

            Case Else
                ふせんno = 0
        End Select

        Dim 検索結果リスト As New List(Of 検索結果要素クラス)
        Dim 仮検索結果リスト As List(Of 検索結果要素クラス)
        ' Results are appended in node order, so LV1 lists hits in the order of 仮ノード順リスト.
        For i1 As Integer = 0 To 仮ノード順リスト.Count - 1
            Dim 仮ノード = 仮ノード順リスト(i1)
            仮検索結果リスト = 仮ノード.検索結果リスト_ふせん(参親父, ふせんno)
            検索結果リスト.AddRange(仮検索結果リスト)
        Next
        Debug.Print("検索結果リスト●" & 検索結果リスト.Count)
        検索結果表示(検索結果リスト)
        Debug.Print("戻ってから　LV1.count" & LV1.Items.Count)
    End Sub
    ''' <summary>
    ''' Rebuilds LV1 from the list. On an empty list it shows a message and leaves LV1 with its
    ''' columns but no rows. Otherwise it jumps to the first hit.
    ''' </summary>
    Public Sub 検索結果表示(ByVal 検索結果リスト As List(Of 検索結果要素クラス))

        リスト初期化()


        If 検索結果リスト.Count = 0 Then
            MsgBox("検索結果が見つかりませんでした")
            Exit Sub
        End If


        For i As Integer = 0 To 検索結果リスト.Count - 1
            Dim 結果 As 検索結果要素クラス = 検索結果リスト(i)

            ' Column layout, which other handlers read by index: 0 明細名, 1 line count with "行"
            ' appended (行数 12 gives "12行"), 2 the matched text, 3 ノードID, 4 行ID.
            Dim lvi As New ListViewItem(結果.明細名)
            lvi.ToolTipText = 結果.文字列
            lvi.SubItems.Add(結果.行数 & "行")
            lvi.SubItems.Add(結果.文字列)
            lvi.SubItems.Add(結果.ノードID)
            lvi.SubItems.Add(結果.行ID)
            LV1.Items.Add(lvi)

        Next

        If IsNothing(LV1.Items) Then
            Exit Sub
        End If

        ' Moves 本体 to the first hit and selects it. Activate then gives focus back to this window.
        If LV1.Items.Count > 0 Then
            Dim リスト As ListViewItem = LV1.Items(0)
            ' CInt parses the hidden ID columns, so their order must match the SubItems.Add order
            ' above.
            Dim ノードID As Integer = CInt(リスト.SubItems(3).Text)
            Dim 行ID As Integer = CInt(リスト.SubItems(4).Text)
            本体.検索結果切替(ノードID, 行ID)
            リスト.Selected = True

            Activate()
        End If

    End Sub

    ''' <summary>
    ''' Runs the text or numeric search. Each validation shows a message and exits before anything
    ''' else changes. Numeric mode is refused while the replace panel is visible.
    ''' </summary>
    Public Sub 検索実行()
        If TB検索1.Text = "" Then
            MsgBox("検索文字列が入力されていません")
            Exit Sub
        End If
        If R数値.Checked Then
            If P置換.Visible Then
                MsgBox("数値検索では置換できません")
                Exit Sub
            End If
        End If
        If 開いてません Then
            開いてません = False
            画面検索後に処理_他ボタン表示_サイズ変更()
        End If

        ' Net result: TopMost = CH1.Checked.
        Me.TopMost = True
        If Not CH1.Checked Then
            Me.TopMost = False
        End If


        Dim ワード検索1 As String = TB検索1.Text
        Dim ワード検索2 As String = TB検索2.Text
        Dim ワード検索3 As String = TB検索3.Text

        Dim ワード絞込1 As String = TB絞込1.Text
        Dim ワード絞込2 As String = TB絞込2.Text

        ' Numeric mode converts the first word to narrow characters with StrConv and removes
        ' commas, so "１，２００" becomes "1200". It then rejects empty input, input that 標準.判定数値かどうか
        ' rejects, "0", and single characters. It also hides P2.
        If R数値.Checked Then
            P2.Visible = False
            ワード検索1 = StrConv(ワード検索1, VbStrConv.Narrow)
            ワード検索1 = ワード検索1.Replace(",", "")

            If ワード検索1 = "" Then
                MsgBox("検索文字が入力されていません")
                Exit Sub
            End If
            If Not 標準.判定数値かどうか(ワード検索1) Then
                MsgBox("入力値は数値ではありません")
                Exit Sub
            End If
            If ワード検索1 = "0" Then
                MsgBox("「0」は検索できません")
                Exit Sub
            End If
            ' The check runs after the commas are removed, so "5" is refused and "12" passes.
            If ワード検索1.ToString.Length < 2 Then
                MsgBox("数字１文字は検索できません")
                Exit Sub
            End If
            ワード検索1 = " " & ワード検索1 & " "
            ' Only shows a warning. The other words are still passed unchanged to 検索結果リスト below.
            If ワード検索2 <> "" Or ワード検索3 <> "" Or ワード絞込1 <> "" Or ワード絞込2 <> "" Then
                MsgBox("検索文字列が複数設定されていますが" & vbCrLf & "数値検索ではひとつの検索文字以外は無視されます")
            End If
        End If

        Dim 処理範囲 As 宣言.処理範囲
        Select Case True
            Case R1.Checked
                処理範囲 = 宣言.処理範囲.最上位以下全て
            Case R2.Checked
                処理範囲 = 宣言.処理範囲.現在明細以下
            Case R3.Checked
                処理範囲 = 宣言.処理範囲.現在明細のみ

            Case Else
                処理範囲 = 宣言.処理範囲.現在明細のみ
        End Select

        If ワード検索1 = "" Then
            Exit Sub
        End If

        Dim 仮本ノードID As Integer
        仮本ノードID = 本体.DGV.現在ノードID

        Dim 仮ノード順リスト = 参親父.対象ノード順リスト(仮本ノードID, 宣言.別紙明細は.通常と別紙全部, 処理範囲, False)

        Dim 検索結果リスト As New List(Of 検索結果要素クラス)
        Dim 仮検索結果リスト As List(Of 検索結果要素クラス)

        For i1 As Integer = 0 To 仮ノード順リスト.Count - 1
            Dim 仮ノード = 仮ノード順リスト(i1)
            ' The last argument to 検索結果リスト is True in numeric mode and False for text search; all
            ' five words are passed either way.
            If R数値.Checked Then
                仮検索結果リスト = 仮ノード.検索結果リスト(ワード検索1, ワード検索2, ワード検索3, ワード絞込1, ワード絞込2, 参親父, True)
            Else
                仮検索結果リスト = 仮ノード.検索結果リスト(ワード検索1, ワード検索2, ワード検索3, ワード絞込1, ワード絞込2, 参親父, False)
            End If
            検索結果リスト.AddRange(仮検索結果リスト)
        Next

        検索結果表示(検索結果リスト)

    End Sub
    ''' <summary>
    ''' Clear removes both items and columns, so the columns are added again each time. Columns 3
    ''' and 4 have width 0, which hides the IDs but keeps them readable from SubItems.
    ''' </summary>
    Private Sub リスト初期化()
        LV1.Clear()
        LV1.View = View.Details
        LV1.AllowColumnReorder = False
        LV1.CheckBoxes = False
        LV1.FullRowSelect = True
        LV1.Sorting = SortOrder.None
        LV1.Columns.Clear()
        LV1.Columns.Add("明細名", 200, HorizontalAlignment.Left)
        LV1.Columns.Add("行", 30, HorizontalAlignment.Left)
        LV1.Columns.Add("文字列", 500, HorizontalAlignment.Left)
        LV1.Columns.Add("明細ID", 0, HorizontalAlignment.Left)
        LV1.Columns.Add("行ID", 0, HorizontalAlignment.Left)

    End Sub
    ''' <summary>
    ''' Makes the window full screen height and aligns its right edge with the primary screen's
    ''' right edge. With a screen 1920 wide and a form 400 wide, Left becomes 1520.
    ''' </summary>
    Public Sub 画面検索後に処理_他ボタン表示_サイズ変更()
        Me.Height = Screen.PrimaryScreen.Bounds.Height
        Me.Top = 0
        Me.Left = Screen.PrimaryScreen.Bounds.Width - Me.Width
        ' Runs before the numeric branch in 検索実行, so a numeric search hides P2 again right after
        ' this shows it.
        If Not P置換.Visible Or Not R数値.Checked Then
            P2.Visible = True
        End If

        CH1.Visible = True
    End Sub
    ''' <summary>
    ''' Same placement as the text-search version, but it leaves P2 alone.
    ''' </summary>
    Public Sub 画面検索後に処理_他ボタン表示_サイズ変更_ふせん()

        Me.Height = Screen.PrimaryScreen.Bounds.Height
        Me.Top = 0
        Me.Left = Screen.PrimaryScreen.Bounds.Width - Me.Width
        CH1.Visible = True
    End Sub
    Public Sub New(ByRef 引本体 As _MForm, ByRef 引親父 As 親父クラス, Optional ByVal 置換です As Boolean = False, Optional ByVal ふせんです As Boolean = False)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        本体 = 引本体
        ' Turns on double buffering with user painting to reduce flicker when the form redraws.
        SetStyle(ControlStyles.DoubleBuffer, True)
        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)

        参親父 = 引親父
        ' 置換です is tested first, so if both flags are True the replace layout wins. Each case sets
        ' which panels show and the starting height.
        Select Case True
            Case 置換です
                Me.Text = "置換"
                P検索.Visible = True
                P置換.Visible = True
                Pふせん.Visible = False
                Me.Height = 250
                GroupBox3.Visible = False
            Case ふせんです
                Me.Text = "ふせん検索"
                P検索.Visible = False
                P置換.Visible = False
                Pふせん.Visible = True
                Me.Height = 267
                ' Labels 1 to 8 come from 文字列リスト_ふせん; Rふせん0 keeps its designer text.
                Rふせん1.Text = 参親父.ポプリ設定.文字列リスト_ふせん(1)
                Rふせん2.Text = 参親父.ポプリ設定.文字列リスト_ふせん(2)
                Rふせん3.Text = 参親父.ポプリ設定.文字列リスト_ふせん(3)
                Rふせん4.Text = 参親父.ポプリ設定.文字列リスト_ふせん(4)
                Rふせん5.Text = 参親父.ポプリ設定.文字列リスト_ふせん(5)
                Rふせん6.Text = 参親父.ポプリ設定.文字列リスト_ふせん(6)
                Rふせん7.Text = 参親父.ポプリ設定.文字列リスト_ふせん(7)
                Rふせん8.Text = 参親父.ポプリ設定.文字列リスト_ふせん(8)
            Case Else
                P検索.Visible = True
                P置換.Visible = False
                Pふせん.Visible = False
                Me.Height = 200
        End Select
    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Close()
        Dispose()

    End Sub

    ''' <summary>
    ''' Reads the IDs from the hidden columns of the first selected row. TopMost follows CH1 in
    ''' search or replace mode and Ch2 in ふせん mode; the constructor never shows P検索 and Pふせん
    ''' together.
    ''' </summary>
    Private Sub LV1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LV1.DoubleClick
        Dim リスト As ListViewItem = LV1.SelectedItems(0)
        Dim ノードID As Integer = CInt(リスト.SubItems(3).Text)
        Dim 行ID As Integer = CInt(リスト.SubItems(4).Text)

        If P検索.Visible Then
            If CH1.Checked Then
                Me.TopMost = True
            Else
                Me.TopMost = False
            End If
        End If
        If Pふせん.Visible Then
            If Ch2.Checked Then
                Me.TopMost = True
            Else
                Me.TopMost = False
            End If
        End If

        本体.検索結果切替(ノードID, 行ID)

        リスト.Selected = True

        Activate()

    End Sub

    ''' <summary>
    ''' Starts the ふせん search.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        検索実行_ふせん()
    End Sub


    ''' <summary>
    ''' Replaces text in exactly one selected result row. It needs a non-empty search word and
    ''' replacement, and refuses numeric mode.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If IsNothing(LV1.Items) Then
            MsgBox("検索結果がありません")
            Exit Sub
        End If
        If LV1.Items.Count < 1 Then
            MsgBox("検索結果がありません")
            Exit Sub
        End If

        If LV1.SelectedItems.Count <> 1 Then
            MsgBox("行は１つだけ選択して実行してください")
            Exit Sub
        End If


        Dim ワード検索1 As String = TB検索1.Text
        Dim ワード置換 As String = TB置換.Text
        If ワード検索1 = "" Then
            MsgBox("検索文字列が入力されていません")
            Exit Sub
        End If
        If ワード置換 = "" Then
            MsgBox("置換文字列が入力されていません")
            Exit Sub
        End If
        If R数値.Checked Then
            MsgBox("数値は置換できません")
            Exit Sub
        End If

        Dim リスト As ListViewItem = LV1.SelectedItems(0)
        Dim ノードID As Integer = CInt(リスト.SubItems(3).Text)
        Dim 行ID As Integer = CInt(リスト.SubItems(4).Text)

        ' Saves the selected row indexes of 本体.DGV before the replacement and the full refresh,
        ' then sets them back afterwards.
        Dim リスト_置換前選択行idxリスト As New List(Of Integer)

        リスト_置換前選択行idxリスト = 本体.DGV.リスト取得_選択行idxリスト


        置換実行(ノードID, 行ID)

        本体.画面更新コマンド_全て更新_表レイアウト更新付き()

        本体.DGV.セット選択行idxリスト(リスト_置換前選択行idxリスト)

    End Sub

    ''' <summary>
    ''' Replace-all. It checks that LV1 has rows and that numeric mode is off, then 置換実行_全部 asks for
    ''' confirmation.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If IsNothing(LV1.Items) Then
            MsgBox("検索結果がありません")
            Exit Sub
        End If
        If LV1.Items.Count < 1 Then
            MsgBox("検索結果がありません")
            Exit Sub
        End If

        Dim ワード検索1 As String = TB検索1.Text
        Dim ワード置換 As String = TB置換.Text
        If ワード検索1 = "" Then
            MsgBox("検索文字列が入力されていません")
            Exit Sub
        End If
        If ワード置換 = "" Then
            MsgBox("置換文字列が入力されていません")
            Exit Sub
        End If
        If R数値.Checked Then
            MsgBox("数値は置換できません")
            Exit Sub
        End If

        置換実行_全部()

        本体.画面更新コマンド_全て更新_表レイアウト更新付き()
    End Sub
    ''' <summary>
    ''' Finds the row by node ID and row ID and replaces TB検索1 with TB置換 in seven fields: 記号, 名称,
    ''' 仕様, both 単位 and both 備考. It uses the current text box values, not the values from when the
    ''' search ran.
    ''' </summary>
    Public Sub 置換実行(ByVal ノードID As Integer, ByVal 行ID As Integer)
        If P検索.Visible Then
            If CH1.Checked Then
                Me.TopMost = True
            Else
                Me.TopMost = False
            End If
        End If
        If Pふせん.Visible Then
            If Ch2.Checked Then
                Me.TopMost = True
            Else
                Me.TopMost = False
            End If
        End If


        Dim ノード = 参親父.指定ノード(ノードID)
        Dim 行 As 行要素クラス = ノード.指定行要素_行ID指定(行ID)

        Dim ワード検索1 As String = TB検索1.Text
        Dim ワード置換 As String = TB置換.Text

        Dim 記号 As String = 行._記号
        Dim 名称 As String = 行._名称
        Dim 仕様 As String = 行._仕様
        Dim 単位1 As String = 行._単位(0)
        Dim 備考1 As String = 行._備考(0)
        Dim 単位2 As String = 行._単位(1)
        Dim 備考2 As String = 行._備考(1)

        ' A field is written back only when it is non-empty and 判定_指定文字列を含む2018 finds the word.
        ' String.Replace changes every occurrence, so 名称 "A管A" with A→B becomes "B管B".
        If 記号 <> "" Then
            If 標準.判定_指定文字列を含む2018(記号, ワード検索1) Then
                記号 = 記号.Replace(ワード検索1, ワード置換)
                行._記号 = 記号
            End If
        End If
        If 名称 <> "" Then
            If 標準.判定_指定文字列を含む2018(名称, ワード検索1) Then
                名称 = 名称.Replace(ワード検索1, ワード置換)
                行._名称 = 名称
            End If
        End If
        If 仕様 <> "" Then
            If 標準.判定_指定文字列を含む2018(仕様, ワード検索1) Then
                仕様 = 仕様.Replace(ワード検索1, ワード置換)
                行._仕様 = 仕様
            End If
        End If
        If 単位1 <> "" Then
            If 標準.判定_指定文字列を含む2018(単位1, ワード検索1) Then
                単位1 = 単位1.Replace(ワード検索1, ワード置換)
                行._単位(0) = 単位1
            End If
        End If
        If 備考1 <> "" Then
            If 標準.判定_指定文字列を含む2018(備考1, ワード検索1) Then
                備考1 = 備考1.Replace(ワード検索1, ワード置換)
                行._備考(0) = 備考1
            End If
        End If
        If 単位2 <> "" Then
            If 標準.判定_指定文字列を含む2018(単位2, ワード検索1) Then
                単位2 = 単位2.Replace(ワード検索1, ワード置換)
                行._単位(1) = 単位2
            End If
        End If
        If 備考2 <> "" Then
            If 標準.判定_指定文字列を含む2018(備考2, ワード検索1) Then
                備考2 = 備考2.Replace(ワード検索1, ワード置換)
                行._備考(1) = 備考2
            End If
        End If

        ' After an edit, title rows copy their text up to the upper node, and G親行 or H代価行 rows
        ' copy theirs down to the lower nodes. Other row types are not propagated.
        Select Case 行.パブ行属性
            Case 宣言.行属性.Cタイトル行
                ノード.タイトル行の文字を上位ノードにコピー(参親父)
            Case 宣言.行属性.G親行, 宣言.行属性.H代価行
                ノード.親行の文字を下位ノードにコピー_各行(行, 参親父)
        End Select

    End Sub
    ''' <summary>
    ''' Asks for two Yes/No confirmations, then runs 置換実行 on every row in LV1, selected or not.
    ''' </summary>
    Public Sub 置換実行_全部()
        Dim ワード検索1 As String = TB検索1.Text
        Dim ワード置換 As String = TB置換.Text
        If ワード検索1 = "" Then
            MsgBox("検索文字列が入力されていません")
            Exit Sub
        End If
        If ワード置換 = "" Then
            MsgBox("置換文字列が入力されていません")
            Exit Sub
        End If

        If MsgBox("検索結果を全部置換しますか?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        If MsgBox("元に戻せませんがよろしいですか?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        For i As Integer = 0 To LV1.Items.Count - 1
            Dim リスト As ListViewItem = LV1.Items(i)
            ' The IDs come from the hidden columns, so this loop needs the layout built in 検索結果表示.
            Dim ノードID As Integer = CInt(リスト.SubItems(3).Text)
            Dim 行ID As Integer = CInt(リスト.SubItems(4).Text)
            置換実行(ノードID, 行ID)

        Next

    End Sub

End Class

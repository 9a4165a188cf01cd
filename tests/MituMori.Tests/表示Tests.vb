''' <summary>
''' Moving through the estimate and what the screen shows: levels, panels, pages, totals and the
''' display options, through the main window's own controls and keys.
''' </summary>
Public Class 表示Tests

    ''' <summary>
    ''' Makes the given row of the shown sheet a child-detail row and goes down into it with Ctrl+↓.
    ''' </summary>
    Private Shared Sub 子明細に下りる(画面 As _MForm, 行 As Integer)
        画面.DGV.CurrentCell = 画面.DGV(11, 行)
        画面.DGV.行コマンド_属性変更(行属性.G親行)
        画面.DGV.CurrentCell = 画面.DGV(11, 行)
        キー(画面, Keys.Control Or Keys.Down)
    End Sub

    ''' <summary>
    ''' Quantity 2 and unit price 1500 in child row 3 give 2 × 1500 = 3,000. After Ctrl+Up returns
    ''' to node 0, that amount shows in column 16 of parent row 5.
    ''' </summary>
    <Fact>
    Public Sub 子明細に下りて入力し上に戻ると親行に子明細の合計が出る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            子明細に下りる(画面, 5)
            Dim 子ID As Integer = 画面.DGV.現在ノードID
            ' The top sheet has ID 0, so a nonzero ID shows the move left it.
            Assert.NotEqual(0, 子ID)
            セルに入力(画面, 11, 3, "型枠")
            セルに入力(画面, 親父(画面)._数量列0, 3, "2")
            セルに入力(画面, 15, 3, "1500")

            キー(画面, Keys.Control Or Keys.Up)

            Assert.Equal(0, 画面.DGV.現在ノードID)
            ' Row 5 still links to the child node it opened.
            Assert.Equal(子ID, 画面.DGV.指定行要素_行指定(5).子明細ID)
            Assert.Equal("3,000", 画面.DGV(16, 5).FormattedValue)
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' On the top sheet the up button leaves node 0 shown.
    ''' </summary>
    <Fact>
    Public Sub 最上位明細から上には移動しない()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            画面.BTN上位.PerformClick()
            Assert.Equal(0, 画面.DGV.現在ノードID)
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' Opens children from rows 5 and 6, with one upper level shown. A mouse press on the first
    ''' child's item in the right-hand list then switches the grid back to that child.
    ''' </summary>
    <Fact>
    Public Sub 左のパネルで別の子明細をクリックするとその明細に切り替わる()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            子明細に下りる(画面, 5)
            Dim 一つ目 As Integer = 画面.DGV.現在ノードID
            画面.BTN上位.PerformClick()
            子明細に下りる(画面, 6)
            画面.上位１階層TB.PerformClick()

            Dim パネル As _ノードビュー = 画面.ノードリスト右
            ' The item is found by its second column, which holds the node ID as text.
            Dim 項目 As ListViewItem = パネル.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = 一つ目.ToString)
            ' OnMouseDown is protected, so it is called by reflection at a point 5 and 2 pixels
            ' inside the item.
            Dim 押す = GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            押す.Invoke(パネル, {New MouseEventArgs(MouseButtons.Left, 1, 項目.Bounds.X + 5, 項目.Bounds.Y + 2, 0)})

            Assert.Equal(一つ目, 画面.DGV.現在ノードID)
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' Goes two levels down from row 5 and shows all panels. A full enter, move, down, up sequence
    ''' on tab "0" must switch to the top sheet, and Ctrl+Down with the pointer still over the tabs
    ''' must still open row 5's child.
    ''' </summary>
    <Fact>
    Public Sub 三階層目から上のタブで最上位明細を押すとエラーなく移りマウスがタブ上でも子明細に下りる()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            子明細に下りる(画面, 5)
            子明細に下りる(画面, 5)
            画面.全部表示ToolStripMenuItem.PerformClick()
            Dim タブ As _ノードタブクラス = 画面.ノードタブ上
            Assert.Equal("0", タブ.TabPages(0).Name)
            Dim 枠 = タブ.GetTabRect(0)
            Dim マウス = New MouseEventArgs(MouseButtons.Left, 1, 枠.X + 5, 枠.Y + 5, 0)
            ' OnMouseEnter takes plain EventArgs; the other three take the same MouseEventArgs at
            ' 5,5 inside tab 0.
            Dim 送る = Sub(操作 As String) GetType(Control).GetMethod(操作, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(タブ, {If(操作 = "OnMouseEnter", EventArgs.Empty, マウス)})
            For Each 操作 In {"OnMouseEnter", "OnMouseMove", "OnMouseDown", "OnMouseUp"}
                送る(操作)
            Next
            ' DoEvents runs any queued messages before the ID is read.
            Application.DoEvents()
            Assert.Equal(0, 画面.DGV.現在ノードID)

            ' The mouse is still over the tabs when Ctrl+Down opens the child of row 5.
            送る("OnMouseMove")
            ' The child ID is read from the model before the key, so the check compares against
            ' the row's own link.
            Dim 子ID As Integer = 画面.DGV.指定行要素_行指定(5).子明細ID
            画面.DGV.CurrentCell = 画面.DGV(11, 5)
            キー(画面, Keys.Control Or Keys.Down)
            Application.DoEvents()
            Assert.Equal(子ID, 画面.DGV.現在ノードID)
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' Adding a page grows the grid by exactly the page row count from the app settings. PageDown
    ''' then makes the page text start with "2/".
    ''' </summary>
    <Fact>
    Public Sub 頁追加で行が一頁分増えPageDownで頁番号が進む()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            Dim 頁行数 As Integer = 親父(画面).アプリ設定.帳票設定_頁行数
            Dim 行数 As Integer = 画面.DGV.RowCount
            画面.ToolStripButton4.PerformClick()
            Assert.Equal(行数 + 頁行数, 画面.DGV.RowCount)

            キー(画面, Keys.PageDown)
            Assert.StartsWith("2/", 画面.消TB頁数.Text)
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' The total-update button adds a total row to the top sheet. The child is then changed
    ''' directly in the model to 4 × 250, and 再計算 must bring 1,000 into column 16 of row 5.
    ''' </summary>
    <Fact>
    Public Sub 合計更新で合計行が入り再計算で子明細の変更が親行に出る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            子明細に下りる(画面, 5)
            Dim 子 As ノードクラス = 画面.DGV.参現在ノード
            画面.BTN上位.PerformClick()
            画面.ToolStripButton8.PerformClick()
            Assert.Contains(画面.DGV.参現在ノード.行要素リスト, Function(r) r.パブ行属性 = 行属性.L合計)

            子.セルデータ更新_手入力でセル変更(3, 親父(画面)._数量列0, "4", 親父(画面))
            子.セルデータ更新_手入力でセル変更(3, 15, "250", 親父(画面))
            画面.再計算ToolStripMenuItem.PerformClick()
            Assert.Equal("1,000", 画面.DGV(16, 5).FormattedValue)
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' Each tuple is a control and the upper and left panel counts expected after clicking it. The
    ''' control's text is carried in both tuples, so a failure names the item.
    ''' </summary>
    <Fact>
    Public Sub 上位階層メニューでパネルの数が変わる()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            子明細に下りる(画面, 5)
            ' Read once before the loop, so each check reads the same settings object the clicks
            ' change.
            Dim 設定 As ポプリ動作設定クラス = 親父(画面).ポプリ設定
            For Each 場合 In {(画面.全部表示ToolStripMenuItem, 2, 4), (画面.上に１階層表示ToolStripMenuItem, 1, 4),
                              (画面.上位２階層TB, 1, 2), (画面.ToolStripMenuItem3, 1, 4), (画面.ToolStripMenuItem4, 1, 3),
                              (画面.上に２階層表示ToolStripMenuItem, 2, 3), (画面.上位１階層TB, 2, 1),
                              (画面.上に表示しないToolStripMenuItem, 0, 1), (画面.左に表示しないToolStripMenuItem, 0, 0),
                              (画面.全部表示ToolStripMenuItem, 2, 4), (画面.上位表示しないTB, 0, 0)}
                場合.Item1.PerformClick()
                Assert.Equal((場合.Item1.Text, 場合.Item2, 場合.Item3), (場合.Item1.Text, 設定.画面表示_階層パネル表示数_上, 設定.画面表示_階層パネル表示数_左))
                ' The upper tab shows only at upper count 2, the far-left list only at left count
                ' 4, and the right list whenever the left count is above 0.
                Assert.Equal(場合.Item2 = 2, 画面.ノードタブ上.Visible)
                Assert.Equal(場合.Item3 = 4, 画面.ノードリスト左左左.Visible)
                Assert.Equal(場合.Item3 > 0, 画面.ノードリスト右.Visible)
            Next
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' The up-levels toolbar button opens the level context menu.
    ''' </summary>
    <Fact>
    Public Sub 上位ボタンで階層メニューが出る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            画面.消ToolStripButton11.PerformClick()
            Assert.True(画面.CMS階層.Visible)
            画面.CMS階層.Close()
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the budget column by menu and hides it by toolbar button, checking the setting, the
    ''' button's check and column 21. The budget-value option is stored as −1 when on and 0 when
    ''' off.
    ''' </summary>
    <Fact>
    Public Sub 予算欄と予算値の表示を切り替えるとボタンのチェックも変わる()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            Dim 設定 As ポプリ動作設定クラス = 親父(画面).ポプリ設定
            画面.表示するToolStripMenuItem.PerformClick()
            Assert.True(設定.画面表示_予算欄を表示する)
            Assert.True(画面.消TB予算欄.Checked)
            Assert.True(画面.DGV.Columns(21).Visible)
            画面.消TB予算欄.PerformClick()
            Assert.False(画面.消TB予算欄.Checked)
            Assert.False(画面.DGV.Columns(21).Visible)

            画面.見積値の上に表示するToolStripMenuItem.PerformClick()
            Assert.Equal(-1, 設定.画面設定_予算金額も表示する)
            Assert.True(画面.消TB予算値.Checked)
            画面.消TB予算値.PerformClick()
            Assert.Equal(0, 設定.画面設定_予算金額も表示する)
            Assert.False(画面.消TB予算値.Checked)
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' The font-size menu opens a modal dialog. A 50 ms timer, fired from the dialog's message
    ''' loop, sets its only NumericUpDown to 14 and closes it with OK.
    ''' </summary>
    <Fact>
    Public Sub 画面フォントの大きさを変えると表の文字が変わる()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            Dim タイマー As New Timer With {.Interval = 50}
            AddHandler タイマー.Tick,
                Sub()
                    ' ToList copies the open forms first, since setting DialogResult closes a
                    ' dialog while the list is being walked.
                    For Each 窓 As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                        窓.Controls.OfType(Of NumericUpDown).Single().Value = 14
                        窓.DialogResult = DialogResult.OK
                    Next
                End Sub
            タイマー.Start()
            画面.フォントサイズToolStripMenuItem1.PerformClick()
            タイマー.Dispose()

            Assert.Equal(14.0F, 親父(画面).アプリ設定.フォント_文字サイズ_画面)
            Assert.Equal(14.0F, 画面.DGV.DefaultCellStyle.Font.Size)
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' A handler makes the grid's own text of the name cell 40 squares long, so it alone could
    ''' reach the right half. Every pixel of that half, kept off the edges, must stay brighter than
    ''' 0.5.
    ''' </summary>
    <Fact>
    Public Sub 名称のセルには描いた文字だけが出て表自身の文字は重ならない()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            セルに入力(画面, 11, 3, "型枠")
            画面.DGV.ClearSelection()
            ' The grid's own text of the cell is made long, so that only it could reach the
            ' right half of the cell.
            AddHandler 画面.DGV.CellFormatting,
                Sub(s, e)
                    If e.RowIndex = 3 AndAlso e.ColumnIndex = 11 Then e.Value = StrDup(40, "■")
                End Sub
            Dim 枠 As Drawing.Rectangle = 画面.DGV.GetCellDisplayRectangle(11, 3, False)
            Using 絵 As New Drawing.Bitmap(画面.DGV.Width, 画面.DGV.Height)
                画面.DGV.DrawToBitmap(絵, New Drawing.Rectangle(Drawing.Point.Empty, 絵.Size))
                ' x runs from the cell's middle to 4 pixels before its right edge; y runs from 2
                ' below the top to 3 above the bottom.
                For x As Integer = 枠.Left + 枠.Width \ 2 To 枠.Right - 4
                    For y As Integer = 枠.Top + 2 To 枠.Bottom - 3
                        ' The message names the x,y of the first dark pixel.
                        Assert.True(絵.GetPixel(x, y).GetBrightness() > 0.5F, x & "," & y)
                    Next
                Next
            End Using
        Finally
            閉じる(画面)
        End Try
    End Sub

End Class

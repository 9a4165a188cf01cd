''' <summary>
''' Editing rows from the main window: insert, delete, clear, copy, cut, paste, child-detail copy,
''' group, attributes, undo and the row and cell menus.
''' </summary>
Public Class 行編集Tests

    ''' <summary>
    ''' Types 文字 into the name column of 行 as a key press followed by the new cell value.
    ''' </summary>
    Private Shared Sub 打つ(画面 As _MForm, 行 As Integer, 文字 As String)
        画面.DGV.CurrentCell = 画面.DGV(11, 行)
        キー(画面, Keys.A)
        画面.DGV.CurrentCell.Value = 文字
    End Sub

    ''' <summary>
    ''' Selects the name cells of the rows, as a drag over them does.
    ''' </summary>
    Private Shared Sub セルを選ぶ(画面 As _MForm, ParamArray 行() As Integer)
        画面.DGV.ClearSelection()
        画面.DGV.CurrentCell = 画面.DGV(11, 行(0))
        ' ClearSelection drops any earlier selection and the current cell is the first row given,
        ' so only these name cells end up selected.
        For Each r As Integer In 行
            画面.DGV(11, r).Selected = True
        Next
    End Sub

    ''' <summary>
    ''' Selects one whole row, as a click on its number does.
    ''' </summary>
    Private Shared Sub 行を選ぶ(画面 As _MForm, 行 As Integer)
        画面.DGV.ClearSelection()
        画面.DGV.CurrentCell = 画面.DGV(0, 行)
        画面.DGV.Rows(行).Selected = True
    End Sub

    ''' <summary>
    ''' Runs a command that may refuse with a message box, answering it with OK.
    ''' </summary>
    Private Shared Sub 答えて(操作 As Action)
        ダイアログに答える(操作, DialogResult.OK)
    End Sub

    ''' <summary>
    ''' The name on screen in 行, checked against the sheet.
    ''' </summary>
    Private Shared Function 名称(画面 As _MForm, 行 As Integer) As String
        ' The grid cell and the current node's row element must agree, so every name check also
        ' fails if the screen and the model drift apart.
        Assert.Equal(画面.DGV.参現在ノード.行要素リスト(行)._名称, CStr(画面.DGV(11, 行).Value))
        Return 画面.DGV.参現在ノード.行要素リスト(行)._名称
    End Function

    ''' <summary>
    ''' Reads the attribute from the current node's row element, not from the grid.
    ''' </summary>
    Private Shared Function 属性(画面 As _MForm, 行 As Integer) As 行属性
        Return 画面.DGV.参現在ノード.行要素リスト(行).パブ行属性
    End Function

    ''' <summary>
    ''' Round 1 inserts at row 2 and undoes it, leaving 鉄筋 at row 2 with redo on; round 2 repeats
    ''' the insert from that state. After the second undo exactly one step can be redone, which the
    ''' Ctrl+Y at the end uses.
    ''' </summary>
    <Fact>
    Public Sub 挿入キーで空行が入りCtrlZで消えCtrlYで戻る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            打つ(画面, 2, "鉄筋")
            ' Undo after an undo and a new edit restores the kept sheet, not the edited one.
            For 回 As Integer = 1 To 2
                セルを選ぶ(画面, 2)
                答えて(Sub() キー(画面, Keys.Insert))
                ' The inserted row is empty and the old row 2 now sits one row lower.
                Assert.Equal("", 名称(画面, 2))
                Assert.Equal("鉄筋", 名称(画面, 3))
                Assert.True(画面.元に戻すボタン1.Enabled)
                キー(画面, Keys.Control Or Keys.Z)
                ' Undo removes the blank row, so the rows below move back up by one.
                Assert.Equal("鉄筋", 名称(画面, 2))
                Assert.Equal("", 名称(画面, 3))
                Assert.True(画面.やり直しボタン1.Enabled)
            Next
            キー(画面, Keys.Control Or Keys.Y)
            ' Redo puts the blank row back, so 鉄筋 is at row 3 again and no further redo is held.
            Assert.Equal("鉄筋", 名称(画面, 3))
            Assert.False(画面.やり直しボタン1.Enabled)
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' Ctrl+Delete on a whole selected row removes it and closes the gap: 型枠 moves from row 3 to
    ''' row 2, and the toolbar undo button restores it.
    ''' </summary>
    <Fact>
    Public Sub CtrlDeleteで行が詰まり元に戻すで戻る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            打つ(画面, 2, "鉄筋")
            打つ(画面, 3, "型枠")
            行を選ぶ(画面, 2)
            答えて(Sub() キー(画面, Keys.Control Or Keys.Delete))
            Assert.Equal("型枠", 名称(画面, 2))
            画面.元に戻すボタン1.PerformClick()
            Assert.Equal("鉄筋", 名称(画面, 2))
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' A row made a child-detail parent with F6 is guarded: deleting asks first (answered No here)
    ''' and cutting refuses with a message, so the row keeps both its attribute and its name.
    ''' </summary>
    <Fact>
    Public Sub 子明細のある行は削除の前に尋ね切り取りは断る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            打つ(画面, 2, "基礎工事")
            セルを選ぶ(画面, 2)
            キー(画面, Keys.F6)
            Assert.Equal(行属性.G親行, 属性(画面, 2))
            答えたダイアログ.Clear()
            セルを選ぶ(画面, 2)
            ダイアログに答える(Sub() 画面.BTN行削除.PerformClick(), DialogResult.No)
            セルを選ぶ(画面, 2)
            答えて(Sub() 画面.ToolStripMenuItem8.PerformClick())
            ' The list was cleared just before, so index 0 is the delete question and index 1 the
            ' cut refusal, in that order.
            Assert.Contains("子明細行がありますが削除してもよろしいですか", 答えたダイアログ(0))
            Assert.Contains("切り取りできません", 答えたダイアログ(1))
            ' Neither the declined delete nor the refused cut changed the row.
            Assert.Equal(行属性.G親行, 属性(画面, 2))
            Assert.Equal("基礎工事", 名称(画面, 2))
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' Clear leaves the row in place as a blank row instead of removing it, and Ctrl+Z brings the
    ''' name back.
    ''' </summary>
    <Fact>
    Public Sub 行をクリアすると空白行になり元に戻せる()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            打つ(画面, 2, "鉄筋")
            セルを選ぶ(画面, 2)
            答えて(Sub() 画面.BTN行クリア.PerformClick())
            Assert.Equal(行属性.B空白行, 属性(画面, 2))
            Assert.Equal("", 名称(画面, 2))
            キー(画面, Keys.Control Or Keys.Z)
            Assert.Equal("鉄筋", 名称(画面, 2))
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' Copy takes rows 2 and 3. Paste over row 6 overwrites rows 6 and 7, while insert at row 3
    ''' pushes the rows below down.
    ''' </summary>
    <Fact>
    Public Sub コピーした行を貼付し挿入する()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            打つ(画面, 2, "鉄筋")
            打つ(画面, 3, "型枠")
            セルを選ぶ(画面, 2, 3)
            答えて(Sub() 画面.BTN行コピー.PerformClick())
            行を選ぶ(画面, 6)
            答えて(Sub() 画面.行ボタンコピー行貼付.PerformClick())
            Assert.Equal({"鉄筋", "型枠"}, {名称(画面, 6), 名称(画面, 7)})
            行を選ぶ(画面, 3)
            答えて(Sub() 画面.行ボタンコピー行挿入.PerformClick())
            ' Insert at row 3: 鉄筋 stays at 2, the copied 鉄筋 and 型枠 fill 3 and 4, and the old 型枠
            ' moves to 5.
            Assert.Equal({"鉄筋", "鉄筋", "型枠", "型枠"}, {名称(画面, 2), 名称(画面, 3), 名称(画面, 4), 名称(画面, 5)})
            キー(画面, Keys.Control Or Keys.Z)
            ' One Ctrl+Z takes back only the insert, so rows 2 to 4 are as they were before it.
            Assert.Equal({"鉄筋", "型枠", ""}, {名称(画面, 2), 名称(画面, 3), 名称(画面, 4)})
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' Cut empties the row and writes it to the clipboard-cut file. Pasting the cut row at row 5
    ''' deletes that file, and Ctrl+Z takes the paste back.
    ''' </summary>
    <Fact>
    Public Sub 切り取った行を貼付すると切り取りファイルが消える()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            打つ(画面, 2, "鉄筋")
            セルを選ぶ(画面, 2)
            答えて(Sub() 画面.ToolStripMenuItem8.PerformClick())
            Assert.Equal("", 名称(画面, 2))
            Assert.True(IO.File.Exists(宣言.パス_クリップボード行切り取りファイルフルパス()))
            行を選ぶ(画面, 5)
            答えて(Sub() 画面.行ボタン切り取り行貼付.PerformClick())
            Assert.Equal("鉄筋", 名称(画面, 5))
            Assert.False(IO.File.Exists(宣言.パス_クリップボード行切り取りファイルフルパス()))
            キー(画面, Keys.Control Or Keys.Z)
            Assert.Equal("", 名称(画面, 5))
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' After 鉄筋 is typed into the child sheet, switching to node 0 returns to the top sheet. The
    ''' parent row is then copied with its child detail and pasted at row 6.
    ''' </summary>
    <Fact>
    Public Sub 子明細をコピーして空白行に貼付する()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            Dim 表 As _表画面クラス = 画面.DGV
            打つ(画面, 2, "基礎工事")
            セルを選ぶ(画面, 2)
            キー(画面, Keys.F6)
            セルを選ぶ(画面, 2)
            表.表コマンド_下位明細に移動()
            打つ(画面, 2, "鉄筋")
            表.ノード開閉_ノード切替スイッチ_ID指定(0)
            行を選ぶ(画面, 2)
            答えて(Sub() 画面.親行コピーBTN.PerformClick())
            行を選ぶ(画面, 6)
            答えて(Sub() 画面.親行貼付BTN.PerformClick())
            Dim 貼付行 As 行要素クラス = 表.参現在ノード.行要素リスト(6)
            Assert.Equal(行属性.G親行, 貼付行.パブ行属性)
            Assert.Equal("基礎工事", 名称(画面, 6))
            ' A different ID shows the pasted row got its own child node rather than sharing row
            ' 2's.
            Assert.NotEqual(表.参現在ノード.行要素リスト(2).子明細ID, 貼付行.子明細ID)
            ' The new child node holds the 鉄筋 typed into row 2 of the original child.
            Assert.Equal("鉄筋", 親父(画面).指定ノード(貼付行.子明細ID).行要素リスト(2)._名称)
            ' The paste starts the undo history afresh.
            Assert.False(画面.元に戻すボタン1.Enabled)
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' Grouping rows 2–4 links them: the first row joins only downward, the last only upward, and
    ''' the middle both ways. Ungrouping from row 3 clears both of that row's links.
    ''' </summary>
    <Fact>
    Public Sub 行をグループ化し解除する()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            Dim 行リスト = 画面.DGV.参現在ノード.行要素リスト
            セルを選ぶ(画面, 2, 3, 4)
            答えて(Sub() 画面.BTN行グ.PerformClick())
            Assert.Equal({False, True, True}, {行リスト(2).上と結合する, 行リスト(2).下と結合する, 行リスト(3).下と結合する})
            Assert.Equal({True, False}, {行リスト(4).上と結合する, 行リスト(4).下と結合する})
            行を選ぶ(画面, 3)
            答えて(Sub() 画面.行グ解除BTN.PerformClick())
            行リスト = 画面.DGV.参現在ノード.行要素リスト
            Assert.False(行リスト(3).上と結合する Or 行リスト(3).下と結合する)
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' F5 on a cell gives 小計, the 代価 button on a selected row gives 代価行, and the menu item gives
    ''' 値引行. One Ctrl+Z undoes only the last of the three.
    ''' </summary>
    <Fact>
    Public Sub 行属性をF5とボタンとメニューで変え元に戻す()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            セルを選ぶ(画面, 2)
            キー(画面, Keys.F5)
            Assert.Equal(行属性.J小計, 属性(画面, 2))
            行を選ぶ(画面, 3)
            画面.属BTN行代価.PerformClick()
            Assert.Equal(行属性.H代価行, 属性(画面, 3))
            セルを選ぶ(画面, 4)
            画面.値引き行ToolStripMenuItem6.PerformClick()
            Assert.Equal(行属性.F値引行, 属性(画面, 4))
            キー(画面, Keys.Control Or Keys.Z)
            Assert.Equal(行属性.B空白行, 属性(画面, 4))
            Assert.Equal(行属性.H代価行, 属性(画面, 3))
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' The protected OnCellMouseClick is called by reflection. Each click must show exactly one
    ''' menu: a right click on column 11 the edit menu, on column 0 the row menu, and a left click
    ''' on column 1 the attribute menu.
    ''' </summary>
    <Fact>
    Public Sub 右クリックと属性列のクリックでメニューが出る()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            Dim クリック = GetType(DataGridView).GetMethod("OnCellMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            ' The arguments are the given column, row 5 and point (5,5) inside the cell, with the
            ' button and one click.
            Dim 押す = Sub(列 As Integer, ボタン As MouseButtons) クリック.Invoke(画面.DGV, {New DataGridViewCellMouseEventArgs(列, 5, 5, 5, New MouseEventArgs(ボタン, 1, 0, 0, 0))})
            押す(11, MouseButtons.Right)
            Assert.Equal({True, False, False}, {画面.CMS編集.Visible, 画面.CMS行.Visible, 画面.CMS属性.Visible})
            画面.CMS編集.Close()
            押す(0, MouseButtons.Right)
            ' The menu opened before is closed first, so only the newly shown one can be visible.
            Assert.Equal({False, True, False}, {画面.CMS編集.Visible, 画面.CMS行.Visible, 画面.CMS属性.Visible})
            画面.CMS行.Close()
            押す(1, MouseButtons.Left)
            Assert.Equal({False, False, True}, {画面.CMS編集.Visible, 画面.CMS行.Visible, 画面.CMS属性.Visible})
            画面.CMS属性.Close()
        Finally
            閉じる(画面)
        End Try
    End Sub

    ''' <summary>
    ''' Escape on a whole-row selection drops the row selection and leaves just the current cell
    ''' selected.
    ''' </summary>
    <Fact>
    Public Sub Escで行選択を解きカレントセルだけ残す()
        Dim 画面 As _MForm = メイン画面を開く()
        Try
            行を選ぶ(画面, 3)
            キー(画面, Keys.Escape)
            Assert.Equal(0, 画面.DGV.SelectedRows.Count)
            Assert.Equal(1, 画面.DGV.SelectedCells.Count)
            Assert.True(画面.DGV.CurrentCell.Selected)
        Finally
            閉じる(画面)
        End Try
    End Sub

End Class

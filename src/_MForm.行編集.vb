Option Strict Off
Option Explicit On

''' <summary>
''' The row menu, the attribute buttons and menu items, and the keys the grid raises for rows: each
''' hands on to the grid's row command, which redraws and logs an undo entry.
''' </summary>
Partial Public Class _MForm

#Region "行の編集"
    Private Sub BTN行クリア_Click(sender As Object, e As EventArgs) Handles BTN行クリア.Click
        DGV.行コマンド_行をクリア()
    End Sub

    Private Sub BTN行コピー_Click(sender As Object, e As EventArgs) Handles BTN行コピー.Click
        DGV.行コマンド_行コピー()
    End Sub

    Private Sub 行ボタンコピー行貼付_Click(sender As Object, e As EventArgs) Handles 行ボタンコピー行貼付.Click
        DGV.行コマンド_コピー行貼付()
    End Sub

    Private Sub 行ボタンコピー行挿入_Click(sender As Object, e As EventArgs) Handles 行ボタンコピー行挿入.Click
        DGV.行コマンド_コピー行挿入()
    End Sub

    Private Sub 親行コピーBTN_Click(sender As Object, e As EventArgs) Handles 親行コピーBTN.Click
        DGV.行コマンド_親行コピー()
    End Sub

    ''' <summary>
    ''' The paste adds nodes to the estimate, so the grid starts the undo history afresh; the undo
    ''' buttons follow.
    ''' </summary>
    Private Sub 親行貼付BTN_Click(sender As Object, e As EventArgs) Handles 親行貼付BTN.Click
        DGV.行コマンド_親行貼り付け()
        画面更新_安藤さん()
    End Sub

    Private Sub BTN行グ_Click(sender As Object, e As EventArgs) Handles BTN行グ.Click
        DGV.行コマンド_行グループ化()
    End Sub

    Private Sub 行グ解除BTN_Click(sender As Object, e As EventArgs) Handles 行グ解除BTN.Click
        DGV.行コマンド_行グループ解除()
    End Sub

    ''' <summary>
    ''' Esc leaves row selection: only the current cell stays selected.
    ''' </summary>
    Private Sub DGV_ボタンイベント_ESCボタン() Handles DGV.ボタンイベント_ESCボタン
        DGV.ClearSelection()
        If DGV.CurrentCell IsNot Nothing Then DGV.CurrentCell.Selected = True
    End Sub
#End Region

#Region "行属性"
    Private Sub 属性変更_空白行() Handles 属BTN空白行.Click, 空白ToolStripMenuItem1.Click, DGV.ボタンイベント_F1ボタン
        DGV.行コマンド_属性変更(行属性.B空白行)
    End Sub

    Private Sub 属性変更_通常行() Handles 属BTN通常行.Click, 明細ToolStripMenuItem2.Click
        DGV.行コマンド_属性変更(行属性.E通常行)
    End Sub

    Private Sub 属性変更_値引行() Handles 属BTN調整行.Click, 値引き行ToolStripMenuItem6.Click
        DGV.行コマンド_属性変更(行属性.F値引行)
    End Sub

    Private Sub 属性変更_文字行() Handles 属BTN文字行.Click, 文字ToolStripMenuItem3.Click, DGV.ボタンイベント_F7ボタン
        DGV.行コマンド_属性変更(行属性.D文字行)
    End Sub

    Private Sub 属性変更_親行() Handles DGV.ボタンイベント_F6ボタン
        DGV.行コマンド_属性変更(行属性.G親行)
    End Sub

    Private Sub 属性変更_代価行() Handles 属BTN行代価.Click, 代価行ToolStripMenuItem5.Click
        DGV.行コマンド_属性変更(行属性.H代価行)
    End Sub

    Private Sub 属性変更_小計() Handles DGV.ボタンイベント_F5ボタン
        DGV.行コマンド_属性変更(行属性.J小計)
    End Sub
#End Region

End Class

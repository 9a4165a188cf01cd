Option Strict Off
Option Explicit On

''' <summary>
''' Moving through the estimate (levels, panels, tabs, pages), totals, and what the screen shows:
''' the upper-level panels, the budget column and values, and the screen font.
''' </summary>
Partial Public Class _MForm

#Region "階層と頁の移動"
    ''' <summary>
    ''' The toolbar button and Ctrl+Up share one command for going up a level, so a change to how
    ''' the upper level is reached belongs in コマンド_上階層に移動, not here.
    ''' </summary>
    Private Sub BTN上位_Click(sender As Object, e As EventArgs) Handles BTN上位.Click
        コマンド_上階層に移動()
    End Sub

    Private Sub DGV_ボタンイベント_CTRL_UPボタン() Handles DGV.ボタンイベント_CTRL_UPボタン
        コマンド_上階層に移動()
    End Sub

    ''' <summary>
    ''' Ctrl+Down is the counterpart of the two handlers above and goes through コマンド_下位明細に移動.
    ''' </summary>
    Private Sub DGV_ボタンイベント_CTRL_Downボタン() Handles DGV.ボタンイベント_CTRL_Downボタン
        コマンド_下位明細に移動()
    End Sub

    ''' <summary>
    ''' A click on a node panel or tab opens that sheet.
    ''' </summary>
    Private Sub ノードパネル_イベント_ノード切替クリック(ByVal 引ノードID As Integer) Handles ノードリスト左左左.イベント_ノード切替クリック,
        ノードリスト左左.イベント_ノード切替クリック, ノードリスト左.イベント_ノード切替クリック, ノードリスト右.イベント_ノード切替クリック
        ' One handler serves all four side panels. The node ID each panel raises goes to the
        ' grid's switch unchecked, and the tab handler below reaches this same line later through
        ' BeginInvoke.
        DGV.ノード開閉_ノード切替スイッチ_ID指定(引ノードID)
    End Sub

    ''' <summary>
    ''' The switch rebuilds the tab strips, so a tab's switch runs once that strip has finished its
    ''' click.
    ''' </summary>
    Private Sub ノードタブ_イベント_ノード切替クリック(ByVal 引ノードID As Integer) Handles ノードタブ上.イベント_ノード切替クリック, ノードタブ下.イベント_ノード切替クリック
        ' BeginInvoke posts the call to this form's message queue and returns at once, so the tab
        ' strip's click handler finishes before the switch runs. The ID travels as the one
        ' argument the Action(Of Integer) takes.
        BeginInvoke(New Action(Of Integer)(AddressOf ノードパネル_イベント_ノード切替クリック), 引ノードID)
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        コマンド_頁追加()
    End Sub

    Private Sub DGV_ボタンイベント_PageUpボタン() Handles DGV.ボタンイベント_PageUpボタン
        ' The key is only handed to the grid. Redrawing the page number and totals is left to the
        ' 頁変わった handler below.
        DGV.ページアップ()
    End Sub

    Private Sub DGV_ボタンイベント_PageDownボタン() Handles DGV.ボタンイベント_PageDownボタン
        DGV.ページダウン()
    End Sub

    ''' <summary>
    ''' A page change refreshes only the page number, the page totals and the grid's paint. Row text
    ''' and the upper-level panels are left as they are.
    ''' </summary>
    Private Sub DGV_イベント_頁変わった() Handles DGV.イベント_頁変わった
        画面更新コマンド_同ノード内セル変更()
    End Sub
#End Region

#Region "合計"
    ''' <summary>
    ''' The toolbar button and the menu item share this command. The full recalculation from the
    ''' rows is the separate 再計算 item below.
    ''' </summary>
    Private Sub 合計更新_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click, 合計ToolStripMenuItem7.Click
        コマンド_合計再配置()
    End Sub

    Private Sub 再計算ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 再計算ToolStripMenuItem.Click
        コマンド_再計算()
    End Sub

    ''' <summary>
    ''' Every sheet's estimate and budget totals are summed again from the rows, then redrawn.
    ''' </summary>
    Sub コマンド_再計算()
        画面更新_コマンド文字更新("再計算")
        プラ親父.起動時処理合計フル更新(0)
        プラ親父.起動時処理合計フル更新(1)
        画面更新コマンド_全て更新_表レイアウト更新付き()
    End Sub
#End Region

#Region "上位階層の表示"
    Private Sub 階層表示_Click(sender As Object, e As EventArgs) Handles 階層表示ToolStripMenuItem.Click, 消ToolStripButton11.Click
        ' The hierarchy menu opens at the mouse pointer, whose position is in screen coordinates.
        CMS階層.Show(Cursor.Position)
    End Sub

    ''' <summary>
    ''' This one button sets both the top and the left panel counts to 0. Each menu item below sets
    ''' only one of the two counts.
    ''' </summary>
    Private Sub 上位表示しないTB_Click(sender As Object, e As EventArgs) Handles 上位表示しないTB.Click
        プラ親父.ポプリ設定.画面表示_階層パネル表示数_上 = 0
        プラ親父.ポプリ設定.画面表示_階層パネル表示数_左 = 0
        画面更新_上位ノード表示()
    End Sub

    Private Sub 上に表示しないToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 上に表示しないToolStripMenuItem.Click
        プラ親父.ポプリ設定.画面表示_階層パネル表示数_上 = 0
        画面更新_上位ノード表示()
    End Sub

    Private Sub 上に１階層表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 上に１階層表示ToolStripMenuItem.Click
        プラ親父.ポプリ設定.画面表示_階層パネル表示数_上 = 1
        画面更新_上位ノード表示()
    End Sub

    Private Sub 上に２階層表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 上に２階層表示ToolStripMenuItem.Click
        プラ親父.ポプリ設定.画面表示_階層パネル表示数_上 = 2
        画面更新_上位ノード表示()
    End Sub

    Private Sub 左に表示しないToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 左に表示しないToolStripMenuItem.Click
        プラ親父.ポプリ設定.画面表示_階層パネル表示数_左 = 0
        画面更新_上位ノード表示()
    End Sub

    Private Sub 上位１階層TB_Click(sender As Object, e As EventArgs) Handles 上位１階層TB.Click
        プラ親父.ポプリ設定.画面表示_階層パネル表示数_左 = 1
        画面更新_上位ノード表示()
    End Sub

    Private Sub 上位２階層TB_Click(sender As Object, e As EventArgs) Handles 上位２階層TB.Click
        プラ親父.ポプリ設定.画面表示_階層パネル表示数_左 = 2
        画面更新_上位ノード表示()
    End Sub

    ''' <summary>
    ''' Showing all sets 2 panels on top and 4 on the left, the same as picking the two-level top
    ''' item with a left count of 4.
    ''' </summary>
    Private Sub 全部表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 全部表示ToolStripMenuItem.Click
        プラ親父.ポプリ設定.画面表示_階層パネル表示数_上 = 2
        プラ親父.ポプリ設定.画面表示_階層パネル表示数_左 = 4
        画面更新_上位ノード表示()
    End Sub
#End Region

#Region "表示設定"
    Private Sub 予算欄表示する_Click(sender As Object, e As EventArgs) Handles 表示するToolStripMenuItem.Click
        コマンド_予算欄表示切替(True)
    End Sub

    Private Sub 予算欄表示しない_Click(sender As Object, e As EventArgs) Handles 表示しないToolStripMenuItem.Click
        コマンド_予算欄表示切替(False)
    End Sub

    ''' <summary>
    ''' The menu items above set a fixed value, while this button flips the current setting.
    ''' </summary>
    Private Sub 消TB予算欄_Click(sender As Object, e As EventArgs) Handles 消TB予算欄.Click
        コマンド_予算欄表示切替(Not プラ親父.ポプリ設定.画面表示_予算欄を表示する)
    End Sub

    ''' <summary>
    ''' The flag is set before the full refresh because the budget column changes the grid's layout
    ''' and not just the cell text.
    ''' </summary>
    Sub コマンド_予算欄表示切替(ByVal 表示する As Boolean)
        画面更新_コマンド文字更新("予算欄の表示切替")
        プラ親父.ポプリ設定.画面表示_予算欄を表示する = 表示する
        画面更新コマンド_全て更新_表レイアウト更新付き()
    End Sub

    Private Sub 予算値表示する_Click(sender As Object, e As EventArgs) Handles 見積値の上に表示するToolStripMenuItem.Click
        コマンド_予算値表示切替(-1)
    End Sub

    Private Sub 予算値表示しない_Click(sender As Object, e As EventArgs) Handles 見積り値の上に表示しないToolStripMenuItem.Click
        コマンド_予算値表示切替(0)
    End Sub

    ''' <summary>
    ''' For example, -1 becomes 0, and any other value, 0 included, becomes -1.
    ''' </summary>
    Private Sub 消TB予算値_Click(sender As Object, e As EventArgs) Handles 消TB予算値.Click
        コマンド_予算値表示切替(If(プラ親父.ポプリ設定.画面設定_予算金額も表示する = -1, 0, -1))
    End Sub

    ''' <summary>
    ''' -1 draws the budget values over the estimate values, 0 does not.
    ''' </summary>
    Sub コマンド_予算値表示切替(ByVal 表示 As Integer)
        画面更新_コマンド文字更新("予算値の表示切替")
        プラ親父.ポプリ設定.画面設定_予算金額も表示する = 表示
        画面更新コマンド_全て更新_表レイアウト更新付き()
    End Sub

    Private Sub フォントサイズToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles フォントサイズToolStripMenuItem1.Click
        コマンド_画面フォント変更()
    End Sub

    ''' <summary>
    ''' A small dialog sets the screen font size of the report settings; OK redraws everything.
    ''' </summary>
    Sub コマンド_画面フォント変更()
        画面更新_コマンド文字更新("画面フォント")
        ' The dialog is built in code. Using disposes it and the controls it holds, also when Exit
        ' Sub leaves early on cancel.
        Using フォーム As New Form With {.Text = "画面フォント", .FormBorderStyle = FormBorderStyle.FixedDialog,
                .MaximizeBox = False, .MinimizeBox = False, .ShowInTaskbar = False,
                .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(260, 80)}
            ' Sizes run from 6 to 24 in steps of 0.5. The saved screen size is a Single, so it is
            ' turned into a Decimal to fill the box.
            Dim 文字サイズ As New NumericUpDown With {.Minimum = 6, .Maximum = 24, .DecimalPlaces = 1, .Increment = 0.5D,
                .Value = CDec(プラ親父.アプリ設定.フォント_文字サイズ_画面), .Location = New Point(110, 12), .Width = 70}
            ' Setting DialogResult on each button makes a click close the dialog with that result,
            ' so neither button needs a click handler. AcceptButton and CancelButton below tie
            ' Enter and Esc to them.
            Dim OKボタン As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(90, 45)}
            Dim キャンセル As New Button With {.Text = "キャンセル", .DialogResult = DialogResult.Cancel, .Location = New Point(175, 45)}
            フォーム.Controls.AddRange({New Label With {.Text = "文字サイズ", .Location = New Point(12, 15), .AutoSize = True},
                                    文字サイズ, OKボタン, キャンセル})
            フォーム.AcceptButton = OKボタン
            フォーム.CancelButton = キャンセル
            ' Cancel, Esc or the close box all leave before the size is written and before the
            ' redraw, so the screen and the settings stay unchanged.
            If フォーム.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            プラ親父.アプリ設定.フォント_文字サイズ_画面 = CSng(文字サイズ.Value)
        End Using
        画面更新コマンド_全て更新_表レイアウト更新付き()
    End Sub
#End Region

End Class

Option Strict Off
Option Explicit On

''' <summary>
''' The data tools: re-layout, rate multiplication, search / replace / sticky-note search and the
''' Excel-paste format.
''' </summary>
Partial Public Class _MForm

#Region "再配置と率掛け"
    Private Sub 再配置_Click(sender As Object, e As EventArgs) Handles 再配置ToolStripMenuItem.Click, 消ToolStripButton16.Click, 消ToolStripButton9.Click
        コマンド_再配置()
    End Sub

    Private Sub 率掛け_Click(sender As Object, e As EventArgs) Handles TM掛け率処理.Click, 消ToolStripButton5.Click
        コマンド_率掛け()
    End Sub

    ''' <summary>
    ''' The dialog starts from the shown sheet's estimate and budget totals and scales that sheet
    ''' and the ones below it.
    ''' </summary>
    Sub コマンド_率掛け()
        画面更新_コマンド文字更新("率掛け処理")
        Dim 見積 As Long = DGV.参現在ノード._ノード合計_フル計算ではない(0, プラ親父)
        Dim 予算 As Long = DGV.参現在ノード._ノード合計_フル計算ではない(1, プラ親父)
        Dim フォーム As New 掛け率処理フォームクラス(Me, プラ親父, DGV.現在ノードID, 見積, 予算)
        フォーム.ShowDialog()
    End Sub
#End Region

#Region "検索と置換"
    Private Sub 検索_Click(sender As Object, e As EventArgs) Handles 検索ToolStripMenuItem1.Click, 消ToolStripButton2.Click
        呼び出し_検索フォーム(False, False)
    End Sub

    Private Sub DGV_ボタンイベント_CTRL_Fボタン() Handles DGV.ボタンイベント_CTRL_Fボタン
        呼び出し_検索フォーム(False, False)
    End Sub

    Private Sub 置換_Click(sender As Object, e As EventArgs) Handles 置換ToolStripMenuItem1.Click
        呼び出し_検索フォーム(True, False)
    End Sub

    Private Sub DGV_ボタンイベント_CTRL_Gボタン() Handles DGV.ボタンイベント_CTRL_Gボタン
        呼び出し_検索フォーム(True, False)
    End Sub

    Private Sub ふせん検索_Click(sender As Object, e As EventArgs) Handles ふせん検索ToolStripMenuItem.Click, 消ToolStripButton3.Click
        呼び出し_検索フォーム(False, True)
    End Sub

    ''' <summary>
    ''' The search window stays open beside the estimate; a hit clicked in it opens its sheet and row.
    ''' </summary>
    Sub 呼び出し_検索フォーム(ByVal 置換です As Boolean, ByVal ふせんです As Boolean)
        画面更新_コマンド文字更新(If(置換です, "置換", If(ふせんです, "ふせん検索", "検索")))
        Dim フォーム As New 検索フォームクラス(Me, プラ親父, 置換です, ふせんです)
        フォーム.Show(Me)
    End Sub
#End Region

#Region "エクセル貼付の設定"
    Private Sub オプション貼付の設定_Click(sender As Object, e As EventArgs) Handles オプション貼付の設定ToolStripMenuItem.Click, オプション貼付の設定ToolStripMenuItem1.Click
        画面更新_コマンド文字更新("エクセル貼付の設定")
        Dim フォーム As New オプション貼付設定フォームクラス(プラ親父)
        フォーム.ShowDialog()
    End Sub
#End Region

End Class

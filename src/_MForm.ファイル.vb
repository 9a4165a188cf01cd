Option Strict Off
Option Explicit On

''' <summary>
''' The file entry points of the main window that had no handler: exit and closing, Ctrl+S, the
''' child-detail file items and keys, and the behaviour-settings file items.
''' </summary>
Partial Public Class _MForm

#Region "終了"
    Private Sub 終了ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 終了ToolStripMenuItem.Click
        ファイルコマンド_終了()
    End Sub

    ''' <summary>
    ''' An edited estimate is offered for saving first; Cancel, or a save that did not happen,
    ''' keeps the window open. The behaviour settings are kept for the next start.
    ''' </summary>
    Private Sub _MForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If ファイルコマンド_実行コード_ファイル閉じる前確認() = False Then
            e.Cancel = True
            Exit Sub
        End If
        ファイルコマンド_保存_自動保存ポプリ設定()
    End Sub
#End Region

#Region "保存"
    Private Sub DGV_ボタンイベント_CTRL_Sボタン() Handles DGV.ボタンイベント_CTRL_Sボタン
        ファイルコマンド_上書き保存()
    End Sub
#End Region

#Region "子明細ファイル"
    ''' <summary>
    ''' Saves the child detail of the one selected parent row as a child-detail file.
    ''' </summary>
    Private Sub コマンド_子明細をファイルに保存() Handles 子明細をファイルに保存ToolStripMenuItem.Click, DGV.ボタンイベント_CTRL_Aボタン
        Dim 子明細ID As Integer = DGV.選択中の子明細ID()
        If 子明細ID < 0 Then
            MsgBox("子明細をファイルに保存します" & vbCrLf &
                   "子明細のある親行を一行選択した状態で実行してください")
            Exit Sub
        End If
        ファイルコマンド_保存_名前を付けて保存_子明細(子明細ID)
    End Sub

    ''' <summary>
    ''' Reads a child-detail file into the one selected blank row.
    ''' </summary>
    Private Sub コマンド_子明細をファイルから読込() Handles TMIひな形.Click, DGV.ボタンイベント_CTRL_Qボタン
        画面更新_コマンド文字更新("子明細をファイルから読込")
        DGV.行コマンド_読込_子明細_行メニューから()
    End Sub
#End Region

#Region "動作設定ファイル"
    Private Sub アプリの動作設定保存ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles アプリの動作設定保存ToolStripMenuItem.Click
        ファイルコマンド_保存_名前を付けて保存_動作設定()
    End Sub

    Private Sub アプリ設定の読込ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles アプリ設定の読込ToolStripMenuItem.Click
        ファイルコマンド_読込_ファイル開く_動作設定()
    End Sub
#End Region

End Class

Option Strict Off
Option Explicit On

''' <summary>
''' The main window's PDF of the estimate and its report-layout settings dialogs.
''' </summary>
Partial Public Class _MForm

#Region "PDF出力"
    Private Sub PDF出力ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PDF出力ToolStripMenuItem.Click, 消ToolStripButton6.Click
        コマンド_PDF出力()
    End Sub

    Private Sub DGV_ボタンイベント_CTRL_Pボタン() Handles DGV.ボタンイベント_CTRL_Pボタン
        コマンド_PDF出力()
    End Sub

    ''' <summary>
    ''' Writes the PDF into the PDF folder and opens it with the system's viewer.
    ''' </summary>
    Sub コマンド_PDF出力()
        画面更新_コマンド文字更新("PDF出力")
        出力ファイル作成(宣言.パス_ファイル_PDF保存先タイムリーファイルパス(プラ親父), Function(パス) 帳票PDF出力クラス.PDF作成(プラ親父, DGV.現在ノードID, パス))
    End Sub
#End Region

#Region "帳票設定"
    Private Sub 見積り書レイアウトToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 見積り書レイアウトToolStripMenuItem.Click
        呼び出しコマンド_帳票設定(帳票設定フォーム.設定の組.用紙)
    End Sub

    Private Sub 帳票レイアウト設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 帳票レイアウト設定ToolStripMenuItem.Click
        呼び出しコマンド_帳票設定(帳票設定フォーム.設定の組.書式)
    End Sub

    Private Sub 文字フォント罫線設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 文字フォント罫線設定ToolStripMenuItem.Click
        呼び出しコマンド_帳票設定(帳票設定フォーム.設定の組.文字罫線)
    End Sub

    Private Sub ヘッダーフッター設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ヘッダーフッター設定ToolStripMenuItem.Click
        呼び出しコマンド_帳票設定(帳票設定フォーム.設定の組.ヘッダーフッター)
    End Sub

    ''' <summary>
    ''' Shows one group of the report layout; after OK the sheets take the new rows per page and
    ''' the grid is laid out again.
    ''' </summary>
    Sub 呼び出しコマンド_帳票設定(ByVal 組 As 帳票設定フォーム.設定の組)
        Using フォーム As New 帳票設定フォーム(プラ親父, 組)
            If フォーム.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            フォーム.書き戻す()
        End Using
        プラ親父.頁行数変更各ノード行数更新()
        プラ親父.編集されました = True
        画面更新コマンド_全て更新_表レイアウト更新付き()
        画面更新_コマンド文字更新(帳票設定フォーム.組の題(組) & "を変更しました")
    End Sub
#End Region

End Class

Option Strict Off
Option Explicit On

''' <summary>
''' Cell editing from the main window: the cell clipboard, copy from above, sticky notes, cell
''' formats, the child-detail output setting of rows and the unit picker. Each menu item and the
''' grid key it names hand on to the same grid command.
''' </summary>
Partial Public Class _MForm

#Region "セルのクリップボード"
    Private Sub コピーToolStripMenuItem1_Click() Handles コピーToolStripMenuItem1.Click
        コマンド_セルコピー(0)
    End Sub

    Private Sub 貼り付けToolStripMenuItem1_Click() Handles 貼り付けToolStripMenuItem1.Click, DGV.ボタンイベント_CTRL_Vボタン
        コマンド_セル貼り付け()
    End Sub

    Private Sub 貼り付け2行ToolStripMenuItem_Click() Handles 貼り付け2行ToolStripMenuItem.Click, DGV.ボタンイベント_CTRL_Dボタン
        コマンド_セル２行貼り付け()
    End Sub

    ''' <summary>
    ''' Pastes in the layout set in オプション貼付設定フォームクラス, starting in the 記号 column.
    ''' </summary>
    Private Sub コマンド_エクセル貼り付け() Handles ToolStripMenuItem1.Click, DGV.ボタンイベント_CTRL_Bボタン
        画面更新_コマンド文字更新("エクセル貼付")
        DGV.表コマンド_セル貼り付け(4)
    End Sub

    Private Sub コマンド_セルクリア() Handles クリアToolStripMenuItem.Click, DGV.ボタンイベント_DELETEボタン
        画面更新_コマンド文字更新("セルをクリア")
        DGV.表コマンド_セルクリア()
    End Sub
#End Region

#Region "直上のコピー"
    Private Sub コマンド_直上セルのコピー() Handles 直上セルのコピーToolStripMenuItem.Click, DGV.ボタンイベント_F3ボタン
        画面更新_コマンド文字更新("直上セルのコピー")
        DGV.表コマンド_挿入_直上セル()
    End Sub

    Private Sub コマンド_直上行のコピー() Handles 直上行のコピーToolStripMenuItem.Click, DGV.ボタンイベント_F4ボタン
        画面更新_コマンド文字更新("直上行のコピー")
        DGV.表コマンド_挿入_直上行()
    End Sub
#End Region

#Region "ふせん"
    Private Sub DGV_イベント_ふせんクリックされた() Handles DGV.イベント_ふせんクリックされた
        呼び出しコマンド_ふせんくん()
    End Sub

    ''' <summary>
    ''' Fメモn puts note n on the selected rows; Fメモ0 takes the note off.
    ''' </summary>
    Private Sub Fメモ_Click(sender As Object, e As EventArgs) Handles Fメモ0.Click, Fメモ1.Click, Fメモ2.Click, Fメモ3.Click, Fメモ4.Click, Fメモ5.Click, Fメモ6.Click, Fメモ7.Click, Fメモ8.Click
        画面更新_コマンド文字更新("ふせんをセット")
        DGV.行コマンド_ふせんセット(CInt(Strings.Right(CType(sender, ToolStripItem).Name, 1)))
    End Sub

    ''' <summary>
    ''' The note items show the note labels of the behaviour settings.
    ''' </summary>
    Private Sub CMSふせん_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CMSふせん.Opening
        For n As Integer = 1 To 8
            CMSふせん.Items("Fメモ" & n).Text = プラ親父.ポプリ設定.文字列リスト_ふせん(n)
        Next
    End Sub
#End Region

#Region "セルの書式"
    Private Sub 明朝体ToolStripMenuItem_Click() Handles 明朝体ToolStripMenuItem.Click
        DGV.編集処理コマンド_書式_文字フォント(宣言.フォント定義番号.明朝体)
    End Sub

    Private Sub ゴシック体ToolStripMenuItem_Click() Handles ゴシック体ToolStripMenuItem.Click
        DGV.編集処理コマンド_書式_文字フォント(宣言.フォント定義番号.ゴシック体)
    End Sub

    Private Sub 太字ゴシック体ToolStripMenuItem_Click() Handles 太字ゴシック体ToolStripMenuItem.Click
        DGV.編集処理コマンド_書式_文字フォント(宣言.フォント定義番号.太ゴシック体)
    End Sub

    Private Sub 文字の色ToolStripMenuItem_Click() Handles 文字の色ToolStripMenuItem.Click
        DGV.編集処理コマンド_書式_文字色()
    End Sub

    Private Sub セルの色ToolStripMenuItem_Click() Handles セルの色ToolStripMenuItem.Click
        DGV.編集処理コマンド_書式_背景色()
    End Sub

    Private Sub TMI結合_Click() Handles TMI結合.Click
        DGV.編集処理コマンド_書式_セルを結合する()
    End Sub
#End Region

#Region "子明細の出力設定"
    Private Sub TMI別紙_通常_Click() Handles TMI別紙_通常.Click
        DGV.行コマンド_引子明細出力設定切替(宣言.子明細出力設定.通常明細)
    End Sub

    Private Sub TMI別紙_別紙_Click() Handles TMI別紙_別紙.Click
        DGV.行コマンド_引子明細出力設定切替(宣言.子明細出力設定.別紙明細)
    End Sub

    Private Sub TMI別紙_出力しない_Click() Handles TMI別紙_出力しない.Click
        DGV.行コマンド_引子明細出力設定切替(宣言.子明細出力設定.出力しない)
    End Sub
#End Region

#Region "単位"
    ''' <summary>
    ''' The unit picker opens at the cursor over the right-clicked unit cell, which the grid has
    ''' left as the only selected cell.
    ''' </summary>
    Private Sub DGV_イベント_単位が右クリックされた() Handles DGV.イベント_単位が右クリックされた
        If IsNothing(プラ単位くん) Then プラ単位くん = New _単位フォーム
        プラ単位くん.単位を選ぶ(Me, プラ親父.ポプリ設定.文字列リスト_単位マスター, Cursor.Position,
                        プラ親父.ポプリ設定.画面設定_単位マスター行高, プラ親父.ポプリ設定.画面設定_単位マスター列幅)
    End Sub

    Private Sub プラ単位くん_イベント_単位選択(ByVal 単位 As String) Handles プラ単位くん.イベント_単位選択
        画面更新_コマンド文字更新("単位をセット")
        DGV.単位セット(単位)
    End Sub
#End Region

End Class

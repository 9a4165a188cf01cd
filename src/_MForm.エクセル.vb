Option Strict Off
Option Explicit On

''' <summary>
''' The main window's output entry points: the output dialog, the Excel file of the estimate and
''' the opening of a written file.
''' </summary>
Partial Public Class _MForm

    Private Sub 印刷ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 印刷ToolStripMenuItem.Click, 印刷TB.Click
        呼び出し_帳票出力フォーム(0)
    End Sub

    Private Sub 表紙出力ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 表紙出力ToolStripMenuItem.Click
        呼び出し_帳票出力フォーム(7)
    End Sub

    Private Sub エクセル保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles エクセル保存ToolStripMenuItem.Click, 消ToolStripButton7.Click
        コマンド_エクセル出力()
    End Sub

    ''' <summary>
    ''' The Excel file of the estimate with the current output settings, from the current sheet.
    ''' </summary>
    Sub コマンド_エクセル出力()
        画面更新_コマンド文字更新("エクセル出力")
        出力ファイル作成(宣言.パス_ファイル_エクセル保存先タイムリーファイルパス(プラ親父, "明細書"), Function(パス) 帳票エクセル出力クラス.明細書作成(プラ親父, DGV.現在ノードID, パス))
    End Sub

    ''' <summary>
    ''' Makes the folder of パス, writes パス with 作成, then opens the file, or its folder when
    ''' 出力設定_フォルダ開く is set, with the system's program. When nothing can open it, a message
    ''' gives the path.
    ''' </summary>
    Friend Sub 出力ファイル作成(ByVal パス As String, ByVal 作成 As Func(Of String, Boolean))
        Dim フォルダ As String = System.IO.Path.GetDirectoryName(パス)
        System.IO.Directory.CreateDirectory(フォルダ)
        If 作成(パス) = False Then Exit Sub
        画面更新_コマンド文字更新("出力しました " & パス)
        Try
            既定のプログラムで開く(If(プラ親父.ポプリ設定.出力設定_フォルダ開く, フォルダ, パス))
        Catch ex As Exception
            MsgBox("出力しましたが、開くことができませんでした。" & vbCrLf & パス)
        End Try
    End Sub

End Class

Option Strict Off
Option Explicit On

''' <summary>
''' The 設定 and ヘルプ menus: the other behaviour settings, the note and unit texts, the cell input
''' mode, the app's folders, the vendor's pages and the version.
''' </summary>
Partial Public Class _MForm

#Region "設定"
    ''' <summary>
    ''' The behaviour settings that no other menu edits; OK keeps them in the settings file.
    ''' </summary>
    Private Sub その他の設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        画面更新_コマンド文字更新("その他の設定")
        Using フォーム As New その他設定フォーム(プラ親父.ポプリ設定)
            If フォーム.ShowDialog(Me) = DialogResult.OK Then
                フォーム.設定更新()
                ファイルコマンド_保存_自動保存ポプリ設定()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The labels of notes 1 to 8 (entry 0 is "no note").
    ''' </summary>
    Private Sub ふせんの文字設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ふせんの文字設定ToolStripMenuItem.Click, ふせんの文字変更ToolStripMenuItem.Click
        画面更新_コマンド文字更新("ふせんの文字設定")
        コマンド_文字列リスト編集("ふせんの文字設定", プラ親父.ポプリ設定.文字列リスト_ふせん, 1)
    End Sub

    ''' <summary>
    ''' The unit list of the unit picker; a unit keeps its number, as a typed number picks it.
    ''' </summary>
    Private Sub 単価マスターの文字設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 単価マスターの文字設定ToolStripMenuItem.Click
        画面更新_コマンド文字更新("単価フォームの文字設定")
        コマンド_文字列リスト編集("単価フォームの文字設定", プラ親父.ポプリ設定.文字列リスト_単位マスター, 0)
    End Sub

    ''' <summary>
    ''' OK writes the edited texts into the list, keeps them in the settings file and shows them.
    ''' </summary>
    Sub コマンド_文字列リスト編集(ByVal タイトル As String, ByVal リスト As List(Of String), ByVal 開始番号 As Integer)
        Using フォーム As New 文字列リスト編集フォーム(タイトル, リスト, 開始番号)
            If フォーム.ShowDialog(Me) = DialogResult.OK Then
                フォーム.リスト更新()
                ファイルコマンド_保存_自動保存ポプリ設定()
                画面更新_設定メニュー表示更新()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The note items show the labels of the settings, and the input type items the cell mode.
    ''' </summary>
    Sub 画面更新_設定メニュー表示更新()
        Dim 項目 As ToolStripMenuItem() = {Fメモ1, Fメモ2, Fメモ3, Fメモ4, Fメモ5, Fメモ6, Fメモ7, Fメモ8}
        For i As Integer = 0 To 項目.Length - 1
            項目(i).Text = プラ親父.ポプリ設定.文字列リスト_ふせん(i + 1)
        Next
        タイプAToolStripMenuItem.Checked = Not 共有メモリ.新セルモード
        タイプBToolStripMenuItem.Checked = 共有メモリ.新セルモード
    End Sub
#End Region

#Region "フォルダ"
    ''' <summary>
    ''' The folder is made when no backup was taken yet, then opened with the system's file manager.
    ''' </summary>
    Private Sub バックアップフォルダを開くToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles バックアップフォルダを開くToolStripMenuItem.Click
        Dim バックアップフォルダ As String = 宣言.パス_フォルダ_マイドキュ内バックアップ()
        標準.FSOフォルダ作成_例外処理後(バックアップフォルダ)
        既定のプログラムで開く(バックアップフォルダ)
    End Sub
#End Region

#Region "ヘルプ"
    Private Sub ご意見お問い合わせToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ご意見お問い合わせToolStripMenuItem.Click
        If MsgBox("ご意見、お問い合わせはホームページからお願いします。" & vbCrLf & _
                  "ホームページを見ますか?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            既定のプログラムで開く("http://www.vendor.example/")
        End If
    End Sub

    Private Sub ホームページToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ホームページToolStripMenuItem.Click
        If MsgBox("ホームページを見ますか?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            既定のプログラムで開く("http://www.vendor.example/")
        End If
    End Sub

    Private Sub バージョン情報ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        Dim 名前 As System.Reflection.AssemblyName = System.Reflection.Assembly.GetExecutingAssembly().GetName()
        MsgBox(名前.Name & vbCrLf & "バージョン " & 名前.Version.ToString, MsgBoxStyle.Information, "バージョン情報")
    End Sub
#End Region

End Class

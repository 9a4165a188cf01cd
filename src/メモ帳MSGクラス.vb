''' <summary>
''' Shows a message by writing it to a text file and opening that file with its default program. A
''' constructor fixes the folder and file name, and each MsgBox call rebuilds the path through
''' プラファイルパス. The call then creates the folder if needed, clears any read-only flag, deletes and
''' rewrites the file in Shift_JIS, marks it read-only again and starts it.
''' </summary>
Public Class メモ帳MSGクラス
    Private プラ保存フォルダフルパス As String
    Private プラファイル名 As String

    Public Sub MsgBox(引数文字列 As String)
        Dim attributes As System.IO.FileAttributes

        Try
            'フォルダーがないとき作成する
            If System.IO.Directory.Exists(プラ保存フォルダフルパス) = False Then
                My.Computer.FileSystem.CreateDirectory(プラ保存フォルダフルパス)
            End If
        Catch ex As Exception
            ' If creating the folder fails, two notices appear and nothing is written.
            Interaction.MsgBox("メッセージ表示のプログラム内でエラーが発生しました")
            Interaction.MsgBox("そのまま継続します")
            Exit Sub
        End Try

        '既存のファイルを削除し、テキストファイルに書き込むモード
        If System.IO.File.Exists(プラファイルパス) Then
            attributes = System.IO.File.GetAttributes(プラファイルパス)
            ' An earlier call leaves the file read-only, so Delete would fail without this.
            System.IO.File.SetAttributes(プラファイルパス, (attributes And Not System.IO.FileAttributes.ReadOnly))  '書き込み可能属性にする
        End If

        System.IO.File.Delete(プラファイルパス)
        Using sw As New System.IO.StreamWriter(プラファイルパス, False, System.Text.Encoding.GetEncoding("shift_jis"))
            sw.Write(引数文字列)
            sw.Close()
        End Using

        'ファイルを読み取り専用の属性にする
        attributes = System.IO.File.GetAttributes(プラファイルパス)
        ' Read-only keeps edits made in the viewer from being saved over the message.
        System.IO.File.SetAttributes(プラファイルパス, attributes Or System.IO.FileAttributes.ReadOnly)

        Try
            ' If the file cannot be opened, only a notice appears and the written file stays.
            System.Diagnostics.Process.Start(プラファイルパス)
        Catch ex As Exception
            Interaction.MsgBox("メッセージが開けません")
        End Try
    End Sub

    Public Sub New(引数保存フォルダフルパス As String, 引数ファイル名 As String)
        プラ保存フォルダフルパス = 引数保存フォルダフルパス
        プラファイル名 = 引数ファイル名
    End Sub
    ''' <summary>
    ''' Splits a full file path into the folder and file name kept separately.
    ''' </summary>
    Public Sub New(引数保存ファイルフルパス As String)
        プラ保存フォルダフルパス = System.IO.Path.GetDirectoryName(引数保存ファイルフルパス)
        プラファイル名 = System.IO.Path.GetFileName(引数保存ファイルフルパス)
    End Sub

    ''' <summary>
    ''' The path is rebuilt on every use, e.g. folder C:\tmp and name msg.txt give C:\tmp\msg.txt.
    ''' </summary>
    Public Function プラファイルパス() As String
        プラファイルパス = System.IO.Path.Combine(プラ保存フォルダフルパス, プラファイル名)
    End Function

End Class

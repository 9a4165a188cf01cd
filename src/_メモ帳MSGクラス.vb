' Shows a message by writing it to a text file and opening that file with whatever program the
' system associates with it. Either constructor fixes the folder and file name, and プラファイルパス joins
' them. MsgBox creates the folder if needed, replaces the file, marks it read-only and launches
' it.
Option Strict On
Imports System.Text
Public Class _メモ帳MSGクラス

    Private プラ保存フォルダフルパス As String
    Private プラファイル名 As String
    Public Sub MsgBox(ByVal 引数文字列 As String)

        Debug.Print("Public Sub MsgBox(ByVal 引数文字列 As String)")

        Try
            If System.IO.Directory.Exists(プラ保存フォルダフルパス) = False Then
                My.Computer.FileSystem.CreateDirectory(プラ保存フォルダフルパス)

            End If

        Catch ex As Exception
            Interaction.MsgBox("メッセージ表示のプログラム内でエラーが発生しました")
            Interaction.MsgBox("そのまま継続します")
            Exit Sub


        End Try

        Dim attribute As IO.FileAttributes
        ' Deleting a read-only file fails, so the flag left by an earlier call is cleared first.
        If System.IO.File.Exists(プラファイルパス) = True Then
            attribute = System.IO.File.GetAttributes(プラファイルパス)
            System.IO.File.SetAttributes(プラファイルパス, attribute And Not IO.FileAttributes.ReadOnly)
        Else
        End If
        System.IO.File.Delete(プラファイルパス)


        ' The text is saved as Shift_JIS.
        Using 背景ファイル As New System.IO.StreamWriter(プラファイルパス, False, System.Text.Encoding.GetEncoding("shift_jis"))
            背景ファイル.Write(引数文字列)
            背景ファイル.Close()

        End Using
        ' Marking the file read-only again is what the clear-and-delete steps above undo on the
        ' next call.
        attribute = System.IO.File.GetAttributes(プラファイルパス)
        System.IO.File.SetAttributes(プラファイルパス, attribute Or IO.FileAttributes.ReadOnly)
        Try

            System.Diagnostics.Process.Start(プラファイルパス)
        Catch ex As Exception

            Interaction.MsgBox("メッセージが開けません")

        End Try
    End Sub
    Public Sub New(ByVal 引数保存フォルダフルパス As String, ByVal 引数ファイル名 As String)

        'チェック
        プラ保存フォルダフルパス = 引数保存フォルダフルパス
        プラファイル名 = 引数ファイル名


    End Sub
    Public Sub New(ByVal 引数保存ファイルフルパス As String)
        プラ保存フォルダフルパス = System.IO.Path.GetDirectoryName(引数保存ファイルフルパス)
        プラファイル名 = System.IO.Path.GetFileName(引数保存ファイルフルパス)

    End Sub

    Public Function プラファイルパス() As String
        Return System.IO.Path.Combine(プラ保存フォルダフルパス, プラファイル名)

    End Function
End Class

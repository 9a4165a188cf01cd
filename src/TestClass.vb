''' <summary>
''' Holds a serializable record of a code, a mail address, a user and a start date. 脳設定保存 writes the
''' whole instance to the path from 標準.パス_ファイル_アプリ設定保存先２ through SaveToBinaryFile, which creates the
''' parent folder when it is missing and overwrites any existing file with BinaryFormatter output.
''' </summary>
<Serializable()>
Public Class TestClass

    Friend CODE As Integer = -1
    Friend メルアド As String = ""
    Friend 使用者 As String = ""
    Friend 使用開始日 As DateTime

    Friend Sub 脳設定保存()

        Dim path As String = ""
        path = 標準.パス_ファイル_アプリ設定保存先２()

        SaveToBinaryFile(Me, path)

    End Sub


    Friend Shared Sub SaveToBinaryFile(ByVal obj As Object, ByVal path As String)
        Dim b = 標準.文字列フォルダパス取得_ファイルパスから_円有り(path)
        If 標準.判定_フォルダは存在します(b) Then
        Else
            標準.FSOフォルダ作成_例外処理後(b)
        End If

        Dim fs As New System.IO.FileStream( _
            path, System.IO.FileMode.Create, System.IO.FileAccess.Write)
        Dim bf As New System.Runtime.Serialization. _
            Formatters.Binary.BinaryFormatter()
        bf.Serialize(fs, obj)
        fs.Close()
        fs.Dispose()
    End Sub
End Class

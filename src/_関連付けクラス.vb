' Registers Windows file associations under HKEY_CLASSES_ROOT for several extensions, giving each
' a type name, a description, an "open" verb that launches PictExplorer.exe from the application
' folder, and an icon from that folder. 関連付けメイン_Shown calls 拡張子関連付け once per extension, in
' sequence.
Imports Microsoft.Win32


Public Class _関連付けクラス

    Private Sub 拡張子関連付け(文字列 As String, アイコン As String, レジストリ上の識別名 As String)
        Try
            Dim 拡張子 As String = 文字列
            ' Both the executable path and %1 are quoted so paths with spaces survive; the shell
            ' replaces %1 with the opened file's path.
            Dim 起動すべき実行ファイル As String = """" & IO.Path.Combine(Application.StartupPath, "PictExplorer.exe") & """ ""%1"""
            Dim ファイルタイプ As String = レジストリ上の識別名
            Dim 詳細 As String = "工事写真エクスプローラ"
            Dim エントリー名 As String = "open"
            Dim エントリー名表示 As String = "開く"
            Dim プログラムが付属しているアイコンファイル As String = IO.Path.Combine(Application.StartupPath, アイコン)

            ' Appended after a comma in DefaultIcon, e.g. "<startup folder>\並べ替え.ico,0", selecting
            ' the first icon in the file.
            Dim アイコンファイルリソースID As Integer = 0
            Dim ファイル拡張子に対するオブジェクト As RegistryKey
            Dim ファイルタイプに対するオブジェクト As RegistryKey

            'ファイルタイプをHKEY_CLASSES_ROOTに登録する 
            ファイル拡張子に対するオブジェクト = Registry.ClassesRoot.CreateSubKey(拡張子)
            ファイル拡張子に対するオブジェクト.SetValue("", ファイルタイプ)
            ファイル拡張子に対するオブジェクト.Close()

            '説明を登録する
            ファイルタイプに対するオブジェクト = Registry.ClassesRoot.CreateSubKey(ファイルタイプ)
            ファイルタイプに対するオブジェクト.SetValue("", 詳細)
            '動詞を登録する
            Dim 親キー As RegistryKey = ファイルタイプに対するオブジェクト
            ファイルタイプに対するオブジェクト = 親キー.CreateSubKey("shell\" & エントリー名)
            親キー.Close()
            ファイルタイプに対するオブジェクト.SetValue("", エントリー名表示)
            '実行するアクションを登録する 
            親キー = ファイルタイプに対するオブジェクト
            ファイルタイプに対するオブジェクト = 親キー.CreateSubKey("command")
            親キー.Close()
            ファイルタイプに対するオブジェクト.SetValue("", 起動すべき実行ファイル)
            ファイルタイプに対するオブジェクト.Close()

            'アイコンを登録する
            ファイルタイプに対するオブジェクト = Registry.ClassesRoot.CreateSubKey(ファイルタイプ & "\DefaultIcon")
            ファイルタイプに対するオブジェクト.SetValue("", プログラムが付属しているアイコンファイル & "," & アイコンファイルリソースID.ToString())
            ファイルタイプに対するオブジェクト.Close()
        Catch ex As Exception
            '中止せず、すすめる
        End Try
    End Sub

    ''' <summary>
    ''' .ZKI and .MMZ share 図形.ico but get separate type names.
    ''' </summary>
    Private Sub 関連付けメイン_Shown(sender As Object, e As EventArgs)
        Dim 拡張子 As String = ".PXR"
        Dim アイコン = "並べ替え.ico"
        Dim レジストリ上の識別名 = "PXRFile"
        拡張子関連付け(拡張子, アイコン, レジストリ上の識別名)

        拡張子 = ".PXB"
        アイコン = "アルバムカバー.ico"
        レジストリ上の識別名 = "PXBFile"
        拡張子関連付け(拡張子, アイコン, レジストリ上の識別名)

        'ズバッと助手
        拡張子 = ".ZKI"
        アイコン = "図形.ico"
        レジストリ上の識別名 = "ZKIFile"
        拡張子関連付け(拡張子, アイコン, レジストリ上の識別名)
        拡張子 = ".MMZ"
        アイコン = "図形.ico"
        レジストリ上の識別名 = "MMZFile"
        拡張子関連付け(拡張子, アイコン, レジストリ上の識別名)
    End Sub

    Public Sub New()

    End Sub

End Class

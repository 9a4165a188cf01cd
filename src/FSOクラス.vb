Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' Every estimate, child-detail, clipboard and settings file goes through here. Files are the
''' [Serializable] model classes written with BinaryFormatter. Dialog functions return "" on
''' cancel; the 既存ファイル開く_* functions fill their second argument and return success. A
''' failure is logged and returned as False, never thrown.
''' </summary>
Public Class FSOクラス

#Region "読み書き"
    ''' <summary>
    ''' Serializes 中身 to パス with BinaryFormatter; any exception, from the folder, the stream or
    ''' serialization, is logged and turned into False, so callers only check the returned flag.
    ''' </summary>
    Private Function 書く(ByVal パス As String, ByVal 中身 As Object) As Boolean
        Try
            Dim フォルダ As String = Path.GetDirectoryName(パス)
            ' A bare file name yields an empty folder, and Directory.CreateDirectory throws on an
            ' empty string, so the step is skipped and the stream opens relative to the working
            ' directory.
            If フォルダ <> "" Then Directory.CreateDirectory(フォルダ)
            ' FileMode.Create replaces an existing file, so saving over a file never leaves old
            ' bytes after the new object.
            Using ストリーム As New FileStream(パス, FileMode.Create)
                Call New BinaryFormatter().Serialize(ストリーム, 中身)
            End Using
            Return True
        Catch ex As Exception
            共有メモリ.ライトライン("ファイル保存失敗 " & パス & " " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each public loader goes through here. T must be a class so TryCast can be used; 中身 is only
    ''' assigned after a successful cast, so on any failure the caller's variable keeps its previous
    ''' value.
    ''' </summary>
    Private Function 読む(Of T As Class)(ByVal パス As String, ByRef 中身 As T) As Boolean
        ' A missing file is an ordinary False and is not logged; only read errors reach the log.
        If Not 標準.判定_ファイルは存在します(パス) Then Return False
        Try
            Using ストリーム As New FileStream(パス, FileMode.Open, FileAccess.Read)
                Dim 読込 As T = TryCast(New BinaryFormatter().Deserialize(ストリーム), T)
                ' A file holding a different type, such as a node list read as 親父クラス, deserializes
                ' but casts to Nothing and is rejected here without logging.
                If 読込 Is Nothing Then Return False
                中身 = 読込
            End Using
            Return True
        Catch ex As Exception
            共有メモリ.ライトライン("ファイル読込失敗 " & パス & " " & ex.Message)
            Return False
        End Try
    End Function
#End Region

#Region "ダイアログ"
    ''' <summary>
    ''' The folder is created first so InitialDirectory points at an existing place; a cancelled
    ''' dialog returns "" instead of a path.
    ''' </summary>
    Private Function 保存ダイアログ(ByVal 題 As String, ByVal 拡張子 As String, ByVal フォルダ As String, ByVal 初期ファイル名 As String) As String
        Directory.CreateDirectory(フォルダ)
        Using ダイアログ As New SaveFileDialog
            ダイアログ.Title = 題
            ダイアログ.Filter = 題 & " (*" & 拡張子 & ")|*" & 拡張子
            ダイアログ.DefaultExt = 拡張子.TrimStart("."c)
            ダイアログ.InitialDirectory = フォルダ
            ダイアログ.FileName = 標準.文字列取得_パス禁止文字置換(初期ファイル名)
            ' DefaultExt is given without its dot, so an extension of ".x" becomes "x", which the
            ' dialog appends to a typed name that lacks it.
            If ダイアログ.ShowDialog() <> DialogResult.OK Then Return ""
            Return ダイアログ.FileName
        End Using
    End Function

    Private Function 開くダイアログ(ByVal 題 As String, ByVal フィルタ As String, ByVal フォルダ As String) As String
        Directory.CreateDirectory(フォルダ)
        Using ダイアログ As New OpenFileDialog
            ダイアログ.Title = 題
            ダイアログ.Filter = フィルタ
            ダイアログ.InitialDirectory = フォルダ
            ダイアログ.CheckFileExists = True
            If ダイアログ.ShowDialog() <> DialogResult.OK Then Return ""
            Return ダイアログ.FileName
        End Using
    End Function

    ''' <summary>
    ''' Builds a one-entry filter listing the extension as given and in lower case; with 題 "T" and
    ''' ".X" the result is "T (*.X)|*.X;*.x".
    ''' </summary>
    Private Function フィルタ(ByVal 題 As String, ByVal 拡張子 As String) As String
        Return 題 & " (*" & 拡張子 & ")|*" & 拡張子 & ";*" & 拡張子.ToLower
    End Function

    Public Function ファイル保存ダイアログからファイル名取得_親父(ByVal 引親父 As 親父クラス) As String
        ' Saving starts in the folder the estimate was opened from, and falls back to the default
        ' estimates folder for an estimate that has not been saved yet.
        Dim フォルダ As String = If(引親父.現在フォルダフルパス <> "", 引親父.現在フォルダフルパス, 宣言.パス_フォルダ_マイドキュ内_見積書保存先())
        Return 保存ダイアログ("見積り書ファイル", 宣言.拡張子_親父, フォルダ, 引親父.ファイル名拡張子なし)
    End Function

    Public Function ファイル保存ダイアログからファイル名取得_表紙設定(ByVal 引親父 As 親父クラス) As String
        Return 保存ダイアログ("表紙設定ファイル", 宣言.拡張子_表紙, 宣言.パス_フォルダ_マイドキュ内_表紙設定保存先(), "")
    End Function

    Public Function ファイル保存ダイアログからファイル名取得_動作設定(ByVal 引親父 As 親父クラス) As String
        Return 保存ダイアログ("環境設定ファイル", 宣言.拡張子_動作, 宣言.パス_フォルダ_マイドキュ内_動作設定保存先(), "")
    End Function

    Public Function ファイル保存ダイアログからファイル名取得_帳票設定(ByVal 引親父 As 親父クラス) As String
        Return 保存ダイアログ("帳票設定ファイル", 宣言.拡張子_帳票, 宣言.パス_フォルダ_マイドキュ内_帳票設定保存先(), "")
    End Function

    Public Function ファイル保存ダイアログからファイル名取得_子明細用(ByVal 引親父 As 親父クラス, ByVal 初期ファイル名 As String) As String
        Return 保存ダイアログ("子明細ファイル", 宣言.拡張子_子明細, 宣言.パス_フォルダ_マイドキュ内_子明細保存先(), 初期ファイル名)
    End Function

    Public Function ファイル開くダイアログからファイル名取得_動作設定用(ByVal 引親父 As 親父クラス) As String
        Return 開くダイアログ("環境設定ファイルを開く", フィルタ("環境設定ファイル", 宣言.拡張子_動作), 宣言.パス_フォルダ_マイドキュ内_動作設定保存先())
    End Function

    Public Function ファイル開くダイアログからファイル名取得_表紙用(ByVal 引親父 As 親父クラス) As String
        Return 開くダイアログ("表紙設定ファイルを開く", フィルタ("表紙設定ファイル", 宣言.拡張子_表紙), 宣言.パス_フォルダ_マイドキュ内_表紙設定保存先())
    End Function

    Public Function ファイル開くダイアログからファイル名取得_アプリ設定用(ByVal 引親父 As 親父クラス) As String
        Return 開くダイアログ("帳票設定ファイルを開く", フィルタ("帳票設定ファイル", 宣言.拡張子_帳票), 宣言.パス_フォルダ_マイドキュ内_帳票設定保存先())
    End Function

    Public Function ファイル開くダイアログからファイル名取得_子明細用(ByVal 引親父 As 親父クラス) As String
        Return 開くダイアログ("子明細ファイルを開く", フィルタ("子明細ファイル", 宣言.拡張子_子明細), 宣言.パス_フォルダ_マイドキュ内_子明細保存先())
    End Function

    ''' <summary>
    ''' Offers estimates and child details together; with 自分と同じフォルダです the dialog starts in
    ''' the folder of the open estimate.
    ''' </summary>
    Public Function ファイル開くダイアログからファイル名取得_親か子(ByVal 引親父 As 親父クラス, ByVal 自分と同じフォルダです As Boolean) As String
        Dim フォルダ As String = 宣言.パス_フォルダ_マイドキュ内_見積書保存先()
        ' The caller's choice only counts when the estimate has a folder; otherwise the default
        ' folder is kept.
        If 自分と同じフォルダです AndAlso 引親父.現在フォルダフルパス <> "" Then フォルダ = 引親父.現在フォルダフルパス
        Dim 親 As String = 宣言.拡張子_親父, 子 As String = 宣言.拡張子_子明細
        ' The filter has three entries: both extensions together, which the dialog shows first,
        ' then each type alone from フィルタ.
        Return 開くダイアログ("見積り書ファイルを開く", "見積り書・子明細 (*" & 親 & ";*" & 子 & ")|*" & 親 & ";*" & 子 & ";*" & 親.ToLower & ";*" & 子.ToLower _
            & "|" & フィルタ("見積り書ファイル", 親) & "|" & フィルタ("子明細ファイル", 子), フォルダ)
    End Function
#End Region

#Region "見積り書"
    Public Function 現在ファイル保存_親父だけ(ByVal 引親父 As 親父クラス) As Boolean
        ' Overwrites the file the estimate came from, using its stored full path.
        Return 書く(引親父.現在ファイルフルパス, 引親父)
    End Function

    ''' <summary>
    ''' The loaded estimate takes the path it was read from.
    ''' </summary>
    Public Function 既存ファイル開く_親父ファイル(ByVal パス As String, ByRef 引親父 As 親父クラス) As Boolean
        ' Loading into a local keeps the caller's 引親父 untouched when reading fails.
        Dim 読込 As 親父クラス = Nothing
        ' The folder and name fields are overwritten with where the file actually is, so an
        ' estimate copied elsewhere saves back to its new location.
        If Not 読む(パス, 読込) Then Return False
        読込.現在フォルダフルパス = 標準.文字列フォルダパス取得_ファイルパスから_円有り(パス)
        読込.現在ファイル名 = 標準.文字列_拡張子有りファイル名(パス)
        引親父 = 読込
        Return True
    End Function

    Public Function バックアップ保存_親父(ByVal 引親父 As 親父クラス, ByVal パス As String) As Boolean
        ' Writes to the given path without changing 現在ファイルフルパス, so the estimate keeps pointing at
        ' its own file.
        Return 書く(パス, 引親父)
    End Function
#End Region

#Region "子明細とクリップボード"
    Public Function ファイル保存_子明細(ByVal パス As String, ByVal ノードリスト As List(Of ノードクラス)) As Boolean
        Return 書く(パス, ノードリスト)
    End Function

    Public Function 既存ファイル開く_子明細ファイル(ByVal パス As String, ByRef ノードリスト As List(Of ノードクラス)) As Boolean
        Return 読む(パス, ノードリスト)
    End Function

    Public Function ファイル保存_クリップボード親行(ByVal パス As String, ByVal データ As 親行クリップボードクラス) As Boolean
        ' Clipboard contents go through a file in the same format as the saved documents.
        Return 書く(パス, データ)
    End Function

    Public Function 既存ファイル開く_クリップボード明細(ByVal パス As String, ByRef データ As 親行クリップボードクラス) As Boolean
        Return 読む(パス, データ)
    End Function

    Public Function ファイル保存_クリップボード行リスト(ByVal パス As String, ByVal 行リスト As List(Of 行要素クラス)) As Boolean
        Return 書く(パス, 行リスト)
    End Function

    Public Function 既存ファイル開く_クリップボード行要素リスト(ByVal パス As String, ByRef 行リスト As List(Of 行要素クラス)) As Boolean
        Return 読む(パス, 行リスト)
    End Function
#End Region

#Region "設定"
    Public Function 現在ファイル保存_表紙設定(ByVal 引親父 As 親父クラス, ByVal パス As String) As Boolean
        ' Only the cover-settings member is written, not the whole estimate, so the file holds
        ' that object alone.
        Return 書く(パス, 引親父.表紙内容くん)
    End Function

    Public Function 現在ファイル保存_動作設定(ByVal 引親父 As 親父クラス, ByVal パス As String) As Boolean
        Return 書く(パス, 引親父.ポプリ設定)
    End Function

    Public Function 現在ファイル保存_帳票設定(ByVal 引親父 As 親父クラス, ByVal パス As String) As Boolean
        Return 書く(パス, 引親父.アプリ設定)
    End Function

    Public Function 既存ファイル開く_ポプリ動作設定ファイル(ByVal パス As String, ByRef 設定 As ポプリ動作設定クラス) As Boolean
        Return 読む(パス, 設定)
    End Function

    Public Function 既存ファイル開く_表紙設定ファイル(ByVal パス As String, ByRef 設定 As 表紙内容クラス) As Boolean
        Return 読む(パス, 設定)
    End Function

    Public Function 既存ファイル開く_アプリ帳票設定ファイル(ByVal パス As String, ByRef 設定 As アプリ帳票設定クラス) As Boolean
        ' As with every loader here, a failed read leaves 設定 as it was, so callers keep their
        ' current settings.
        Return 読む(パス, 設定)
    End Function
#End Region

End Class

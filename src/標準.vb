Option Strict On
Option Explicit On

''' <summary>
''' Shared string, path, file, number and clipboard helpers.
''' </summary>
Public Module 標準

    ''' <summary>
    ''' Cancel flag of the progress form; a long output checks it between steps.
    ''' </summary>
    Public モジュール宣言用_処理中断 As Boolean = False

#Region "ファイルとフォルダ"
    Public Function 判定_ファイルは存在します(ByVal パス As String) As Boolean
        If String.IsNullOrEmpty(パス) Then Return False
        Return System.IO.File.Exists(パス)
    End Function

    Public Function 判定_フォルダは存在します(ByVal フォルダ As String) As Boolean
        If String.IsNullOrEmpty(フォルダ) Then Return False
        Return System.IO.Directory.Exists(フォルダ)
    End Function

    ''' <summary>
    ''' Makes the folder and its parents; a failure is logged and not thrown.
    ''' </summary>
    Public Sub FSOフォルダ作成_例外処理後(ByVal フォルダ As String)
        Try
            System.IO.Directory.CreateDirectory(フォルダ)
        Catch ex As Exception
            共有メモリ.ライトライン("フォルダ作成失敗 " & フォルダ & " " & ex.Message)
        End Try
    End Sub

    Public Sub ファイル削除(ByVal パス As String)
        If 判定_ファイルは存在します(パス) Then System.IO.File.Delete(パス)
    End Sub

    ''' <summary>
    ''' Opens a folder, web page or file with the system's program. Where that start is refused (Mono
    ''' no longer reaches xdg-open itself), the same path goes to xdg-open; without it, that start
    ''' throws as before.
    ''' </summary>
    Public Sub 既定のプログラムで開く(ByVal パス As String)
        Try
            System.Diagnostics.Process.Start(パス)
        Catch ex As System.ComponentModel.Win32Exception
            ' xdg-open does not read "\" as a separator as Mono does, so a path found with "/" goes that way.
            Dim 渡すパス As String = パス.Replace("\"c, "/"c)
            If Not System.IO.File.Exists(渡すパス) AndAlso Not System.IO.Directory.Exists(渡すパス) Then 渡すパス = パス
            System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo("xdg-open", """" & 渡すパス & """") With {.UseShellExecute = False})
        End Try
    End Sub

    ''' <summary>
    ''' The folder of the file, ending in a separator.
    ''' </summary>
    Public Function 文字列フォルダパス取得_ファイルパスから_円有り(ByVal パス As String) As String
        Dim フォルダ As String = System.IO.Path.GetDirectoryName(パス)
        If フォルダ.EndsWith(System.IO.Path.DirectorySeparatorChar) Then Return フォルダ
        Return フォルダ & System.IO.Path.DirectorySeparatorChar
    End Function

    Public Function 文字列_拡張子有りファイル名(ByVal パス As String) As String
        Return System.IO.Path.GetFileName(パス)
    End Function

    Public Function 文字列_拡張子抜きファイル名(ByVal パス As String) As String
        Return System.IO.Path.GetFileNameWithoutExtension(パス)
    End Function

    ''' <summary>
    ''' Characters that a file name may not hold become "_".
    ''' </summary>
    Public Function 文字列取得_パス禁止文字置換(ByVal 文字 As String) As String
        If 文字 Is Nothing Then Return ""
        For Each c As Char In System.IO.Path.GetInvalidFileNameChars().Concat("\/:*?""<>|".ToCharArray())
            文字 = 文字.Replace(c, "_"c)
        Next
        Return 文字
    End Function

    ''' <summary>
    ''' The user record of TestClass, in the behaviour-settings folder.
    ''' </summary>
    Public Function パス_ファイル_アプリ設定保存先２() As String
        Return System.IO.Path.Combine(宣言.パス_フォルダ_マイドキュ内_動作設定保存先(), "USERINFO.DAT")
    End Function

    ''' <summary>
    ''' The cut file is cleared only after a cut paste.
    ''' </summary>
    Public Sub クリップボード削除_切り取り行()
        ファイル削除(宣言.パス_クリップボード行切り取りファイルフルパス())
    End Sub
#End Region

#Region "日時"
    Public Function 今の日時_数字() As String
        Return Date.Now.ToString("yyyyMMddHHmmss")
    End Function

    Public Function 今の日時_数字前() As String
        Return Date.Now.ToString("yyyyMMdd")
    End Function

    Public Function 今の日時_数字後() As String
        Return Date.Now.ToString("HHmmss")
    End Function

    Public Function 今の時間_数値短() As String
        Return Date.Now.ToString("HH:mm:ss")
    End Function
#End Region

#Region "判定"
    Public Function 判定_指定文字列を含む2018(ByVal 文字 As String, ByVal 検索 As String) As Boolean
        If String.IsNullOrEmpty(文字) Or String.IsNullOrEmpty(検索) Then Return False
        Return 文字.Trim.Contains(検索.Trim)
    End Function

    ''' <summary>
    ''' For numbers: the text is compared as it is, with no trimming.
    ''' </summary>
    Public Function 判定_指定文字列を含む2018_数値用トリムなし(ByVal 文字 As String, ByVal 検索 As String) As Boolean
        If String.IsNullOrEmpty(文字) Or String.IsNullOrEmpty(検索) Then Return False
        Return 文字.Contains(検索)
    End Function

    ''' <summary>
    ''' True when the text is a number or a formula that evaluates.
    ''' </summary>
    Public Function 判定_計算文字列です(ByVal 文字 As String) As Boolean
        Dim 結果 As Double
        Return 計算結果取得_文字列から_格納庫に入る(文字, 結果)
    End Function

    Public Function 判定数値かどうか(ByVal 文字 As String) As Boolean
        If String.IsNullOrEmpty(文字) Then Return False
        Dim 値 As Decimal
        Return Decimal.TryParse(文字.Trim, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, 値)
    End Function

    Public Function 判定整数かどうか(ByVal 文字 As String) As Boolean
        Dim 値 As Integer
        Return Integer.TryParse(文字, 値)
    End Function

    ''' <summary>
    ''' With 境界含む the bounds count as inside.
    ''' </summary>
    Public Function 判定_数値は範囲内です(ByVal 最小 As Decimal, ByVal 最大 As Decimal, ByVal 値 As Decimal, ByVal 境界含む As Boolean) As Boolean
        If 境界含む Then Return 最小 <= 値 And 値 <= 最大
        Return 最小 < 値 And 値 < 最大
    End Function

    ''' <summary>
    ''' Paths are compared without regard to case, as Windows does.
    ''' </summary>
    Public Function 判定ファイルパス比較(ByVal パス1 As String, ByVal パス2 As String) As Boolean
        Return String.Equals(パス1, パス2, StringComparison.OrdinalIgnoreCase)
    End Function
#End Region

#Region "計算式"
    ''' <summary>
    ''' Evaluates a typed formula of numbers, + - * / (also × ÷) and brackets, with an optional
    ''' leading "=". If evaluation fails, nothing is stored and False is returned.
    ''' </summary>
    Public Function 計算結果取得_文字列から_格納庫に入る(ByVal 式 As String, ByRef 格納庫 As Double) As Boolean
        If String.IsNullOrEmpty(式) Then Return False
        Dim 文字 As String = StrConv(式, VbStrConv.Narrow).Replace(",", "").Replace(" ", "") _
            .Replace("×", "*").Replace("÷", "/").Replace("（", "(").Replace("）", ")")
        If 文字.StartsWith("=") Then 文字 = 文字.Substring(1)
        If 文字 = "" Then Return False
        Dim 位置 As Integer = 0
        Try
            Dim 値 As Double = 式_加減(文字, 位置)
            If 位置 <> 文字.Length OrElse Double.IsNaN(値) OrElse Double.IsInfinity(値) Then Return False
            格納庫 = 値
            Return True
        Catch ex As FormatException
            Return False
        End Try
    End Function

    Private Function 式_加減(ByVal 文字 As String, ByRef 位置 As Integer) As Double
        Dim 値 As Double = 式_乗除(文字, 位置)
        While 位置 < 文字.Length AndAlso (文字(位置) = "+"c Or 文字(位置) = "-"c)
            Dim 記号 As Char = 文字(位置)
            位置 += 1
            If 記号 = "+"c Then 値 += 式_乗除(文字, 位置) Else 値 -= 式_乗除(文字, 位置)
        End While
        Return 値
    End Function

    Private Function 式_乗除(ByVal 文字 As String, ByRef 位置 As Integer) As Double
        Dim 値 As Double = 式_因子(文字, 位置)
        While 位置 < 文字.Length AndAlso (文字(位置) = "*"c Or 文字(位置) = "/"c)
            Dim 記号 As Char = 文字(位置)
            位置 += 1
            If 記号 = "*"c Then 値 *= 式_因子(文字, 位置) Else 値 /= 式_因子(文字, 位置)
        End While
        Return 値
    End Function

    Private Function 式_因子(ByVal 文字 As String, ByRef 位置 As Integer) As Double
        If 位置 >= 文字.Length Then Throw New FormatException()
        Select Case 文字(位置)
            Case "-"c
                位置 += 1
                Return -式_因子(文字, 位置)
            Case "+"c
                位置 += 1
                Return 式_因子(文字, 位置)
            Case "("c
                位置 += 1
                Dim 値 As Double = 式_加減(文字, 位置)
                If 位置 >= 文字.Length OrElse 文字(位置) <> ")"c Then Throw New FormatException()
                位置 += 1
                Return 値
        End Select
        Dim 開始 As Integer = 位置
        While 位置 < 文字.Length AndAlso (Char.IsDigit(文字(位置)) Or 文字(位置) = "."c)
            位置 += 1
        End While
        Return Double.Parse(文字.Substring(開始, 位置 - 開始), Globalization.CultureInfo.InvariantCulture)
    End Function
#End Region

#Region "文字列"
    ''' <summary>
    ''' Keeps the first line break and joins every later line onto the second line.
    ''' </summary>
    Public Function 文字列_最初の改行だけ残した文字列(ByVal 文字 As Object) As String
        If 文字 Is Nothing OrElse IsDBNull(文字) Then Return ""
        Dim 行 As String() = CStr(文字).Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(CChar(vbLf))
        If 行.Length <= 1 Then Return 行(0)
        Return 行(0) & vbCrLf & String.Join("", 行, 1, 行.Length - 1)
    End Function

    ''' <summary>
    ''' Splits the text at its first line break into an upper and a lower line. A single line is
    ''' the lower line, as cells are filled from the bottom.
    ''' </summary>
    Public Sub セット上下文字列(ByVal 文字 As String, ByRef 上 As String, ByRef 下 As String)
        Dim 二行 As String = 文字列_最初の改行だけ残した文字列(文字)
        Dim 位置 As Integer = 二行.IndexOf(vbCrLf)
        If 位置 < 0 Then
            上 = ""
            下 = 二行
        Else
            上 = 二行.Substring(0, 位置)
            下 = 二行.Substring(位置 + 2)
        End If
    End Sub

    ''' <summary>
    ''' The text without its first n characters.
    ''' </summary>
    Public Function 文字列取得_削る文頭(ByVal 文字 As String, ByVal 文字数 As Integer, ByVal 全角2文字 As Boolean) As String
        If 文字 Is Nothing Then Return ""
        If 文字数 >= 文字.Length Then Return ""
        Return 文字.Substring(文字数)
    End Function

    ''' <summary>
    ''' The text without its last n characters.
    ''' </summary>
    Public Function 文字列取得_削る文末(ByVal 文字 As String, ByVal 文字数 As Integer, ByVal 全角2文字 As Boolean) As String
        If 文字 Is Nothing Then Return ""
        If 文字数 >= 文字.Length Then Return ""
        Return 文字.Substring(0, 文字.Length - 文字数)
    End Function

    ''' <summary>
    ''' The first n characters.
    ''' </summary>
    Public Function 文字列取得左から(ByVal 文字 As String, ByVal 文字数 As Integer, ByVal 全角2文字 As Boolean) As String
        If 文字 Is Nothing Or 文字数 <= 0 Then Return ""
        If 文字数 >= 文字.Length Then Return 文字
        Return 文字.Substring(0, 文字数)
    End Function

    ''' <summary>
    ''' Everything from position 開始 (0-based) on.
    ''' </summary>
    Public Function 文字列取得_左から何文字以降全部(ByVal 文字 As String, ByVal 開始 As Integer, ByVal 全角2文字 As Boolean) As String
        If 文字 Is Nothing Or 開始 >= 文字.Length Then Return ""
        If 開始 <= 0 Then Return 文字
        Return 文字.Substring(開始)
    End Function

    ''' <summary>
    ''' Parses Excel's clipboard text: rows end in a line break, cells are split by tabs. A cell
    ''' that holds a line feed arrives in quotes; the quotes are kept for the caller to strip.
    ''' </summary>
    Public Function リスト取得_エクセルコピー文字(ByVal クリップ As String) As List(Of List(Of String))
        Dim 表 As New List(Of List(Of String))
        Dim 行 As New List(Of String)
        Dim セル As New System.Text.StringBuilder
        Dim 引用中 As Boolean = False
        Dim i As Integer = 0
        While i < クリップ.Length
            Dim c As Char = クリップ(i)
            If c = """"c AndAlso (セル.Length = 0 Or 引用中) Then
                If 引用中 AndAlso i + 1 < クリップ.Length AndAlso クリップ(i + 1) = """"c Then
                    セル.Append(c)
                    i += 1
                Else
                    引用中 = Not 引用中
                End If
                セル.Append(c)
            ElseIf 引用中 Then
                If c <> ControlChars.Cr Then セル.Append(c)
            ElseIf c = ControlChars.Tab Then
                行.Add(セル.ToString)
                セル.Clear()
            ElseIf c = ControlChars.Cr Or c = ControlChars.Lf Then
                If c = ControlChars.Cr AndAlso i + 1 < クリップ.Length AndAlso クリップ(i + 1) = ControlChars.Lf Then i += 1
                行.Add(セル.ToString)
                セル.Clear()
                表.Add(行)
                行 = New List(Of String)
            Else
                セル.Append(c)
            End If
            i += 1
        End While
        If セル.Length > 0 Or 行.Count > 0 Then
            行.Add(セル.ToString)
            表.Add(行)
        End If
        Return 表
    End Function
#End Region

End Module

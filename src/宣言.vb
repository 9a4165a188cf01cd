' Gathers the application's shared constants and small helpers: font family names chosen by enum,
' file extensions and fixed file names, enums for output, formatting, column and row types,
' sticky-note symbols and colours, decimal rounding, and builders for folder and file paths. The
' Documents-based folder builders extend パス_フォルダ_マイドキュ内アプリ, the app folder under the user's
' Documents, and upper-case the result. File-path builders then join one of those folders with a
' fixed, version-stamped or time-stamped name. Fields and functions are Shared, so callers use
' 宣言.member without an instance. ファイルコマンド実行_バックアップ_自動親父保存 ties the pieces together: it creates the
' backup folder, picks the source path from 共有メモリ or the parent object, and hands the write to
' FSOクラス.
Option Explicit On

Imports System.Drawing.Text

Public Class 宣言
    ''' <summary>
    ''' The class keeps no instance state, so a constructed 宣言 adds nothing beyond the Shared
    ''' members.
    ''' </summary>
    Public Sub New()
    End Sub

    '-----------------------------------------------
    'announce Text_File_Font announce宣言文字フォント
    ' MS-PGothic   MS-PMincho 
    '-----------------------------------------------
    Public Enum フォント定義番号
        明朝体
        ゴシック体
        太ゴシック体
        数字用
        無
    End Enum
    ''' <summary>
    ''' These family names are mutable Shared fields, so 指定フォントファミリー returns whatever value they
    ''' hold at the moment of the call.
    ''' </summary>
    Public Shared 文字フォントファミリー_数字 As String = "Arial Narrow"
    Public Shared 文字フォントファミリー_ゴシック As String = "MS-PGothic"
    Public Shared 文字フォントファミリー_太ゴシック As String = "HGPSoeiKakugothicUB"
    Public Shared 文字フォントファミリー_明朝 As String = "MS-PMincho"
    ''' <summary>
    ''' Starts from the gothic family, so 無 or any value outside the enum falls through Case Else
    ''' and still yields a usable family. For example, 数字用 returns 文字フォントファミリー_数字, while 無 returns
    ''' 文字フォントファミリー_ゴシック.
    ''' </summary>
    Public Shared Function 指定フォントファミリー(ByVal フォント定義番号 As 宣言.フォント定義番号) As String

        Dim ファミリー名 As String = 宣言.文字フォントファミリー_ゴシック
        Select Case フォント定義番号
            Case 宣言.フォント定義番号.数字用
                ファミリー名 = 宣言.文字フォントファミリー_数字
                Exit Select
            Case 宣言.フォント定義番号.明朝体
                ファミリー名 = 宣言.文字フォントファミリー_明朝
                Exit Select
            Case 宣言.フォント定義番号.ゴシック体
                ファミリー名 = 宣言.文字フォントファミリー_ゴシック
                Exit Select
            Case 宣言.フォント定義番号.太ゴシック体
                ファミリー名 = 宣言.文字フォントファミリー_太ゴシック
                Exit Select
            Case Else
                Exit Select

        End Select

        Return ファミリー名
    End Function


    '-----------------------------------------------
    'announce extension拡張子
    '-----------------------------------------------

    Public Shared 拡張子_親父 As String = ".EBS"
    Public Shared 拡張子_子明細 As String = ".ECS"
    Public Shared 拡張子_帳票 As String = ".EDS"
    Public Shared 拡張子_動作 As String = ".EES"
    Public Shared 拡張子_表紙 As String = ".EFS"
    Public Shared 拡張子_行リスト As String = ".EGS"
    Public Shared 拡張子_パソコン設定 As String = ".EHS"

    '-----------------------------------------------
    'announce applicationFolderName
    '-----------------------------------------------

    Public Shared アプリフォルダ名 As String = "見積りアプリ_えびす算"
    ''' <summary>
    ''' Shared field initializers run in declaration order, so these concatenations see the
    ''' extension fields already set; moving them above the extension block would leave the
    ''' extension off. They are computed once, so assigning a new extension at run time does not
    ''' update these names.
    ''' </summary>
    Public Shared パソコン設定保存用ファイル名 As String = "自動保存PC設定" & 宣言.拡張子_親父
    Public Shared アプリ設定保存用ファイル名 As String = "デフォルト帳票設定" & 宣言.拡張子_帳票
    Public Shared ポプリ設定保存用ファイル名 As String = "自動保存環境設定" & 宣言.拡張子_動作
    Public Shared 表紙設定保存用ファイル名 As String = "デフォルト表紙設定" & 宣言.拡張子_表紙

    Public Shared クリップボード親行 As String = "クリップボード明細" & 宣言.拡張子_子明細
    ''' <summary>
    ''' Row copy and row cut use different base names but share 拡張子_行リスト, so both files sit side by
    ''' side in the TEMP folder with the same extension.
    ''' </summary>
    Public Shared クリップボード行コピー As String = "クリップボード行コピー" & 宣言.拡張子_行リスト
    Public Shared クリップボード行切り取り As String = "クリップボード行切り取り" & 宣言.拡張子_行リスト


    Public Shared メモ帳MSGファイル名 As String = "メモ帳MSG用.txt"

    ''' <summary>
    ''' Only the folder part comes back upper-cased, from パス_フォルダ_マイドキュ内TEMP. The file name keeps
    ''' its original case because this function does not call ToUpper itself.
    ''' </summary>
    Public Shared Function メモ帳MSGファイルフルパス() As String


        Dim パス As String = System.IO.Path.Combine _
        (パス_フォルダ_マイドキュ内TEMP(), 宣言.メモ帳MSGファイル名)

        Return パス

    End Function

    ''' <summary>
    ''' Root for the Documents-based paths: SpecialFolder.Personal is the user's Documents folder.
    ''' The result is not upper-cased here; the callers below upper-case the combined path instead.
    ''' </summary>
    Public Shared Function パス_フォルダ_マイドキュ内アプリ() As String


        Dim 前パス As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Dim 後パス As String = 宣言.アプリフォルダ名

        Dim パス As String = System.IO.Path.Combine(前パス, 後パス)

        Return パス

    End Function
    ''' <summary>
    ''' Builds Program Files, then a fixed folder, then the app folder, ending with a separator
    ''' because the second argument ends in a backslash. For a 32-bit process on 64-bit Windows,
    ''' SpecialFolder.ProgramFiles resolves to the x86 Program Files folder. The result is not
    ''' upper-cased.
    ''' </summary>
    Public Shared Function パス取得プログラムフォルダ() As String
        Dim プログラムFiles_AnyCPU As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)

        Dim 後パス As String = "jallavia" & "\" & 宣言.アプリフォルダ名 & "\"

        Dim パス As String = System.IO.Path.Combine(プログラムFiles_AnyCPU, 後パス)

        Return パス

    End Function
    '
    Public Shared Function パス_フォルダ_マイドキュ内_表紙設定保存先() As String

        Dim デフォルト設定保存先フォルダ名 As String = "FILES\見積り表紙_標準保存先"

        Dim パス As String = System.IO.Path.Combine _
        (パス_フォルダ_マイドキュ内アプリ(), デフォルト設定保存先フォルダ名)

        Return パス.ToUpper

    End Function

    Public Shared Function パス_フォルダ_マイドキュ内_動作設定保存先() As String

        Dim デフォルト設定保存先フォルダ名 As String = "FILES\動作設定_標準保存先"

        Dim パス As String = System.IO.Path.Combine _
        (パス_フォルダ_マイドキュ内アプリ(), デフォルト設定保存先フォルダ名)

        Return パス.ToUpper

    End Function
    Public Shared Function パス_フォルダ_マイドキュ内_帳票設定保存先() As String

        Dim デフォルト設定保存先フォルダ名 As String = "FILES\帳票設定_標準保存先"
        Dim パス As String = System.IO.Path.Combine _
        (パス_フォルダ_マイドキュ内アプリ(), デフォルト設定保存先フォルダ名)

        Return パス.ToUpper

    End Function

    ''' <summary>
    ''' Unlike the settings, backup and template folders, this folder and the estimate folder below
    ''' sit directly under the app folder rather than under FILES.
    ''' </summary>
    Public Shared Function パス_フォルダ_マイドキュ内_子明細保存先() As String

        Dim デフォルト設定保存先フォルダ名 As String = "子明細ファイル_標準保存先"

        Dim パス As String = System.IO.Path.Combine _
        (パス_フォルダ_マイドキュ内アプリ(), デフォルト設定保存先フォルダ名)

        Return パス.ToUpper

    End Function
    Public Shared Function パス_フォルダ_マイドキュ内_見積書保存先() As String

        Dim デフォルト設定保存先フォルダ名 As String = "見積書ファイル_標準保存先"

        Dim パス As String = System.IO.Path.Combine _
        (パス_フォルダ_マイドキュ内アプリ(), デフォルト設定保存先フォルダ名)

        Return パス.ToUpper

    End Function

    Public Shared Function パス_フォルダ_マイドキュ内バックアップ() As String

        Dim フォルダ名 As String = "FILES\バックアップ"

        Dim パス As String = System.IO.Path.Combine _
        (パス_フォルダ_マイドキュ内アプリ(), フォルダ名)

        Return パス.ToUpper

    End Function


    ''' <summary>
    ''' The whole combined path is upper-cased, file name included, so the template is addressed as
    ''' 表紙ひな形ファイル.XLSX. On Windows this still opens the same file because file names are
    ''' case-insensitive.
    ''' </summary>
    Public Shared Function パス_エクセルひな形表紙ファイルフルパス() As String


        Dim ファイル名 As String = 宣言.パス_エクセルひな形表紙ファイル名()
        Dim フォルダ名 As String = 宣言.パス_フォルダ_マイドキュ内エクセルひな形フォルダ()

        Dim パス As String = System.IO.Path.Combine _
        (フォルダ名, ファイル名)

        Return パス.ToUpper

    End Function
    ''' <summary>
    ''' Same pattern as the cover template path, using the detail-sheet template name.
    ''' </summary>
    Public Shared Function パス_エクセルひな形明細ファイルフルパス() As String


        Dim ファイル名 As String = 宣言.パス_エクセルひな形明細ファイル名()
        Dim フォルダ名 As String = 宣言.パス_フォルダ_マイドキュ内エクセルひな形フォルダ()

        Dim パス As String = System.IO.Path.Combine _
        (フォルダ名, ファイル名)

        Return パス.ToUpper

    End Function
    ''' <summary>
    ''' Version-stamped counterpart of the cover template path: the folder is the same, and only the
    ''' file name comes from the assembly version.
    ''' </summary>
    Public Shared Function パス_エクセルひな形表紙ファイルフルパス最新() As String


        Dim ファイル名 As String = 宣言.パス_エクセルひな形表紙ファイル名最新()
        Dim フォルダ名 As String = 宣言.パス_フォルダ_マイドキュ内エクセルひな形フォルダ()

        Dim パス As String = System.IO.Path.Combine _
        (フォルダ名, ファイル名)

        Return パス.ToUpper

    End Function

    Public Shared Function パス_エクセルひな形明細ファイルフルパス最新() As String


        Dim ファイル名 As String = 宣言.パス_エクセルひな形明細ファイル名最新()
        Dim フォルダ名 As String = 宣言.パス_フォルダ_マイドキュ内エクセルひな形フォルダ()

        Dim パス As String = System.IO.Path.Combine _
        (フォルダ名, ファイル名)

        Return パス.ToUpper

    End Function


    Public Shared Function パス_エクセルひな形表紙ファイル名() As String


        Dim ファイル名 As String = "表紙ひな形ファイル.xlsx"

        Return ファイル名

    End Function


    Public Shared Function パス_エクセルひな形明細ファイル名() As String


        Dim ファイル名 As String = "明細書ひな形ファイル.xlsx"

        Return ファイル名

    End Function

    Public Shared Function パス_エクセルひな形表紙ファイル名最新() As String


        Dim アセンブリ As System.Reflection.Assembly

        Dim バージョン As System.Version

        '現在実行中のアセンブリを取得する
        アセンブリ = System.Reflection.Assembly.GetExecutingAssembly()
        バージョン = アセンブリ.GetName().Version

        Dim 文字列 As String = "VER" & バージョン.ToString
        文字列 = 文字列.Replace(".", "")

        Dim ファイル名 As String = 文字列 & "表紙ひな形ファイル.xlsx"

        Return ファイル名

    End Function
    Public Shared Function パス_エクセルひな形明細ファイル名最新() As String


        Dim アセンブリ As System.Reflection.Assembly
        Dim バージョン As System.Version
        '現在実行中のアセンブリを取得する
        アセンブリ = System.Reflection.Assembly.GetExecutingAssembly()
        'VBプロジェクトのプロパティのアセンブリ情報のバージョンを取得
        バージョン = アセンブリ.GetName().Version

        Dim 文字列 As String = "VER" & バージョン.ToString
        文字列 = 文字列.Replace(".", "")


        Dim ファイル名 As String = 文字列 & "明細書ひな形ファイル.xlsx"

        Return ファイル名

    End Function

    ''' <summary>
    ''' Spreadsheet exports default to this folder and PDFs to the sibling folder below, both
    ''' directly under the app folder.
    ''' </summary>
    Public Shared Function パス_フォルダ_マイドキュ内エクセル保存先() As String

        Dim デフォルト設定保存先フォルダ名 As String = "出力ファイル_保存先_エクセル"

        Dim パス As String = System.IO.Path.Combine _
        (パス_フォルダ_マイドキュ内アプリ(), デフォルト設定保存先フォルダ名)

        Return パス.ToUpper

    End Function
    Public Shared Function パス_フォルダ_マイドキュ内PDF保存先() As String

        Dim デフォルト設定保存先フォルダ名 As String = "出力ファイル_保存先_PDF"

        Dim パス As String = System.IO.Path.Combine _
        (パス_フォルダ_マイドキュ内アプリ(), デフォルト設定保存先フォルダ名)

        Return パス.ToUpper

    End Function

    ''' <summary>
    ''' Builds &lt;前 part&gt;_&lt;parent name without extension&gt;_ &lt;subtitle&gt;&lt;後
    ''' part&gt;.xlsx in the spreadsheet export folder. The two parts come from 標準.今の日時_数字前 and
    ''' 標準.今の日時_数字後, and the separator after the parent name is an underscore followed by a space.
    ''' The subtitle is passed ByVal, so the replacement on the next line does not change the
    ''' caller's string.
    ''' </summary>
    Public Shared Function パス_ファイル_エクセル保存先タイムリーファイルパス( _
    ByRef 引親父 As 親父クラス, ByVal 引サブタイトル As String) As String

        引サブタイトル = 標準.文字列取得_パス禁止文字置換(引サブタイトル)       '文字補正

        Dim フォルダパス As String = 宣言.パス_フォルダ_マイドキュ内エクセル保存先()
        Dim 親父ファイル名 As String = 標準.文字列_拡張子抜きファイル名(引親父.現在ファイルフルパス)

        Dim ファイル名 As String = 標準.今の日時_数字前() & "_" _
            & 親父ファイル名 & "_ " _
            & 引サブタイトル _
            & 標準.今の日時_数字後() _
            & ".xlsx"

        Dim パス As String = System.IO.Path.Combine _
        (フォルダパス, ファイル名)

        Return パス.ToUpper

    End Function

    ''' <summary>
    ''' Builds the backup folder plus 自動保存_ plus the original file name with its extension. No time
    ''' stamp is added, unlike the backup name built below.
    ''' </summary>
    Public Shared Function パス_ファイル_自動保存ファイル( _
    ByVal 元のファイルフルパス As String, ByRef 引親父 As 親父クラス) As String


        Dim フォルダパス As String = 宣言.パス_フォルダ_マイドキュ内バックアップ()

        Dim 親父ファイル名 As String = 標準.文字列_拡張子有りファイル名(元のファイルフルパス)

        Dim ファイル名 As String = "自動保存_" & 親父ファイル名

        Dim パス As String = System.IO.Path.Combine _
        (フォルダパス, ファイル名)

        Return パス.ToUpper

    End Function
    ''' <summary>
    ''' The name is &lt;標準.今の日時_数字&gt;_&lt;subtitle&gt;_&lt;original name with extension&gt; in the
    ''' backup folder. The subtitle is used as given, without the 標準.文字列取得_パス禁止文字置換 step used by the
    ''' general export path.
    ''' </summary>
    Public Shared Function パス_ファイル_タイムリーバックアップファイル( _
    ByVal 元のファイルフルパス As String, ByRef 引親父 As 親父クラス, ByVal サブタイトル As String) As String


        Dim フォルダパス As String = 宣言.パス_フォルダ_マイドキュ内バックアップ()

        Dim 親父ファイル名 As String = 標準.文字列_拡張子有りファイル名(元のファイルフルパス)

        Dim ファイル名 As String = 標準.今の日時_数字() & "_" & サブタイトル & "_" & 親父ファイル名

        Dim パス As String = System.IO.Path.Combine _
        (フォルダパス, ファイル名)

        Return パス.ToUpper

    End Function

    ''' <summary>
    ''' Same layout as the general export name, but with the fixed subtitle 表紙_ placed before the 後
    ''' part, giving &lt;前&gt;_&lt;name&gt;_ 表紙_&lt;後&gt;.xlsx.
    ''' </summary>
    Public Shared Function パス_ファイル_エクセル保存先タイムリーファイルパス_表紙( _
    ByRef 引親父 As 親父クラス) As String


        Dim フォルダパス As String = 宣言.パス_フォルダ_マイドキュ内エクセル保存先()
        Dim 親父ファイル名 As String = 標準.文字列_拡張子抜きファイル名(引親父.現在ファイルフルパス)

        Dim ファイル名 As String = 標準.今の日時_数字前() & "_" _
            & 親父ファイル名 & "_ " _
            & "表紙_" & 標準.今の日時_数字後() _
            & ".xlsx"

        Dim パス As String = System.IO.Path.Combine _
        (フォルダパス, ファイル名)

        Return パス.ToUpper

    End Function
    ''' <summary>
    ''' PDF counterpart with no subtitle: &lt;前&gt;_&lt;name&gt;_ &lt;後&gt;.pdf in the PDF folder.
    ''' </summary>
    Public Shared Function パス_ファイル_PDF保存先タイムリーファイルパス( _
   ByRef 引親父 As 親父クラス) As String


        Dim フォルダパス As String = 宣言.パス_フォルダ_マイドキュ内PDF保存先()
        Dim 親父ファイル名 As String = 標準.文字列_拡張子抜きファイル名(引親父.現在ファイルフルパス)


        Dim ファイル名 As String = 標準.今の日時_数字前() & "_" _
            & 親父ファイル名 & "_ " _
            & 標準.今の日時_数字後() _
            & ".pdf"

        Dim パス As String = System.IO.Path.Combine _
        (フォルダパス, ファイル名)

        Return パス.ToUpper

    End Function

    ''' <summary>
    ''' Here the separator after the parent name is a plain underscore, and 別紙明細 runs straight into
    ''' the 後 part: &lt;前&gt;_&lt;name&gt;_別紙明細&lt;後&gt;.pdf.
    ''' </summary>
    Public Shared Function パス_ファイル_PDF別紙明細保存先タイムリーファイルパス( _
ByRef 引親父 As 親父クラス) As String


        Dim フォルダパス As String = 宣言.パス_フォルダ_マイドキュ内PDF保存先()
        Dim 親父ファイル名 As String = 標準.文字列_拡張子抜きファイル名(引親父.現在ファイルフルパス)

        Dim ファイル名 As String = 標準.今の日時_数字前() & "_" _
            & 親父ファイル名 & "_" _
            & "別紙明細" _
            & 標準.今の日時_数字後() _
            & ".pdf"

        Dim パス As String = System.IO.Path.Combine _
        (フォルダパス, ファイル名)

        Return パス.ToUpper

    End Function

    ''' <summary>
    ''' Roaming application data plus a fixed two-level subfolder, with a trailing separator. Unlike
    ''' the Documents-based builders, this result is not upper-cased.
    ''' </summary>
    Public Shared Function パス取得ユーザーアプリフォルダ() As String

        Dim 前パス As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

        Dim 後パス As String = "jallavia\EBIS\"

        Dim パス As String = System.IO.Path.Combine _
        (前パス, 後パス)

        Return パス

    End Function

    ''' <summary>
    ''' Both the plain and the version-stamped template paths above resolve inside this folder.
    ''' </summary>
    Public Shared Function パス_フォルダ_マイドキュ内エクセルひな形フォルダ() As String

        Dim デフォルト設定保存先フォルダ名 As String = "FILES\エクセルひな形ファイル"

        Dim パス As String = System.IO.Path.Combine _
        (パス_フォルダ_マイドキュ内アプリ(), デフォルト設定保存先フォルダ名)

        Return パス.ToUpper

    End Function
    ''' <summary>
    ''' FILES is the common parent of the TEMP, error-log, backup, template and settings folders
    ''' built by the other functions.
    ''' </summary>
    Public Shared Function パス_フォルダ_マイドキュ内他ファイル() As String

        Dim デフォルト設定保存先フォルダ名 As String = "FILES"

        Dim パス As System.String = System.IO.Path.Combine _
           (パス_フォルダ_マイドキュ内アプリ(), デフォルト設定保存先フォルダ名)

        Return パス.ToUpper

    End Function
    ''' <summary>
    ''' TEMP holds the memo message file and the three clipboard files named by the Shared fields
    ''' above.
    ''' </summary>
    Public Shared Function パス_フォルダ_マイドキュ内TEMP() As String

        Dim デフォルト設定保存先フォルダ名 As String = "FILES\TEMP"

        Dim パス As String = System.IO.Path.Combine _
        (パス_フォルダ_マイドキュ内アプリ(), デフォルト設定保存先フォルダ名)

        Return パス.ToUpper

    End Function
    Public Shared Function パス_フォルダ_マイドキュ内エラー() As String

        Dim デフォルト設定保存先フォルダ名 As String = "FILES\エラーログ"

        Dim パス As String = System.IO.Path.Combine _
        (パス_フォルダ_マイドキュ内アプリ(), デフォルト設定保存先フォルダ名)

        Return パス.ToUpper

    End Function
    ''' <summary>
    ''' Clipboard paths are the TEMP folder plus the fixed names from the Shared fields. Because
    ''' those names were built once at initialization, the result stays the same for the life of the
    ''' process unless the fields are reassigned.
    ''' </summary>
    Public Shared Function パス_クリップボード行コピーファイルフルパス() As String


        Dim フォルダ名 As String = 宣言.パス_フォルダ_マイドキュ内TEMP()
        Dim ファイル名 As String = 宣言.クリップボード行コピー

        Dim パス As String = System.IO.Path.Combine _
        (フォルダ名, ファイル名)

        Return パス.ToUpper

    End Function
    Public Shared Function パス_クリップボード行切り取りファイルフルパス() As String


        Dim フォルダ名 As String = 宣言.パス_フォルダ_マイドキュ内TEMP()
        Dim ファイル名 As String = 宣言.クリップボード行切り取り

        Dim パス As String = System.IO.Path.Combine _
        (フォルダ名, ファイル名)

        Return パス.ToUpper

    End Function
    Public Shared Function パス_クリップボード明細ファイルフルパス() As String


        Dim フォルダ名 As String = 宣言.パス_フォルダ_マイドキュ内TEMP()
        Dim ファイル名 As String = 宣言.クリップボード親行

        Dim パス As String = System.IO.Path.Combine _
        (フォルダ名, ファイル名)

        Return パス.ToUpper

    End Function

    ''' <summary>
    ''' All four settings files resolve inside the 動作設定 folder, not the 帳票設定 or 表紙設定 folders, even
    ''' where their base names mention form or cover settings.
    ''' </summary>
    Public Shared Function パス_ファイルパス_自動保存パソコン設定() As String

        Dim ファイル名 As String = 宣言.パソコン設定保存用ファイル名
        Dim フォルダ名 As String = 宣言.パス_フォルダ_マイドキュ内_動作設定保存先()

        Dim パス As String = System.IO.Path.Combine _
        (フォルダ名, ファイル名)

        Return パス.ToUpper

    End Function
    Public Shared Function パス_ファイルパス_デフォルトアプリ設定() As String

        Dim ファイル名 As String = 宣言.アプリ設定保存用ファイル名
        Dim フォルダ名 As String = 宣言.パス_フォルダ_マイドキュ内_動作設定保存先()

        Dim パス As String = System.IO.Path.Combine _
        (フォルダ名, ファイル名)

        Return パス.ToUpper

    End Function

    Public Shared Function パス_ファイル_自動保存ファイルパス_ポプリ設定() As String

        Dim ファイル名 As String = 宣言.ポプリ設定保存用ファイル名
        Dim フォルダ名 As String = 宣言.パス_フォルダ_マイドキュ内_動作設定保存先()

        Dim パス As String = System.IO.Path.Combine _
        (フォルダ名, ファイル名)

        Return パス.ToUpper

    End Function

    Public Shared Function パス_ファイルファイルパス_デフォルト表紙設定() As String

        Dim ファイル名 As String = 宣言.表紙設定保存用ファイル名
        Dim フォルダ名 As String = 宣言.パス_フォルダ_マイドキュ内_動作設定保存先()

        Dim パス As String = System.IO.Path.Combine _
        (フォルダ名, ファイル名)

        Return パス.ToUpper

    End Function

    '-----------------------------------------------
    'announce columnカラム
    '-----------------------------------------------
    Public Enum 出力対象
        見 = 0
        予 = 1
        見予 = 2
    End Enum


    Public Enum マイナス表示
        赤文字 = 0
        黒三角 = 1
        白三角 = 2
        横線 = 3
    End Enum
    Public Enum ゼロ明細は
        明細あれば出力 = 0
        出力しない = 1
        出力する = 2
    End Enum
    Public Enum 別紙明細は
        通常と別紙全部 = 0
        別紙明細のみ = 1
        通常明細のみ = 2
    End Enum
    Public Enum 別紙明細出力場所
        明細の後 = 0
        最後 = 1
        出力しない = 2
    End Enum
    Public Enum オプション貼付_行設定
        上優先 = 0
        下優先 = 1
        行指定 = 2
    End Enum
    Public Enum 用紙サイズ
        A4 = 0
        A3 = 1
    End Enum
    Public Enum 掛率処理方向
        左から左 = 0
        左から右 = 1
        右から左 = 2
        右から右 = 3
        数値交換 = 4
    End Enum
    Public Enum 処理範囲
        最上位以下全て = 0
        現在明細以下 = 1
        現在明細のみ = 2
    End Enum


    Public Enum 文字左右
        左 = 0
        右 = 1
        中 = 2
        無 = 3
    End Enum
    Public Enum 書式要素
        背景色 = 0
        文字色 = 1
        フォント番号 = 2
        文字縮小 = 3
    End Enum
    Public Enum 行属性
        Aヌル行 = 0
        B空白行 = 1
        Cタイトル行 = 2
        D文字行 = 3
        E通常行 = 4
        F値引行 = 5
        G親行 = 6
        H代価行 = 7
        I小小計 = 8
        J小計 = 9
        K中計 = 10
        L合計 = 11
        M消費税行 = 12
        N改計行 = 13

    End Enum
    Public Enum エクセル出力内容
        見積 = 0
        予算 = 1
        金抜 = 2
        数量金抜 = 3
    End Enum

    Public Enum 子明細出力設定
        通常明細 = 0
        別紙明細 = 1
        出力しない = 2
    End Enum
    Public Enum 連動入力
        予算から見積 = 0
        見積から予算 = 1
        連動なし = 2
    End Enum


    Public Enum エクセルシート保護
        単価備考以外 = 0
        単価備考数量以外 = 1
        書式のみ = 2
        シート保護しない = 3
        選択ロック解除範囲を着色 = 4
    End Enum

    Public Enum 連動項目_タイトル行上下ノード
        記号名称 = 0
        記号名称仕様 = 1
    End Enum

    ''' <summary>
    ''' Both members carry the value 1, so a comparison against either one matches the same stored
    ''' number.
    ''' </summary>
    Public Enum 表1
        表_MM行属性列 = 1
        表_MMふせん列 = 1
    End Enum
    ''' <summary>
    ''' Columns 4–8 and 9–13 form two parallel five-column groups suffixed 0 and 1, so a
    ''' second-group member equals its first-group partner plus 5. For example, 単価1 = 11 = 単価0 (6) +
    ''' 5.
    ''' </summary>
    Public Enum 列種別
        ふせん = 0
        記号 = 1
        名称 = 2
        仕様 = 3
        単位0 = 4
        数量0 = 5
        単価0 = 6
        金額0 = 7
        備考0 = 8
        単位1 = 9
        数量1 = 10
        単価1 = 11
        金額1 = 12
        備考1 = 13
    End Enum

    ''' <summary>
    ''' The backing type is stated as Integer, which is also the default for VB enums.
    ''' </summary>
    Public Enum ふせん出力内容_記号 As Integer
        出力しない = 0
        記号 = 1
        記号とメモ = 2
    End Enum

    ''' <summary>
    ''' Flags 1 to 8 each get a distinct shape followed by their digit. Any other value, including 0
    ''' or a negative number, falls to Case Else and gets a bare square with no digit.
    ''' </summary>
    Public Shared Function ふせん記号( _
    ByVal ふせんフラグ1から8 As Integer) As String

        Select Case ふせんフラグ1から8

            Case 1
                Return "■1"
            Case 2
                Return "★2"
            Case 3
                Return "●3"
            Case 4
                Return "▼4"
            Case 5
                Return "□5"
            Case 6
                Return "☆6"
            Case 7
                Return "◎7"
            Case 8
                Return "▽8"
            Case Else
                Return "■"
        End Select

    End Function
    ''' <summary>
    ''' Colour counterpart of ふせん記号, using the same 1-to-8 numbering; values outside that range
    ''' return LightGray.
    ''' </summary>
    Public Shared Function ふせん色( _
    ByVal ふせんフラグ1から8 As Integer) As System.Drawing.Color

        Select Case ふせんフラグ1から8

            Case 1
                Return Color.Cyan
            Case 2
                Return Color.DodgerBlue
            Case 3
                Return Color.Yellow
            Case 4
                Return Color.Orange
            Case 5
                Return Color.LightGreen
            Case 6
                Return Color.SeaGreen
            Case 7
                Return Color.Violet
            Case 8
                Return Color.Red
            Case Else
                Return Color.LightGray
        End Select

    End Function

    ''' <summary>
    ''' Builds a new SolidBrush from ふせん色 on each call. SolidBrush is IDisposable, so the caller
    ''' owns the returned brush and should dispose it after painting.
    ''' </summary>
    Public Shared Function ふせん色ブラシ( _
    ByVal ふせんフラグ1から8 As Integer) As System.Drawing.SolidBrush


        Dim 色 As Drawing.Color = ふせん色(ふせんフラグ1から8)

        ' SolidBrush オブジェクトを生成する.
        Dim ブラシ As New System.Drawing.SolidBrush(色)

        Return ブラシ


    End Function

    ''' <summary>
    ''' Only the first member is numbered; the rest take 1, 2 and 3 in declaration order.
    ''' </summary>
    Public Enum 四則演算
        四捨五入 = 0
        偶数丸め
        切り捨て
        切り上げ
    End Enum

#Region "タイプセル"

    '-tags	rounding,angle up,round up,ceiling

    Public Shared Function 丸め_切り上げ( _
                                             ByVal 引数値 As Decimal, _
                                             Optional ByVal 残る桁数_小数以下何位 As Integer = 1 _
                                             ) As Decimal


        ' 10 ^ n is evaluated as Double and stored as Decimal. n may be 0 or negative: n = 0
        ' rounds to whole numbers, and n = −1 gives a factor of 0.1, rounding to tens, e.g. 123 →
        ' 12.3 → 13 → 130.
        Dim 演算係数 As Decimal

            演算係数 = 10 ^ 残る桁数_小数以下何位

        ' Rounds away from zero. With n = 1, 1.21 gives 12.1 → Ceiling 13 → 1.3, and −1.21 gives
        ' −12.1 → Floor −13 → −1.3. Zero takes the Floor branch and stays 0.
        If 引数値 > 0 Then
            Return Math.Ceiling(引数値 * 演算係数) / 演算係数
        Else
            Return Math.Floor(引数値 * 演算係数) / 演算係数
        End If

    End Function

#End Region

#Region "タイプセル"

    '-tags	rounding,angle down,round down,ceiling
    '-tags	rounding,decimal digits end down

    Public Shared Function 丸め_切り捨て(ByVal 引数値 As Decimal, _
                                             Optional ByVal 残る桁数_小数以下何位 As Integer = 1 _
                                             ) As Decimal

        ' Same scaling factor as 丸め_切り上げ, including the zero and negative-digit cases.
        Dim 演算係数 As Decimal
            演算係数 = 10 ^ 残る桁数_小数以下何位

        ' Rounds toward zero, mirroring 丸め_切り上げ. With n = 1, 1.29 gives 12.9 → Floor 12 → 1.2, and
        ' −1.29 gives −12.9 → Ceiling −12 → −1.2.
        If 引数値 > 0 Then
            Return Math.Floor(引数値 * 演算係数) / 演算係数
        Else
            Return Math.Ceiling(引数値 * 演算係数) / 演算係数
        End If

    End Function


#End Region

#Region "タイプセル"

    '-tags	two-digit end even number
    '-tags	rounding,round nearly to even,round to even

    Public Shared Function 丸め_偶数丸め( _
      ByVal 引数値 As Decimal, _
      Optional ByVal 残る桁数_小数以下何位 As Integer = 1 _
      ) As Decimal


        Dim 演算係数 As Decimal
            演算係数 = 10 ^ 残る桁数_小数以下何位

        ' Math.Round on a Decimal rounds halves to even by default. With n = 1, 1.25 → 12.5 → 12 →
        ' 1.2, while 1.35 → 13.5 → 14 → 1.4; values that are not exact halves round to nearest.
        Return Math.Round(引数値 * 演算係数) / 演算係数

    End Function

#End Region


#Region "タイプセル"

    '-tags	rounding,round alloff,round right

    Public Shared Function 丸め_四捨五入( _
        ByVal 引数値 As Decimal, _
    Optional ByVal 残る桁数_小数以下何位 As Integer = 1 _
    ) As Decimal

        ' 完全な四捨五入もどき
        Dim 演算係数 As Decimal
            演算係数 = 10 ^ 残る桁数_小数以下何位
        ' Rounds halves away from zero. With n = 1, 1.25 → 12.5 + 0.5 = 13 → Floor 13 → 1.3, and
        ' −1.25 → −12.5 − 0.5 = −13 → Ceiling −13 → −1.3. The scaled value is converted to Double
        ' before the 0.5 is applied, and the Double result is returned as Decimal.
        If 引数値 >= 0 Then
            Return Math.Floor(CDbl(引数値 * 演算係数) + 0.5) / CDbl(演算係数)
        Else
            Return Math.Ceiling(CDbl(引数値 * 演算係数) - 0.5) / CDbl(演算係数)
        End If

    End Function

#End Region

    ''' <summary>
    ''' Plain row and column pair; both fields start at 0 until a caller sets them.
    ''' </summary>
    Public Class セルの記憶
        Public 行 As Integer
        Public 列 As Integer
    End Class

    ''' <summary>
    ''' Members take the implicit values 0 and 1 in declaration order.
    ''' </summary>
    Public Enum 合計表示位置
        一番下
        一番下からひとつ上
    End Enum

    ''' <summary>
    ''' Returns whatever FSOクラス.バックアップ保存_親父 reports; this function itself only prepares the folder
    ''' and the two paths.
    ''' </summary>
    Public Shared Function ファイルコマンド実行_バックアップ_自動親父保存(ByRef 引親父 As 親父クラス, _
      ByVal サブタイトル As String) As Boolean

        Dim フォルダパス As String = 宣言.パス_フォルダ_マイドキュ内バックアップ()

        ' The backup folder must exist before the save. CreateDirectory also creates missing
        ' parent folders and does nothing when the folder already exists.
        System.IO.Directory.CreateDirectory(フォルダパス)

        Dim 元ファイルフルパス As String = ""

        ' When 共有メモリ.子明細起動です is True, the backup is named after 共有メモリ.現在の子明細パス instead of the
        ' parent's current file path. 引親父 is still the object passed to the save in either case.
        Select Case 共有メモリ.子明細起動です
            Case False
                元ファイルフルパス = 引親父.現在ファイルフルパス
            Case True
                元ファイルフルパス = 共有メモリ.現在の子明細パス
        End Select

        ' The target name carries a time stamp and the subtitle, so successive backups of one
        ' source get separate names whenever the stamp differs.
        Dim 先ファイルフルパス As String = 宣言.パス_ファイル_タイムリーバックアップファイル _
                            (元ファイルフルパス, 引親父, サブタイトル)

        'コマンド実行クラス作成
        Dim フォルダ操作 As New FSOクラス

        Dim 返事 As Boolean

        返事 = フォルダ操作.バックアップ保存_親父(引親父, 先ファイルフルパス)

        Return 返事

    End Function

    ''' <summary>
    ''' Maps a row attribute to its display label. Several labels differ from the member names, e.g.
    ''' F値引行 → 直接金額行, G親行 → 子明細行 and N改計行 → 改め計行.
    ''' </summary>
    Public Shared Function 文字列取得_行属性(ByVal 引行属性 As 宣言.行属性) As String

        Dim 文字列 As String

        Select Case 引行属性
            Case 宣言.行属性.Aヌル行
                文字列 = "ヌル行"
            Case 宣言.行属性.B空白行
                文字列 = "空白行"
            Case 宣言.行属性.Cタイトル行
                文字列 = "タイトル行"
            Case 宣言.行属性.D文字行
                文字列 = "文字行"
            Case 宣言.行属性.E通常行
                文字列 = "通常明細行"
            Case 宣言.行属性.F値引行
                文字列 = "直接金額行"
            Case 宣言.行属性.G親行
                文字列 = "子明細行"
            Case 宣言.行属性.H代価行
                文字列 = "代価明細行"
            Case 宣言.行属性.I小小計
                文字列 = "小小計行"
            Case 宣言.行属性.J小計
                文字列 = "小計行"
            Case 宣言.行属性.K中計
                文字列 = "中計行"
            Case 宣言.行属性.L合計
                文字列 = "合計行"
            Case 宣言.行属性.M消費税行
                文字列 = "消費税行"
            Case 宣言.行属性.N改計行
                文字列 = "改め計行"


            ' Any integer outside 0–13 cast to 行属性 lands here and returns an empty string rather
            ' than throwing.
            Case Else
                文字列 = ""
                Exit Select
        End Select

        Return 文字列

    End Function

End Class

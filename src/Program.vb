' Starts the desktop application: it keeps the first command-line argument as the file to open,
' shows a splash screen, registers handlers for unhandled exceptions on the UI thread and on other
' threads, and then runs the main window. Both handlers go to ShowErrorMessage. It writes the
' message, the stack trace and the operation log through 共有メモリ, saves them, and then shows dialogs
' that point the user to the backup files.
Imports System.Threading

Module Program
    Public メイン画面 As _MForm
    ''' <summary>
    ''' The file given on the command line; the main window opens it at start.
    ''' </summary>
    Public 起動時ファイルパス As String = ""

    Sub Main(ByVal 引数 As String())
        ' Only the first argument is kept, with its surrounding double quotes stripped, so "C:\a
        ' b.txt" with quotes becomes C:\a b.txt; any further arguments are ignored.
        If 引数.Length > 0 Then 起動時ファイルパス = 引数(0).Trim(Chr(34))

        'VB2008用の追加設定
        Application.SetCompatibleTextRenderingDefault(False)

        スプラッシュ.ShowSplash()
        ' Lets the splash paint before the main form is built on this same thread.
        System.Windows.Forms.Application.DoEvents() '画面の更新

        '例外キャッチ用の処理
        AddHandler Application.ThreadException, AddressOf Application_ThreadException
        'UIスレッドで未処理例外が発生した場合、
        'Application_ThreadExceptionハンドラが呼び出される

        AddHandler Thread.GetDomain().UnhandledException, AddressOf Application_UnhandledException
        'UI以外のスレッドで例外が発生した場合、
        'Application_UnhandledExceptionハンドラが呼び出される

        '処理開始
        メイン画面 = New _MForm
        ' Blocks until the main window closes, so both exception handlers must already be
        ' registered above.
        Application.Run(メイン画面)

    End Sub

    Public Sub Application_ThreadException(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
        ShowErrorMessage(e.Exception, "Application.ThreadExceptionによる例外通知です。")
    End Sub

    Public Sub Application_UnhandledException(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        ' ExceptionObject is typed as Object and must be cast before its message and stack trace
        ' can be written.
        Dim ex As Exception = DirectCast(e.ExceptionObject, Exception)
        If (ex IsNot Nothing) Then
            ShowErrorMessage(ex, "Application.UnhandledExceptionによる例外通知です。")
        End If
    End Sub

    '例外コンソール出力用
    Public Sub ShowErrorMessage(ByVal ex As Exception, ByVal extraMessage As String)
        共有メモリ.ライトライン(ex.Message)
        共有メモリ.ライトライン(ex.StackTrace)
        共有メモリ.ライトライン(共有メモリ.動作ログ文字列())
        共有メモリ.ライトライン保存()


        MsgBox("動作の最中になんらかのエラーが発生しました。" & vbCrLf _
             & "念のため一旦別の名前で保存をして、アプリを再起動してください" & vbCrLf & vbCrLf _
             & "もしもファイルが破損した場合はバックアップをご利用ください")

        MsgBox("本アプリでは下記のバックアップファイルを自動保存しています" & vbCrLf & vbCrLf _
   & "●ファイル起動時の状態のファイル" & vbCrLf _
   & "●10分毎の自動バックアップファイル" & vbCrLf)


        ' The folder is opened only if the user answers Yes and the folder exists; otherwise
        ' nothing more happens.
        If MsgBox("バックアップフォルダを開きますか?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim バックアップフォルダ = 宣言.パス_フォルダ_マイドキュ内バックアップ()
            If 標準.判定_フォルダは存在します(バックアップフォルダ) Then
                標準.既定のプログラムで開く(バックアップフォルダ)
            End If
        End If

    End Sub
End Module

''' <summary>
''' State shared by the whole program, and the running log.
''' </summary>
Public Module 共有メモリ

    Public 子明細起動です As Boolean = False
    Public 子明細モードの子明細ID As Integer = 0
    Public 現在の子明細パス As String = ""
    Public 自動保存間隔 As Integer = 10
    Public 新セルモード As Boolean = False
    Public 無保存警告時間 As Date = Date.Now
    Public 計測用図 As New Bitmap(1, 1)
    Public 計測用sf As New StringFormat(StringFormat.GenericTypographic)

    ''' <summary>
    ''' The lines of the next error-log file (ライトライン), kept apart from the operation log
    ''' (ログ記録).
    ''' </summary>
    Private ReadOnly ログ As New System.Text.StringBuilder
    Private ReadOnly 動作ログ As New System.Text.StringBuilder

    Private Sub 追記(ByVal 先 As System.Text.StringBuilder, ByVal 文字 As String)
        SyncLock 先
            先.AppendLine(Date.Now.ToString("yyyy/MM/dd HH:mm:ss") & " " & 文字)
        End SyncLock
    End Sub

    Public Sub ライトライン(ByVal 文字 As String)
        追記(ログ, 文字)
    End Sub

    Public Sub ログ記録(ByVal 文字 As String)
        追記(動作ログ, 文字)
    End Sub

    Public Function 動作ログ文字列() As String
        SyncLock 動作ログ
            Return 動作ログ.ToString
        End SyncLock
    End Function

    ''' <summary>
    ''' Writes the collected lines into the error folder and starts the next file empty. It never
    ''' throws, for it runs inside the error handlers.
    ''' </summary>
    Public Sub ライトライン保存()
        Try
            Dim フォルダ As String = 宣言.パス_フォルダ_マイドキュ内エラー()
            System.IO.Directory.CreateDirectory(フォルダ)
            SyncLock ログ
                System.IO.File.WriteAllText(System.IO.Path.Combine(フォルダ, "エラーログ_" & 標準.今の日時_数字() & ".TXT"), ログ.ToString)
                ログ.Clear()
            End SyncLock
        Catch ex As Exception
            Debug.Print("ログ保存失敗 " & ex.Message)
        End Try
    End Sub

End Module

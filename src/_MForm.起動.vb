Option Strict Off
Option Explicit On

''' <summary>
''' The main window's start, the joining of the estimate model to the grid, the undo keeper and
''' the node panels, the screen refresh commands and the file dispatch.
''' </summary>
Partial Public Class _MForm

#Region "起動"
    Private Sub _MForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        脳設定読込()
        プラ親父 = New 親父クラス
        親父セッティング_起動時()

        ' The program restarts itself with a quoted path to open a file in a new process.
        If Program.起動時ファイルパス <> "" Then ファイルコマンド_指定ファイルパスを拡張子別に処理(Program.起動時ファイルパス)
    End Sub

    Private Sub _MForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        スプラッシュ.CloseSplash()
        ' The first-run checklist is shown once; closing it clears the flag in the saved settings.
        If プラ親父.ポプリ設定.初回起動です Then
            Using チェック As New 初回起動時のチェックボック
                チェック.ShowDialog(Me)
            End Using
            プラ親父.ポプリ設定.初回起動です = False
            ファイルコマンド_保存_自動保存ポプリ設定()
        End If
    End Sub

    ''' <summary>
    ''' A new estimate: the saved defaults (.EDS report layout, .EES behaviour, .EFS cover) are
    ''' read when they exist, then the model is joined to the screen.
    ''' </summary>
    Sub 親父セッティング_起動時()
        Dim f As New FSOクラス
        Dim 帳票 As New アプリ帳票設定クラス
        If f.既存ファイル開く_アプリ帳票設定ファイル(パス_ファイルパス_デフォルトアプリ設定(), 帳票) Then プラ親父.アプリ設定 = 帳票
        Dim 表紙 As New 表紙内容クラス
        If f.既存ファイル開く_表紙設定ファイル(パス_ファイルファイルパス_デフォルト表紙設定(), 表紙) Then プラ親父.表紙内容くん = 表紙
        プラ親父.頁行数変更各ノード行数更新()
        親父セッティング_明細書読込時()
    End Sub

    ''' <summary>
    ''' After a load the behaviour settings saved before it (ファイルコマンド_保存_自動保存ポプリ設定)
    ''' come back, then the undo keeper, grid and node panels are joined to プラ親父 and the top
    ''' sheet is shown.
    ''' </summary>
    Sub 親父セッティング_明細書読込時()
        Dim 動作 As New ポプリ動作設定クラス
        If New FSOクラス().既存ファイル開く_ポプリ動作設定ファイル(パス_ファイル_自動保存ファイルパス_ポプリ設定(), 動作) Then プラ親父.ポプリ設定 = 動作
        共有メモリ.自動保存間隔 = プラ親父.ポプリ設定.動作設定_自動保存間隔
        共有メモリ.無保存警告時間 = Date.Now.AddMinutes(共有メモリ.自動保存間隔)

        安藤さん = New 安藤里道クラス(プラ親父)
        プラ親父.セット参照(DGV, 安藤さん)
        DGV.セット大親分(プラ親父, 安藤さん)
        For Each パネル As _ノードビュー In {ノードリスト左左左, ノードリスト左左, ノードリスト左, ノードリスト右}
            パネル.セット親父(プラ親父)
            パネル.セット行高さ()
        Next
        ノードタブ上.セット親父(プラ親父)
        ノードタブ下.セット親父(プラ親父)

        ' The sheets' totals are not saved with the file, so they are worked out before the first show.
        プラ親父.起動時処理合計フル更新(0)
        プラ親父.起動時処理合計フル更新(1)
        DGV.ノード開閉_ノード切替スイッチ_ID指定(0, True)
        Me.Text = プラ親父.ファイル名拡張子なし
        画面更新_設定変更やファイル変更時_各種ボタン表示更新()
        画面更新_上位ノード表示()
        ' Opening the top sheet logs an undo entry, which marks the estimate edited.
        プラ親父.編集されました = False
    End Sub
#End Region

#Region "画面更新コマンド"
    ''' <summary>
    ''' Full refresh: fonts from the settings, the rows with the grid's layout, the upper-node panels, the
    ''' buttons and the page figures.
    ''' </summary>
    Friend Sub 画面更新コマンド_全て更新_表レイアウト更新付き()
        DGV.印刷設定更新後処理()
        DGV.画面更新_表テキスト(False)
        画面更新_設定変更やファイル変更時_各種ボタン表示更新()
        画面更新コマンド_ファイルノード更新時_表テキスト更新なし()
    End Sub

    ''' <summary>
    ''' After a change of sheet or file: the grid already shows its rows, so only what is around
    ''' it is redrawn.
    ''' </summary>
    Sub 画面更新コマンド_ファイルノード更新時_表テキスト更新なし()
        Me.Text = If(共有メモリ.子明細起動です, 共有メモリ.現在の子明細パス, プラ親父.ファイル名拡張子なし)
        画面更新_上位ノード表示()
        画面更新_安藤さん()
        画面更新コマンド_同ノード内セル変更()
    End Sub

    ''' <summary>
    ''' A change inside the sheet: page number and page totals.
    ''' </summary>
    Sub 画面更新コマンド_同ノード内セル変更()
        画面更新_ページ数更新()
        画面更新_ページ合計更新()
        DGV.Invalidate()
    End Sub
#End Region

#Region "ファイルコマンド"
    ''' <summary>
    ''' Opens a file by its extension: an estimate in this window, a child detail in child mode.
    ''' </summary>
    Function ファイルコマンド_指定ファイルパスを拡張子別に処理(ByVal ファイルパス As String) As Boolean
        Dim 拡張子 As String = System.IO.Path.GetExtension(ファイルパス).ToUpper
        Dim 結果 As Boolean = False
        If Not 判定_ファイルは存在します(ファイルパス) Then
            MsgBox("指定されたファイルがみつかりません" & vbCrLf & ファイルパス)
            Return False
        End If
        Select Case 拡張子
            Case 宣言.拡張子_親父
                結果 = ファイルコマンド_親父開く実行_指定パス(ファイルパス)
            Case 宣言.拡張子_子明細
                ファイルコマンド_読込_子明細モード_実処理(ファイルパス)
                結果 = True
            Case Else
                MsgBox("このファイルは開けません" & vbCrLf & ファイルパス)
                Return False
        End Select
        If Not 結果 Then MsgBox("見積り書ファイルとして読み込めませんでした" & vbCrLf & ファイルパス)
        Return 結果
    End Function

    ''' <summary>
    ''' Keeps the current behaviour settings in the automatic settings file.
    ''' </summary>
    Sub ファイルコマンド_保存_自動保存ポプリ設定()
        Call New FSOクラス().現在ファイル保存_動作設定(プラ親父, パス_ファイル_自動保存ファイルパス_ポプリ設定())
    End Sub

    ''' <summary>
    ''' Writes the current report layout as the default for new sheets from the next start.
    ''' </summary>
    Sub ファイルコマンド_保存_デフォルトアプリ設定()
        If New FSOクラス().現在ファイル保存_帳票設定(プラ親父, パス_ファイルパス_デフォルトアプリ設定()) Then
            画面更新_コマンド文字更新("現在の帳票の書式を規定値にしました")
        End If
    End Sub
#End Region

End Class

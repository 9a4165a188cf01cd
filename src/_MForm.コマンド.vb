Option Strict Off
Option Explicit On

''' <summary>
''' The main window's commands over the grid: each shows its name in the status bar and hands on
''' to the grid, as コマンド_再配置 does.
''' </summary>
Partial Public Class _MForm

#Region "行と頁と階層"
    Sub コマンド_行を挿入() Handles DGV.ボタンイベント_INSERTボタン
        画面更新_コマンド文字更新("行を挿入")
        DGV.行コマンド_行を挿入()
    End Sub

    Sub コマンド_行を削除() Handles DGV.ボタンイベント_CTRL_DELETEボタン
        画面更新_コマンド文字更新("行を削除")
        DGV.行コマンド_行を削除()
    End Sub

    Sub コマンド_行切り取り()
        画面更新_コマンド文字更新("行を切り取り")
        DGV.行コマンド_行切り取り()
    End Sub

    Sub コマンド_切り取り行貼付()
        画面更新_コマンド文字更新("切り取りした行を貼付")
        DGV.行コマンド_コピー行貼付(切り取りです:=True)
    End Sub

    Sub コマンド_切り取り行挿入()
        画面更新_コマンド文字更新("切り取りした行を挿入")
        DGV.行コマンド_コピー行挿入(切り取りです:=True)
    End Sub

    Sub コマンド_頁追加()
        画面更新_コマンド文字更新("頁追加")
        DGV.頁追加()
    End Sub

    Sub コマンド_下位明細に移動()
        画面更新_コマンド文字更新("子明細に移動")
        DGV.表コマンド_下位明細に移動()
    End Sub

    ''' <summary>
    ''' The top sheet has no level above it.
    ''' </summary>
    Sub コマンド_上階層に移動()
        画面更新_コマンド文字更新("上位明細に戻る")
        If DGV.現在ノードID = 0 Then Beep() : Exit Sub
        DGV.ノード開閉_ノード切替スイッチ_ID指定(DGV.現在親ノードID)
    End Sub

    ''' <summary>
    ''' A search result goes to its sheet and row.
    ''' </summary>
    Public Sub 検索結果切替(ByVal ノードID As Integer, ByVal 行ID As Integer)
        DGV.検索結果切替(ノードID, 行ID)
    End Sub
#End Region

#Region "メニュー呼び出し"
    Sub 呼び出しコマンド_右クリックメニュー() Handles DGV.イベント_一般セルが右クリックされた, DGV.ボタンイベント_CTRL_RIGHTボタン
        CMS編集.Show(Cursor.Position)
    End Sub

    Sub 呼び出しコマンド_行メニューくん() Handles DGV.イベント_行メニュークリックされた, DGV.ボタンイベント_CTRL_LEFTボタン
        CMS行.Show(Cursor.Position)
    End Sub

    Sub 呼び出しコマンド_行属性くん() Handles DGV.イベント_行属性クリックされた
        CMS属性.Show(Cursor.Position)
    End Sub

    Sub 呼び出しコマンド_ふせんくん()
        CMSふせん.Show(Cursor.Position)
    End Sub

    Sub 呼び出しコマンド_セルの書式設定()
        CMSセルの書式.Show(Cursor.Position)
    End Sub

    ''' <summary>
    ''' The folder is made when missing, then opened with the system's file manager.
    ''' </summary>
    Sub 呼び出しコマンド_エクセルひな形フォルダ()
        Dim フォルダ As String = 宣言.パス_フォルダ_マイドキュ内エクセルひな形フォルダ()
        System.IO.Directory.CreateDirectory(フォルダ)
        既定のプログラムで開く(フォルダ)
    End Sub

    ''' <summary>
    ''' 0 opens the output page, 7 the cover page.
    ''' </summary>
    Sub 呼び出し_帳票出力フォーム(ByVal 開くページ As Integer)
        Dim フォーム As New 帳票出力フォーム(Me, プラ親父, DGV.現在ノードID, 開くページ)
        フォーム.ShowDialog(Me)
        フォーム.Dispose()
    End Sub
#End Region

End Class

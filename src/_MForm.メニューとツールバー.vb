' Wires the main form's menu items, toolbar buttons and grid events to commands elsewhere in the
' partial class, and holds a few commands itself. Most handlers forward to one command, and
' several controls often share one handler through a multi-item Handles clause. State is shared
' through プラ親父 (the open document and its ポプリ設定 settings), the 共有メモリ module values and the 脳テスト
' record. Setting toggles write into ポプリ設定 or 共有メモリ and then call a refresh so buttons and menus
' show the new state. The file also covers opening a child detail file into a fresh 親父, autosave
' scheduling, and loading, creating or deleting the binary-serialized 脳テスト record.
Option Strict On
Imports MituMori.標準
Imports MituMori.宣言


Partial Public Class _MForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The document object every handler reads settings and data through; loading a child detail
    ''' file replaces it with a new instance, so nothing should keep a reference to the old one
    ''' across that load.
    ''' </summary>
    Private WithEvents プラ親父 As 親父クラス


#Region "DGVイベント時の処理"

    ''' <summary>
    ''' Opens a child detail file in place of the current document, with the settings carried over
    ''' and the window switched into child mode.
    ''' </summary>
    Private Sub ファイルコマンド_読込_子明細モード_実処理(ByVal ファイルパス As String)
        Try

            ' The startup backup runs before anything else, so the copy is taken before this load
            ' changes any state.
            If プラ親父.ポプリ設定.バックアップする_起動時 = True Then
                ファイルコマンド実行_バックアップコピー_起動時(ファイルパス)
            End If

            ファイルコマンド_保存_自動保存ポプリ設定() '現在のポプリ設定を一旦保存
            プラ親父 = New 親父クラス     '新しい親父、残ってると設定の不整合が起こる

            親父セッティング_起動時()
            ' The window title becomes the full path of the opened file.
            Me.Text = ファイルパス

            ' This fills the new 親父 just created, so the ID read from node 0, row 2 a few lines
            ' below depends on this load having finished.
            DGV.行コマンド_保存明細書を読込挿入_子明細モード起動(ファイルパス)


            '☆子明細モード起動時処理'ver1.0.0.1a
            共有メモリ.現在の子明細パス = ファイルパス
            共有メモリ.子明細モードの子明細ID = プラ親父.指定ノード(0).指定行要素_行指定(2).子明細ID
            ' Child mode is set before the switch to the child node just loaded, so the refresh it
            ' raises keeps the child file's path as the title.
            共有メモリ.子明細起動です = True
            DGV.ノード開閉_ノード切替スイッチ_ID指定(共有メモリ.子明細モードの子明細ID, False)
            プラ親父.ポプリ設定.最近使ったファイルパス追加(ファイルパス)
            プラ親父.編集されました = False
            画面更新_設定変更やファイル変更時_各種ボタン表示更新()
        Catch ex As Exception
            ライトライン("ファイルドロップで子明細ファイルを起動するときのエラー")
            ライトライン(ex.ToString)

            ' The error is written out first, and after the message End stops the program at once,
            ' without the normal form closing sequence.
            MsgBox("ファイルドロップから子明細ファイルを開くときにエラーとなりました。" & vbCrLf & _
                   "エラーログをマイドキュメント内に保存しました。" & vbCrLf & _
                   "一旦アプリを終了します")
            End
        End Try
    End Sub
    ''' <summary>
    ''' ページを追加しますかと尋ねて、YESならページ追加する
    ''' </summary>
    ''' <remarks>ページ追加ボタンを押したのと同じ動作をする</remarks>
    Private Sub DGV_イベント_行が足りなくなりました() Handles DGV.イベント_行が足りなくなりました
        ' Only Yes adds a page; No leaves the grid as it is.
        If MsgBox("行がたりません、ページを追加しますか？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            コマンド_頁追加()
        End If
    End Sub


#End Region


#Region "マウス右クリックからメニュー"

    ''' <summary>
    ''' Opens the same menu the right mouse button opens.
    ''' </summary>
    Private Sub セルメニューToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles セルメニューToolStripMenuItem.Click
        呼び出しコマンド_右クリックメニュー()
    End Sub

    ''' <summary>
    ''' Two menu items share this handler.
    ''' </summary>
    Private Sub 行メニューToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行メニューToolStripMenuItem1.Click, 行メニューToolStripMenuItem.Click
        呼び出しコマンド_行メニューくん()
    End Sub

    Private Sub 行属性ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行属性ToolStripMenuItem.Click, 行の属性変更ToolStripMenuItem1.Click
        呼び出しコマンド_行属性くん()
    End Sub

    Private Sub ふせんToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ふせんToolStripMenuItem1.Click, ふせんToolStripMenuItem.Click, 消ToolStripButton1.Click
        呼び出しコマンド_ふせんくん()
    End Sub

#End Region

#Region "メニューバー帳票"


    Private Sub 書式設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 書式設定ToolStripMenuItem.Click
        呼び出しコマンド_セルの書式設定()
    End Sub

    Private Sub 帳票設定を保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 帳票設定を保存ToolStripMenuItem.Click
        ファイルコマンド_保存_名前を付けて保存_帳票()
    End Sub

    Private Sub 帳票設定を読込ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 帳票設定を読込ToolStripMenuItem.Click
        ファイルコマンド_読込_ファイル開く_帳票()
    End Sub

    ''' <summary>
    ''' Deletes the three saved settings files. File.Delete raises no error when a file is already
    ''' absent, so a partly reset state can be run again.
    ''' </summary>
    Sub 設定初期化ファイル削除()
        System.IO.File.Delete(パス_ファイルパス_デフォルトアプリ設定)
        System.IO.File.Delete(パス_ファイル_自動保存ファイルパス_ポプリ設定)
        System.IO.File.Delete(パス_ファイルファイルパス_デフォルト表紙設定)
    End Sub

    ''' <summary>
    ''' The files are deleted before the in-memory settings are reset, and the full redraw with
    ''' layout comes last, so the screen shows the defaults.
    ''' </summary>
    Private Sub 設定初期化ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定初期化ToolStripMenuItem.Click
        If MsgBox("設定を初期化しますか?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            設定初期化ファイル削除()
            プラ親父.設定初期化()
            画面更新コマンド_全て更新_表レイアウト更新付き()

        End If
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the dialog closes, so the full refresh afterwards shows any values
    ''' it changed in the current node.
    ''' </summary>
    Private Sub 数量金額を見積予算コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles サブ明細にコピーToolStripMenuItem.Click
        Dim フォーム As New 数値単価交換フォーム(Me, プラ親父, DGV.現在ノードID)
        フォーム.ShowDialog()
        画面更新コマンド_全て更新_表レイアウト更新付き()
    End Sub

    Private Sub 表紙設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        呼び出し_帳票出力フォーム(7)
    End Sub

    Private Sub 表紙設定をファイルに出力ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ファイルコマンド_保存_名前を付けて保存_表紙()
    End Sub

    Private Sub 表紙設定を読込ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ファイルコマンド_読込_ファイル開く_表紙()
    End Sub

    Private Sub エクセルひな形フォルダを開くToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles エクセルひな形フォルダを開くToolStripMenuItem.Click
        呼び出しコマンド_エクセルひな形フォルダ()
    End Sub


    Private Sub 現在の帳票レイアウトを規定値にするToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 現在の帳票レイアウトを規定値にするToolStripMenuItem.Click
        ' Only Yes saves; the current application settings are written as the default that later
        ' new documents start from.
        If MsgBox("現在の帳票レイアウトを規定値にしますか?" & vbCrLf & _
                  "（次回起動時より「新規帳票の初期レイアウト」となります）", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ファイルコマンド_保存_デフォルトアプリ設定()

            MsgBox("現在の帳票レイアウトを規定値として保存しました。" & vbCrLf)
        End If
    End Sub

#End Region

#Region "ツールバー"

    Private Sub ToolStripButton21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton21.Click
        コマンド_上階層に移動()
    End Sub

    Private Sub ToolStripButton24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton24.Click
        コマンド_頁追加()
    End Sub

    ''' <summary>
    ''' This button and ToolStripButton20 run the same toggle.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 消_その他表示.Click
        コマンド_ツールバー切替()
    End Sub
    Private Sub ToolStripButton20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton20.Click
        コマンド_ツールバー切替()
    End Sub

    ''' <summary>
    ''' 旧 ボタンコマンド_ON_OFF()
    ''' 詳細ツールバーの表示 or 非表示 切替
    ''' </summary>
    Public Sub コマンド_ツールバー切替()

        ' ONだった never changes, so the ElseIf compares with True and the two branches between them
        ' cover both old values.
        Dim ONだった As Boolean = True

        Dim 今のONOFFは As Boolean = プラ親父.ポプリ設定.画面表示_詳細ツールバー表示する


        If 今のONOFFは = False Then 'Toolを見せる
            プラ親父.ポプリ設定.画面表示_詳細ツールバー表示する = True

            ' Showing the toolbar with a left panel count of 0 would display no upper-level panel,
            ' so the count is raised to 1 first.
            If プラ親父.ポプリ設定.画面表示_階層パネル表示数_左 = 0 Then
                プラ親父.ポプリ設定.画面表示_階層パネル表示数_左 = 1
            End If
            画面更新_上位ノード表示()
        ElseIf 今のONOFFは = ONだった Then
            プラ親父.ポプリ設定.画面表示_詳細ツールバー表示する = False
        End If
        画面更新_設定変更やファイル変更時_各種ボタン表示更新()
        画面更新_コマンド文字更新("ツールバーを切替") 'ver1.0.0.105h 実行中を文字で表示

    End Sub

    Private Sub 合計行ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 属BTN合計行.Click
        コマンド_合計再配置()
    End Sub

    ''' <summary>
    ''' Row attribute buttons and their menu entries share handlers, each passing one 行属性 value to
    ''' the grid.
    ''' </summary>
    Private Sub 小々計行m_Click(sender As Object, e As EventArgs) Handles 属BTN小々計行.Click, 小小計ToolStripMenuItem10.Click
        DGV.行コマンド_属性変更(行属性.I小小計)
    End Sub

    Private Sub 中計行ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 属BTN中計行.Click, 中計ToolStripMenuItem8.Click
        DGV.行コマンド_属性変更(行属性.K中計)
    End Sub

    Private Sub 行ボタン切り取り行貼付_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行ボタン切り取り行貼付.Click
        コマンド_切り取り行貼付()
    End Sub

    Private Sub 行ボタン切り取り行挿入_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行ボタン切り取り行挿入.Click
        コマンド_切り取り行挿入()
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        コマンド_行切り取り()
    End Sub

    ''' <summary>
    ''' Both save buttons overwrite the current file.
    ''' </summary>
    Private Sub ボタン保存5上書保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ボタン保存5上書保存.Click, ボタン保存4上書保存.Click
        ファイルコマンド_上書き保存()
    End Sub


    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        呼び出し_帳票出力フォーム(0)
    End Sub

    Private Sub 元に戻すボタン2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 元に戻すボタン2.Click
        コマンド_安藤里道_元に戻る()
    End Sub

    Private Sub やり直しボタン2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles やり直しボタン2.Click
        コマンド_安藤里道_やり直し()
    End Sub

    ''' <summary>
    ''' Runs on mouse press instead of on click, so the row attribute dialog opens as soon as the
    ''' split button is pressed.
    ''' </summary>
    Private Sub ToolStripSplitButton1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripSplitButton1.MouseDown
        呼び出しコマンド_行属性くん()
    End Sub

    Private Sub ToolStripButton29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton29.Click, 属BTN行親.Click, 親行ToolStripMenuItem4.Click
        DGV.行コマンド_属性変更(行属性.G親行)
    End Sub

    Private Sub ToolStripButton31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton31.Click, 属BTN小計の行.Click, 小計ToolStripMenuItem9.Click
        DGV.行コマンド_属性変更(行属性.J小計)
    End Sub


    ''' <summary>
    ''' Calls the grid's total rearrangement directly, while the 属BTN合計行 handler goes through
    ''' コマンド_合計再配置.
    ''' </summary>
    Private Sub ToolStripDropDownButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.Click
        DGV.合計再配置()
    End Sub


    Private Sub 見積表紙ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 見積表紙ToolStripMenuItem.Click
        呼び出し_帳票出力フォーム(7)
    End Sub


    'ユーザー登録データ 

    '脳テストをつくる
    '使用開始日

    Private Sub ユーザー登録ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ユーザー登録ボタン.Click
        呼び出しコマンド_ユーザー登録()
    End Sub

    Public Sub 呼び出しコマンド_ユーザー登録()

        ' The dialog gets whatever object 脳テスト holds at this moment, as set by 脳設定読込 or 脳設定削除.
        Dim ユーザーフォーム As New ユーザー情報フォーム(脳テスト)
        ユーザーフォーム.ShowDialog()
    End Sub

    ''' <summary>
    ''' Loads the 脳テスト record from its settings path, or creates it if there is no file.
    ''' </summary>
    Sub 脳設定読込()

        Dim 脳アクセス As String = ""

        脳アクセス = パス_ファイル_アプリ設定保存先２()

        ' On first use a new record is stamped with today's date as its start date and saved at
        ' once, so later runs take the Else branch.
        If 判定_ファイルは存在します(脳アクセス) = False Then '新規ファイル

            脳テスト = New TestClass()
            脳テスト.使用開始日 = Today()
            脳テスト.脳設定保存()
        Else

            Try

                脳テスト = CType(LoadFromBinaryFile(脳アクセス), TestClass)
            Catch ex As Exception
                ' On a read or cast failure the record is replaced with a new one, but its start
                ' date is not set and it is not saved here.
                MsgBox("設定読込時にｴﾗｰとなりました、設定を初期化します")
                脳テスト = New TestClass()
            End Try

        End If
    End Sub

    ''' <summary>
    ''' After this the file is gone, so the next 脳設定読込 creates a new record with today's start date.
    ''' </summary>
    Sub 脳設定削除()


        Dim 脳アクセス As String = ""

        脳アクセス = パス_ファイル_アプリ設定保存先２()

        If 判定_ファイルは存在します(脳アクセス) = True Then
            ファイル削除(脳アクセス)
        End If

        脳テスト = New TestClass()

    End Sub
    ''' <summary>
    ''' Shared, so it needs no form instance; it returns an untyped object graph, and the caller
    ''' casts it to the expected type.
    ''' </summary>
    Public Shared Function LoadFromBinaryFile(ByVal path As String) As Object
        Dim fs As New System.IO.FileStream(path, _
            System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim bf As New System.Runtime.Serialization. _
            Formatters.Binary.BinaryFormatter()

        ' Deserialize reads the whole object graph from the stream before the stream is closed.
        LoadFromBinaryFile = bf.Deserialize(fs)
        fs.Close()
        fs.Dispose()
    End Function

    Private Sub ToolStripButton1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        呼び出し_帳票出力フォーム(7)

    End Sub

#End Region
#Region "メニューバー見る"

    ''' <summary>
    ''' This and the next handler set the same flag to True or False; the button refresh then shows
    ''' which move direction is active.
    ''' </summary>
    Private Sub 右移動ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 右移動ToolStripMenuItem.Click
        プラ親父.ポプリ設定.動作設定_右移動します = True
        画面更新_設定変更やファイル変更時_各種ボタン表示更新()
    End Sub

    Private Sub 下移動ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 下移動ToolStripMenuItem.Click
        プラ親父.ポプリ設定.動作設定_右移動します = False
        画面更新_設定変更やファイル変更時_各種ボタン表示更新()
    End Sub


    ''' <summary>
    ''' The cell refresh after the toggle redraws the current node in the new color mode.
    ''' </summary>
    Private Sub カラフルボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles カラフルボタン.Click
        コマンド_カラフルモード切替()
        画面更新コマンド_同ノード内セル変更()
    End Sub

    ''' <summary>
    ''' Two buttons move to the lower detail level.
    ''' </summary>
    Private Sub BTN下位_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN下位.Click
        コマンド_下位明細に移動()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        コマンド_下位明細に移動()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        呼び出し_帳票出力フォーム(7)
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click, 行を挿入ToolStripMenuItem.Click
        コマンド_行を挿入()
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click, BTN行削除.Click
        コマンド_行を削除()
    End Sub


    ''' <summary>
    ''' Sets the number of upper-level panels on the left to 3 (the next handler uses 4) and redraws
    ''' them at once.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        プラ親父.ポプリ設定.画面表示_階層パネル表示数_左 = 3
        画面更新_上位ノード表示()
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        プラ親父.ポプリ設定.画面表示_階層パネル表示数_左 = 4
        画面更新_上位ノード表示()
    End Sub
    ''' <summary>
    ''' The redraw runs only after a mouse press on the splitter set the flag, and the flag is then
    ''' cleared, so each drag causes one redraw and moves with no mouse press cause none.
    ''' </summary>
    Private Sub スプリット1_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles スプリット1.SplitterMoved
        If スプリット変更中 = True Then
            画面更新_上位ノード表示()
            スプリット変更中 = False
        End If


    End Sub


    ''' <summary>
    ''' Marks that the user has started dragging the splitter.
    ''' </summary>
    Private Sub スプリット1_MouseDown(sender As Object, e As MouseEventArgs) Handles スプリット1.MouseDown
        スプリット変更中 = True
    End Sub

    Private Sub スプリット1_MouseUp(sender As Object, e As MouseEventArgs) Handles スプリット1.MouseUp

    End Sub


    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click, セルの書式設定ToolStripMenuItem1.Click, ToolStripButton12.Click
        呼び出しコマンド_セルの書式設定()
    End Sub

    ''' <summary>
    ''' Three menu entries clear the formatting of the row through the grid.
    ''' </summary>
    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click, TMI書式取消.Click, 書式削除ToolStripMenuItem.Click
        DGV.編集処理コマンド_書式取消_行()
    End Sub

#End Region

#Region "自動保存"

    ''' <summary>
    ''' Each interval handler sets the flag and minutes, copies the minutes into 共有メモリ.自動保存間隔 (which
    ''' コマンド自動保存実行 reads), saves once at once, then refreshes the buttons.
    ''' </summary>
    Private Sub するToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles B自動保存10.Click
        プラ親父.ポプリ設定.動作設定_自動保存する = True
        プラ親父.ポプリ設定.動作設定_自動保存間隔 = 10
        共有メモリ.自動保存間隔 = プラ親父.ポプリ設定.動作設定_自動保存間隔
        コマンド自動保存実行()
        画面更新_設定変更やファイル変更時_各種ボタン表示更新()
        MsgBox("10分間に設定しました")
    End Sub

    ''' <summary>
    ''' The interval is still set to 10, and コマンド自動保存実行 is called directly, so one save is written
    ''' here even though later grid requests are skipped.
    ''' </summary>
    Private Sub しないToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles B自動保存しない.Click
        プラ親父.ポプリ設定.動作設定_自動保存する = False
        プラ親父.ポプリ設定.動作設定_自動保存間隔 = 10
        共有メモリ.自動保存間隔 = プラ親父.ポプリ設定.動作設定_自動保存間隔
        コマンド自動保存実行()
        画面更新_設定変更やファイル変更時_各種ボタン表示更新()
        MsgBox("自動保存しないように設定しました" & vbCrLf & _
               "動作が不安定な場合は設定してください")
    End Sub

    Private Sub 分ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles B自動保存30.Click
        プラ親父.ポプリ設定.動作設定_自動保存する = True
        プラ親父.ポプリ設定.動作設定_自動保存間隔 = 30
        共有メモリ.自動保存間隔 = プラ親父.ポプリ設定.動作設定_自動保存間隔
        コマンド自動保存実行()
        画面更新_設定変更やファイル変更時_各種ボタン表示更新()
        MsgBox("30分間に設定しました")
    End Sub

    Private Sub 分ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles B自動保存60.Click
        プラ親父.ポプリ設定.動作設定_自動保存する = True
        プラ親父.ポプリ設定.動作設定_自動保存間隔 = 60
        共有メモリ.自動保存間隔 = プラ親父.ポプリ設定.動作設定_自動保存間隔
        コマンド自動保存実行()
        画面更新_設定変更やファイル変更時_各種ボタン表示更新()
        MsgBox("60分間に設定しました")
    End Sub

    ''' <summary>
    ''' Runs from the grid's autosave event and from the interval menu items. The target path is
    ''' built from the current file path and プラ親父. The next autosave is due one interval later.
    ''' </summary>
    Public Sub コマンド自動保存実行()
        ' The save goes through FSOクラス to the path built here, and then the next due time is set
        ' to now plus 共有メモリ.自動保存間隔; with 30 set, a save at 10:00 sets 10:30.
        Dim 現在パス As String = プラ親父.現在ファイルフルパス
        Dim 保存パス As String = パス_ファイル_自動保存ファイル(現在パス, プラ親父)
        Dim fso As New FSOクラス
        fso.バックアップ保存_親父(プラ親父, 保存パス)
        共有メモリ.無保存警告時間 = Date.Now.AddMinutes(共有メモリ.自動保存間隔)
    End Sub

    ''' <summary>
    ''' The grid asks once the interval has passed; with autosave set to しない nothing is written.
    ''' </summary>
    Private Sub DGV_イベント_自動保存呼出() Handles DGV.イベント_自動保存呼出
        ' The grid's request is ignored while autosave is off; the menu handlers call コマンド自動保存実行
        ' directly instead.
        If プラ親父.ポプリ設定.動作設定_自動保存する Then コマンド自動保存実行()
    End Sub

    ''' <summary>
    ''' This and the next handler switch 共有メモリ.新セルモード off or on and refresh the settings menu to
    ''' show which type is chosen.
    ''' </summary>
    Private Sub タイプAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles タイプAToolStripMenuItem.Click
        共有メモリ.新セルモード = False
        画面更新_設定メニュー表示更新()
    End Sub

    Private Sub タイプBToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles タイプBToolStripMenuItem.Click
        共有メモリ.新セルモード = True
        画面更新_設定メニュー表示更新()
    End Sub

#End Region

#Region "ダウンロード"

    ''' <summary>
    ''' A fixed web page opens in the default program only on Yes.
    ''' </summary>
    Private Sub ToolStripButton11_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        If MsgBox("購入方法を見ますか?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            既定のプログラムで開く("http://www.vendor.example/neobuy.htm")
        End If
    End Sub


#End Region

#Region "広告"

    ''' <summary>
    ''' Two buttons open the same prompt, as do the two that call 工事写真開く.
    ''' </summary>
    Private Sub ToolStripButton10_Click_2(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        工程表開く()
    End Sub

    Private Sub ToolStripButton13_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton13.Click
        工事写真開く()
    End Sub
    Private Sub ToolStripButton14_Click(sender As Object, e As EventArgs) Handles ToolStripButton14.Click
        工程表開く()
    End Sub

    ''' <summary>
    ''' Asks once; on Yes two fixed web pages are handed in turn to the default program, and on No
    ''' nothing opens.
    ''' </summary>
    Public Sub 工程表開く()
        If MsgBox("日本一の工程表ソフトができました。" & vbCrLf & _
                  "ご紹介のホームページを見ますか?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            既定のプログラムで開く("https://www.amazon.co.jp/Excel%E3%81%9D%E3%81%A3%E3%81%8F%E3%82%8A%E6%9C%AC%E6%A0%BC%E5%B7%A5%E7%A8%8B%E8%A1%A8%E3%82%BD%E3%83%95%E3%83%88%E3%80%90%E5%B7%A5%E7%A8%8B%E3%81%95%E3%82%93%E3%80%91%E6%84%9F%E5%8B%95%E3%83%AC%E3%83%99%E3%83%AB%E3%81%A7%E4%BD%BF%E3%81%84%E3%82%84%E3%81%99%E3%81%84-%E7%84%A1%E6%9C%9F%E9%99%90%E3%83%A9%E3%82%A4%E3%82%BB%E3%83%B3%E3%82%B9%E7%89%88-%EF%BC%91PC%E7%AB%AF%E6%9C%AB%E5%B0%82%E7%94%A8-%E3%80%90%E6%84%9F%E5%8B%95%E3%83%AC%E3%83%99%E3%83%AB%E3%81%A7%E4%BD%BF%E3%81%84%E3%82%84%E3%81%99%E3%81%84%EF%BC%81%E3%80%91/dp/B07X8BL5NW/ref=sr_1_5?__mk_ja_JP=%E3%82%AB%E3%82%BF%E3%82%AB%E3%83%8A&dchild=1&keywords=%E5%B7%A5%E7%A8%8B%E8%A1%A8&qid=1604425375&sr=8-5")
            既定のプログラムで開く("http://www.vendor.example/HOTEI.htm")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as 工程表開く: one question, and two pages open only on Yes.
    ''' </summary>
    Public Sub 工事写真開く()
        If MsgBox("日本一の工事写真ソフトができました。" & vbCrLf & _
                  "ご紹介のホームページを見ますか?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            既定のプログラムで開く("https://www.amazon.co.jp/%E3%83%95%E3%82%A9%E3%83%AB%E3%83%80%E3%81%9D%E3%81%AE%E3%81%BE%E3%81%BE%E5%B7%A5%E4%BA%8B%E5%86%99%E7%9C%9F%E3%82%BD%E3%83%95%E3%83%88%E3%80%90%E5%B7%A5%E4%BA%8B%E5%86%99%E7%9C%9F%E3%82%A8%E3%82%AF%E3%82%B9%E3%83%97%E3%83%AD%E3%83%BC%E3%83%A9%E3%80%91%E8%8B%A5%E6%89%8B%E7%9B%A3%E7%9D%A3%E3%81%AE%E3%80%8C%E3%81%93%E3%82%93%E3%81%AA%E3%82%BD%E3%83%95%E3%83%88%E3%81%8C%E3%81%BB%E3%81%97%E3%81%84%E3%80%8D%E3%82%92%E5%AE%9F%E7%8F%BE%EF%BC%81-%E7%84%A1%E6%9C%9F%E9%99%90%E3%83%A9%E3%82%A4%E3%82%BB%E3%83%B3%E3%82%B9%E3%82%AD%E3%83%BC%E7%89%88-1PC%E7%AB%AF%E6%9C%AB%E7%94%A8/dp/B07XF5K3KR/ref=sr_1_10?__mk_ja_JP=%E3%82%AB%E3%82%BF%E3%82%AB%E3%83%8A&dchild=1&keywords=%E5%B7%A5%E4%BA%8B%E5%86%99%E7%9C%9F&qid=1604425441&sr=8-10")
            既定のプログラムで開く("http://www.vendor.example/PictExp.htm")
        End If
    End Sub
    Private Sub ToolStripButton15_Click(sender As Object, e As EventArgs) Handles ToolStripButton15.Click
        工事写真開く()
    End Sub

#End Region

#Region "説明書"

    Private Sub ToolStripButton9_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        説明書開く()
    End Sub

    Private Sub ToolStripButton16_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton16.Click
        説明書開く()
    End Sub

    ''' <summary>
    ''' The manual is a fixed online document, opened in the default program only on Yes.
    ''' </summary>
    Public Sub 説明書開く()
        If MsgBox("説明書を見ますか?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            既定のプログラムで開く("http://www.vendor.example/DLDATA000/EBIS2.pdf")
        End If
    End Sub
    ''' <summary>
    ''' Both open items call the shared open command with False.
    ''' </summary>
    Private Sub 開くToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles 開くToolStripMenuItem.Click
        ファイルコマンド_読込_ファイル開く_親父または子明細(False)
    End Sub

    Private Sub 開くToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 開くToolStripMenuItem1.Click
        ファイルコマンド_読込_ファイル開く_親父または子明細(False)
    End Sub

    Private Sub えびす算のフォルダを開くToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles えびす算のフォルダを開くToolStripMenuItem1.Click
        ' The application folder inside My Documents opens in the default program.
        Dim ふぉるだ As String = パス_フォルダ_マイドキュ内アプリ()
        ' Upper-cased as the paths under it are, so a case-sensitive file system finds the folder
        ' that holds them.
        既定のプログラムで開く(ふぉるだ.ToUpper)
    End Sub

#End Region

End Class

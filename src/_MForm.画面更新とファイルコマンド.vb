' Keeps the main window's toolbars, menus, node panels and status text in step with the settings,
' undo state and table held by プラ親父, 安藤さん and DGV. It also carries out the file commands that open
' and save estimates, child details and settings files. Save and open commands run a dialog and do
' the work through FSOクラス. They then refresh the window and report through 画面更新_コマンド文字更新, which
' also writes the log. Opening a file while a child detail is open, or while the estimate has
' unsaved edits, starts another copy of the program with that path instead of replacing the
' current data.
Option Strict Off
Option Explicit On
Imports System
Imports System.text
Imports System.Linq
Imports System.collections

Partial Public Class _MForm
    Inherits System.Windows.Forms.Form

#Region "					画面更新_コマンド re"

    ''' <summary>
    ''' Reapplies every settings-driven button state after a settings or file change, so each group
    ''' is written from scratch rather than toggled.
    ''' </summary>
    Sub 画面更新_設定変更やファイル変更時_各種ボタン表示更新()

        If プラ親父.ポプリ設定.動作設定_右移動します = True Then
            Me.ボタンセル移動.Image = My.Resources._007migi
        Else
            Me.ボタンセル移動.Image = My.Resources._007sita
        End If

        ' All four auto-save items are cleared first. Only intervals of 10, 30 or 60 tick one, so
        ' with auto-save on, any other interval leaves none ticked.
        Me.B自動保存しない.Checked = False
        Me.B自動保存10.Checked = False
        Me.B自動保存30.Checked = False
        Me.B自動保存60.Checked = False
        If プラ親父.ポプリ設定.動作設定_自動保存する = False Then
            Me.B自動保存しない.Checked = True
        Else
            Select Case プラ親父.ポプリ設定.動作設定_自動保存間隔
                Case 10
                    Me.B自動保存10.Checked = True
                Case 30
                    Me.B自動保存30.Checked = True
                Case 60
                    Me.B自動保存60.Checked = True

            End Select
        End If


        Select Case プラ親父.ポプリ設定.画面表示_カラフルモードにする
            Case False
                Me.カラフルボタン.Checked = False
            Case True
                Me.カラフルボタン.Checked = True
        End Select


        ' The large and detailed toolbar pairs are exclusive, so exactly one pair is visible after
        ' this.
        Select Case プラ親父.ポプリ設定.画面表示_詳細ツールバー表示する
            Case False
                Me.TS上大.Visible = True
                Me.TS左大.Visible = True
                Me.TS上詳細.Visible = False
                Me.TS左詳細.Visible = False
            Case True
                Me.TS上大.Visible = False
                Me.TS左大.Visible = False
                Me.TS上詳細.Visible = True
                Me.TS左詳細.Visible = True
        End Select

        ' A value of -1 ticks the button and 0 clears it; any other value leaves the button as it
        ' was.
        Select Case プラ親父.ポプリ設定.画面設定_予算金額も表示する
            Case -1
                Me.消TB予算値.Checked = True
            Case 0
                Me.消TB予算値.Checked = False
        End Select

        If プラ親父.ポプリ設定.画面表示_予算欄を表示する = True Then
            Me.消TB予算欄.Checked = True
        Else
            Me.消TB予算欄.Checked = False
        End If

        画面更新_設定メニュー表示更新()
        ' Overwriting a child detail only makes sense while one is open.
        Me.ボタン保存3子明細上書保存.Enabled = 共有メモリ.子明細起動です

        画面更新実行_最近使ったファイルドロップボタン更新()

    End Sub
    ''' <summary>
    ''' Rebuilds the three recent-file dropdowns from the same list. They are cleared first so
    ''' entries do not pile up on repeated calls.
    ''' </summary>
    Sub 画面更新実行_最近使ったファイルドロップボタン更新()

        Me.ボタン開く5履歴.DropDownItems.Clear()
        Me.ボタン開く5履歴2.DropDownItems.Clear()
        Me.ボタン開く5履歴3.DropDownItems.Clear()

        For Each 最近使ったファイル As String In プラ親父.ポプリ設定.最近使ったファイルリスト
            画面更新実行_カスタムボタン追加(最近使ったファイル, Me.ボタン開く5履歴)
            画面更新実行_カスタムボタン追加(最近使ったファイル, Me.ボタン開く5履歴2)
            画面更新実行_カスタムボタン追加(最近使ったファイル, Me.ボタン開く5履歴3)
        Next

    End Sub
    ''' <summary>
    ''' The path is kept both as the visible text and in Tag. The click handler reads Tag, so the
    ''' text could change without breaking the load.
    ''' </summary>
    Private Sub 画面更新実行_カスタムボタン追加(ByVal 引ファイルパス As String, ByVal 引ドロップボタン As ToolStripMenuItem)
        Dim 新カスタムボタン As New ToolStripMenuItem
        新カスタムボタン.Text = 引ファイルパス
        新カスタムボタン.Tag = 引ファイルパス
        AddHandler 新カスタムボタン.Click, AddressOf ファイルコマンド_読込_イベント_最近使ったファイル読込
        引ドロップボタン.DropDownItems.Add(新カスタムボタン)
    End Sub
    ''' <summary>
    ''' Lays out the node panels. The top count (0 to 2) picks the tab strips, and the left count (0
    ''' to 4) picks how many lists share the splitter width. Each panel shown is switched to DGV's
    ''' current node.
    ''' </summary>
    Sub 画面更新_上位ノード表示()


        Dim ノードパネル幅 As Integer = 0

        Select Case プラ親父.ポプリ設定.画面表示_階層パネル表示数_左
            Case 0 ' 0件ならスプリットは隠す 再び表示する場合はデフォルトの幅にする
                Me.スプリット1.SplitterDistance = 0
            Case Else
                ' A splitter narrower than 30 pixels counts as collapsed, so it is reopened at 150
                ' before its width is shared out.
                If Me.スプリット1.SplitterDistance < 30 Then Me.スプリット1.SplitterDistance = 150
                ノードパネル幅 = Me.スプリット1.SplitterDistance

        End Select

        '全部隠してから必要なの出す
        Me.ノードリスト左左左.Visible = False
        Me.ノードリスト左左.Visible = False
        Me.ノードリスト左.Visible = False
        Me.ノードリスト右.Visible = False
        Me.ノードタブ上.Visible = False
        Me.ノードタブ下.Visible = False
        Select Case プラ親父.ポプリ設定.画面表示_階層パネル表示数_上
            Case 0
                Me.ノードタブ上.Visible = False
                Me.ノードタブ下.Visible = False
            Case 1
                Me.ノードタブ上.Visible = False
                Me.ノードタブ下.Visible = True
                Me.ノードタブ下.下ノード切替(DGV.現在ノードID)
            Case 2
                Me.ノードタブ上.Visible = True
                Me.ノードタブ下.Visible = True
                Me.ノードタブ上.上ノード切替(DGV.現在ノードID)
                Me.ノードタブ下.下ノード切替(DGV.現在ノードID)
        End Select


        Select Case プラ親父.ポプリ設定.画面表示_階層パネル表示数_左
            Case 0
                Me.スプリット1.SplitterDistance = 0
                Me.ノードリスト左左左.Visible = False
                Me.ノードリスト左左.Visible = False
                Me.ノードリスト左.Visible = False
                Me.ノードリスト右.Visible = False
            Case 1
                Me.ノードリスト右.Width = ノードパネル幅
                Me.ノードリスト左左左.Visible = False
                Me.ノードリスト左左.Visible = False
                Me.ノードリスト左.Visible = False
                Me.ノードリスト右.Visible = True
                Me.ノードリスト右.下ノード切替(DGV.現在ノードID)
            Case 2
                ' With Option Strict Off the Double quotient is rounded to Integer, half to even.
                ' A width of 150 gives 75 each here, 50 for three lists, and 37.5 rounded to 38
                ' for four.
                Me.ノードリスト左.Width = ノードパネル幅 / 2
                Me.ノードリスト右.Width = ノードパネル幅 / 2
                Me.ノードリスト左左左.Visible = False
                Me.ノードリスト左左.Visible = False
                Me.ノードリスト左.Visible = True
                Me.ノードリスト右.Visible = True
                Me.ノードリスト左.上ノード切替(DGV.現在ノードID)
                Me.ノードリスト右.下ノード切替(DGV.現在ノードID)
            Case 3
                Me.ノードリスト左左.Width = ノードパネル幅 / 3
                Me.ノードリスト左.Width = ノードパネル幅 / 3
                Me.ノードリスト右.Width = ノードパネル幅 / 3
                Me.ノードリスト左左左.Visible = False
                Me.ノードリスト左左.Visible = True
                Me.ノードリスト左.Visible = True
                Me.ノードリスト右.Visible = True
                Me.ノードリスト左左.上上ノード切替(DGV.現在ノードID)
                Me.ノードリスト左.上ノード切替(DGV.現在ノードID)
                Me.ノードリスト右.下ノード切替(DGV.現在ノードID)
            Case 4
                Me.ノードリスト左左左.Width = ノードパネル幅 / 4
                Me.ノードリスト左左.Width = ノードパネル幅 / 4
                Me.ノードリスト左.Width = ノードパネル幅 / 4
                Me.ノードリスト右.Width = ノードパネル幅 / 4

                Me.ノードリスト左左左.Visible = True
                Me.ノードリスト左左.Visible = True
                Me.ノードリスト左.Visible = True
                Me.ノードリスト右.Visible = True
                Me.ノードリスト左左左.上上上ノード切替(DGV.現在ノードID)

                Me.ノードリスト左左.上上ノード切替(DGV.現在ノードID)
                Me.ノードリスト左.上ノード切替(DGV.現在ノードID)
                Me.ノードリスト右.下ノード切替(DGV.現在ノードID)

        End Select

    End Sub
    ''' <summary>
    ''' Shows the page as current over total, e.g. page 3 of 7 reads "3/7".
    ''' </summary>
    Sub 画面更新_ページ数更新()
        Dim ノード頁数 As Long = DGV.頁数_ノード頁数
        Dim ノードの現在頁数 As Integer = DGV.頁数_現在表示中
        Me.消TB頁数.Text = (ノードの現在頁数.ToString & "/" & ノード頁数)

    End Sub
    Sub 画面更新_ページ合計更新()
        Dim ページ合計1 As Long = DGV.参現在ノード._ノード合計_フル計算ではない(0, プラ親父)
        Dim ページ合計2 As Long = DGV.参現在ノード._ノード合計_フル計算ではない(1, プラ親父)
        'ノード合計計算
        Dim 表示文字1 As String = String.Format("{0:#,0}　", ページ合計1)
        Dim 表示文字2 As String = String.Format("{0:#,0}　", ページ合計2)
        DGV.Columns(16).HeaderCell.Tag = 表示文字1
        DGV.Columns(21).HeaderCell.Tag = 表示文字2
    End Sub
    ''' <summary>
    ''' Every status message also goes to 共有メモリ's log, so each command that reports through here is
    ''' logged too.
    ''' </summary>
    Sub 画面更新_コマンド文字更新(ByVal 文字列 As String)
        Me.LBコマンド.Text = 文字列
        共有メモリ.ログ記録(文字列)

    End Sub
    ''' <summary>
    ''' Undo needs at least two entries in 安藤リスト, while redo needs one in 里道リスト. Buttons 1 and 2
    ''' copy button 3's state so the toolbars agree.
    ''' </summary>
    Sub 画面更新_安藤さん() Handles DGV.イベント_安藤更新
        画面更新_コマンド文字更新(安藤さん.今文字)

        If 安藤さん.安藤リスト.Count > 1 Then Me.元に戻すボタン3.Enabled = True Else Me.元に戻すボタン3.Enabled = False
        If 安藤さん.里道リスト.Count > 0 Then Me.やり直しボタン3.Enabled = True Else Me.やり直しボタン3.Enabled = False

        Me.元に戻すボタン1.Enabled = Me.元に戻すボタン3.Enabled
        Me.やり直しボタン1.Enabled = Me.やり直しボタン3.Enabled
        Me.元に戻すボタン2.Enabled = Me.元に戻すボタン3.Enabled
        Me.やり直しボタン2.Enabled = Me.やり直しボタン3.Enabled
    End Sub


#End Region

#Region "					D画面更新_とDGVからのイベント処理"

    ''' <summary>
    ''' All ten row-attribute buttons are cleared before the one for the current cell's row is
    ''' ticked, so at most one stays ticked. With no current attribute they all stay clear.
    ''' </summary>
    Private Sub DGV_イベント_カレントセル更新(sender As Object, 行 As Integer, 列 As Integer) Handles DGV.イベント_カレントセル更新

        Me.属BTN空白行.Checked = False
        Me.属BTN通常行.Checked = False
        Me.属BTN調整行.Checked = False
        Me.属BTN文字行.Checked = False
        Me.属BTN行親.Checked = False
        Me.属BTN行代価.Checked = False
        Me.属BTN小計の行.Checked = False
        Me.属BTN小々計行.Checked = False
        Me.属BTN中計行.Checked = False
        Me.属BTN合計行.Checked = False


        If IsNothing(DGV.行属性_CurrentCell) Then Exit Sub

        Select Case DGV.行属性_CurrentCell
            Case 行属性.B空白行
                属BTN空白行.Checked = True
            ' Title and text rows share one button, and 値引 rows tick the 調整 button.
            Case 行属性.Cタイトル行, 行属性.D文字行
                属BTN文字行.Checked = True
            Case 行属性.E通常行
                属BTN通常行.Checked = True
            Case 行属性.F値引行
                属BTN調整行.Checked = True
            Case 行属性.G親行
                属BTN行親.Checked = True
            Case 行属性.H代価行
                属BTN行代価.Checked = True
            Case 行属性.I小小計
                属BTN小々計行.Checked = True
            Case 行属性.J小計
                属BTN小計の行.Checked = True
            Case 行属性.K中計
                属BTN中計行.Checked = True
            Case 行属性.L合計
                属BTN合計行.Checked = True

        End Select

    End Sub
    Private Sub DGV_イベント_現在ノード更新(ByVal 引ノード As ノードクラス) Handles DGV.イベント_現在ノード更新
        Debug.Print("●MFROM DGV_イベント_現在ノード更新1")
        画面更新コマンド_ファイルノード更新時_表テキスト更新なし()
    End Sub
    Private Sub DGV_イベント_表で画面更新が起きた() Handles DGV.イベント_表で画面更新が起きた
        画面更新コマンド_同ノード内セル変更()

    End Sub
    Private Sub DGVからのイベント処理_更新_セル内容(ByVal 文字列 As String) Handles DGV.イベント_表コマンドからセル変更した

        Me.画面更新_コマンド文字更新(文字列)

    End Sub

#End Region

#Region "					E各種コマンドボタン_C_F"


    Private Sub 最新の情報に更新ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 最新の情報に更新ToolStripMenuItem.Click
        画面更新コマンド_全て更新_表レイアウト更新付き()

    End Sub

    Private Sub 名前を付けて保存ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ボタン保存2名前を付けて保存.Click
        ファイルコマンド_保存_名前を付けて保存_親父()
    End Sub
    Private Sub 上書き保存ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ボタン保存1上書き保存.Click
        ファイルコマンド_上書き保存()
    End Sub
    ''' <summary>
    ''' Runs 保存前処理 before writing. The edited flag is cleared only when FSOクラス reports success, so
    ''' after a failed save the close prompt still appears.
    ''' </summary>
    Function ファイルコマンド_ファイル保存実行_親父たち() As Boolean
        プラ親父.保存前処理()
        Dim f As New FSOクラス
        ファイルコマンド_ファイル保存実行_親父たち = f.現在ファイル保存_親父だけ(プラ親父)
        If ファイルコマンド_ファイル保存実行_親父たち = True Then プラ親父.編集されました = False
        画面更新_コマンド文字更新(If(ファイルコマンド_ファイル保存実行_親父たち, "見積り書を保存しました", "見積り書を保存できませんでした"))
    End Function
    ''' <summary>
    ''' An empty folder path means the estimate has no file yet, so it goes through the save-as
    ''' dialog instead.
    ''' </summary>
    Function ファイルコマンド_保存実行コード_上書き保存_一般モード() As Boolean
        If プラ親父.現在フォルダフルパス = "" Then
            'パスが無い場合は名前をつけて保存する
            ファイルコマンド_保存実行コード_上書き保存_一般モード = ファイルコマンド_保存_名前を付けて保存_親父()
            If ファイルコマンド_保存実行コード_上書き保存_一般モード = True Then プラ親父.編集されました = False
            Exit Function
        End If

        ファイルコマンド_保存実行コード_上書き保存_一般モード = ファイルコマンド_ファイル保存実行_親父たち()
        画面更新_コマンド文字更新(If(ファイルコマンド_保存実行コード_上書き保存_一般モード, "見積り書を保存しました", "見積り書を保存できませんでした"))

    End Function

    ''' <summary>
    ''' Chooses the child detail save or the normal save by whether a child detail is open in this
    ''' process.
    ''' </summary>
    Function ファイルコマンド_上書き保存() As Boolean
        画面更新_コマンド文字更新("上書き保存")
        Select Case 共有メモリ.子明細起動です
            Case False
                ファイルコマンド_上書き保存 = ファイルコマンド_保存実行コード_上書き保存_一般モード()
            Case True
                '上書き保存_子明細モード
                ファイルコマンド_上書き保存 = ファイルコマンド_保存実行コード_上書き保存_子明細モード()
        End Select

    End Function
    ''' <summary>
    ''' Refused while a child detail is open. Cancelling the dialog gives an empty path, and the
    ''' function then returns False.
    ''' </summary>
    Function ファイルコマンド_保存_名前を付けて保存_親父() As Boolean
        If 共有メモリ.子明細起動です = True Then
            MsgBox("現在、子明細を編集しています" & vbCrLf &
            "見積り書ファイルとしては保存できません。")
            Exit Function
        End If

        Dim 保存先パス As String
        Dim ファイル As New FSOクラス
        保存先パス = ファイル.ファイル保存ダイアログからファイル名取得_親父(プラ親父)
        If 保存先パス = "" Then Exit Function

        ' The old folder and name are kept because the save reads the new ones from プラ親父. If the
        ' save fails, they are put back.
        Dim 元フォルダ As String = プラ親父.現在フォルダフルパス
        Dim 元ファイル名 As String = プラ親父.現在ファイル名
        プラ親父.現在フォルダフルパス = 文字列フォルダパス取得_ファイルパスから_円有り(保存先パス)
        プラ親父.現在ファイル名 = 文字列_拡張子有りファイル名(保存先パス)

        ファイルコマンド_保存_名前を付けて保存_親父 = ファイルコマンド_ファイル保存実行_親父たち()
        ' A failed save keeps the file the estimate had, so the title and recent list stay too.
        If ファイルコマンド_保存_名前を付けて保存_親父 = False Then
            プラ親父.現在フォルダフルパス = 元フォルダ
            プラ親父.現在ファイル名 = 元ファイル名
            Exit Function
        End If

        ' After success, the title, the recent list, its dropdowns and the node display all follow
        ' the new path.
        Me.Text = 文字列_拡張子抜きファイル名(プラ親父.現在ファイルフルパス)

        プラ親父.ポプリ設定.最近使ったファイルパス追加(保存先パス)
        画面更新実行_最近使ったファイルドロップボタン更新()

        画面更新コマンド_ファイルノード更新時_表テキスト更新なし()

        画面更新_コマンド文字更新("名前を付けてファイルを保存")

    End Function
    ''' <summary>
    ''' Follows the same dialog-then-save pattern for the cover settings. The status text is shown
    ''' whether or not the write succeeded.
    ''' </summary>
    Function ファイルコマンド_保存_名前を付けて保存_表紙() As Boolean

        Dim 保存先パス As String
        Dim f As New FSOクラス

        保存先パス = f.ファイル保存ダイアログからファイル名取得_表紙設定(プラ親父)
        If 保存先パス = "" Then Exit Function

        ファイルコマンド_保存_名前を付けて保存_表紙 = f.現在ファイル保存_表紙設定(プラ親父, 保存先パス)
        画面更新_コマンド文字更新("名前をつけて表紙内容を保存しました")

    End Function
    Function ファイルコマンド_保存_名前を付けて保存_動作設定() As Boolean

        Dim 保存先パス As String
        Dim f As New FSOクラス

        保存先パス = f.ファイル保存ダイアログからファイル名取得_動作設定(プラ親父)
        If 保存先パス = "" Then Exit Function

        ファイルコマンド_保存_名前を付けて保存_動作設定 = f.現在ファイル保存_動作設定(プラ親父, 保存先パス)
        画面更新_コマンド文字更新("名前をつけて動作設定を保存しました")

    End Function
    Function ファイルコマンド_保存_名前を付けて保存_帳票() As Boolean

        Dim 保存先パス As String
        Dim f As New FSOクラス

        保存先パス = f.ファイル保存ダイアログからファイル名取得_帳票設定(プラ親父)
        If 保存先パス = "" Then Exit Function

        ファイルコマンド_保存_名前を付けて保存_帳票 = f.現在ファイル保存_帳票設定(プラ親父, 保存先パス)
        画面更新_コマンド文字更新("名前をつけて帳票設定を保存しました")

    End Function

    Private Sub 開くToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ボタン開く1.Click
        ファイルコマンド_読込_ファイル開く_親父または子明細(False)
    End Sub
    Sub ファイルコマンド_終了()
        画面更新_コマンド文字更新("終了ボタン")
        Me.Close()

    End Sub
    ''' <summary>
    ''' The file is read into a fresh object, and only on success is its 深コピ result put into プラ親父,
    ''' so a failed read leaves the current settings. The undo history is then reset and the whole
    ''' table laid out again.
    ''' </summary>
    Function ファイルコマンド_読込_ファイル開く_動作設定() As Boolean

        画面更新_コマンド文字更新("環境設定ファイルを開く")

        Dim f As New FSOクラス
        Dim ファイルパス As String
        ファイルパス = f.ファイル開くダイアログからファイル名取得_動作設定用(プラ親父)
        If ファイルパス = "" Then Exit Function

        Dim 読み込まれた動作設定 As New ポプリ動作設定クラス
        If f.既存ファイル開く_ポプリ動作設定ファイル(ファイルパス, 読み込まれた動作設定) = True Then
            プラ親父.ポプリ設定 = 深コピ(Of ポプリ動作設定クラス)(読み込まれた動作設定)
            プラ親父.安藤初期化()
            画面更新コマンド_全て更新_表レイアウト更新付き()
            画面更新_コマンド文字更新("動作設定ファイルを読み込みました")
            Return True
        Else
            Return False

        End If

    End Function
    ''' <summary>
    ''' Unlike the operation and form settings loaders, this one does not call the full table
    ''' refresh after loading.
    ''' </summary>
    Function ファイルコマンド_読込_ファイル開く_表紙() As Boolean
        画面更新_コマンド文字更新("表紙ファイルを開く")
        Dim f As New FSOクラス
        Dim ファイルパス As String
        ファイルパス = f.ファイル開くダイアログからファイル名取得_表紙用(プラ親父)
        If ファイルパス = "" Then Exit Function

        Dim 読み込まれた設定 As New 表紙内容クラス
        If f.既存ファイル開く_表紙設定ファイル(ファイルパス, 読み込まれた設定) = True Then
            プラ親父.表紙内容くん = 深コピ(Of 表紙内容クラス)(読み込まれた設定)
            プラ親父.安藤初期化()
            画面更新_コマンド文字更新("表紙設定ファイルを読み込みました")
            Return True
        Else
            Return False

        End If

    End Function
    Function ファイルコマンド_読込_ファイル開く_帳票() As Boolean
        画面更新_コマンド文字更新("帳票ファイルを開く")
        Dim f As New FSOクラス
        Dim ファイルパス As String
        ファイルパス = f.ファイル開くダイアログからファイル名取得_アプリ設定用(プラ親父)
        If ファイルパス = "" Then Exit Function

        Dim 読み込まれた設定 As New アプリ帳票設定クラス
        If f.既存ファイル開く_アプリ帳票設定ファイル(ファイルパス, 読み込まれた設定) = True Then
            プラ親父.アプリ設定 = 深コピ(Of アプリ帳票設定クラス)(読み込まれた設定)
            プラ親父.安藤初期化()
            画面更新コマンド_全て更新_表レイアウト更新付き()
            画面更新_コマンド文字更新("帳票設定ファイルを読み込みました")
            Return True
        Else
            Return False

        End If

    End Function
    ''' <summary>
    ''' Before writing, the child detail ID on the third row (index 2) of node 0 must match the one
    ''' recorded in 共有メモリ. A mismatch stops the save and returns False.
    ''' </summary>
    Function ファイルコマンド_保存実行コード_上書き保存_子明細モード() As Boolean
        If 共有メモリ.子明細起動です = False Then
            MsgBox("子明細モードでないときに子明細上書き保存に入りました、処理を中断します")
            Return False
        End If
        'チェック トップの画面の3行目が子明細でほんと？
        Dim トップの3Line_子明細ID As Integer = プラ親父.指定ノード(0).指定行要素_行指定(2).子明細ID
        If 共有メモリ.子明細モードの子明細ID <> トップの3Line_子明細ID Then
            MsgBox("トップの明細画面を変更しましたか？" & vbCrLf &
            "トップの明細画面の３行目に子明細モードの子明細が見つかりません。" & vbCrLf &
            "子明細の保存を中断します。")
            Exit Function
        End If

        Dim 処理結果 As Boolean
        ' An ID of 0 or less skips the write, which leaves 処理結果 False so the failure message
        ' shows.
        If トップの3Line_子明細ID > 0 Then
            処理結果 = ファイルコマンド_保存_子明細モード上書き保存(トップの3Line_子明細ID)
        End If


        If 処理結果 = False Then
            MsgBox("子明細の保存に失敗しました。")
            Return False
        Else
            プラ親父.編集されました = False
            MsgBox("子明細ファイルを上書き保存しました。")
            Return True

        End If

    End Function
    ''' <summary>
    ''' Auto-save settings are saved first. If a child detail is already open or there are unsaved
    ''' edits, the chosen file opens in a new copy of the program. Otherwise it is backed up if
    ''' configured and loaded here.
    ''' </summary>
    Function ファイルコマンド_読込_子明細モード_メインメニューから() As Boolean
        画面更新_コマンド文字更新("子明細ファイルを開く")
        ファイルコマンド_保存_自動保存ポプリ設定()

        Dim 保存先パス As String
        Dim f As New FSOクラス

        保存先パス = f.ファイル開くダイアログからファイル名取得_子明細用(プラ親父)
        If 保存先パス = "" Then
            ファイルコマンド_読込_子明細モード_メインメニューから = False
            Exit Function
        End If


        If 共有メモリ.子明細起動です = True Or プラ親父.編集されました = True Then
            'もし、現在子明細を開いているか、編集した場合は新たに明細書モードで開き直す
            '必要な引数は、親ファイルフルパス、選んだ子ノード、ポプリ動作設定ファイルのパス
            Dim セレフパス As String = System.Reflection.Assembly.GetExecutingAssembly.Location
            ' The path is wrapped in double quotes so that a path with spaces reaches the new
            ' process as one argument.
            System.Diagnostics.Process.Start(セレフパス _
           , Chr(34) & 保存先パス & Chr(34))
            ファイルコマンド_読込_子明細モード_メインメニューから = True
            Exit Function
        End If


        'もし、現在明細書を開いている場合も新たに開き直す必要はない
        '同じプロセスで開き直してOK


        If プラ親父.ポプリ設定.バックアップする_起動時 Then
            ファイルコマンド実行_バックアップコピー_起動時(保存先パス)
        End If

        ファイルコマンド_読込_子明細モード_実処理(保存先パス)
        プラ親父.編集されました = False

    End Function

    ''' <summary>
    ''' Returns False only when the dialog is cancelled. Otherwise the file is either handed to a
    ''' new process or processed here by its extension.
    ''' </summary>
    Public Function ファイルコマンド_読込_ファイル開く_親父または子明細(Optional ByVal 自分と同じフォルダです As Boolean = False) As Boolean
        Dim 保存先パス As String
        Dim f As New FSOクラス

        保存先パス = f.ファイル開くダイアログからファイル名取得_親か子(プラ親父, 自分と同じフォルダです)
        If 保存先パス = "" Then
            Return False
        End If

        If 共有メモリ.子明細起動です = True Or プラ親父.編集されました = True Then
            'もし、現在子明細を開いているか、編集した場合は新たに明細書モードで開き直す
            '必要な引数は、親ファイルフルパス、選んだ子ノード、ポプリ動作設定ファイルのパス
            Dim セレフパス As String = System.Reflection.Assembly.GetExecutingAssembly.Location
            System.Diagnostics.Process.Start(セレフパス _
           , Chr(34) & 保存先パス & Chr(34))
            Return True
        End If


        'もし、現在明細書を開いている場合も新たに開き直す必要はない
        '同じプロセスで開き直してOK

        ファイルコマンド_指定ファイルパスを拡張子別に処理(保存先パス)
        Return True
    End Function
    ''' <summary>
    ''' A failed read returns False before anything else changes. On success the settings are
    ''' applied, the path goes to the recent list, the buttons are refreshed and the edited flag is
    ''' cleared.
    ''' </summary>
    Function ファイルコマンド_親父開く実行_指定パス(ByVal 仮ファイルフルパス As String)
        画面更新_コマンド文字更新("指定パスでファイルを開く")
        ファイルコマンド_保存_自動保存ポプリ設定()
        Dim f As New FSOクラス
        Dim 読込ファイル成功 As Boolean
        Dim 開こうとしていたノードID As Integer
        読込ファイル成功 = f.既存ファイル開く_親父ファイル(仮ファイルフルパス, プラ親父)
        ' A file that is not an estimate leaves the open estimate as it was.
        If Not 読込ファイル成功 Then Return False

        If プラ親父.ポプリ設定.バックアップする_起動時 Then
            ファイルコマンド実行_バックアップコピー_起動時(仮ファイルフルパス)
        End If


        If プラ親父.指定ノードidありました(開こうとしていたノードID) Then
            開こうとしていたノードID = プラ親父.終了時ノードID
        Else
            開こうとしていたノードID = 0
        End If
        親父セッティング_明細書読込時()

        プラ親父.ポプリ設定.最近使ったファイルパス追加(仮ファイルフルパス)

        画面更新_設定変更やファイル変更時_各種ボタン表示更新()

        画面更新_コマンド文字更新("ファイルを開きました")
        プラ親父.編集されました = False

        Return 読込ファイル成功

    End Function
    ''' <summary>
    ''' Creates the backup folder if needed and copies the file there under a name built by
    ''' パス_ファイル_タイムリーバックアップファイル, overwriting any file of that name. An error from the copy
    ''' propagates to the caller.
    ''' </summary>
    Public Function ファイルコマンド実行_バックアップコピー_起動時(ByVal コピー元ファイルフルパス As String) As Boolean
        Dim backPath As String = パス_フォルダ_マイドキュ内バックアップ()
        System.IO.Directory.CreateDirectory(backPath)

        Dim コピー先ファイルフルパス As String
        コピー先ファイルフルパス = パス_ファイル_タイムリーバックアップファイル(コピー元ファイルフルパス, プラ親父, "起動時バックアップ")

        ' A plain copy: Mono's UIOption overload of My.Computer.FileSystem.CopyFile copies a folder.
        System.IO.File.Copy(コピー元ファイルフルパス, コピー先ファイルフルパス, True)

        Return True

    End Function


    ''' <summary>
    ''' Shared click handler for every recent-file item. If the file no longer exists, it only shows
    ''' a message.
    ''' </summary>
    Private Sub ファイルコマンド_読込_イベント_最近使ったファイル読込(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim 読込ボタン As ToolStripMenuItem
        読込ボタン = DirectCast(sender, ToolStripMenuItem)

        Dim 呼出元パス As String = 読込ボタン.Tag.ToString

        If 判定_ファイルは存在します(呼出元パス) = False Then
            MsgBox("指定されたファイルがみつかりません")
            Exit Sub
        End If

        If 共有メモリ.子明細起動です = True Or プラ親父.編集されました = True Then
            'もし、現在子明細を開いているか、編集した場合は新たに明細書モードで開き直す
            '必要な引数は、親ファイルフルパス、選んだ子ノード、ポプリ動作設定ファイルのパス
            Dim セレフパス As String = System.Reflection.Assembly.GetExecutingAssembly.Location
            System.Diagnostics.Process.Start(セレフパス _
           , Chr(34) & 呼出元パス & Chr(34))
            Exit Sub
        End If

        'もし、現在明細書を開いている場合も新たに開き直す必要はない
        '同じプロセスで開き直してOK

        ファイルコマンド_指定ファイルパスを拡張子別に処理(呼出元パス)


    End Sub
#End Region

#Region "					F各種コマンドボタン"
    ''' <summary>
    ''' Yes returns the save result, No returns True without saving, and Cancel or closing the box
    ''' returns False. With no edits it returns True at once.
    ''' </summary>
    Function ファイルコマンド_実行コード_ファイル閉じる前確認() As Boolean
        Debug.Print("▼コマンド_ファイル閉じる前確認")

        If プラ親父.編集されました = True Then

            Select Case MsgBox("データの変更を保存しますか?", vbYesNoCancel)
                Case MsgBoxResult.Yes
                    Return ファイルコマンド_上書き保存()

                Case MsgBoxResult.No

                Case Else
                    Return False
            End Select

            Return True
        End If

        Return True
    End Function
    ''' <summary>
    ''' 確認しない is passed straight through to DGV.再配置.
    ''' </summary>
    Sub コマンド_再配置(Optional ByVal 確認しない As Boolean = False)
        画面更新_コマンド文字更新("再配置")
        DGV.再配置(確認しない)

    End Sub
    Sub コマンド_合計再配置()
        画面更新_コマンド文字更新("合計再配置")
        DGV.合計再配置()

    End Sub

#End Region

#Region "					最高コマンド "


    ''' <summary>
    ''' Saves the auto-save settings first, then starts a new copy of the program with no arguments.
    ''' The current window stays open.
    ''' </summary>
    Function ファイルコマンド_新規作成() As Boolean
        画面更新_コマンド文字更新("見積り書の新規作成")
        ファイルコマンド_保存_自動保存ポプリ設定()

        Dim セレフパス As String = System.Reflection.Assembly.GetExecutingAssembly.Location
        System.Diagnostics.Process.Start(セレフパス)
        Return True
    End Function

    Private Sub 新規作成ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ボタン開く6新規.Click
        ファイルコマンド_新規作成()
    End Sub
#End Region

#Region "					条件付きコマンド "

    ''' <summary>
    ''' Takes the node list under ノードID from プラ親父, including 別紙 details, and writes that list to the
    ''' given path.
    ''' </summary>
    Function 子明細保存実行(ByVal 保存ファイルフルパス As String, ByVal ノードID As Integer)

        Dim 子明細ノードリスト As New List(Of ノードクラス)
        子明細ノードリスト = プラ親父.リスト取得_指定ノード以下ノードリスト(ノードID, False, 別紙明細は.通常と別紙全部)

        Dim f As New FSOクラス
        子明細保存実行 = f.ファイル保存_子明細(保存ファイルフルパス, 子明細ノードリスト)

    End Function
    ''' <summary>
    ''' Saves back to the path held in 共有メモリ.現在の子明細パス.
    ''' </summary>
    Function ファイルコマンド_保存_子明細モード上書き保存(ByVal ノードID As Integer) As Boolean

        画面更新_コマンド文字更新("子明細ファイルを上書き保存")

        Dim パス As String
        パス = 共有メモリ.現在の子明細パス
        Return 子明細保存実行(パス, ノードID)


    End Function
    ''' <summary>
    ''' Node 0 is refused, and the node's title is offered as the default file name.
    ''' </summary>
    Function ファイルコマンド_保存_名前を付けて保存_子明細(ByVal ノードID As Integer) As Boolean

        画面更新_コマンド文字更新("名前をつけて子明細を保存")

        If ノードID = 0 Then
            MsgBox("最上位明細は保存できません")
            Exit Function
        End If
        Dim 初期ファイル名 As String = プラ親父.指定ノード(ノードID)._タイトル名称


        Dim 保存先パス As String
        Dim f As New FSOクラス

        保存先パス = f.ファイル保存ダイアログからファイル名取得_子明細用(プラ親父, 初期ファイル名)
        If 保存先パス = "" Then
            ファイルコマンド_保存_名前を付けて保存_子明細 = False
            Exit Function
        End If


        ファイルコマンド_保存_名前を付けて保存_子明細 = 子明細保存実行(保存先パス, ノードID)

    End Function
    Private Sub 親行を保存ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ボタン保存3子明細上書保存.Click

        ファイルコマンド_保存実行コード_上書き保存_子明細モード()


    End Sub

    Private Sub 保存した明細を取込ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ボタン開く2子明細.Click

        ファイルコマンド_読込_子明細モード_メインメニューから()

    End Sub

#End Region

#Region "					コマンド_内部       "

    ''' <summary>
    ''' After undo or redo, the node view is refreshed without rewriting table text, and then the
    ''' status is set.
    ''' </summary>
    Private Sub コマンド_安藤里道_元に戻る() Handles DGV.ボタンイベント_CTRL_Zボタン
        安藤さん.安藤実行()
        画面更新コマンド_ファイルノード更新時_表テキスト更新なし()
        画面更新_コマンド文字更新("元に戻しました")
    End Sub
    Private Sub コマンド_安藤里道_やり直し() Handles DGV.ボタンイベント_CTRL_Yボタン
        安藤さん.里道実行()
        画面更新コマンド_ファイルノード更新時_表テキスト更新なし()
        画面更新_コマンド文字更新("やり直しました")

    End Sub
    Private Sub 安藤BTN戻る_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 元に戻すボタン3.Click, 元に戻すボタン1.Click
        コマンド_安藤里道_元に戻る()
    End Sub
    Private Sub 安藤BTN進む_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles やり直しボタン3.Click, やり直しボタン1.Click
        コマンド_安藤里道_やり直し()

    End Sub
    Private Sub コマンド_セルコピー(ByVal フラグ0から3 As Integer)
        DGV.表コマンド_セルコピー_クリップボードにコピー()
        画面更新_コマンド文字更新("セルをコピー")
    End Sub
    Private Sub コマンド_セル貼り付け()
        DGV.表コマンド_セル貼り付け(0)
        画面更新_コマンド文字更新("セルに貼付")

    End Sub
    Private Sub コマンド_セル２行貼り付け()
        ' Passes 2 where the single-row paste passes 0.
        DGV.表コマンド_セル貼り付け(2)
        画面更新_コマンド文字更新("セルに2行貼付")

    End Sub


    ''' <summary>
    ''' Flips the colour setting, then lays out the whole table again so the change shows.
    ''' </summary>
    Sub コマンド_カラフルモード切替()
        画面更新_コマンド文字更新("カラフルモード切替")

        If プラ親父.ポプリ設定.画面表示_カラフルモードにする = True Then
            プラ親父.ポプリ設定.画面表示_カラフルモードにする = False
        Else
            プラ親父.ポプリ設定.画面表示_カラフルモードにする = True
        End If
        画面更新コマンド_全て更新_表レイアウト更新付き()

    End Sub

#End Region

End Class

Partial Class _MForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(_MForm))
        Me.SS1 = New System.Windows.Forms.StatusStrip
        Me.起動状態ラベル = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.LBコマンド = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.プログレくん = New System.Windows.Forms.ToolStripProgressBar
        Me.スプリット1 = New System.Windows.Forms.SplitContainer
        Me.ノードリスト左左左 = New MituMori._ノードビュー
        Me.ノードリスト左左 = New MituMori._ノードビュー
        Me.ノードリスト左 = New MituMori._ノードビュー
        Me.ノードリスト右 = New MituMori._ノードビュー
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.DGV = New MituMori._表画面クラス
        Me.TS左大 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton21 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator61 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton24 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator62 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton
        Me.ToolStripButton29 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton31 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator60 = New System.Windows.Forms.ToolStripSeparator
        Me.TS左詳細 = New System.Windows.Forms.ToolStrip
        Me.消TB頁数 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.BTN上位 = New System.Windows.Forms.ToolStripButton
        Me.BTN下位 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator41 = New System.Windows.Forms.ToolStripSeparator
        Me.属BTN空白行 = New System.Windows.Forms.ToolStripButton
        Me.属BTN通常行 = New System.Windows.Forms.ToolStripButton
        Me.属BTN調整行 = New System.Windows.Forms.ToolStripButton
        Me.属BTN文字行 = New System.Windows.Forms.ToolStripButton
        Me.属BTN行親 = New System.Windows.Forms.ToolStripButton
        Me.属BTN行代価 = New System.Windows.Forms.ToolStripButton
        Me.属BTN小々計行 = New System.Windows.Forms.ToolStripMenuItem
        Me.属BTN小計の行 = New System.Windows.Forms.ToolStripButton
        Me.属BTN中計行 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator
        Me.属BTN合計行 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.消ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.消ToolStripButton9 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator50 = New System.Windows.Forms.ToolStripSeparator
        Me.CMS編集 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行メニューToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator
        Me.元に戻すボタン1 = New System.Windows.Forms.ToolStripMenuItem
        Me.やり直しボタン1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.セルの書式設定ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TMI書式取消 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator
        Me.コピーToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.貼り付けToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.貼り付け2行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.クリアToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.オプション貼付の設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.直上セルのコピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.直上行のコピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TS上詳細 = New System.Windows.Forms.ToolStrip
        Me.ボタン開く4詳細 = New System.Windows.Forms.ToolStripDropDownButton
        Me.開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ボタン開く5履歴2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ボタン保存4上書保存 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.印刷TB = New System.Windows.Forms.ToolStripButton
        Me.消ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.消ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.元に戻すボタン3 = New System.Windows.Forms.ToolStripButton
        Me.やり直しボタン3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator47 = New System.Windows.Forms.ToolStripSeparator
        Me.消ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.消ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton
        Me.消ToolStripButton16 = New System.Windows.Forms.ToolStripButton
        Me.消ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.カラフルボタン = New System.Windows.Forms.ToolStripButton
        Me.消ToolStripButton11 = New System.Windows.Forms.ToolStripButton
        Me.消TB予算欄 = New System.Windows.Forms.ToolStripButton
        Me.消TB予算値 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator
        Me.消_その他表示 = New System.Windows.Forms.ToolStripButton
        Me.ボタンセル移動 = New System.Windows.Forms.ToolStripDropDownButton
        Me.右移動ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.下移動ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ボタン開く6新規 = New System.Windows.Forms.ToolStripMenuItem
        Me.ボタン開く1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ボタン保存1上書き保存 = New System.Windows.Forms.ToolStripMenuItem
        Me.ボタン保存2名前を付けて保存 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.ボタン開く5履歴 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ボタン開く2子明細 = New System.Windows.Forms.ToolStripMenuItem
        Me.ボタン保存3子明細上書保存 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.印刷ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.印刷ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PDF出力ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.エクセル保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator42 = New System.Windows.Forms.ToolStripSeparator
        Me.表紙出力ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.編集ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.セルメニューToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.行メニューToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.行属性ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ふせんToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.書式設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.表示ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.最新の情報に更新ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.階層表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.予算欄枠を表示するToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.表示するToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.表示しないToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.予算値の表示設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.見積値の上に表示するToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.見積り値の上に表示しないToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.フォントサイズToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.データToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.再計算ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.再配置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.TM掛け率処理 = New System.Windows.Forms.ToolStripMenuItem
        Me.サブ明細にコピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.検索ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.置換ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ふせん検索ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.見積表紙ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.書式ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.帳票レイアウト保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.帳票設定を保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.帳票設定を読込ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.現在の帳票レイアウトを規定値にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator51 = New System.Windows.Forms.ToolStripSeparator
        Me.見積り書レイアウトToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.帳票レイアウト設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.文字フォント罫線設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ヘッダーフッター設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator53 = New System.Windows.Forms.ToolStripSeparator
        Me.設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator
        Me.アプリ設定の読込ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.アプリの動作設定保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.上書き保存催促の案内ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.B自動保存10 = New System.Windows.Forms.ToolStripMenuItem
        Me.B自動保存30 = New System.Windows.Forms.ToolStripMenuItem
        Me.B自動保存60 = New System.Windows.Forms.ToolStripMenuItem
        Me.B自動保存しない = New System.Windows.Forms.ToolStripMenuItem
        Me.オプション貼付の設定ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ふせんの文字設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.単価マスターの文字設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.バックアップフォルダを開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.エクセルひな形フォルダを開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator40 = New System.Windows.Forms.ToolStripSeparator
        Me.設定初期化ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.セルの入力モードToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.タイプAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.タイプBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ご意見お問い合わせToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ホームページToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ユーザー登録ボタン = New System.Windows.Forms.ToolStripMenuItem
        Me.バージョン情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS属性 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.空白ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator45 = New System.Windows.Forms.ToolStripSeparator
        Me.明細ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.値引き行ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.文字ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator
        Me.親行ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.代価行ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator
        Me.小小計ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.小計ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.中計ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator48 = New System.Windows.Forms.ToolStripSeparator
        Me.合計ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.CMSふせん = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Fメモ1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Fメモ2 = New System.Windows.Forms.ToolStripMenuItem
        Me.Fメモ3 = New System.Windows.Forms.ToolStripMenuItem
        Me.Fメモ4 = New System.Windows.Forms.ToolStripMenuItem
        Me.Fメモ5 = New System.Windows.Forms.ToolStripMenuItem
        Me.Fメモ6 = New System.Windows.Forms.ToolStripMenuItem
        Me.Fメモ7 = New System.Windows.Forms.ToolStripMenuItem
        Me.Fメモ8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator
        Me.Fメモ0 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator
        Me.ふせんの文字変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS階層 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.上位表示しないTB = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator
        Me.上に表示しないToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.上に１階層表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.上に２階層表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator
        Me.左に表示しないToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.上位１階層TB = New System.Windows.Forms.ToolStripMenuItem
        Me.上位２階層TB = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator
        Me.全部表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS行 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行の属性変更ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ふせんToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.BTN行クリア = New System.Windows.Forms.ToolStripMenuItem
        Me.行を挿入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BTN行削除 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.BTN行コピー = New System.Windows.Forms.ToolStripMenuItem
        Me.行ボタンコピー行貼付 = New System.Windows.Forms.ToolStripMenuItem
        Me.行ボタンコピー行挿入 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator56 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.行ボタン切り取り行貼付 = New System.Windows.Forms.ToolStripMenuItem
        Me.行ボタン切り取り行挿入 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator
        Me.親行コピーBTN = New System.Windows.Forms.ToolStripMenuItem
        Me.親行貼付BTN = New System.Windows.Forms.ToolStripMenuItem
        Me.TMI別紙 = New System.Windows.Forms.ToolStripMenuItem
        Me.TMI別紙_通常 = New System.Windows.Forms.ToolStripMenuItem
        Me.TMI別紙_別紙 = New System.Windows.Forms.ToolStripMenuItem
        Me.TMI別紙_出力しない = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator
        Me.子明細をファイルに保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TMIひな形 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator
        Me.BTN行グ = New System.Windows.Forms.ToolStripMenuItem
        Me.行グ解除BTN = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator52 = New System.Windows.Forms.ToolStripSeparator
        Me.CMSセルの書式 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.文字のフォントToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.明朝体ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ゴシック体ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.太字ゴシック体ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.文字の色ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.セルの色ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TMI結合 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator46 = New System.Windows.Forms.ToolStripSeparator
        Me.書式削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TS上大 = New System.Windows.Forms.ToolStrip
        Me.ボタン開く3大 = New System.Windows.Forms.ToolStripDropDownButton
        Me.開くToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ボタン開く5履歴3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ボタン保存5上書保存 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator39 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator49 = New System.Windows.Forms.ToolStripSeparator
        Me.元に戻すボタン2 = New System.Windows.Forms.ToolStripButton
        Me.やり直しボタン2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator55 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton20 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton
        Me.ノードタブ下 = New MituMori._ノードタブクラス
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.ノードタブ上 = New MituMori._ノードタブクラス
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.ToolStripSeparator57 = New System.Windows.Forms.ToolStripSeparator
        Me.えびす算のフォルダを開くToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator58 = New System.Windows.Forms.ToolStripSeparator
        Me.SS1.SuspendLayout()
        CType(Me.スプリット1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.スプリット1.Panel1.SuspendLayout()
        Me.スプリット1.Panel2.SuspendLayout()
        Me.スプリット1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TS左大.SuspendLayout()
        Me.TS左詳細.SuspendLayout()
        Me.CMS編集.SuspendLayout()
        Me.TS上詳細.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.CMS属性.SuspendLayout()
        Me.CMSふせん.SuspendLayout()
        Me.CMS階層.SuspendLayout()
        Me.CMS行.SuspendLayout()
        Me.CMSセルの書式.SuspendLayout()
        Me.TS上大.SuspendLayout()
        Me.ノードタブ下.SuspendLayout()
        Me.ノードタブ上.SuspendLayout()
        Me.SuspendLayout()
        '
        'SS1
        '
        Me.SS1.AllowItemReorder = True
        Me.SS1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.起動状態ラベル, Me.ToolStripStatusLabel1, Me.LBコマンド, Me.ToolStripStatusLabel2, Me.プログレくん})
        Me.SS1.Location = New System.Drawing.Point(0, 720)
        Me.SS1.Name = "SS1"
        Me.SS1.Size = New System.Drawing.Size(1389, 22)
        Me.SS1.TabIndex = 2
        Me.SS1.Text = "StatusStrip1"
        '
        '起動状態ラベル
        '
        Me.起動状態ラベル.Name = "起動状態ラベル"
        Me.起動状態ラベル.Size = New System.Drawing.Size(31, 17)
        Me.起動状態ラベル.Text = "　　"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(44, 17)
        Me.ToolStripStatusLabel1.Text = "コマンド:"
        '
        'LBコマンド
        '
        Me.LBコマンド.Name = "LBコマンド"
        Me.LBコマンド.Size = New System.Drawing.Size(31, 17)
        Me.LBコマンド.Text = "　　"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.Color.DimGray
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel2.Text = "|"
        '
        'プログレくん
        '
        Me.プログレくん.AutoSize = False
        Me.プログレくん.Name = "プログレくん"
        Me.プログレくん.Size = New System.Drawing.Size(600, 16)
        Me.プログレくん.Step = 1
        Me.プログレくん.Visible = False
        '
        'スプリット1
        '
        Me.スプリット1.BackColor = System.Drawing.Color.Gainsboro
        Me.スプリット1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.スプリット1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.スプリット1.Location = New System.Drawing.Point(0, 150)
        Me.スプリット1.Name = "スプリット1"
        '
        'スプリット1.Panel1
        '
        Me.スプリット1.Panel1.Controls.Add(Me.ノードリスト左左左)
        Me.スプリット1.Panel1.Controls.Add(Me.ノードリスト左左)
        Me.スプリット1.Panel1.Controls.Add(Me.ノードリスト左)
        Me.スプリット1.Panel1.Controls.Add(Me.ノードリスト右)
        Me.スプリット1.Panel1MinSize = 0
        '
        'スプリット1.Panel2
        '
        Me.スプリット1.Panel2.Controls.Add(Me.Panel1)
        Me.スプリット1.Size = New System.Drawing.Size(1389, 570)
        Me.スプリット1.SplitterDistance = 200
        Me.スプリット1.TabIndex = 3
        '
        'ノードリスト左左左
        '
        Me.ノードリスト左左左.BackColor = System.Drawing.Color.Gainsboro
        Me.ノードリスト左左左.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ノードリスト左左左.Dock = System.Windows.Forms.DockStyle.Right
        Me.ノードリスト左左左.FullRowSelect = True
        Me.ノードリスト左左左.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ノードリスト左左左.HideSelection = False
        Me.ノードリスト左左左.Location = New System.Drawing.Point(12, 0)
        Me.ノードリスト左左左.Name = "ノードリスト左左左"
        Me.ノードリスト左左左.Size = New System.Drawing.Size(22, 570)
        Me.ノードリスト左左左.TabIndex = 5
        Me.ノードリスト左左左.UseCompatibleStateImageBehavior = False
        Me.ノードリスト左左左.View = System.Windows.Forms.View.Details
        '
        'ノードリスト左左
        '
        Me.ノードリスト左左.BackColor = System.Drawing.Color.Gainsboro
        Me.ノードリスト左左.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ノードリスト左左.Dock = System.Windows.Forms.DockStyle.Right
        Me.ノードリスト左左.FullRowSelect = True
        Me.ノードリスト左左.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ノードリスト左左.HideSelection = False
        Me.ノードリスト左左.Location = New System.Drawing.Point(34, 0)
        Me.ノードリスト左左.Name = "ノードリスト左左"
        Me.ノードリスト左左.Size = New System.Drawing.Size(22, 570)
        Me.ノードリスト左左.TabIndex = 5
        Me.ノードリスト左左.UseCompatibleStateImageBehavior = False
        Me.ノードリスト左左.View = System.Windows.Forms.View.Details
        '
        'ノードリスト左
        '
        Me.ノードリスト左.BackColor = System.Drawing.Color.Gainsboro
        Me.ノードリスト左.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ノードリスト左.Dock = System.Windows.Forms.DockStyle.Right
        Me.ノードリスト左.FullRowSelect = True
        Me.ノードリスト左.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ノードリスト左.HideSelection = False
        Me.ノードリスト左.Location = New System.Drawing.Point(56, 0)
        Me.ノードリスト左.Name = "ノードリスト左"
        Me.ノードリスト左.Size = New System.Drawing.Size(46, 570)
        Me.ノードリスト左.TabIndex = 5
        Me.ノードリスト左.UseCompatibleStateImageBehavior = False
        Me.ノードリスト左.View = System.Windows.Forms.View.Details
        '
        'ノードリスト右
        '
        Me.ノードリスト右.BackColor = System.Drawing.Color.Gainsboro
        Me.ノードリスト右.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ノードリスト右.Dock = System.Windows.Forms.DockStyle.Right
        Me.ノードリスト右.FullRowSelect = True
        Me.ノードリスト右.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ノードリスト右.HideSelection = False
        Me.ノードリスト右.Location = New System.Drawing.Point(102, 0)
        Me.ノードリスト右.Name = "ノードリスト右"
        Me.ノードリスト右.Size = New System.Drawing.Size(98, 570)
        Me.ノードリスト右.TabIndex = 5
        Me.ノードリスト右.UseCompatibleStateImageBehavior = False
        Me.ノードリスト右.View = System.Windows.Forms.View.Details
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.DGV)
        Me.Panel1.Controls.Add(Me.TS左大)
        Me.Panel1.Controls.Add(Me.TS左詳細)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1185, 570)
        Me.Panel1.TabIndex = 0
        '
        'DGV
        '
        Me.DGV.AllowDrop = True
        Me.DGV.BackgroundColor = System.Drawing.Color.White
        Me.DGV.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(185, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(229, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.Location = New System.Drawing.Point(169, 0)
        Me.DGV.Name = "DGV"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DGV.RowTemplate.Height = 21
        Me.DGV.Size = New System.Drawing.Size(1012, 566)
        Me.DGV.TabIndex = 0
        '
        'TS左大
        '
        Me.TS左大.BackColor = System.Drawing.Color.Gainsboro
        Me.TS左大.Dock = System.Windows.Forms.DockStyle.Left
        Me.TS左大.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton21, Me.ToolStripButton2, Me.ToolStripSeparator61, Me.ToolStripButton24, Me.ToolStripSeparator62, Me.ToolStripSplitButton1, Me.ToolStripButton29, Me.ToolStripButton31, Me.ToolStripDropDownButton1, Me.ToolStripSeparator60})
        Me.TS左大.Location = New System.Drawing.Point(64, 0)
        Me.TS左大.Name = "TS左大"
        Me.TS左大.Size = New System.Drawing.Size(105, 566)
        Me.TS左大.TabIndex = 2
        Me.TS左大.Text = "ToolStrip2"
        '
        'ToolStripButton21
        '
        Me.ToolStripButton21.Image = My.Resources.Resources._004上ノード
        Me.ToolStripButton21.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton21.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton21.Name = "ToolStripButton21"
        Me.ToolStripButton21.Size = New System.Drawing.Size(102, 35)
        Me.ToolStripButton21.Text = "上位明細に戻る"
        Me.ToolStripButton21.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton21.ToolTipText = "上位明細に戻る"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources._006下位明細
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(102, 35)
        Me.ToolStripButton2.Text = "子明細明細に移動"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator61
        '
        Me.ToolStripSeparator61.Name = "ToolStripSeparator61"
        Me.ToolStripSeparator61.Size = New System.Drawing.Size(102, 6)
        '
        'ToolStripButton24
        '
        Me.ToolStripButton24.Image = My.Resources.Resources._004_コマンド頁追加
        Me.ToolStripButton24.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton24.Name = "ToolStripButton24"
        Me.ToolStripButton24.Size = New System.Drawing.Size(102, 35)
        Me.ToolStripButton24.Text = "ページを追加"
        Me.ToolStripButton24.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator62
        '
        Me.ToolStripSeparator62.Name = "ToolStripSeparator62"
        Me.ToolStripSeparator62.Size = New System.Drawing.Size(102, 6)
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.Image = My.Resources.Resources._002_空
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(102, 35)
        Me.ToolStripSplitButton1.Text = "行の属性変更"
        Me.ToolStripSplitButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton29
        '
        Me.ToolStripButton29.Image = My.Resources.Resources._002_子白
        Me.ToolStripButton29.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton29.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton29.Name = "ToolStripButton29"
        Me.ToolStripButton29.Size = New System.Drawing.Size(102, 35)
        Me.ToolStripButton29.Text = "子明細行にする"
        Me.ToolStripButton29.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton29.ToolTipText = "子明細行（F6）"
        '
        'ToolStripButton31
        '
        Me.ToolStripButton31.Image = My.Resources.Resources._002_小
        Me.ToolStripButton31.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton31.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton31.Name = "ToolStripButton31"
        Me.ToolStripButton31.Size = New System.Drawing.Size(102, 35)
        Me.ToolStripButton31.Text = "小計行にする"
        Me.ToolStripButton31.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton31.ToolTipText = "小計行"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources._002_合
        Me.ToolStripDropDownButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(102, 35)
        Me.ToolStripDropDownButton1.Text = " 合計更新"
        Me.ToolStripDropDownButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripDropDownButton1.ToolTipText = "合計他"
        '
        'ToolStripSeparator60
        '
        Me.ToolStripSeparator60.Name = "ToolStripSeparator60"
        Me.ToolStripSeparator60.Size = New System.Drawing.Size(102, 6)
        '
        'TS左詳細
        '
        Me.TS左詳細.BackColor = System.Drawing.Color.Gainsboro
        Me.TS左詳細.Dock = System.Windows.Forms.DockStyle.Left
        Me.TS左詳細.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.消TB頁数, Me.ToolStripSeparator10, Me.BTN上位, Me.BTN下位, Me.ToolStripSeparator11, Me.ToolStripButton4, Me.ToolStripButton7, Me.ToolStripButton6, Me.ToolStripSeparator41, Me.属BTN空白行, Me.属BTN通常行, Me.属BTN調整行, Me.属BTN文字行, Me.属BTN行親, Me.属BTN行代価, Me.属BTN小々計行, Me.属BTN小計の行, Me.属BTN中計行, Me.ToolStripSeparator34, Me.属BTN合計行, Me.ToolStripSeparator7, Me.消ToolStripButton1, Me.消ToolStripButton9, Me.ToolStripSeparator50})
        Me.TS左詳細.Location = New System.Drawing.Point(0, 0)
        Me.TS左詳細.Name = "TS左詳細"
        Me.TS左詳細.Size = New System.Drawing.Size(64, 566)
        Me.TS左詳細.TabIndex = 1
        Me.TS左詳細.Text = "ToolStrip1"
        '
        '消TB頁数
        '
        Me.消TB頁数.BackColor = System.Drawing.Color.WhiteSmoke
        Me.消TB頁数.ForeColor = System.Drawing.Color.DimGray
        Me.消TB頁数.Name = "消TB頁数"
        Me.消TB頁数.Size = New System.Drawing.Size(59, 23)
        Me.消TB頁数.Text = "99"
        Me.消TB頁数.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(61, 6)
        '
        'BTN上位
        '
        Me.BTN上位.Image = My.Resources.Resources._004上ノード
        Me.BTN上位.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BTN上位.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN上位.Name = "BTN上位"
        Me.BTN上位.Size = New System.Drawing.Size(61, 35)
        Me.BTN上位.Text = "上位明細"
        Me.BTN上位.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BTN上位.ToolTipText = "ショートカット　Ctrl＋↑"
        '
        'BTN下位
        '
        Me.BTN下位.Image = My.Resources.Resources._006下位明細
        Me.BTN下位.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BTN下位.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BTN下位.Name = "BTN下位"
        Me.BTN下位.Size = New System.Drawing.Size(61, 20)
        Me.BTN下位.Text = "下位"
        Me.BTN下位.ToolTipText = "ショートカット　Ctrl＋↓"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(61, 6)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources._004_コマンド頁追加
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(61, 20)
        Me.ToolStripButton4.Text = "頁追加"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(61, 19)
        Me.ToolStripButton7.Text = "行挿入"
        Me.ToolStripButton7.ToolTipText = "ショートカットキー　Insert"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(61, 19)
        Me.ToolStripButton6.Text = "行削除"
        Me.ToolStripButton6.ToolTipText = "ショートカットキー　（Ctrl＋Delete)"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        Me.ToolStripSeparator41.Size = New System.Drawing.Size(61, 6)
        '
        '属BTN空白行
        '
        Me.属BTN空白行.Image = My.Resources.Resources._002_空
        Me.属BTN空白行.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.属BTN空白行.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.属BTN空白行.Name = "属BTN空白行"
        Me.属BTN空白行.Size = New System.Drawing.Size(61, 20)
        Me.属BTN空白行.Text = "(F1)"
        Me.属BTN空白行.ToolTipText = "空白行　ショートカット　（F1）"
        '
        '属BTN通常行
        '
        Me.属BTN通常行.Image = My.Resources.Resources._002_般
        Me.属BTN通常行.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.属BTN通常行.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.属BTN通常行.Name = "属BTN通常行"
        Me.属BTN通常行.Size = New System.Drawing.Size(61, 20)
        Me.属BTN通常行.Text = "明細"
        Me.属BTN通常行.ToolTipText = "一般明細行"
        '
        '属BTN調整行
        '
        Me.属BTN調整行.Image = My.Resources.Resources._002_直
        Me.属BTN調整行.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.属BTN調整行.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.属BTN調整行.Name = "属BTN調整行"
        Me.属BTN調整行.Size = New System.Drawing.Size(61, 20)
        Me.属BTN調整行.Text = "値引"
        Me.属BTN調整行.ToolTipText = "値引き行、直接金額入力行"
        '
        '属BTN文字行
        '
        Me.属BTN文字行.Image = My.Resources.Resources._002_文
        Me.属BTN文字行.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.属BTN文字行.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.属BTN文字行.Name = "属BTN文字行"
        Me.属BTN文字行.Size = New System.Drawing.Size(61, 20)
        Me.属BTN文字行.Text = "(F7)"
        Me.属BTN文字行.ToolTipText = "文字のみ　ショートカット　（F7）"
        '
        '属BTN行親
        '
        Me.属BTN行親.Image = My.Resources.Resources._002_子白
        Me.属BTN行親.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.属BTN行親.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.属BTN行親.Name = "属BTN行親"
        Me.属BTN行親.Size = New System.Drawing.Size(61, 20)
        Me.属BTN行親.Text = "(F6)"
        Me.属BTN行親.ToolTipText = "子明細行　ショートカット　（F6）"
        '
        '属BTN行代価
        '
        Me.属BTN行代価.Image = My.Resources.Resources._002_代白
        Me.属BTN行代価.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.属BTN行代価.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.属BTN行代価.Name = "属BTN行代価"
        Me.属BTN行代価.Size = New System.Drawing.Size(61, 20)
        Me.属BTN行代価.Text = "代価"
        Me.属BTN行代価.ToolTipText = "代価行（数量指定のできる子明細）"
        '
        '属BTN小々計行
        '
        Me.属BTN小々計行.Image = My.Resources.Resources._002_小小
        Me.属BTN小々計行.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.属BTN小々計行.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.属BTN小々計行.Name = "属BTN小々計行"
        Me.属BTN小々計行.Size = New System.Drawing.Size(61, 20)
        Me.属BTN小々計行.Text = "小々"
        Me.属BTN小々計行.ToolTipText = "小小計行"
        '
        '属BTN小計の行
        '
        Me.属BTN小計の行.Image = My.Resources.Resources._002_小
        Me.属BTN小計の行.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.属BTN小計の行.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.属BTN小計の行.Name = "属BTN小計の行"
        Me.属BTN小計の行.Size = New System.Drawing.Size(61, 20)
        Me.属BTN小計の行.Text = "(F5)"
        Me.属BTN小計の行.ToolTipText = "小計行　ショートカット　（F5）"
        '
        '属BTN中計行
        '
        Me.属BTN中計行.Image = My.Resources.Resources._002_中
        Me.属BTN中計行.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.属BTN中計行.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.属BTN中計行.Name = "属BTN中計行"
        Me.属BTN中計行.Size = New System.Drawing.Size(61, 20)
        Me.属BTN中計行.Text = "中計"
        Me.属BTN中計行.ToolTipText = "中計行"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(61, 6)
        '
        '属BTN合計行
        '
        Me.属BTN合計行.Image = My.Resources.Resources._002_合
        Me.属BTN合計行.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.属BTN合計行.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.属BTN合計行.Name = "属BTN合計行"
        Me.属BTN合計行.Size = New System.Drawing.Size(61, 20)
        Me.属BTN合計行.Text = "更新"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(61, 6)
        '
        '消ToolStripButton1
        '
        Me.消ToolStripButton1.Image = My.Resources.Resources._001ふせん1
        Me.消ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.消ToolStripButton1.Name = "消ToolStripButton1"
        Me.消ToolStripButton1.Size = New System.Drawing.Size(61, 20)
        Me.消ToolStripButton1.Text = "ふせん"
        '
        '消ToolStripButton9
        '
        Me.消ToolStripButton9.Image = My.Resources.Resources._004_コマンド再配置
        Me.消ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.消ToolStripButton9.Name = "消ToolStripButton9"
        Me.消ToolStripButton9.Size = New System.Drawing.Size(61, 20)
        Me.消ToolStripButton9.Text = "ﾚｲｱｳﾄ"
        Me.消ToolStripButton9.ToolTipText = "表示中の明細をルールに従って再配置します"
        '
        'ToolStripSeparator50
        '
        Me.ToolStripSeparator50.Name = "ToolStripSeparator50"
        Me.ToolStripSeparator50.Size = New System.Drawing.Size(61, 6)
        '
        'CMS編集
        '
        Me.CMS編集.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行メニューToolStripMenuItem, Me.ToolStripSeparator44, Me.元に戻すボタン1, Me.やり直しボタン1, Me.ToolStripSeparator1, Me.セルの書式設定ToolStripMenuItem1, Me.TMI書式取消, Me.ToolStripSeparator24, Me.コピーToolStripMenuItem1, Me.貼り付けToolStripMenuItem1, Me.貼り付け2行ToolStripMenuItem, Me.クリアToolStripMenuItem, Me.ToolStripSeparator38, Me.ToolStripMenuItem1, Me.オプション貼付の設定ToolStripMenuItem, Me.ToolStripSeparator5, Me.直上セルのコピーToolStripMenuItem, Me.直上行のコピーToolStripMenuItem})
        Me.CMS編集.Name = "CMS1"
        Me.CMS編集.Size = New System.Drawing.Size(274, 320)
        '
        '行メニューToolStripMenuItem
        '
        Me.行メニューToolStripMenuItem.Name = "行メニューToolStripMenuItem"
        Me.行メニューToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.行メニューToolStripMenuItem.Text = "行メニュー呼び出し"
        '
        'ToolStripSeparator44
        '
        Me.ToolStripSeparator44.Name = "ToolStripSeparator44"
        Me.ToolStripSeparator44.Size = New System.Drawing.Size(270, 6)
        '
        '元に戻すボタン1
        '
        Me.元に戻すボタン1.Image = My.Resources.Resources._004安藤戻る
        Me.元に戻すボタン1.Name = "元に戻すボタン1"
        Me.元に戻すボタン1.Size = New System.Drawing.Size(273, 22)
        Me.元に戻すボタン1.Text = "元に戻す　（Ctrl+Z）"
        '
        'やり直しボタン1
        '
        Me.やり直しボタン1.Name = "やり直しボタン1"
        Me.やり直しボタン1.Size = New System.Drawing.Size(273, 22)
        Me.やり直しボタン1.Text = "やり直し　（Ctrl+Y）"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(270, 6)
        '
        'セルの書式設定ToolStripMenuItem1
        '
        Me.セルの書式設定ToolStripMenuItem1.Image = My.Resources.Resources._004書式文字色
        Me.セルの書式設定ToolStripMenuItem1.Name = "セルの書式設定ToolStripMenuItem1"
        Me.セルの書式設定ToolStripMenuItem1.Size = New System.Drawing.Size(273, 22)
        Me.セルの書式設定ToolStripMenuItem1.Text = "セルの書式設定"
        '
        'TMI書式取消
        '
        Me.TMI書式取消.Image = My.Resources.Resources._004_コマンド削除
        Me.TMI書式取消.Name = "TMI書式取消"
        Me.TMI書式取消.Size = New System.Drawing.Size(273, 22)
        Me.TMI書式取消.Text = "書式の取消"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(270, 6)
        '
        'コピーToolStripMenuItem1
        '
        Me.コピーToolStripMenuItem1.Name = "コピーToolStripMenuItem1"
        Me.コピーToolStripMenuItem1.Size = New System.Drawing.Size(273, 22)
        Me.コピーToolStripMenuItem1.Text = "コピー　（Ctrl+C）"
        '
        '貼り付けToolStripMenuItem1
        '
        Me.貼り付けToolStripMenuItem1.Name = "貼り付けToolStripMenuItem1"
        Me.貼り付けToolStripMenuItem1.Size = New System.Drawing.Size(273, 22)
        Me.貼り付けToolStripMenuItem1.Text = "貼り付け　（Ctrl＋V）"
        '
        '貼り付け2行ToolStripMenuItem
        '
        Me.貼り付け2行ToolStripMenuItem.Name = "貼り付け2行ToolStripMenuItem"
        Me.貼り付け2行ToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.貼り付け2行ToolStripMenuItem.Text = "貼り付け（２行⇒１行）　（Ctrl＋D）"
        '
        'クリアToolStripMenuItem
        '
        Me.クリアToolStripMenuItem.Name = "クリアToolStripMenuItem"
        Me.クリアToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.クリアToolStripMenuItem.Text = "クリア　（Delete）"
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        Me.ToolStripSeparator38.Size = New System.Drawing.Size(270, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(273, 22)
        Me.ToolStripMenuItem1.Text = "エクセル貼り付け　（Ctrl＋B）"
        '
        'オプション貼付の設定ToolStripMenuItem
        '
        Me.オプション貼付の設定ToolStripMenuItem.Name = "オプション貼付の設定ToolStripMenuItem"
        Me.オプション貼付の設定ToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.オプション貼付の設定ToolStripMenuItem.Text = "「エクセル貼付」の形式を設定"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(270, 6)
        '
        '直上セルのコピーToolStripMenuItem
        '
        Me.直上セルのコピーToolStripMenuItem.Name = "直上セルのコピーToolStripMenuItem"
        Me.直上セルのコピーToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.直上セルのコピーToolStripMenuItem.Text = "直上セルのコピー （F3）"
        '
        '直上行のコピーToolStripMenuItem
        '
        Me.直上行のコピーToolStripMenuItem.Name = "直上行のコピーToolStripMenuItem"
        Me.直上行のコピーToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.直上行のコピーToolStripMenuItem.Text = "直上行のコピー  （F4）"
        '
        'TS上詳細
        '
        Me.TS上詳細.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ボタン開く4詳細, Me.ボタン保存4上書保存, Me.ToolStripSeparator13, Me.印刷TB, Me.消ToolStripButton6, Me.消ToolStripButton7, Me.ToolStripSeparator14, Me.元に戻すボタン3, Me.やり直しボタン3, Me.ToolStripSeparator12, Me.ToolStripButton12, Me.ToolStripSeparator47, Me.消ToolStripButton2, Me.消ToolStripButton3, Me.ToolStripSeparator37, Me.ToolStripButton8, Me.消ToolStripButton16, Me.消ToolStripButton5, Me.ToolStripSeparator22, Me.カラフルボタン, Me.消ToolStripButton11, Me.消TB予算欄, Me.消TB予算値, Me.ToolStripSeparator32, Me.消_その他表示, Me.ボタンセル移動, Me.ToolStripSeparator43, Me.ToolStripButton5, Me.ToolStripButton11, Me.ToolStripButton10, Me.ToolStripButton13, Me.ToolStripButton9})
        Me.TS上詳細.Location = New System.Drawing.Point(0, 24)
        Me.TS上詳細.Name = "TS上詳細"
        Me.TS上詳細.Size = New System.Drawing.Size(1389, 25)
        Me.TS上詳細.TabIndex = 1
        Me.TS上詳細.Text = "ToolStrip2"
        '
        'ボタン開く4詳細
        '
        Me.ボタン開く4詳細.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ボタン開く4詳細.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.開くToolStripMenuItem, Me.ボタン開く5履歴2})
        Me.ボタン開く4詳細.Image = My.Resources.Resources._004ファイル開く
        Me.ボタン開く4詳細.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ボタン開く4詳細.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ボタン開く4詳細.Name = "ボタン開く4詳細"
        Me.ボタン開く4詳細.Size = New System.Drawing.Size(29, 22)
        Me.ボタン開く4詳細.Text = "開く"
        '
        '開くToolStripMenuItem
        '
        Me.開くToolStripMenuItem.Name = "開くToolStripMenuItem"
        Me.開くToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.開くToolStripMenuItem.Text = "開く"
        '
        'ボタン開く5履歴2
        '
        Me.ボタン開く5履歴2.Name = "ボタン開く5履歴2"
        Me.ボタン開く5履歴2.Size = New System.Drawing.Size(188, 22)
        Me.ボタン開く5履歴2.Text = "最近使ったファイル"
        '
        'ボタン保存4上書保存
        '
        Me.ボタン保存4上書保存.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ボタン保存4上書保存.Image = My.Resources.Resources._004ファイル保存
        Me.ボタン保存4上書保存.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ボタン保存4上書保存.Name = "ボタン保存4上書保存"
        Me.ボタン保存4上書保存.Size = New System.Drawing.Size(23, 22)
        Me.ボタン保存4上書保存.Text = "保存"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        '印刷TB
        '
        Me.印刷TB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.印刷TB.Image = My.Resources.Resources._005_印刷
        Me.印刷TB.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.印刷TB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.印刷TB.Name = "印刷TB"
        Me.印刷TB.Size = New System.Drawing.Size(23, 22)
        Me.印刷TB.Text = "印刷"
        '
        '消ToolStripButton6
        '
        Me.消ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.消ToolStripButton6.Image = My.Resources.Resources._004出力PDF
        Me.消ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.消ToolStripButton6.Name = "消ToolStripButton6"
        Me.消ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.消ToolStripButton6.Text = "PDFでプレビューする"
        '
        '消ToolStripButton7
        '
        Me.消ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.消ToolStripButton7.Image = My.Resources.Resources._004出力エクセル
        Me.消ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.消ToolStripButton7.Name = "消ToolStripButton7"
        Me.消ToolStripButton7.Size = New System.Drawing.Size(23, 22)
        Me.消ToolStripButton7.Text = "エクセルで出力する"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 25)
        '
        '元に戻すボタン3
        '
        Me.元に戻すボタン3.Image = My.Resources.Resources._004安藤戻る
        Me.元に戻すボタン3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.元に戻すボタン3.Name = "元に戻すボタン3"
        Me.元に戻すボタン3.Size = New System.Drawing.Size(23, 22)
        Me.元に戻すボタン3.ToolTipText = "元に戻す"
        '
        'やり直しボタン3
        '
        Me.やり直しボタン3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.やり直しボタン3.Image = My.Resources.Resources._004安藤進む
        Me.やり直しボタン3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.やり直しボタン3.Name = "やり直しボタン3"
        Me.やり直しボタン3.Size = New System.Drawing.Size(23, 22)
        Me.やり直しボタン3.Text = "進"
        Me.やり直しボタン3.ToolTipText = "やり直す"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Image = My.Resources.Resources._004書式文字色
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripButton12.Text = "セルの書式"
        '
        'ToolStripSeparator47
        '
        Me.ToolStripSeparator47.Name = "ToolStripSeparator47"
        Me.ToolStripSeparator47.Size = New System.Drawing.Size(6, 25)
        '
        '消ToolStripButton2
        '
        Me.消ToolStripButton2.Image = My.Resources.Resources._004検索開始
        Me.消ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.消ToolStripButton2.Name = "消ToolStripButton2"
        Me.消ToolStripButton2.Size = New System.Drawing.Size(51, 22)
        Me.消ToolStripButton2.Text = "検索"
        '
        '消ToolStripButton3
        '
        Me.消ToolStripButton3.Image = My.Resources.Resources._004_コマンドふせん検索
        Me.消ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.消ToolStripButton3.Name = "消ToolStripButton3"
        Me.消ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.消ToolStripButton3.ToolTipText = "ふせん検索"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        Me.ToolStripSeparator37.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = My.Resources.Resources._002_合
        Me.ToolStripButton8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(51, 22)
        Me.ToolStripButton8.Text = "更新"
        Me.ToolStripButton8.ToolTipText = "合計行を再配置します"
        '
        '消ToolStripButton16
        '
        Me.消ToolStripButton16.Image = My.Resources.Resources._004_コマンド再配置
        Me.消ToolStripButton16.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.消ToolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.消ToolStripButton16.Name = "消ToolStripButton16"
        Me.消ToolStripButton16.Size = New System.Drawing.Size(69, 22)
        Me.消ToolStripButton16.Text = "再ﾚｲｱｳﾄ"
        Me.消ToolStripButton16.ToolTipText = "設定に従って、明細を並べ替えます"
        '
        '消ToolStripButton5
        '
        Me.消ToolStripButton5.Image = My.Resources.Resources._004_コマンド掛率
        Me.消ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.消ToolStripButton5.Name = "消ToolStripButton5"
        Me.消ToolStripButton5.Size = New System.Drawing.Size(51, 22)
        Me.消ToolStripButton5.Text = "率掛"
        Me.消ToolStripButton5.ToolTipText = "明細を指定の金額に率掛け処理します"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(6, 25)
        '
        'カラフルボタン
        '
        Me.カラフルボタン.Image = My.Resources.Resources._007カラフル
        Me.カラフルボタン.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.カラフルボタン.Name = "カラフルボタン"
        Me.カラフルボタン.Size = New System.Drawing.Size(75, 22)
        Me.カラフルボタン.Text = "ｶﾗﾌﾙﾓｰﾄﾞ"
        '
        '消ToolStripButton11
        '
        Me.消ToolStripButton11.Image = My.Resources.Resources._005_タブ有り
        Me.消ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.消ToolStripButton11.Name = "消ToolStripButton11"
        Me.消ToolStripButton11.Size = New System.Drawing.Size(51, 22)
        Me.消ToolStripButton11.Text = "上位"
        Me.消ToolStripButton11.ToolTipText = "上位明細のボタンを表示します"
        '
        '消TB予算欄
        '
        Me.消TB予算欄.Image = My.Resources.Resources._004_コマンド予算欄
        Me.消TB予算欄.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.消TB予算欄.Name = "消TB予算欄"
        Me.消TB予算欄.Size = New System.Drawing.Size(63, 22)
        Me.消TB予算欄.Text = "予算欄"
        Me.消TB予算欄.ToolTipText = "予算欄の表示を切り替えます"
        '
        '消TB予算値
        '
        Me.消TB予算値.Image = My.Resources.Resources._004_コマンド予算値2
        Me.消TB予算値.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.消TB予算値.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.消TB予算値.Name = "消TB予算値"
        Me.消TB予算値.Size = New System.Drawing.Size(73, 22)
        Me.消TB予算値.Text = "予算値"
        Me.消TB予算値.ToolTipText = "予算値を見積り値の上に表示します"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(6, 25)
        '
        '消_その他表示
        '
        Me.消_その他表示.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.消_その他表示.Image = My.Resources.Resources._006ツールバー
        Me.消_その他表示.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.消_その他表示.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.消_その他表示.Name = "消_その他表示"
        Me.消_その他表示.Size = New System.Drawing.Size(96, 22)
        Me.消_その他表示.Text = "簡易ツールバー"
        '
        'ボタンセル移動
        '
        Me.ボタンセル移動.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.右移動ToolStripMenuItem, Me.下移動ToolStripMenuItem})
        Me.ボタンセル移動.Image = My.Resources.Resources._007migi
        Me.ボタンセル移動.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ボタンセル移動.Name = "ボタンセル移動"
        Me.ボタンセル移動.Size = New System.Drawing.Size(104, 22)
        Me.ボタンセル移動.Text = "セル移動方向"
        '
        '右移動ToolStripMenuItem
        '
        Me.右移動ToolStripMenuItem.Image = My.Resources.Resources._007migi
        Me.右移動ToolStripMenuItem.Name = "右移動ToolStripMenuItem"
        Me.右移動ToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.右移動ToolStripMenuItem.Text = "右移動"
        '
        '下移動ToolStripMenuItem
        '
        Me.下移動ToolStripMenuItem.Image = My.Resources.Resources._007sita
        Me.下移動ToolStripMenuItem.Name = "下移動ToolStripMenuItem"
        Me.下移動ToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.下移動ToolStripMenuItem.Text = "下移動"
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        Me.ToolStripSeparator43.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources._007表紙4
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(59, 22)
        Me.ToolStripButton5.Text = "表紙"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton11.Image = My.Resources.Resources._2011購入
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(51, 22)
        Me.ToolStripButton11.Text = "購入"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton10.Image = My.Resources.Resources._2011工程小
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(63, 22)
        Me.ToolStripButton10.Text = "工程表"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton13.Image = My.Resources.Resources._2011工事写真小
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(75, 22)
        Me.ToolStripButton13.Text = "工事写真"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton9.Image = My.Resources.Resources._2011説明書
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(63, 22)
        Me.ToolStripButton9.Text = "説明書"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.印刷ToolStripMenuItem1, Me.編集ToolStripMenuItem1, Me.表示ToolStripMenuItem1, Me.データToolStripMenuItem, Me.見積表紙ToolStripMenuItem, Me.書式ToolStripMenuItem, Me.設定ToolStripMenuItem, Me.ヘルプToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1389, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ボタン開く6新規, Me.ボタン開く1, Me.ボタン保存1上書き保存, Me.ボタン保存2名前を付けて保存, Me.ToolStripSeparator9, Me.ボタン開く5履歴, Me.ToolStripSeparator8, Me.ボタン開く2子明細, Me.ボタン保存3子明細上書保存, Me.ToolStripSeparator6, Me.えびす算のフォルダを開くToolStripMenuItem1, Me.ToolStripSeparator57, Me.終了ToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル"
        '
        'ボタン開く6新規
        '
        Me.ボタン開く6新規.Image = My.Resources.Resources._004ファイル新規
        Me.ボタン開く6新規.Name = "ボタン開く6新規"
        Me.ボタン開く6新規.Size = New System.Drawing.Size(203, 22)
        Me.ボタン開く6新規.Text = "新規作成"
        '
        'ボタン開く1
        '
        Me.ボタン開く1.Image = My.Resources.Resources._004ファイル開く
        Me.ボタン開く1.Name = "ボタン開く1"
        Me.ボタン開く1.Size = New System.Drawing.Size(203, 22)
        Me.ボタン開く1.Text = "開く"
        '
        'ボタン保存1上書き保存
        '
        Me.ボタン保存1上書き保存.Image = My.Resources.Resources._004ファイル保存
        Me.ボタン保存1上書き保存.Name = "ボタン保存1上書き保存"
        Me.ボタン保存1上書き保存.Size = New System.Drawing.Size(203, 22)
        Me.ボタン保存1上書き保存.Text = "上書き保存　（Ctrl＋S）"
        '
        'ボタン保存2名前を付けて保存
        '
        Me.ボタン保存2名前を付けて保存.Image = My.Resources.Resources._004ファイル保存
        Me.ボタン保存2名前を付けて保存.Name = "ボタン保存2名前を付けて保存"
        Me.ボタン保存2名前を付けて保存.Size = New System.Drawing.Size(203, 22)
        Me.ボタン保存2名前を付けて保存.Text = "名前を付けて保存"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(200, 6)
        '
        'ボタン開く5履歴
        '
        Me.ボタン開く5履歴.Name = "ボタン開く5履歴"
        Me.ボタン開く5履歴.Size = New System.Drawing.Size(203, 22)
        Me.ボタン開く5履歴.Text = "最近使ったファイル"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(200, 6)
        '
        'ボタン開く2子明細
        '
        Me.ボタン開く2子明細.Image = My.Resources.Resources._004ファイル開く
        Me.ボタン開く2子明細.Name = "ボタン開く2子明細"
        Me.ボタン開く2子明細.Size = New System.Drawing.Size(203, 22)
        Me.ボタン開く2子明細.Text = "子明細を開く"
        '
        'ボタン保存3子明細上書保存
        '
        Me.ボタン保存3子明細上書保存.Enabled = False
        Me.ボタン保存3子明細上書保存.Image = My.Resources.Resources._004ファイル保存
        Me.ボタン保存3子明細上書保存.Name = "ボタン保存3子明細上書保存"
        Me.ボタン保存3子明細上書保存.Size = New System.Drawing.Size(203, 22)
        Me.ボタン保存3子明細上書保存.Text = "子明細を上書き保存"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(200, 6)
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.終了ToolStripMenuItem.Text = "終了"
        '
        '印刷ToolStripMenuItem1
        '
        Me.印刷ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.印刷ToolStripMenuItem, Me.PDF出力ToolStripMenuItem, Me.エクセル保存ToolStripMenuItem, Me.ToolStripSeparator42, Me.表紙出力ToolStripMenuItem})
        Me.印刷ToolStripMenuItem1.Name = "印刷ToolStripMenuItem1"
        Me.印刷ToolStripMenuItem1.Size = New System.Drawing.Size(73, 20)
        Me.印刷ToolStripMenuItem1.Text = "印刷・出力"
        '
        '印刷ToolStripMenuItem
        '
        Me.印刷ToolStripMenuItem.Image = My.Resources.Resources._005_印刷
        Me.印刷ToolStripMenuItem.Name = "印刷ToolStripMenuItem"
        Me.印刷ToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.印刷ToolStripMenuItem.Text = "印刷"
        '
        'PDF出力ToolStripMenuItem
        '
        Me.PDF出力ToolStripMenuItem.Image = My.Resources.Resources._004出力PDF
        Me.PDF出力ToolStripMenuItem.Name = "PDF出力ToolStripMenuItem"
        Me.PDF出力ToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.PDF出力ToolStripMenuItem.Text = "PDF出力　（Ctrl＋P）"
        '
        'エクセル保存ToolStripMenuItem
        '
        Me.エクセル保存ToolStripMenuItem.Image = My.Resources.Resources._004出力エクセル
        Me.エクセル保存ToolStripMenuItem.Name = "エクセル保存ToolStripMenuItem"
        Me.エクセル保存ToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.エクセル保存ToolStripMenuItem.Text = "エクセル出力"
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        Me.ToolStripSeparator42.Size = New System.Drawing.Size(189, 6)
        '
        '表紙出力ToolStripMenuItem
        '
        Me.表紙出力ToolStripMenuItem.Image = My.Resources.Resources._005_印刷
        Me.表紙出力ToolStripMenuItem.Name = "表紙出力ToolStripMenuItem"
        Me.表紙出力ToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.表紙出力ToolStripMenuItem.Text = "見積り表紙出力"
        '
        '編集ToolStripMenuItem1
        '
        Me.編集ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.セルメニューToolStripMenuItem, Me.行メニューToolStripMenuItem1, Me.行属性ToolStripMenuItem, Me.ふせんToolStripMenuItem1, Me.書式設定ToolStripMenuItem})
        Me.編集ToolStripMenuItem1.Name = "編集ToolStripMenuItem1"
        Me.編集ToolStripMenuItem1.Size = New System.Drawing.Size(43, 20)
        Me.編集ToolStripMenuItem1.Text = "編集"
        '
        'セルメニューToolStripMenuItem
        '
        Me.セルメニューToolStripMenuItem.Name = "セルメニューToolStripMenuItem"
        Me.セルメニューToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.セルメニューToolStripMenuItem.Text = "右クリック　（Ctrl＋→）"
        '
        '行メニューToolStripMenuItem1
        '
        Me.行メニューToolStripMenuItem1.Name = "行メニューToolStripMenuItem1"
        Me.行メニューToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.行メニューToolStripMenuItem1.Text = "行メニュー　（Ctrl＋←）"
        '
        '行属性ToolStripMenuItem
        '
        Me.行属性ToolStripMenuItem.Name = "行属性ToolStripMenuItem"
        Me.行属性ToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.行属性ToolStripMenuItem.Text = "行の属性変更"
        '
        'ふせんToolStripMenuItem1
        '
        Me.ふせんToolStripMenuItem1.Name = "ふせんToolStripMenuItem1"
        Me.ふせんToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.ふせんToolStripMenuItem1.Text = "ふせん"
        '
        '書式設定ToolStripMenuItem
        '
        Me.書式設定ToolStripMenuItem.Name = "書式設定ToolStripMenuItem"
        Me.書式設定ToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.書式設定ToolStripMenuItem.Text = "セルの書式設定"
        '
        '表示ToolStripMenuItem1
        '
        Me.表示ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.最新の情報に更新ToolStripMenuItem, Me.ToolStripSeparator21, Me.階層表示ToolStripMenuItem, Me.予算欄枠を表示するToolStripMenuItem, Me.予算値の表示設定ToolStripMenuItem, Me.フォントサイズToolStripMenuItem1})
        Me.表示ToolStripMenuItem1.Name = "表示ToolStripMenuItem1"
        Me.表示ToolStripMenuItem1.Size = New System.Drawing.Size(67, 20)
        Me.表示ToolStripMenuItem1.Text = "画面表示"
        '
        '最新の情報に更新ToolStripMenuItem
        '
        Me.最新の情報に更新ToolStripMenuItem.Image = My.Resources.Resources._004_コマンド更新
        Me.最新の情報に更新ToolStripMenuItem.Name = "最新の情報に更新ToolStripMenuItem"
        Me.最新の情報に更新ToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.最新の情報に更新ToolStripMenuItem.Text = "画面更新"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(187, 6)
        '
        '階層表示ToolStripMenuItem
        '
        Me.階層表示ToolStripMenuItem.Image = My.Resources.Resources._005_タブ有り
        Me.階層表示ToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.階層表示ToolStripMenuItem.Name = "階層表示ToolStripMenuItem"
        Me.階層表示ToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.階層表示ToolStripMenuItem.Text = "上位階層の表示方法"
        '
        '予算欄枠を表示するToolStripMenuItem
        '
        Me.予算欄枠を表示するToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.表示するToolStripMenuItem, Me.表示しないToolStripMenuItem})
        Me.予算欄枠を表示するToolStripMenuItem.Image = My.Resources.Resources._004_コマンド予算欄
        Me.予算欄枠を表示するToolStripMenuItem.Name = "予算欄枠を表示するToolStripMenuItem"
        Me.予算欄枠を表示するToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.予算欄枠を表示するToolStripMenuItem.Text = "予算欄枠の表示"
        '
        '表示するToolStripMenuItem
        '
        Me.表示するToolStripMenuItem.Name = "表示するToolStripMenuItem"
        Me.表示するToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.表示するToolStripMenuItem.Text = "表示する"
        '
        '表示しないToolStripMenuItem
        '
        Me.表示しないToolStripMenuItem.Name = "表示しないToolStripMenuItem"
        Me.表示しないToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.表示しないToolStripMenuItem.Text = "表示しない"
        '
        '予算値の表示設定ToolStripMenuItem
        '
        Me.予算値の表示設定ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.見積値の上に表示するToolStripMenuItem, Me.見積り値の上に表示しないToolStripMenuItem})
        Me.予算値の表示設定ToolStripMenuItem.Image = My.Resources.Resources._004_コマンド予算値2
        Me.予算値の表示設定ToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.予算値の表示設定ToolStripMenuItem.Name = "予算値の表示設定ToolStripMenuItem"
        Me.予算値の表示設定ToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.予算値の表示設定ToolStripMenuItem.Text = "予算値の表示設定"
        '
        '見積値の上に表示するToolStripMenuItem
        '
        Me.見積値の上に表示するToolStripMenuItem.Name = "見積値の上に表示するToolStripMenuItem"
        Me.見積値の上に表示するToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.見積値の上に表示するToolStripMenuItem.Text = "見積値の上に表示する"
        '
        '見積り値の上に表示しないToolStripMenuItem
        '
        Me.見積り値の上に表示しないToolStripMenuItem.Name = "見積り値の上に表示しないToolStripMenuItem"
        Me.見積り値の上に表示しないToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.見積り値の上に表示しないToolStripMenuItem.Text = "見積値の上に表示しない"
        '
        'フォントサイズToolStripMenuItem1
        '
        Me.フォントサイズToolStripMenuItem1.Image = My.Resources.Resources._004書式文字種
        Me.フォントサイズToolStripMenuItem1.Name = "フォントサイズToolStripMenuItem1"
        Me.フォントサイズToolStripMenuItem1.Size = New System.Drawing.Size(190, 22)
        Me.フォントサイズToolStripMenuItem1.Text = "画面フォント"
        '
        'データToolStripMenuItem
        '
        Me.データToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.再計算ToolStripMenuItem, Me.ToolStripSeparator19, Me.再配置ToolStripMenuItem, Me.ToolStripSeparator20, Me.TM掛け率処理, Me.サブ明細にコピーToolStripMenuItem, Me.ToolStripSeparator4, Me.検索ToolStripMenuItem1, Me.置換ToolStripMenuItem1, Me.ふせん検索ToolStripMenuItem})
        Me.データToolStripMenuItem.Name = "データToolStripMenuItem"
        Me.データToolStripMenuItem.Size = New System.Drawing.Size(69, 20)
        Me.データToolStripMenuItem.Text = "明細データ"
        '
        '再計算ToolStripMenuItem
        '
        Me.再計算ToolStripMenuItem.Image = My.Resources.Resources._004_コマンド再計算
        Me.再計算ToolStripMenuItem.Name = "再計算ToolStripMenuItem"
        Me.再計算ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.再計算ToolStripMenuItem.Text = "再計算"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(217, 6)
        '
        '再配置ToolStripMenuItem
        '
        Me.再配置ToolStripMenuItem.Image = My.Resources.Resources._004_コマンド再配置
        Me.再配置ToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.再配置ToolStripMenuItem.Name = "再配置ToolStripMenuItem"
        Me.再配置ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.再配置ToolStripMenuItem.Text = "行を整頓、並べ替え、再ﾚｲｱｳﾄ"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(217, 6)
        '
        'TM掛け率処理
        '
        Me.TM掛け率処理.Image = My.Resources.Resources._004_コマンド掛率
        Me.TM掛け率処理.Name = "TM掛け率処理"
        Me.TM掛け率処理.Size = New System.Drawing.Size(220, 22)
        Me.TM掛け率処理.Text = "率掛け処理"
        '
        'サブ明細にコピーToolStripMenuItem
        '
        Me.サブ明細にコピーToolStripMenuItem.Name = "サブ明細にコピーToolStripMenuItem"
        Me.サブ明細にコピーToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.サブ明細にコピーToolStripMenuItem.Text = "見積⇔予算間でデータコピー"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(217, 6)
        '
        '検索ToolStripMenuItem1
        '
        Me.検索ToolStripMenuItem1.Image = My.Resources.Resources._004検索開始
        Me.検索ToolStripMenuItem1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.検索ToolStripMenuItem1.Name = "検索ToolStripMenuItem1"
        Me.検索ToolStripMenuItem1.Size = New System.Drawing.Size(220, 22)
        Me.検索ToolStripMenuItem1.Text = "検索　(Ctrl＋F）"
        '
        '置換ToolStripMenuItem1
        '
        Me.置換ToolStripMenuItem1.Name = "置換ToolStripMenuItem1"
        Me.置換ToolStripMenuItem1.Size = New System.Drawing.Size(220, 22)
        Me.置換ToolStripMenuItem1.Text = "置換　（Ctrl＋G）"
        '
        'ふせん検索ToolStripMenuItem
        '
        Me.ふせん検索ToolStripMenuItem.Image = My.Resources.Resources._004_コマンドふせん検索
        Me.ふせん検索ToolStripMenuItem.Name = "ふせん検索ToolStripMenuItem"
        Me.ふせん検索ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ふせん検索ToolStripMenuItem.Text = "ふせん検索"
        '
        '見積表紙ToolStripMenuItem
        '
        Me.見積表紙ToolStripMenuItem.Name = "見積表紙ToolStripMenuItem"
        Me.見積表紙ToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.見積表紙ToolStripMenuItem.Text = "見積表紙"
        '
        '書式ToolStripMenuItem
        '
        Me.書式ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.帳票レイアウト保存ToolStripMenuItem, Me.現在の帳票レイアウトを規定値にするToolStripMenuItem, Me.ToolStripSeparator51, Me.見積り書レイアウトToolStripMenuItem, Me.帳票レイアウト設定ToolStripMenuItem, Me.文字フォント罫線設定ToolStripMenuItem, Me.ヘッダーフッター設定ToolStripMenuItem, Me.ToolStripSeparator53})
        Me.書式ToolStripMenuItem.Name = "書式ToolStripMenuItem"
        Me.書式ToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.書式ToolStripMenuItem.Text = "帳票書式"
        '
        '帳票レイアウト保存ToolStripMenuItem
        '
        Me.帳票レイアウト保存ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.帳票設定を保存ToolStripMenuItem, Me.帳票設定を読込ToolStripMenuItem})
        Me.帳票レイアウト保存ToolStripMenuItem.Image = My.Resources.Resources._006新規作成
        Me.帳票レイアウト保存ToolStripMenuItem.Name = "帳票レイアウト保存ToolStripMenuItem"
        Me.帳票レイアウト保存ToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.帳票レイアウト保存ToolStripMenuItem.Text = "帳票の書式を選ぶ"
        '
        '帳票設定を保存ToolStripMenuItem
        '
        Me.帳票設定を保存ToolStripMenuItem.Image = My.Resources.Resources._004ファイル保存
        Me.帳票設定を保存ToolStripMenuItem.Name = "帳票設定を保存ToolStripMenuItem"
        Me.帳票設定を保存ToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.帳票設定を保存ToolStripMenuItem.Text = "現在の帳票を名前をつけて保存"
        '
        '帳票設定を読込ToolStripMenuItem
        '
        Me.帳票設定を読込ToolStripMenuItem.Image = My.Resources.Resources._004ファイル開く
        Me.帳票設定を読込ToolStripMenuItem.Name = "帳票設定を読込ToolStripMenuItem"
        Me.帳票設定を読込ToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.帳票設定を読込ToolStripMenuItem.Text = "帳票の書式を選択"
        '
        '現在の帳票レイアウトを規定値にするToolStripMenuItem
        '
        Me.現在の帳票レイアウトを規定値にするToolStripMenuItem.Name = "現在の帳票レイアウトを規定値にするToolStripMenuItem"
        Me.現在の帳票レイアウトを規定値にするToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.現在の帳票レイアウトを規定値にするToolStripMenuItem.Text = "現在の帳票の書式を規定値にする"
        '
        'ToolStripSeparator51
        '
        Me.ToolStripSeparator51.Name = "ToolStripSeparator51"
        Me.ToolStripSeparator51.Size = New System.Drawing.Size(236, 6)
        '
        '見積り書レイアウトToolStripMenuItem
        '
        Me.見積り書レイアウトToolStripMenuItem.Name = "見積り書レイアウトToolStripMenuItem"
        Me.見積り書レイアウトToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.見積り書レイアウトToolStripMenuItem.Text = "用紙設定"
        '
        '帳票レイアウト設定ToolStripMenuItem
        '
        Me.帳票レイアウト設定ToolStripMenuItem.Image = My.Resources.Resources._006帳票
        Me.帳票レイアウト設定ToolStripMenuItem.Name = "帳票レイアウト設定ToolStripMenuItem"
        Me.帳票レイアウト設定ToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.帳票レイアウト設定ToolStripMenuItem.Text = "帳票の書式設定"
        '
        '文字フォント罫線設定ToolStripMenuItem
        '
        Me.文字フォント罫線設定ToolStripMenuItem.Image = My.Resources.Resources._006文字
        Me.文字フォント罫線設定ToolStripMenuItem.Name = "文字フォント罫線設定ToolStripMenuItem"
        Me.文字フォント罫線設定ToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.文字フォント罫線設定ToolStripMenuItem.Text = "文字フォント、罫線設定"
        '
        'ヘッダーフッター設定ToolStripMenuItem
        '
        Me.ヘッダーフッター設定ToolStripMenuItem.Name = "ヘッダーフッター設定ToolStripMenuItem"
        Me.ヘッダーフッター設定ToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.ヘッダーフッター設定ToolStripMenuItem.Text = "ヘッダーフッター設定"
        '
        'ToolStripSeparator53
        '
        Me.ToolStripSeparator53.Name = "ToolStripSeparator53"
        Me.ToolStripSeparator53.Size = New System.Drawing.Size(236, 6)
        '
        '設定ToolStripMenuItem
        '
        Me.設定ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripSeparator23, Me.アプリ設定の読込ToolStripMenuItem, Me.アプリの動作設定保存ToolStripMenuItem, Me.ToolStripSeparator18, Me.上書き保存催促の案内ToolStripMenuItem, Me.オプション貼付の設定ToolStripMenuItem1, Me.ふせんの文字設定ToolStripMenuItem, Me.単価マスターの文字設定ToolStripMenuItem, Me.ToolStripSeparator2, Me.バックアップフォルダを開くToolStripMenuItem, Me.エクセルひな形フォルダを開くToolStripMenuItem, Me.ToolStripSeparator40, Me.設定初期化ToolStripMenuItem, Me.セルの入力モードToolStripMenuItem})
        Me.設定ToolStripMenuItem.Name = "設定ToolStripMenuItem"
        Me.設定ToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.設定ToolStripMenuItem.Text = "設定"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(232, 22)
        Me.ToolStripMenuItem2.Text = "その他の設定"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(229, 6)
        '
        'アプリ設定の読込ToolStripMenuItem
        '
        Me.アプリ設定の読込ToolStripMenuItem.Image = My.Resources.Resources._004ファイル開く
        Me.アプリ設定の読込ToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.アプリ設定の読込ToolStripMenuItem.Name = "アプリ設定の読込ToolStripMenuItem"
        Me.アプリ設定の読込ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.アプリ設定の読込ToolStripMenuItem.Text = "環境設定を外部ファイルから読込"
        '
        'アプリの動作設定保存ToolStripMenuItem
        '
        Me.アプリの動作設定保存ToolStripMenuItem.Image = My.Resources.Resources._004ファイル保存
        Me.アプリの動作設定保存ToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.アプリの動作設定保存ToolStripMenuItem.Name = "アプリの動作設定保存ToolStripMenuItem"
        Me.アプリの動作設定保存ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.アプリの動作設定保存ToolStripMenuItem.Text = "環境設定を名前を付けて保存"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(229, 6)
        '
        '上書き保存催促の案内ToolStripMenuItem
        '
        Me.上書き保存催促の案内ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.B自動保存10, Me.B自動保存30, Me.B自動保存60, Me.B自動保存しない})
        Me.上書き保存催促の案内ToolStripMenuItem.Name = "上書き保存催促の案内ToolStripMenuItem"
        Me.上書き保存催促の案内ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.上書き保存催促の案内ToolStripMenuItem.Text = "自動保存"
        '
        'B自動保存10
        '
        Me.B自動保存10.Name = "B自動保存10"
        Me.B自動保存10.Size = New System.Drawing.Size(102, 22)
        Me.B自動保存10.Text = "10分"
        '
        'B自動保存30
        '
        Me.B自動保存30.Name = "B自動保存30"
        Me.B自動保存30.Size = New System.Drawing.Size(102, 22)
        Me.B自動保存30.Text = "30分"
        '
        'B自動保存60
        '
        Me.B自動保存60.Name = "B自動保存60"
        Me.B自動保存60.Size = New System.Drawing.Size(102, 22)
        Me.B自動保存60.Text = "60分"
        '
        'B自動保存しない
        '
        Me.B自動保存しない.Name = "B自動保存しない"
        Me.B自動保存しない.Size = New System.Drawing.Size(102, 22)
        Me.B自動保存しない.Text = "しない"
        '
        'オプション貼付の設定ToolStripMenuItem1
        '
        Me.オプション貼付の設定ToolStripMenuItem1.Name = "オプション貼付の設定ToolStripMenuItem1"
        Me.オプション貼付の設定ToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.オプション貼付の設定ToolStripMenuItem1.Text = "EXCEL貼り付けの設定"
        '
        'ふせんの文字設定ToolStripMenuItem
        '
        Me.ふせんの文字設定ToolStripMenuItem.Name = "ふせんの文字設定ToolStripMenuItem"
        Me.ふせんの文字設定ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ふせんの文字設定ToolStripMenuItem.Text = "ふせんの文字設定"
        '
        '単価マスターの文字設定ToolStripMenuItem
        '
        Me.単価マスターの文字設定ToolStripMenuItem.Name = "単価マスターの文字設定ToolStripMenuItem"
        Me.単価マスターの文字設定ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.単価マスターの文字設定ToolStripMenuItem.Text = "単価フォームの文字設定"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(229, 6)
        '
        'バックアップフォルダを開くToolStripMenuItem
        '
        Me.バックアップフォルダを開くToolStripMenuItem.Name = "バックアップフォルダを開くToolStripMenuItem"
        Me.バックアップフォルダを開くToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.バックアップフォルダを開くToolStripMenuItem.Text = "自動バックアップフォルダを開く"
        '
        'エクセルひな形フォルダを開くToolStripMenuItem
        '
        Me.エクセルひな形フォルダを開くToolStripMenuItem.Name = "エクセルひな形フォルダを開くToolStripMenuItem"
        Me.エクセルひな形フォルダを開くToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.エクセルひな形フォルダを開くToolStripMenuItem.Text = "エクセルひな形フォルダを開く"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        Me.ToolStripSeparator40.Size = New System.Drawing.Size(229, 6)
        '
        '設定初期化ToolStripMenuItem
        '
        Me.設定初期化ToolStripMenuItem.Name = "設定初期化ToolStripMenuItem"
        Me.設定初期化ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.設定初期化ToolStripMenuItem.Text = "設定初期化"
        '
        'セルの入力モードToolStripMenuItem
        '
        Me.セルの入力モードToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.タイプAToolStripMenuItem, Me.タイプBToolStripMenuItem})
        Me.セルの入力モードToolStripMenuItem.Name = "セルの入力モードToolStripMenuItem"
        Me.セルの入力モードToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.セルの入力モードToolStripMenuItem.Text = "セルの入力モード"
        '
        'タイプAToolStripMenuItem
        '
        Me.タイプAToolStripMenuItem.Name = "タイプAToolStripMenuItem"
        Me.タイプAToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.タイプAToolStripMenuItem.Text = "タイプA"
        '
        'タイプBToolStripMenuItem
        '
        Me.タイプBToolStripMenuItem.Name = "タイプBToolStripMenuItem"
        Me.タイプBToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.タイプBToolStripMenuItem.Text = "タイプB"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ご意見お問い合わせToolStripMenuItem, Me.ホームページToolStripMenuItem, Me.ユーザー登録ボタン, Me.バージョン情報ToolStripMenuItem})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ヘルプToolStripMenuItem.Text = "ヘルプ"
        '
        'ご意見お問い合わせToolStripMenuItem
        '
        Me.ご意見お問い合わせToolStripMenuItem.Name = "ご意見お問い合わせToolStripMenuItem"
        Me.ご意見お問い合わせToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ご意見お問い合わせToolStripMenuItem.Text = "ご意見、お問い合わせ"
        '
        'ホームページToolStripMenuItem
        '
        Me.ホームページToolStripMenuItem.Name = "ホームページToolStripMenuItem"
        Me.ホームページToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ホームページToolStripMenuItem.Text = "ホームページ"
        '
        'ユーザー登録ボタン
        '
        Me.ユーザー登録ボタン.Name = "ユーザー登録ボタン"
        Me.ユーザー登録ボタン.Size = New System.Drawing.Size(202, 22)
        Me.ユーザー登録ボタン.Text = "ライセンスキー・ユーザー情報"
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        Me.バージョン情報ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.バージョン情報ToolStripMenuItem.Text = "バージョン情報"
        '
        'CMS属性
        '
        Me.CMS属性.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.空白ToolStripMenuItem1, Me.ToolStripSeparator45, Me.明細ToolStripMenuItem2, Me.値引き行ToolStripMenuItem6, Me.文字ToolStripMenuItem3, Me.ToolStripSeparator31, Me.親行ToolStripMenuItem4, Me.代価行ToolStripMenuItem5, Me.ToolStripSeparator33, Me.小小計ToolStripMenuItem10, Me.小計ToolStripMenuItem9, Me.中計ToolStripMenuItem8, Me.ToolStripSeparator48, Me.合計ToolStripMenuItem7})
        Me.CMS属性.Name = "CMS属性"
        Me.CMS属性.Size = New System.Drawing.Size(231, 248)
        '
        '空白ToolStripMenuItem1
        '
        Me.空白ToolStripMenuItem1.Image = My.Resources.Resources._002_空
        Me.空白ToolStripMenuItem1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.空白ToolStripMenuItem1.Name = "空白ToolStripMenuItem1"
        Me.空白ToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.空白ToolStripMenuItem1.Text = "空白行　（F1）"
        '
        'ToolStripSeparator45
        '
        Me.ToolStripSeparator45.Name = "ToolStripSeparator45"
        Me.ToolStripSeparator45.Size = New System.Drawing.Size(227, 6)
        '
        '明細ToolStripMenuItem2
        '
        Me.明細ToolStripMenuItem2.Image = My.Resources.Resources._002_般
        Me.明細ToolStripMenuItem2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.明細ToolStripMenuItem2.Name = "明細ToolStripMenuItem2"
        Me.明細ToolStripMenuItem2.Size = New System.Drawing.Size(230, 22)
        Me.明細ToolStripMenuItem2.Text = "一般 明細行"
        '
        '値引き行ToolStripMenuItem6
        '
        Me.値引き行ToolStripMenuItem6.Image = My.Resources.Resources._002_直
        Me.値引き行ToolStripMenuItem6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.値引き行ToolStripMenuItem6.Name = "値引き行ToolStripMenuItem6"
        Me.値引き行ToolStripMenuItem6.Size = New System.Drawing.Size(230, 22)
        Me.値引き行ToolStripMenuItem6.Text = "値引き・直接金額行"
        '
        '文字ToolStripMenuItem3
        '
        Me.文字ToolStripMenuItem3.Image = My.Resources.Resources._002_文
        Me.文字ToolStripMenuItem3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.文字ToolStripMenuItem3.Name = "文字ToolStripMenuItem3"
        Me.文字ToolStripMenuItem3.Size = New System.Drawing.Size(230, 22)
        Me.文字ToolStripMenuItem3.Text = "文字行（文字のみ行） （F7）"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(227, 6)
        '
        '親行ToolStripMenuItem4
        '
        Me.親行ToolStripMenuItem4.Image = My.Resources.Resources._002_子白
        Me.親行ToolStripMenuItem4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.親行ToolStripMenuItem4.Name = "親行ToolStripMenuItem4"
        Me.親行ToolStripMenuItem4.Size = New System.Drawing.Size(230, 22)
        Me.親行ToolStripMenuItem4.Text = "子明細行　（F6）"
        '
        '代価行ToolStripMenuItem5
        '
        Me.代価行ToolStripMenuItem5.Image = My.Resources.Resources._002_代白
        Me.代価行ToolStripMenuItem5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.代価行ToolStripMenuItem5.Name = "代価行ToolStripMenuItem5"
        Me.代価行ToolStripMenuItem5.Size = New System.Drawing.Size(230, 22)
        Me.代価行ToolStripMenuItem5.Text = "代価行"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(227, 6)
        '
        '小小計ToolStripMenuItem10
        '
        Me.小小計ToolStripMenuItem10.Image = My.Resources.Resources._002_小小
        Me.小小計ToolStripMenuItem10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.小小計ToolStripMenuItem10.Name = "小小計ToolStripMenuItem10"
        Me.小小計ToolStripMenuItem10.Size = New System.Drawing.Size(230, 22)
        Me.小小計ToolStripMenuItem10.Text = "小小計"
        '
        '小計ToolStripMenuItem9
        '
        Me.小計ToolStripMenuItem9.Image = My.Resources.Resources._002_小
        Me.小計ToolStripMenuItem9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.小計ToolStripMenuItem9.Name = "小計ToolStripMenuItem9"
        Me.小計ToolStripMenuItem9.Size = New System.Drawing.Size(230, 22)
        Me.小計ToolStripMenuItem9.Text = "小計　(F5)"
        '
        '中計ToolStripMenuItem8
        '
        Me.中計ToolStripMenuItem8.Image = My.Resources.Resources._002_中
        Me.中計ToolStripMenuItem8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.中計ToolStripMenuItem8.Name = "中計ToolStripMenuItem8"
        Me.中計ToolStripMenuItem8.Size = New System.Drawing.Size(230, 22)
        Me.中計ToolStripMenuItem8.Text = "中計"
        '
        'ToolStripSeparator48
        '
        Me.ToolStripSeparator48.Name = "ToolStripSeparator48"
        Me.ToolStripSeparator48.Size = New System.Drawing.Size(227, 6)
        '
        '合計ToolStripMenuItem7
        '
        Me.合計ToolStripMenuItem7.Image = My.Resources.Resources._002_合
        Me.合計ToolStripMenuItem7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.合計ToolStripMenuItem7.Name = "合計ToolStripMenuItem7"
        Me.合計ToolStripMenuItem7.Size = New System.Drawing.Size(230, 22)
        Me.合計ToolStripMenuItem7.Text = "合計更新"
        '
        'CMSふせん
        '
        Me.CMSふせん.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Fメモ1, Me.Fメモ2, Me.Fメモ3, Me.Fメモ4, Me.Fメモ5, Me.Fメモ6, Me.Fメモ7, Me.Fメモ8, Me.ToolStripSeparator25, Me.Fメモ0, Me.ToolStripSeparator35, Me.ふせんの文字変更ToolStripMenuItem})
        Me.CMSふせん.Name = "CMSふせん"
        Me.CMSふせん.Size = New System.Drawing.Size(163, 236)
        '
        'Fメモ1
        '
        Me.Fメモ1.Image = My.Resources.Resources._001ふせん1
        Me.Fメモ1.Name = "Fメモ1"
        Me.Fメモ1.Size = New System.Drawing.Size(162, 22)
        Me.Fメモ1.Text = "メモ１"
        '
        'Fメモ2
        '
        Me.Fメモ2.Image = My.Resources.Resources._001ふせん2
        Me.Fメモ2.Name = "Fメモ2"
        Me.Fメモ2.Size = New System.Drawing.Size(162, 22)
        Me.Fメモ2.Text = "メモ２"
        '
        'Fメモ3
        '
        Me.Fメモ3.Image = My.Resources.Resources._001ふせん3
        Me.Fメモ3.Name = "Fメモ3"
        Me.Fメモ3.Size = New System.Drawing.Size(162, 22)
        Me.Fメモ3.Text = "メモ３"
        '
        'Fメモ4
        '
        Me.Fメモ4.Image = My.Resources.Resources._001ふせん4
        Me.Fメモ4.Name = "Fメモ4"
        Me.Fメモ4.Size = New System.Drawing.Size(162, 22)
        Me.Fメモ4.Text = "メモ４"
        '
        'Fメモ5
        '
        Me.Fメモ5.Image = My.Resources.Resources._001ふせん5
        Me.Fメモ5.Name = "Fメモ5"
        Me.Fメモ5.Size = New System.Drawing.Size(162, 22)
        Me.Fメモ5.Text = "メモ５"
        '
        'Fメモ6
        '
        Me.Fメモ6.Image = My.Resources.Resources._001ふせん6
        Me.Fメモ6.Name = "Fメモ6"
        Me.Fメモ6.Size = New System.Drawing.Size(162, 22)
        Me.Fメモ6.Text = "メモ６"
        '
        'Fメモ7
        '
        Me.Fメモ7.Image = My.Resources.Resources._001ふせん7
        Me.Fメモ7.Name = "Fメモ7"
        Me.Fメモ7.Size = New System.Drawing.Size(162, 22)
        Me.Fメモ7.Text = "メモ７"
        '
        'Fメモ8
        '
        Me.Fメモ8.Image = My.Resources.Resources._001ふせん8
        Me.Fメモ8.Name = "Fメモ8"
        Me.Fメモ8.Size = New System.Drawing.Size(162, 22)
        Me.Fメモ8.Text = "メモ８"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(159, 6)
        '
        'Fメモ0
        '
        Me.Fメモ0.Image = My.Resources.Resources._004_コマンド削除
        Me.Fメモ0.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Fメモ0.Name = "Fメモ0"
        Me.Fメモ0.Size = New System.Drawing.Size(162, 22)
        Me.Fメモ0.Text = "ふせん削除"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(159, 6)
        '
        'ふせんの文字変更ToolStripMenuItem
        '
        Me.ふせんの文字変更ToolStripMenuItem.Name = "ふせんの文字変更ToolStripMenuItem"
        Me.ふせんの文字変更ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.ふせんの文字変更ToolStripMenuItem.Text = "ふせんの文字変更"
        '
        'CMS階層
        '
        Me.CMS階層.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.上位表示しないTB, Me.ToolStripSeparator29, Me.上に表示しないToolStripMenuItem, Me.上に１階層表示ToolStripMenuItem, Me.上に２階層表示ToolStripMenuItem, Me.ToolStripSeparator28, Me.左に表示しないToolStripMenuItem, Me.上位１階層TB, Me.上位２階層TB, Me.ToolStripMenuItem4, Me.ToolStripMenuItem3, Me.ToolStripSeparator36, Me.全部表示ToolStripMenuItem})
        Me.CMS階層.Name = "CMS階層"
        Me.CMS階層.Size = New System.Drawing.Size(184, 242)
        '
        '上位表示しないTB
        '
        Me.上位表示しないTB.Image = My.Resources.Resources._005_タブなし
        Me.上位表示しないTB.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.上位表示しないTB.Name = "上位表示しないTB"
        Me.上位表示しないTB.Size = New System.Drawing.Size(183, 22)
        Me.上位表示しないTB.Text = "上位階層を表示しない"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(180, 6)
        '
        '上に表示しないToolStripMenuItem
        '
        Me.上に表示しないToolStripMenuItem.Image = My.Resources.Resources._005_タブ上0
        Me.上に表示しないToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.上に表示しないToolStripMenuItem.Name = "上に表示しないToolStripMenuItem"
        Me.上に表示しないToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.上に表示しないToolStripMenuItem.Text = "上に表示しない"
        '
        '上に１階層表示ToolStripMenuItem
        '
        Me.上に１階層表示ToolStripMenuItem.Image = My.Resources.Resources._005_タブ上1
        Me.上に１階層表示ToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.上に１階層表示ToolStripMenuItem.Name = "上に１階層表示ToolStripMenuItem"
        Me.上に１階層表示ToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.上に１階層表示ToolStripMenuItem.Text = "上に１階層表示"
        '
        '上に２階層表示ToolStripMenuItem
        '
        Me.上に２階層表示ToolStripMenuItem.Image = My.Resources.Resources._005_タブ上2
        Me.上に２階層表示ToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.上に２階層表示ToolStripMenuItem.Name = "上に２階層表示ToolStripMenuItem"
        Me.上に２階層表示ToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.上に２階層表示ToolStripMenuItem.Text = "上に２階層表示"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(180, 6)
        '
        '左に表示しないToolStripMenuItem
        '
        Me.左に表示しないToolStripMenuItem.Image = My.Resources.Resources._005_タブ左0
        Me.左に表示しないToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.左に表示しないToolStripMenuItem.Name = "左に表示しないToolStripMenuItem"
        Me.左に表示しないToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.左に表示しないToolStripMenuItem.Text = "左に表示しない"
        '
        '上位１階層TB
        '
        Me.上位１階層TB.Image = My.Resources.Resources._005_タブ左1
        Me.上位１階層TB.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.上位１階層TB.Name = "上位１階層TB"
        Me.上位１階層TB.Size = New System.Drawing.Size(183, 22)
        Me.上位１階層TB.Text = "左に１階層表示"
        '
        '上位２階層TB
        '
        Me.上位２階層TB.Image = My.Resources.Resources._005_タブ左1
        Me.上位２階層TB.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.上位２階層TB.Name = "上位２階層TB"
        Me.上位２階層TB.Size = New System.Drawing.Size(183, 22)
        Me.上位２階層TB.Text = "左に２階層表示"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = My.Resources.Resources._005_タブ左1
        Me.ToolStripMenuItem4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItem4.Text = "左に３階層表示"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = My.Resources.Resources._005_タブ左1
        Me.ToolStripMenuItem3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItem3.Text = "左に４階層表示"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(180, 6)
        '
        '全部表示ToolStripMenuItem
        '
        Me.全部表示ToolStripMenuItem.Image = My.Resources.Resources._005_タブ有り
        Me.全部表示ToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.全部表示ToolStripMenuItem.Name = "全部表示ToolStripMenuItem"
        Me.全部表示ToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.全部表示ToolStripMenuItem.Text = "全部表示する"
        '
        'CMS行
        '
        Me.CMS行.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行の属性変更ToolStripMenuItem1, Me.ふせんToolStripMenuItem, Me.ToolStripSeparator3, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripSeparator17, Me.BTN行クリア, Me.行を挿入ToolStripMenuItem, Me.BTN行削除, Me.ToolStripSeparator15, Me.BTN行コピー, Me.行ボタンコピー行貼付, Me.行ボタンコピー行挿入, Me.ToolStripSeparator56, Me.ToolStripMenuItem8, Me.行ボタン切り取り行貼付, Me.行ボタン切り取り行挿入, Me.ToolStripSeparator30, Me.親行コピーBTN, Me.親行貼付BTN, Me.TMI別紙, Me.ToolStripSeparator27, Me.子明細をファイルに保存ToolStripMenuItem, Me.TMIひな形, Me.ToolStripSeparator26, Me.BTN行グ, Me.行グ解除BTN, Me.ToolStripSeparator52})
        Me.CMS行.Name = "CMS行"
        Me.CMS行.Size = New System.Drawing.Size(219, 492)
        '
        '行の属性変更ToolStripMenuItem1
        '
        Me.行の属性変更ToolStripMenuItem1.Name = "行の属性変更ToolStripMenuItem1"
        Me.行の属性変更ToolStripMenuItem1.Size = New System.Drawing.Size(218, 22)
        Me.行の属性変更ToolStripMenuItem1.Text = "行の属性変更"
        '
        'ふせんToolStripMenuItem
        '
        Me.ふせんToolStripMenuItem.Name = "ふせんToolStripMenuItem"
        Me.ふせんToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ふせんToolStripMenuItem.Text = "ふせん"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(215, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = My.Resources.Resources._004書式文字色
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(218, 22)
        Me.ToolStripMenuItem5.Text = "セルの書式設定"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = My.Resources.Resources._004_コマンド削除
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(218, 22)
        Me.ToolStripMenuItem6.Text = "書式の取消"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(215, 6)
        '
        'BTN行クリア
        '
        Me.BTN行クリア.Name = "BTN行クリア"
        Me.BTN行クリア.Size = New System.Drawing.Size(218, 22)
        Me.BTN行クリア.Text = "行をクリア　（Delete）"
        '
        '行を挿入ToolStripMenuItem
        '
        Me.行を挿入ToolStripMenuItem.Name = "行を挿入ToolStripMenuItem"
        Me.行を挿入ToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.行を挿入ToolStripMenuItem.Text = "行を挿入　（Insert）"
        '
        'BTN行削除
        '
        Me.BTN行削除.Name = "BTN行削除"
        Me.BTN行削除.Size = New System.Drawing.Size(218, 22)
        Me.BTN行削除.Text = "行を削除　（Ctrl＋Delete）"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(215, 6)
        '
        'BTN行コピー
        '
        Me.BTN行コピー.Name = "BTN行コピー"
        Me.BTN行コピー.Size = New System.Drawing.Size(218, 22)
        Me.BTN行コピー.Text = "行をコピー"
        '
        '行ボタンコピー行貼付
        '
        Me.行ボタンコピー行貼付.Name = "行ボタンコピー行貼付"
        Me.行ボタンコピー行貼付.Size = New System.Drawing.Size(218, 22)
        Me.行ボタンコピー行貼付.Text = "コピーした行を貼付"
        '
        '行ボタンコピー行挿入
        '
        Me.行ボタンコピー行挿入.Name = "行ボタンコピー行挿入"
        Me.行ボタンコピー行挿入.Size = New System.Drawing.Size(218, 22)
        Me.行ボタンコピー行挿入.Text = "コピーした行を挿入"
        '
        'ToolStripSeparator56
        '
        Me.ToolStripSeparator56.Name = "ToolStripSeparator56"
        Me.ToolStripSeparator56.Size = New System.Drawing.Size(215, 6)
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(218, 22)
        Me.ToolStripMenuItem8.Text = "行を切り取り"
        '
        '行ボタン切り取り行貼付
        '
        Me.行ボタン切り取り行貼付.Name = "行ボタン切り取り行貼付"
        Me.行ボタン切り取り行貼付.Size = New System.Drawing.Size(218, 22)
        Me.行ボタン切り取り行貼付.Text = "切り取りした行を貼付"
        '
        '行ボタン切り取り行挿入
        '
        Me.行ボタン切り取り行挿入.Name = "行ボタン切り取り行挿入"
        Me.行ボタン切り取り行挿入.Size = New System.Drawing.Size(218, 22)
        Me.行ボタン切り取り行挿入.Text = "切り取りした行を挿入"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(215, 6)
        '
        '親行コピーBTN
        '
        Me.親行コピーBTN.Name = "親行コピーBTN"
        Me.親行コピーBTN.Size = New System.Drawing.Size(218, 22)
        Me.親行コピーBTN.Text = "子明細をコピー"
        '
        '親行貼付BTN
        '
        Me.親行貼付BTN.Name = "親行貼付BTN"
        Me.親行貼付BTN.Size = New System.Drawing.Size(218, 22)
        Me.親行貼付BTN.Text = "子明細を貼り付け"
        '
        'TMI別紙
        '
        Me.TMI別紙.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TMI別紙_通常, Me.TMI別紙_別紙, Me.TMI別紙_出力しない})
        Me.TMI別紙.Name = "TMI別紙"
        Me.TMI別紙.Size = New System.Drawing.Size(218, 22)
        Me.TMI別紙.Text = "子明細の出力設定"
        '
        'TMI別紙_通常
        '
        Me.TMI別紙_通常.Name = "TMI別紙_通常"
        Me.TMI別紙_通常.Size = New System.Drawing.Size(267, 22)
        Me.TMI別紙_通常.Text = "通常明細（親明細の後に続けて出力）"
        '
        'TMI別紙_別紙
        '
        Me.TMI別紙_別紙.Name = "TMI別紙_別紙"
        Me.TMI別紙_別紙.Size = New System.Drawing.Size(267, 22)
        Me.TMI別紙_別紙.Text = "別紙明細（さいごにまとめて出力）"
        '
        'TMI別紙_出力しない
        '
        Me.TMI別紙_出力しない.Name = "TMI別紙_出力しない"
        Me.TMI別紙_出力しない.Size = New System.Drawing.Size(267, 22)
        Me.TMI別紙_出力しない.Text = "出力しない"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(215, 6)
        '
        '子明細をファイルに保存ToolStripMenuItem
        '
        Me.子明細をファイルに保存ToolStripMenuItem.Image = My.Resources.Resources._004ファイル保存
        Me.子明細をファイルに保存ToolStripMenuItem.Name = "子明細をファイルに保存ToolStripMenuItem"
        Me.子明細をファイルに保存ToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.子明細をファイルに保存ToolStripMenuItem.Text = "子明細を保存　（Ctrl＋A）"
        '
        'TMIひな形
        '
        Me.TMIひな形.Image = My.Resources.Resources._004ファイル開く
        Me.TMIひな形.Name = "TMIひな形"
        Me.TMIひな形.Size = New System.Drawing.Size(218, 22)
        Me.TMIひな形.Text = "子明細を取込　（Ctrl＋Q）"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(215, 6)
        '
        'BTN行グ
        '
        Me.BTN行グ.Image = My.Resources.Resources._005_グループ化
        Me.BTN行グ.Name = "BTN行グ"
        Me.BTN行グ.Size = New System.Drawing.Size(218, 22)
        Me.BTN行グ.Text = "行グループ化"
        '
        '行グ解除BTN
        '
        Me.行グ解除BTN.Image = My.Resources.Resources._005_グループ化解除
        Me.行グ解除BTN.Name = "行グ解除BTN"
        Me.行グ解除BTN.Size = New System.Drawing.Size(218, 22)
        Me.行グ解除BTN.Text = "行グループ解除"
        '
        'ToolStripSeparator52
        '
        Me.ToolStripSeparator52.Name = "ToolStripSeparator52"
        Me.ToolStripSeparator52.Size = New System.Drawing.Size(215, 6)
        '
        'CMSセルの書式
        '
        Me.CMSセルの書式.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.文字のフォントToolStripMenuItem, Me.文字の色ToolStripMenuItem, Me.セルの色ToolStripMenuItem, Me.TMI結合, Me.ToolStripSeparator46, Me.書式削除ToolStripMenuItem})
        Me.CMSセルの書式.Name = "CMSセルの書式"
        Me.CMSセルの書式.Size = New System.Drawing.Size(182, 120)
        '
        '文字のフォントToolStripMenuItem
        '
        Me.文字のフォントToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.明朝体ToolStripMenuItem, Me.ゴシック体ToolStripMenuItem, Me.太字ゴシック体ToolStripMenuItem})
        Me.文字のフォントToolStripMenuItem.Image = My.Resources.Resources._004書式文字種
        Me.文字のフォントToolStripMenuItem.Name = "文字のフォントToolStripMenuItem"
        Me.文字のフォントToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.文字のフォントToolStripMenuItem.Text = "文字のフォント"
        '
        '明朝体ToolStripMenuItem
        '
        Me.明朝体ToolStripMenuItem.Name = "明朝体ToolStripMenuItem"
        Me.明朝体ToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.明朝体ToolStripMenuItem.Text = "明朝体"
        '
        'ゴシック体ToolStripMenuItem
        '
        Me.ゴシック体ToolStripMenuItem.Name = "ゴシック体ToolStripMenuItem"
        Me.ゴシック体ToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.ゴシック体ToolStripMenuItem.Text = "ゴシック体"
        '
        '太字ゴシック体ToolStripMenuItem
        '
        Me.太字ゴシック体ToolStripMenuItem.Image = My.Resources.Resources._004書式文字太字
        Me.太字ゴシック体ToolStripMenuItem.Name = "太字ゴシック体ToolStripMenuItem"
        Me.太字ゴシック体ToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.太字ゴシック体ToolStripMenuItem.Text = "太字ゴシック体"
        '
        '文字の色ToolStripMenuItem
        '
        Me.文字の色ToolStripMenuItem.Image = My.Resources.Resources._004書式文字色
        Me.文字の色ToolStripMenuItem.Name = "文字の色ToolStripMenuItem"
        Me.文字の色ToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.文字の色ToolStripMenuItem.Text = "文字の色"
        '
        'セルの色ToolStripMenuItem
        '
        Me.セルの色ToolStripMenuItem.Image = My.Resources.Resources._004書式背景色
        Me.セルの色ToolStripMenuItem.Name = "セルの色ToolStripMenuItem"
        Me.セルの色ToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.セルの色ToolStripMenuItem.Text = "セルの色"
        '
        'TMI結合
        '
        Me.TMI結合.Image = My.Resources.Resources._005_結合
        Me.TMI結合.Name = "TMI結合"
        Me.TMI結合.Size = New System.Drawing.Size(181, 22)
        Me.TMI結合.Text = "文字をはみ出して表示"
        '
        'ToolStripSeparator46
        '
        Me.ToolStripSeparator46.Name = "ToolStripSeparator46"
        Me.ToolStripSeparator46.Size = New System.Drawing.Size(178, 6)
        '
        '書式削除ToolStripMenuItem
        '
        Me.書式削除ToolStripMenuItem.Image = My.Resources.Resources._004_コマンド削除
        Me.書式削除ToolStripMenuItem.Name = "書式削除ToolStripMenuItem"
        Me.書式削除ToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.書式削除ToolStripMenuItem.Text = "書式削除"
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 19)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(925, 2)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "TabPage1"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Location = New System.Drawing.Point(4, 19)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(925, 2)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "TabPage2"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TS上大
        '
        Me.TS上大.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ボタン開く3大, Me.ボタン保存5上書保存, Me.ToolStripSeparator39, Me.ToolStripButton3, Me.ToolStripSeparator49, Me.元に戻すボタン2, Me.やり直しボタン2, Me.ToolStripSeparator55, Me.ToolStripButton20, Me.ToolStripButton1, Me.ToolStripSeparator16, Me.ToolStripButton14, Me.ToolStripButton15, Me.ToolStripButton16})
        Me.TS上大.Location = New System.Drawing.Point(0, 49)
        Me.TS上大.Name = "TS上大"
        Me.TS上大.Size = New System.Drawing.Size(1389, 53)
        Me.TS上大.TabIndex = 8
        Me.TS上大.Text = "ToolStrip3"
        '
        'ボタン開く3大
        '
        Me.ボタン開く3大.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.開くToolStripMenuItem1, Me.ToolStripSeparator58, Me.ボタン開く5履歴3})
        Me.ボタン開く3大.Image = My.Resources.Resources._007開く
        Me.ボタン開く3大.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ボタン開く3大.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ボタン開く3大.Name = "ボタン開く3大"
        Me.ボタン開く3大.Size = New System.Drawing.Size(105, 50)
        Me.ボタン開く3大.Text = "ファイル開く"
        '
        '開くToolStripMenuItem1
        '
        Me.開くToolStripMenuItem1.Name = "開くToolStripMenuItem1"
        Me.開くToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.開くToolStripMenuItem1.Text = "開く"
        '
        'ボタン開く5履歴3
        '
        Me.ボタン開く5履歴3.Name = "ボタン開く5履歴3"
        Me.ボタン開く5履歴3.Size = New System.Drawing.Size(180, 22)
        Me.ボタン開く5履歴3.Text = "最近使ったファイル"
        '
        'ボタン保存5上書保存
        '
        Me.ボタン保存5上書保存.Image = My.Resources.Resources._007保存
        Me.ボタン保存5上書保存.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ボタン保存5上書保存.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ボタン保存5上書保存.Name = "ボタン保存5上書保存"
        Me.ボタン保存5上書保存.Size = New System.Drawing.Size(104, 50)
        Me.ボタン保存5上書保存.Text = "ファイル保存"
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        Me.ToolStripSeparator39.Size = New System.Drawing.Size(6, 53)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources._006印刷
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(67, 50)
        Me.ToolStripButton3.Text = "印刷"
        '
        'ToolStripSeparator49
        '
        Me.ToolStripSeparator49.Name = "ToolStripSeparator49"
        Me.ToolStripSeparator49.Size = New System.Drawing.Size(6, 53)
        '
        '元に戻すボタン2
        '
        Me.元に戻すボタン2.Image = My.Resources.Resources._004安藤戻る
        Me.元に戻すボタン2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.元に戻すボタン2.Name = "元に戻すボタン2"
        Me.元に戻すボタン2.Size = New System.Drawing.Size(70, 50)
        Me.元に戻すボタン2.Text = "元に戻す"
        '
        'やり直しボタン2
        '
        Me.やり直しボタン2.Image = My.Resources.Resources._004安藤進む
        Me.やり直しボタン2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.やり直しボタン2.Name = "やり直しボタン2"
        Me.やり直しボタン2.Size = New System.Drawing.Size(23, 50)
        '
        'ToolStripSeparator55
        '
        Me.ToolStripSeparator55.Name = "ToolStripSeparator55"
        Me.ToolStripSeparator55.Size = New System.Drawing.Size(6, 53)
        '
        'ToolStripButton20
        '
        Me.ToolStripButton20.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton20.Image = My.Resources.Resources._006ツールバー
        Me.ToolStripButton20.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton20.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton20.Name = "ToolStripButton20"
        Me.ToolStripButton20.Size = New System.Drawing.Size(96, 50)
        Me.ToolStripButton20.Text = "詳細ツールバー"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources._007表紙3
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(144, 50)
        Me.ToolStripButton1.Text = "見積もり表紙"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 53)
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton14.Image = My.Resources.Resources._2011工程大
        Me.ToolStripButton14.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(79, 50)
        Me.ToolStripButton14.Text = "工程表"
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton15.Image = My.Resources.Resources._2011工事写真大
        Me.ToolStripButton15.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(83, 50)
        Me.ToolStripButton15.Text = "工事写真"
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton16.Image = My.Resources.Resources._2011説明書
        Me.ToolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Size = New System.Drawing.Size(63, 50)
        Me.ToolStripButton16.Text = "説明書"
        '
        'ノードタブ下
        '
        Me.ノードタブ下.Controls.Add(Me.TabPage5)
        Me.ノードタブ下.Controls.Add(Me.TabPage6)
        Me.ノードタブ下.Dock = System.Windows.Forms.DockStyle.Top
        Me.ノードタブ下.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.ノードタブ下.Location = New System.Drawing.Point(0, 126)
        Me.ノードタブ下.Name = "ノードタブ下"
        Me.ノードタブ下.SelectedIndex = 0
        Me.ノードタブ下.Size = New System.Drawing.Size(1389, 24)
        Me.ノードタブ下.TabIndex = 7
        '
        'TabPage5
        '
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(1381, 0)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(1381, 0)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "TabPage6"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'ノードタブ上
        '
        Me.ノードタブ上.Controls.Add(Me.TabPage1)
        Me.ノードタブ上.Controls.Add(Me.TabPage2)
        Me.ノードタブ上.Dock = System.Windows.Forms.DockStyle.Top
        Me.ノードタブ上.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.ノードタブ上.Location = New System.Drawing.Point(0, 102)
        Me.ノードタブ上.Name = "ノードタブ上"
        Me.ノードタブ上.SelectedIndex = 0
        Me.ノードタブ上.Size = New System.Drawing.Size(1389, 24)
        Me.ノードタブ上.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1381, 0)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1381, 0)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ToolStripSeparator57
        '
        Me.ToolStripSeparator57.Name = "ToolStripSeparator57"
        Me.ToolStripSeparator57.Size = New System.Drawing.Size(200, 6)
        '
        'えびす算のフォルダを開くToolStripMenuItem1
        '
        Me.えびす算のフォルダを開くToolStripMenuItem1.Name = "えびす算のフォルダを開くToolStripMenuItem1"
        Me.えびす算のフォルダを開くToolStripMenuItem1.Size = New System.Drawing.Size(203, 22)
        Me.えびす算のフォルダを開くToolStripMenuItem1.Text = "えびす算のフォルダを開く"
        '
        'ToolStripSeparator58
        '
        Me.ToolStripSeparator58.Name = "ToolStripSeparator58"
        Me.ToolStripSeparator58.Size = New System.Drawing.Size(177, 6)
        '
        '_MForm
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1389, 742)
        Me.Controls.Add(Me.スプリット1)
        Me.Controls.Add(Me.ノードタブ下)
        Me.Controls.Add(Me.ノードタブ上)
        Me.Controls.Add(Me.TS上大)
        Me.Controls.Add(Me.TS上詳細)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.SS1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "_MForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MFm"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SS1.ResumeLayout(False)
        Me.SS1.PerformLayout()
        Me.スプリット1.Panel1.ResumeLayout(False)
        Me.スプリット1.Panel2.ResumeLayout(False)
        CType(Me.スプリット1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.スプリット1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TS左大.ResumeLayout(False)
        Me.TS左大.PerformLayout()
        Me.TS左詳細.ResumeLayout(False)
        Me.TS左詳細.PerformLayout()
        Me.CMS編集.ResumeLayout(False)
        Me.TS上詳細.ResumeLayout(False)
        Me.TS上詳細.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.CMS属性.ResumeLayout(False)
        Me.CMSふせん.ResumeLayout(False)
        Me.CMS階層.ResumeLayout(False)
        Me.CMS行.ResumeLayout(False)
        Me.CMSセルの書式.ResumeLayout(False)
        Me.TS上大.ResumeLayout(False)
        Me.TS上大.PerformLayout()
        Me.ノードタブ下.ResumeLayout(False)
        Me.ノードタブ上.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

Partial Class _MForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ふせんの文字変更ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS階層 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 上位表示しないTB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 上位１階層TB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 上位２階層TB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents コピーToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LBコマンド As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CMS行 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BTN行コピー As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 行ボタンコピー行挿入 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BTN行クリア As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BTN行削除 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 行を挿入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 親行コピーBTN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 親行貼付BTN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 行の属性変更ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents オプション貼付の設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMSセルの書式 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 文字のフォントToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 明朝体ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ゴシック体ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 太字ゴシック体ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 文字の色ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents セルの色ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents ノードタブ上 As _ノードタブクラス
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ノードタブ下 As _ノードタブクラス
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents 上に１階層表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 上に２階層表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全部表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 上に表示しないToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 左に表示しないToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 消ToolStripButton16 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 行ボタンコピー行貼付 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BTN行グ As System.Windows.Forms.ToolStripMenuItem

End Class

Partial Class _MForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents SS1 As System.Windows.Forms.StatusStrip
    Friend WithEvents スプリット1 As System.Windows.Forms.SplitContainer
    Friend WithEvents DGV As MituMori._表画面クラス
    Friend WithEvents ノードリスト左 As MituMori._ノードビュー
    Friend WithEvents ノードリスト右 As MituMori._ノードビュー
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TS上詳細 As System.Windows.Forms.ToolStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ボタン開く6新規 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ボタン開く1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ボタン保存1上書き保存 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ボタン保存2名前を付けて保存 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 編集ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 表示ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 書式ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents データToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TM掛け率処理 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 印刷ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 印刷ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents サブ明細にコピーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 検索ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 置換ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 再配置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ボタン保存4上書保存 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 印刷TB As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
End Class

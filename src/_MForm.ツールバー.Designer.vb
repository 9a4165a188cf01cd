Partial Class _MForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents 現在の帳票レイアウトを規定値にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ボタン開く2子明細 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ボタン保存3子明細上書保存 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TS上大 As System.Windows.Forms.ToolStrip
    Friend WithEvents ボタン保存5上書保存 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator49 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 元に戻すボタン2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents やり直しボタン2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator55 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton20 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TS左大 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton21 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator61 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton24 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator62 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton29 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton31 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator60 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 属BTN小々計行 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 属BTN中計行 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 属BTN合計行 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator48 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator56 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 行ボタン切り取り行貼付 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 行ボタン切り取り行挿入 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 起動状態ラベル As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ユーザー登録ボタン As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator52 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ボタンセル移動 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents 右移動ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 下移動ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents カラフルボタン As System.Windows.Forms.ToolStripButton

    Friend WithEvents ToolStripSeparator43 As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BTN下位 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ノードリスト左左左 As _ノードビュー
    Friend WithEvents ノードリスト左左 As _ノードビュー
End Class

Partial Class _MForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents オプション貼付の設定ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 消ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ふせんの文字設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 単価マスターの文字設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 予算欄枠を表示するToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 表示するToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 表示しないToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 再計算ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 直上セルのコピーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 直上行のコピーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 消ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator45 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ご意見お問い合わせToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ホームページToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョン情報ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents フォントサイズToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator47 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator46 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 書式削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 子明細をファイルに保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 表紙出力ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator50 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents バックアップフォルダを開くToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents エクセルひな形フォルダを開くToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator51 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 貼り付け2行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents セルメニューToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 行メニューToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 行属性ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ふせんToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 書式設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帳票レイアウト保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帳票設定を保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帳票設定を読込ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 設定初期化ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator53 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 消_その他表示 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 見積表紙ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class

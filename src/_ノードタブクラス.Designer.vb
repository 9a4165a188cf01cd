Partial Class _ノードタブクラス
    Inherits System.Windows.Forms.TabControl

End Class

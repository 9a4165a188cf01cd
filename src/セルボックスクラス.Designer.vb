<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class セルボックスクラス
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TB下 = New System.Windows.Forms.TextBox()
        Me.TB上 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TB下
        '
        Me.TB下.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB下.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TB下.Location = New System.Drawing.Point(0, 31)
        Me.TB下.Multiline = True
        Me.TB下.Name = "TB下"
        Me.TB下.Size = New System.Drawing.Size(452, 29)
        Me.TB下.TabIndex = 1
        '
        'TB上
        '
        Me.TB上.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB上.Dock = System.Windows.Forms.DockStyle.Top
        Me.TB上.Location = New System.Drawing.Point(0, 0)
        Me.TB上.Multiline = True
        Me.TB上.Name = "TB上"
        Me.TB上.Size = New System.Drawing.Size(452, 31)
        Me.TB上.TabIndex = 2
        '
        'セルボックスクラス
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 60)
        Me.Controls.Add(Me.TB下)
        Me.Controls.Add(Me.TB上)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "セルボックスクラス"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "_セルテキストボックスクラス"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TB下 As System.Windows.Forms.TextBox
    Friend WithEvents TB上 As System.Windows.Forms.TextBox
End Class

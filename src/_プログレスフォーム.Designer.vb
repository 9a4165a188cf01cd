<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class _プログレスフォーム
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.PB下 = New System.Windows.Forms.ProgressBar()
        Me.LB1 = New System.Windows.Forms.Label()
        Me.PB上 = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(320, 209)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(121, 30)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "処理を中断する"
        '
        'PB下
        '
        Me.PB下.Location = New System.Drawing.Point(12, 170)
        Me.PB下.Name = "PB下"
        Me.PB下.Size = New System.Drawing.Size(293, 11)
        Me.PB下.TabIndex = 2
        '
        'LB1
        '
        Me.LB1.Location = New System.Drawing.Point(12, 27)
        Me.LB1.Name = "LB1"
        Me.LB1.Size = New System.Drawing.Size(423, 67)
        Me.LB1.TabIndex = 4
        Me.LB1.Text = "進行状況"
        '
        'PB上
        '
        Me.PB上.Location = New System.Drawing.Point(12, 144)
        Me.PB上.Name = "PB上"
        Me.PB上.Size = New System.Drawing.Size(293, 11)
        Me.PB上.TabIndex = 5
        Me.PB上.Visible = False
        '
        '_プログレスフォーム
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(447, 251)
        Me.ControlBox = False
        Me.Controls.Add(Me.PB上)
        Me.Controls.Add(Me.PB下)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.LB1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "_プログレスフォーム"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "処理状況"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Public WithEvents PB下 As System.Windows.Forms.ProgressBar
    Public WithEvents LB1 As System.Windows.Forms.Label
    Public WithEvents PB上 As System.Windows.Forms.ProgressBar

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 数値単価交換フォーム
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.R範囲のみ = New System.Windows.Forms.RadioButton()
        Me.R範囲以下 = New System.Windows.Forms.RadioButton()
        Me.R範囲全 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.R方向交換 = New System.Windows.Forms.RadioButton()
        Me.R方向左 = New System.Windows.Forms.RadioButton()
        Me.R方向右 = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.R連動しない = New System.Windows.Forms.RadioButton()
        Me.R連動右から左 = New System.Windows.Forms.RadioButton()
        Me.R連動左から右 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(270, 137)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(134, 27)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "キャンセル"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(130, 137)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(134, 27)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "コピー実行"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.R範囲のみ)
        Me.GroupBox1.Controls.Add(Me.R範囲以下)
        Me.GroupBox1.Controls.Add(Me.R範囲全)
        Me.GroupBox1.Location = New System.Drawing.Point(223, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(181, 91)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "　範　囲　"
        '
        'R範囲のみ
        '
        Me.R範囲のみ.AutoSize = True
        Me.R範囲のみ.Checked = True
        Me.R範囲のみ.Location = New System.Drawing.Point(15, 64)
        Me.R範囲のみ.Name = "R範囲のみ"
        Me.R範囲のみ.Size = New System.Drawing.Size(81, 16)
        Me.R範囲のみ.TabIndex = 2
        Me.R範囲のみ.TabStop = True
        Me.R範囲のみ.Text = "現在の明細"
        Me.R範囲のみ.UseVisualStyleBackColor = True
        '
        'R範囲以下
        '
        Me.R範囲以下.AutoSize = True
        Me.R範囲以下.Location = New System.Drawing.Point(15, 43)
        Me.R範囲以下.Name = "R範囲以下"
        Me.R範囲以下.Size = New System.Drawing.Size(105, 16)
        Me.R範囲以下.TabIndex = 1
        Me.R範囲以下.Text = "現在の明細以下"
        Me.R範囲以下.UseVisualStyleBackColor = True
        '
        'R範囲全
        '
        Me.R範囲全.AutoSize = True
        Me.R範囲全.Location = New System.Drawing.Point(15, 21)
        Me.R範囲全.Name = "R範囲全"
        Me.R範囲全.Size = New System.Drawing.Size(128, 16)
        Me.R範囲全.TabIndex = 0
        Me.R範囲全.Text = "最上位明細以下全て"
        Me.R範囲全.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.R方向交換)
        Me.GroupBox2.Controls.Add(Me.R方向左)
        Me.GroupBox2.Controls.Add(Me.R方向右)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 40)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(205, 91)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "コピー方向"
        '
        'R方向交換
        '
        Me.R方向交換.AutoSize = True
        Me.R方向交換.Location = New System.Drawing.Point(15, 64)
        Me.R方向交換.Name = "R方向交換"
        Me.R方向交換.Size = New System.Drawing.Size(163, 16)
        Me.R方向交換.TabIndex = 2
        Me.R方向交換.Text = "見積り　⇔　予算　（値交換）"
        Me.R方向交換.UseVisualStyleBackColor = True
        '
        'R方向左
        '
        Me.R方向左.AutoSize = True
        Me.R方向左.Location = New System.Drawing.Point(15, 43)
        Me.R方向左.Name = "R方向左"
        Me.R方向左.Size = New System.Drawing.Size(154, 16)
        Me.R方向左.TabIndex = 1
        Me.R方向左.Text = "見積り　←　予算　（コピー）"
        Me.R方向左.UseVisualStyleBackColor = True
        '
        'R方向右
        '
        Me.R方向右.AutoSize = True
        Me.R方向右.Checked = True
        Me.R方向右.Location = New System.Drawing.Point(15, 21)
        Me.R方向右.Name = "R方向右"
        Me.R方向右.Size = New System.Drawing.Size(154, 16)
        Me.R方向右.TabIndex = 0
        Me.R方向右.TabStop = True
        Me.R方向右.Text = "見積り　→　予算　（コピー）"
        Me.R方向右.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Silver
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.R連動しない)
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.GroupBox3.Controls.Add(Me.R連動右から左)
        Me.GroupBox3.Controls.Add(Me.R連動左から右)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 183)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(392, 123)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "見積値と予算値の連動設定"
        '
        'R連動しない
        '
        Me.R連動しない.AutoSize = True
        Me.R連動しない.Location = New System.Drawing.Point(15, 64)
        Me.R連動しない.Name = "R連動しない"
        Me.R連動しない.Size = New System.Drawing.Size(76, 16)
        Me.R連動しない.TabIndex = 2
        Me.R連動しない.Text = "連動しない"
        Me.R連動しない.UseVisualStyleBackColor = True
        '
        'R連動右から左
        '
        Me.R連動右から左.AutoSize = True
        Me.R連動右から左.Location = New System.Drawing.Point(15, 43)
        Me.R連動右から左.Name = "R連動右から左"
        Me.R連動右から左.Size = New System.Drawing.Size(320, 16)
        Me.R連動右から左.TabIndex = 1
        Me.R連動右から左.Text = "見積り　←　予算　（予算値を変更すると見積値も変更します）"
        Me.R連動右から左.UseVisualStyleBackColor = True
        '
        'R連動左から右
        '
        Me.R連動左から右.AutoSize = True
        Me.R連動左から右.Checked = True
        Me.R連動左から右.Location = New System.Drawing.Point(15, 21)
        Me.R連動左から右.Name = "R連動左から右"
        Me.R連動左から右.Size = New System.Drawing.Size(320, 16)
        Me.R連動左から右.TabIndex = 0
        Me.R連動左から右.TabStop = True
        Me.R連動左から右.Text = "見積り　→　予算　（見積値を変更すると予算値も変更します）"
        Me.R連動左から右.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(354, 28)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "見積欄と予算欄のデータをコピーします"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(221, 86)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(134, 27)
        Me.Button3.TabIndex = 21
        Me.Button3.Text = "キャンセル"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(81, 86)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(134, 27)
        Me.Button4.TabIndex = 20
        Me.Button4.Text = "設定変更"
        Me.Button4.UseVisualStyleBackColor = True
        '
        '数値単価交換フォーム
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(411, 324)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "数値単価交換フォーム"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "見積値　⇔　予算値　のデータコピー"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents R範囲のみ As System.Windows.Forms.RadioButton
    Friend WithEvents R範囲以下 As System.Windows.Forms.RadioButton
    Friend WithEvents R範囲全 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents R方向交換 As System.Windows.Forms.RadioButton
    Friend WithEvents R方向左 As System.Windows.Forms.RadioButton
    Friend WithEvents R方向右 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents R連動しない As System.Windows.Forms.RadioButton
    Friend WithEvents R連動右から左 As System.Windows.Forms.RadioButton
    Friend WithEvents R連動左から右 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 再配置フォームクラス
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.R範囲3 = New System.Windows.Forms.RadioButton()
        Me.R範囲2 = New System.Windows.Forms.RadioButton()
        Me.Ch最上位並べ替えない = New System.Windows.Forms.CheckBox()
        Me.R範囲1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.R上端余白0 = New System.Windows.Forms.RadioButton()
        Me.R上端余白1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.R下端余白0 = New System.Windows.Forms.RadioButton()
        Me.R下端余白1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Rタイトル前余白0 = New System.Windows.Forms.RadioButton()
        Me.Rタイトル前余白1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Rタイトル後余白0 = New System.Windows.Forms.RadioButton()
        Me.Rタイトル後余白1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.R合計後余白0 = New System.Windows.Forms.RadioButton()
        Me.R合計後余白1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.R合計前余白0 = New System.Windows.Forms.RadioButton()
        Me.R合計前余白1 = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.R小計後余白0 = New System.Windows.Forms.RadioButton()
        Me.R小計後余白1 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.R範囲3)
        Me.GroupBox1.Controls.Add(Me.R範囲2)
        Me.GroupBox1.Controls.Add(Me.Ch最上位並べ替えない)
        Me.GroupBox1.Controls.Add(Me.R範囲1)
        Me.GroupBox1.Location = New System.Drawing.Point(347, 507)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(337, 91)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "並べ替え範囲"
        '
        'R範囲3
        '
        Me.R範囲3.AutoSize = True
        Me.R範囲3.Location = New System.Drawing.Point(15, 64)
        Me.R範囲3.Name = "R範囲3"
        Me.R範囲3.Size = New System.Drawing.Size(81, 16)
        Me.R範囲3.TabIndex = 2
        Me.R範囲3.Text = "現在の明細"
        Me.R範囲3.UseVisualStyleBackColor = True
        '
        'R範囲2
        '
        Me.R範囲2.AutoSize = True
        Me.R範囲2.Checked = True
        Me.R範囲2.Location = New System.Drawing.Point(15, 43)
        Me.R範囲2.Name = "R範囲2"
        Me.R範囲2.Size = New System.Drawing.Size(105, 16)
        Me.R範囲2.TabIndex = 1
        Me.R範囲2.TabStop = True
        Me.R範囲2.Text = "現在の明細以下"
        Me.R範囲2.UseVisualStyleBackColor = True
        '
        'Ch最上位並べ替えない
        '
        Me.Ch最上位並べ替えない.AutoSize = True
        Me.Ch最上位並べ替えない.Location = New System.Drawing.Point(165, 64)
        Me.Ch最上位並べ替えない.Name = "Ch最上位並べ替えない"
        Me.Ch最上位並べ替えない.Size = New System.Drawing.Size(166, 16)
        Me.Ch最上位並べ替えない.TabIndex = 24
        Me.Ch最上位並べ替えない.Text = "最上位明細は並べ替えしない"
        Me.Ch最上位並べ替えない.UseVisualStyleBackColor = True
        '
        'R範囲1
        '
        Me.R範囲1.AutoSize = True
        Me.R範囲1.Location = New System.Drawing.Point(15, 21)
        Me.R範囲1.Name = "R範囲1"
        Me.R範囲1.Size = New System.Drawing.Size(128, 16)
        Me.R範囲1.TabIndex = 0
        Me.R範囲1.Text = "最上位明細以下全て"
        Me.R範囲1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.R上端余白0)
        Me.GroupBox2.Controls.Add(Me.R上端余白1)
        Me.GroupBox2.Location = New System.Drawing.Point(464, 272)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(205, 44)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "頁上端の余白"
        '
        'R上端余白0
        '
        Me.R上端余白0.AutoSize = True
        Me.R上端余白0.Location = New System.Drawing.Point(117, 18)
        Me.R上端余白0.Name = "R上端余白0"
        Me.R上端余白0.Size = New System.Drawing.Size(66, 16)
        Me.R上端余白0.TabIndex = 1
        Me.R上端余白0.Text = "余白なし"
        Me.R上端余白0.UseVisualStyleBackColor = True
        '
        'R上端余白1
        '
        Me.R上端余白1.AutoSize = True
        Me.R上端余白1.Location = New System.Drawing.Point(15, 18)
        Me.R上端余白1.Name = "R上端余白1"
        Me.R上端余白1.Size = New System.Drawing.Size(65, 16)
        Me.R上端余白1.TabIndex = 0
        Me.R上端余白1.Text = "余白あり"
        Me.R上端余白1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.R下端余白0)
        Me.GroupBox3.Controls.Add(Me.R下端余白1)
        Me.GroupBox3.Location = New System.Drawing.Point(464, 410)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(205, 45)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "頁下端の余白"
        '
        'R下端余白0
        '
        Me.R下端余白0.AutoSize = True
        Me.R下端余白0.Location = New System.Drawing.Point(117, 18)
        Me.R下端余白0.Name = "R下端余白0"
        Me.R下端余白0.Size = New System.Drawing.Size(66, 16)
        Me.R下端余白0.TabIndex = 1
        Me.R下端余白0.Text = "余白なし"
        Me.R下端余白0.UseVisualStyleBackColor = True
        '
        'R下端余白1
        '
        Me.R下端余白1.AutoSize = True
        Me.R下端余白1.Location = New System.Drawing.Point(6, 18)
        Me.R下端余白1.Name = "R下端余白1"
        Me.R下端余白1.Size = New System.Drawing.Size(65, 16)
        Me.R下端余白1.TabIndex = 0
        Me.R下端余白1.Text = "余白あり"
        Me.R下端余白1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Rタイトル前余白0)
        Me.GroupBox4.Controls.Add(Me.Rタイトル前余白1)
        Me.GroupBox4.Location = New System.Drawing.Point(464, 39)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(205, 43)
        Me.GroupBox4.TabIndex = 18
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "タイトル前の余白"
        '
        'Rタイトル前余白0
        '
        Me.Rタイトル前余白0.AutoSize = True
        Me.Rタイトル前余白0.Location = New System.Drawing.Point(117, 21)
        Me.Rタイトル前余白0.Name = "Rタイトル前余白0"
        Me.Rタイトル前余白0.Size = New System.Drawing.Size(66, 16)
        Me.Rタイトル前余白0.TabIndex = 1
        Me.Rタイトル前余白0.Text = "余白なし"
        Me.Rタイトル前余白0.UseVisualStyleBackColor = True
        '
        'Rタイトル前余白1
        '
        Me.Rタイトル前余白1.AutoSize = True
        Me.Rタイトル前余白1.Location = New System.Drawing.Point(14, 21)
        Me.Rタイトル前余白1.Name = "Rタイトル前余白1"
        Me.Rタイトル前余白1.Size = New System.Drawing.Size(65, 16)
        Me.Rタイトル前余白1.TabIndex = 0
        Me.Rタイトル前余白1.Text = "余白あり"
        Me.Rタイトル前余白1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Rタイトル後余白0)
        Me.GroupBox5.Controls.Add(Me.Rタイトル後余白1)
        Me.GroupBox5.Location = New System.Drawing.Point(464, 88)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(205, 40)
        Me.GroupBox5.TabIndex = 19
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "タイトル後の余白"
        '
        'Rタイトル後余白0
        '
        Me.Rタイトル後余白0.AutoSize = True
        Me.Rタイトル後余白0.Location = New System.Drawing.Point(117, 18)
        Me.Rタイトル後余白0.Name = "Rタイトル後余白0"
        Me.Rタイトル後余白0.Size = New System.Drawing.Size(66, 16)
        Me.Rタイトル後余白0.TabIndex = 1
        Me.Rタイトル後余白0.Text = "余白なし"
        Me.Rタイトル後余白0.UseVisualStyleBackColor = True
        '
        'Rタイトル後余白1
        '
        Me.Rタイトル後余白1.AutoSize = True
        Me.Rタイトル後余白1.Location = New System.Drawing.Point(15, 18)
        Me.Rタイトル後余白1.Name = "Rタイトル後余白1"
        Me.Rタイトル後余白1.Size = New System.Drawing.Size(65, 16)
        Me.Rタイトル後余白1.TabIndex = 0
        Me.Rタイトル後余白1.Text = "余白あり"
        Me.Rタイトル後余白1.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.R合計後余白0)
        Me.GroupBox6.Controls.Add(Me.R合計後余白1)
        Me.GroupBox6.Location = New System.Drawing.Point(464, 203)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(205, 39)
        Me.GroupBox6.TabIndex = 19
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "合計後の位置"
        '
        'R合計後余白0
        '
        Me.R合計後余白0.AutoSize = True
        Me.R合計後余白0.Location = New System.Drawing.Point(117, 18)
        Me.R合計後余白0.Name = "R合計後余白0"
        Me.R合計後余白0.Size = New System.Drawing.Size(66, 16)
        Me.R合計後余白0.TabIndex = 1
        Me.R合計後余白0.Text = "余白なし"
        Me.R合計後余白0.UseVisualStyleBackColor = True
        '
        'R合計後余白1
        '
        Me.R合計後余白1.AutoSize = True
        Me.R合計後余白1.Location = New System.Drawing.Point(15, 18)
        Me.R合計後余白1.Name = "R合計後余白1"
        Me.R合計後余白1.Size = New System.Drawing.Size(65, 16)
        Me.R合計後余白1.TabIndex = 0
        Me.R合計後余白1.Text = "余白あり"
        Me.R合計後余白1.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.R合計前余白0)
        Me.GroupBox7.Controls.Add(Me.R合計前余白1)
        Me.GroupBox7.Location = New System.Drawing.Point(464, 157)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(205, 40)
        Me.GroupBox7.TabIndex = 20
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "合計前の余白"
        '
        'R合計前余白0
        '
        Me.R合計前余白0.AutoSize = True
        Me.R合計前余白0.Location = New System.Drawing.Point(117, 18)
        Me.R合計前余白0.Name = "R合計前余白0"
        Me.R合計前余白0.Size = New System.Drawing.Size(66, 16)
        Me.R合計前余白0.TabIndex = 1
        Me.R合計前余白0.Text = "余白なし"
        Me.R合計前余白0.UseVisualStyleBackColor = True
        '
        'R合計前余白1
        '
        Me.R合計前余白1.AutoSize = True
        Me.R合計前余白1.Location = New System.Drawing.Point(14, 18)
        Me.R合計前余白1.Name = "R合計前余白1"
        Me.R合計前余白1.Size = New System.Drawing.Size(65, 16)
        Me.R合計前余白1.TabIndex = 0
        Me.R合計前余白1.Text = "余白あり"
        Me.R合計前余白1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(570, 474)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(106, 27)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "設定更新"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(348, 604)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(161, 27)
        Me.Button2.TabIndex = 22
        Me.Button2.Text = "並べ替え・再配置"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(515, 604)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(161, 27)
        Me.Button3.TabIndex = 23
        Me.Button3.Text = "キャンセル"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = My.Resources.Resources._008再配置
        Me.PictureBox1.Location = New System.Drawing.Point(12, 39)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(438, 433)
        Me.PictureBox1.TabIndex = 25
        Me.PictureBox1.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.R小計後余白0)
        Me.GroupBox8.Controls.Add(Me.R小計後余白1)
        Me.GroupBox8.Location = New System.Drawing.Point(464, 345)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(205, 45)
        Me.GroupBox8.TabIndex = 19
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "小計後の余白"
        '
        'R小計後余白0
        '
        Me.R小計後余白0.AutoSize = True
        Me.R小計後余白0.Location = New System.Drawing.Point(117, 18)
        Me.R小計後余白0.Name = "R小計後余白0"
        Me.R小計後余白0.Size = New System.Drawing.Size(66, 16)
        Me.R小計後余白0.TabIndex = 1
        Me.R小計後余白0.Text = "余白なし"
        Me.R小計後余白0.UseVisualStyleBackColor = True
        '
        'R小計後余白1
        '
        Me.R小計後余白1.AutoSize = True
        Me.R小計後余白1.Location = New System.Drawing.Point(6, 18)
        Me.R小計後余白1.Name = "R小計後余白1"
        Me.R小計後余白1.Size = New System.Drawing.Size(65, 16)
        Me.R小計後余白1.TabIndex = 0
        Me.R小計後余白1.Text = "余白あり"
        Me.R小計後余白1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(12, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(316, 28)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "ルールに従って明細を並べ替えます"
        '
        '再配置フォームクラス
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(696, 639)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "再配置フォームクラス"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "行配置の基本設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents R範囲3 As System.Windows.Forms.RadioButton
    Friend WithEvents R範囲2 As System.Windows.Forms.RadioButton
    Friend WithEvents R範囲1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents R上端余白0 As System.Windows.Forms.RadioButton
    Friend WithEvents R上端余白1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents R下端余白0 As System.Windows.Forms.RadioButton
    Friend WithEvents R下端余白1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Rタイトル前余白0 As System.Windows.Forms.RadioButton
    Friend WithEvents Rタイトル前余白1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Rタイトル後余白0 As System.Windows.Forms.RadioButton
    Friend WithEvents Rタイトル後余白1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents R合計後余白0 As System.Windows.Forms.RadioButton
    Friend WithEvents R合計後余白1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents R合計前余白0 As System.Windows.Forms.RadioButton
    Friend WithEvents R合計前余白1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Ch最上位並べ替えない As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents R小計後余白0 As System.Windows.Forms.RadioButton
    Friend WithEvents R小計後余白1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class

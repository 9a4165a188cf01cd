<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 掛け率処理フォームクラス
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
        Me.R右から右 = New System.Windows.Forms.RadioButton()
        Me.R左から右 = New System.Windows.Forms.RadioButton()
        Me.R右から左 = New System.Windows.Forms.RadioButton()
        Me.R左から左 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.R範囲2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.N10000 = New System.Windows.Forms.NumericUpDown()
        Me.N1000 = New System.Windows.Forms.NumericUpDown()
        Me.N100 = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.N10 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.N1 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.T目標金額左 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.T比率左 = New System.Windows.Forms.NumericUpDown()
        Me.T現在金額左 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.T比率右 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.T現在金額右 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.T目標金額右 = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.N10000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N1000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N100, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.T比率左, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.R右から右)
        Me.GroupBox1.Controls.Add(Me.R左から右)
        Me.GroupBox1.Controls.Add(Me.R右から左)
        Me.GroupBox1.Controls.Add(Me.R左から左)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 72)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "データの処理方向"
        '
        'R右から右
        '
        Me.R右から右.AutoSize = True
        Me.R右から右.Location = New System.Drawing.Point(246, 26)
        Me.R右から右.Name = "R右から右"
        Me.R右から右.Size = New System.Drawing.Size(59, 40)
        Me.R右から右.TabIndex = 3
        Me.R右から右.TabStop = True
        Me.R右から右.Text = "予算値" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(12288) & "↓" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "予算値"
        Me.R右から右.UseVisualStyleBackColor = True
        '
        'R左から右
        '
        Me.R左から右.AutoSize = True
        Me.R左から右.Location = New System.Drawing.Point(101, 48)
        Me.R左から右.Name = "R左から右"
        Me.R左から右.Size = New System.Drawing.Size(123, 16)
        Me.R左から右.TabIndex = 2
        Me.R左から右.TabStop = True
        Me.R左から右.Text = "見積値" & Global.Microsoft.VisualBasic.ChrW(12288) & "→" & Global.Microsoft.VisualBasic.ChrW(12288) & "予算値"
        Me.R左から右.UseVisualStyleBackColor = True
        '
        'R右から左
        '
        Me.R右から左.AutoSize = True
        Me.R右から左.Location = New System.Drawing.Point(101, 26)
        Me.R右から左.Name = "R右から左"
        Me.R右から左.Size = New System.Drawing.Size(123, 16)
        Me.R右から左.TabIndex = 1
        Me.R右から左.TabStop = True
        Me.R右から左.Text = "見積値" & Global.Microsoft.VisualBasic.ChrW(12288) & "←" & Global.Microsoft.VisualBasic.ChrW(12288) & "予算値"
        Me.R右から左.UseVisualStyleBackColor = True
        '
        'R左から左
        '
        Me.R左から左.AutoSize = True
        Me.R左から左.Checked = True
        Me.R左から左.Location = New System.Drawing.Point(28, 26)
        Me.R左から左.Name = "R左から左"
        Me.R左から左.Size = New System.Drawing.Size(59, 40)
        Me.R左から左.TabIndex = 0
        Me.R左から左.TabStop = True
        Me.R左から左.Text = "見積値" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(12288) & "↓" & Global.Microsoft.VisualBasic.ChrW(12288) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "見積値"
        Me.R左から左.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton6)
        Me.GroupBox2.Location = New System.Drawing.Point(761, 104)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(330, 67)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "処理内容"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Checked = True
        Me.RadioButton6.Location = New System.Drawing.Point(14, 18)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(77, 16)
        Me.RadioButton6.TabIndex = 2
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "単価・金額"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(10, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(297, 28)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "指定比率で金額を一括調整します"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.R範囲2)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 134)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(330, 48)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "処理範囲"
        '
        'R範囲2
        '
        Me.R範囲2.AutoSize = True
        Me.R範囲2.Checked = True
        Me.R範囲2.Location = New System.Drawing.Point(14, 18)
        Me.R範囲2.Name = "R範囲2"
        Me.R範囲2.Size = New System.Drawing.Size(105, 16)
        Me.R範囲2.TabIndex = 1
        Me.R範囲2.TabStop = True
        Me.R範囲2.Text = "現在の明細以下"
        Me.R範囲2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton8)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 188)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(330, 46)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "丸め計算方法"
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Checked = True
        Me.RadioButton8.Location = New System.Drawing.Point(14, 18)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(129, 16)
        Me.RadioButton8.TabIndex = 1
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "四捨五入（偶数丸め）"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.N10000)
        Me.GroupBox5.Controls.Add(Me.N1000)
        Me.GroupBox5.Controls.Add(Me.N100)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.N10)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.N1)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(296, 165)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "単価の丸め単位"
        '
        'N10000
        '
        Me.N10000.Location = New System.Drawing.Point(101, 134)
        Me.N10000.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.N10000.Name = "N10000"
        Me.N10000.Size = New System.Drawing.Size(37, 19)
        Me.N10000.TabIndex = 12
        Me.N10000.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'N1000
        '
        Me.N1000.Location = New System.Drawing.Point(102, 109)
        Me.N1000.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.N1000.Name = "N1000"
        Me.N1000.Size = New System.Drawing.Size(37, 19)
        Me.N1000.TabIndex = 11
        Me.N1000.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'N100
        '
        Me.N100.Location = New System.Drawing.Point(102, 84)
        Me.N100.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.N100.Name = "N100"
        Me.N100.Size = New System.Drawing.Size(37, 19)
        Me.N100.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 12)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "10000 円以上"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(26, 111)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 12)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "1000 円以上"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(32, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 12)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "100 円以上"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(38, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "10 円以上"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(100, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "丸め桁数"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(163, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 72)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "桁数" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0" & Global.Microsoft.VisualBasic.ChrW(12288) & "→" & Global.Microsoft.VisualBasic.ChrW(12288) & "0円単位" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1" & Global.Microsoft.VisualBasic.ChrW(12288) & "→" & Global.Microsoft.VisualBasic.ChrW(12288) & "10円単位" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(12288) & "→" & Global.Microsoft.VisualBasic.ChrW(12288) & "100円単位" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(12288) & "→" & Global.Microsoft.VisualBasic.ChrW(12288) & "1000円単位" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4" & Global.Microsoft.VisualBasic.ChrW(12288) & "→" & Global.Microsoft.VisualBasic.ChrW(12288) & "10000円単位"
        '
        'N10
        '
        Me.N10.Location = New System.Drawing.Point(102, 59)
        Me.N10.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.N10.Name = "N10"
        Me.N10.Size = New System.Drawing.Size(37, 19)
        Me.N10.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(44, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "1 円以上"
        '
        'N1
        '
        Me.N1.Location = New System.Drawing.Point(101, 34)
        Me.N1.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.N1.Name = "N1"
        Me.N1.Size = New System.Drawing.Size(37, 19)
        Me.N1.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.T目標金額左)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.T比率左)
        Me.GroupBox6.Controls.Add(Me.T現在金額左)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.Button1)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Location = New System.Drawing.Point(15, 240)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(327, 189)
        Me.GroupBox6.TabIndex = 18
        Me.GroupBox6.TabStop = False
        '
        'T目標金額左
        '
        Me.T目標金額左.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T目標金額左.AutoSize = True
        Me.T目標金額左.Location = New System.Drawing.Point(202, 111)
        Me.T目標金額左.Name = "T目標金額左"
        Me.T目標金額左.Size = New System.Drawing.Size(71, 12)
        Me.T目標金額左.TabIndex = 26
        Me.T目標金額左.Text = "9,999,999,999"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(14, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(183, 28)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "比率を設定する場合"
        '
        'T比率左
        '
        Me.T比率左.DecimalPlaces = 3
        Me.T比率左.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.T比率左.Location = New System.Drawing.Point(112, 83)
        Me.T比率左.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.T比率左.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.T比率左.Name = "T比率左"
        Me.T比率左.Size = New System.Drawing.Size(166, 19)
        Me.T比率左.TabIndex = 5
        Me.T比率左.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.T比率左.ThousandsSeparator = True
        Me.T比率左.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'T現在金額左
        '
        Me.T現在金額左.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T現在金額左.AutoSize = True
        Me.T現在金額左.Location = New System.Drawing.Point(202, 63)
        Me.T現在金額左.Name = "T現在金額左"
        Me.T現在金額左.Size = New System.Drawing.Size(71, 12)
        Me.T現在金額左.TabIndex = 3
        Me.T現在金額左.Text = "9,999,999,999"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 63)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "現在の金額"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(112, 134)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(166, 32)
        Me.Button1.TabIndex = 19
        Me.Button1.Text = "指定比率に率掛け実行"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 111)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "参考金額"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 85)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 12)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "変換比率（％）"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(15, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(221, 28)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "目標金額を設定する場合"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(577, 435)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 32)
        Me.Button2.TabIndex = 20
        Me.Button2.Text = "キャンセル"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.ControlDark
        Me.GroupBox7.Controls.Add(Me.GroupBox5)
        Me.GroupBox7.Location = New System.Drawing.Point(385, 12)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(312, 197)
        Me.GroupBox7.TabIndex = 21
        Me.GroupBox7.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.T比率右)
        Me.GroupBox8.Controls.Add(Me.Label18)
        Me.GroupBox8.Controls.Add(Me.Button3)
        Me.GroupBox8.Controls.Add(Me.Label12)
        Me.GroupBox8.Controls.Add(Me.T現在金額右)
        Me.GroupBox8.Controls.Add(Me.Label15)
        Me.GroupBox8.Controls.Add(Me.Label11)
        Me.GroupBox8.Controls.Add(Me.T目標金額右)
        Me.GroupBox8.Location = New System.Drawing.Point(371, 240)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(326, 189)
        Me.GroupBox8.TabIndex = 22
        Me.GroupBox8.TabStop = False
        '
        'T比率右
        '
        Me.T比率右.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T比率右.AutoSize = True
        Me.T比率右.Location = New System.Drawing.Point(211, 111)
        Me.T比率右.Name = "T比率右"
        Me.T比率右.Size = New System.Drawing.Size(71, 12)
        Me.T比率右.TabIndex = 25
        Me.T比率右.Text = "9,999,999,999"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(18, 111)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 12)
        Me.Label18.TabIndex = 24
        Me.Label18.Text = "参考比率（％）"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(116, 134)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(166, 32)
        Me.Button3.TabIndex = 23
        Me.Button3.Text = "目標金額に率掛け実行"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'T現在金額右
        '
        Me.T現在金額右.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T現在金額右.AutoSize = True
        Me.T現在金額右.Location = New System.Drawing.Point(211, 63)
        Me.T現在金額右.Name = "T現在金額右"
        Me.T現在金額右.Size = New System.Drawing.Size(71, 12)
        Me.T現在金額右.TabIndex = 5
        Me.T現在金額右.Text = "9,999,999,999"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(18, 63)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(63, 12)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "現在の金額"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(18, 85)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "目標金額"
        '
        'T目標金額右
        '
        Me.T目標金額右.Location = New System.Drawing.Point(116, 82)
        Me.T目標金額右.Name = "T目標金額右"
        Me.T目標金額右.Size = New System.Drawing.Size(166, 19)
        Me.T目標金額右.TabIndex = 0
        '
        '掛け率処理フォームクラス
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(709, 479)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "掛け率処理フォームクラス"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "率掛け処理"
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
        CType(Me.N10000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N1000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N100, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.T比率左, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents R左から左 As System.Windows.Forms.RadioButton
    Friend WithEvents R右から右 As System.Windows.Forms.RadioButton
    Friend WithEvents R左から右 As System.Windows.Forms.RadioButton
    Friend WithEvents R右から左 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents R範囲2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents N10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents N10000 As System.Windows.Forms.NumericUpDown
    Friend WithEvents N1000 As System.Windows.Forms.NumericUpDown
    Friend WithEvents N100 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents T比率左 As System.Windows.Forms.NumericUpDown
    Friend WithEvents T現在金額左 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents N1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents T現在金額右 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents T目標金額右 As System.Windows.Forms.TextBox
    Friend WithEvents T目標金額左 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents T比率右 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
End Class

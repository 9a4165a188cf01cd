<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class オプション貼付設定フォームクラス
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
		Me.Label1 = New System.Windows.Forms.Label()
		Me.N記号 = New System.Windows.Forms.NumericUpDown()
		Me.N名称 = New System.Windows.Forms.NumericUpDown()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.N仕様 = New System.Windows.Forms.NumericUpDown()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.N単位 = New System.Windows.Forms.NumericUpDown()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.N数量 = New System.Windows.Forms.NumericUpDown()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.N単価 = New System.Windows.Forms.NumericUpDown()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.N金額 = New System.Windows.Forms.NumericUpDown()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.N備考 = New System.Windows.Forms.NumericUpDown()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.Button2 = New System.Windows.Forms.Button()
		Me.DGV = New System.Windows.Forms.DataGridView()
		Me.N一行数 = New System.Windows.Forms.NumericUpDown()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.N行指定 = New System.Windows.Forms.NumericUpDown()
		Me.R上優先 = New System.Windows.Forms.RadioButton()
		Me.R行指定 = New System.Windows.Forms.RadioButton()
		Me.R下優先 = New System.Windows.Forms.RadioButton()
		Me.TLP = New System.Windows.Forms.TableLayoutPanel()
		Me.ラ記号 = New System.Windows.Forms.Label()
		Me.ラ名称 = New System.Windows.Forms.Label()
		Me.ラ仕様 = New System.Windows.Forms.Label()
		Me.ラ数量 = New System.Windows.Forms.Label()
		Me.ラ単位 = New System.Windows.Forms.Label()
		Me.ラ金額 = New System.Windows.Forms.Label()
		Me.ラ備考 = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.ラ単価 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.PN1 = New System.Windows.Forms.Panel()
		CType(Me.N記号, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.N名称, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.N仕様, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.N単位, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.N数量, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.N単価, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.N金額, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.N備考, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.N一行数, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox2.SuspendLayout()
		CType(Me.N行指定, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TLP.SuspendLayout()
		Me.PN1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label1.Location = New System.Drawing.Point(92, 2)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(44, 20)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "記号"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'N記号
		'
		Me.N記号.Dock = System.Windows.Forms.DockStyle.Left
		Me.N記号.Location = New System.Drawing.Point(92, 27)
		Me.N記号.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
		Me.N記号.Name = "N記号"
		Me.N記号.Size = New System.Drawing.Size(44, 19)
		Me.N記号.TabIndex = 1
		Me.N記号.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.N記号.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'N名称
		'
		Me.N名称.Dock = System.Windows.Forms.DockStyle.Left
		Me.N名称.Location = New System.Drawing.Point(144, 27)
		Me.N名称.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
		Me.N名称.Name = "N名称"
		Me.N名称.Size = New System.Drawing.Size(45, 19)
		Me.N名称.TabIndex = 3
		Me.N名称.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.N名称.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'Label2
		'
		Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label2.Location = New System.Drawing.Point(144, 2)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(214, 20)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "名称"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'N仕様
		'
		Me.N仕様.Dock = System.Windows.Forms.DockStyle.Left
		Me.N仕様.Location = New System.Drawing.Point(366, 27)
		Me.N仕様.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
		Me.N仕様.Name = "N仕様"
		Me.N仕様.Size = New System.Drawing.Size(45, 19)
		Me.N仕様.TabIndex = 5
		Me.N仕様.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.N仕様.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'Label3
		'
		Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label3.Location = New System.Drawing.Point(366, 2)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(154, 20)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "仕様"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'N単位
		'
		Me.N単位.Dock = System.Windows.Forms.DockStyle.Left
		Me.N単位.Location = New System.Drawing.Point(600, 27)
		Me.N単位.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
		Me.N単位.Name = "N単位"
		Me.N単位.Size = New System.Drawing.Size(45, 19)
		Me.N単位.TabIndex = 7
		Me.N単位.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.N単位.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label4.ForeColor = System.Drawing.Color.Black
		Me.Label4.Location = New System.Drawing.Point(5, 56)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(79, 35)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "貼付列イメージ"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'N数量
		'
		Me.N数量.Dock = System.Windows.Forms.DockStyle.Left
		Me.N数量.Location = New System.Drawing.Point(528, 27)
		Me.N数量.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
		Me.N数量.Name = "N数量"
		Me.N数量.Size = New System.Drawing.Size(45, 19)
		Me.N数量.TabIndex = 9
		Me.N数量.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.N数量.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'Label5
		'
		Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label5.Location = New System.Drawing.Point(528, 2)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(64, 20)
		Me.Label5.TabIndex = 8
		Me.Label5.Text = "数量"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'N単価
		'
		Me.N単価.Dock = System.Windows.Forms.DockStyle.Left
		Me.N単価.Location = New System.Drawing.Point(672, 27)
		Me.N単価.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
		Me.N単価.Name = "N単価"
		Me.N単価.Size = New System.Drawing.Size(45, 19)
		Me.N単価.TabIndex = 11
		Me.N単価.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.N単価.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'Label6
		'
		Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label6.Location = New System.Drawing.Point(672, 2)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(64, 20)
		Me.Label6.TabIndex = 10
		Me.Label6.Text = "単価"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'N金額
		'
		Me.N金額.Dock = System.Windows.Forms.DockStyle.Left
		Me.N金額.Location = New System.Drawing.Point(744, 27)
		Me.N金額.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
		Me.N金額.Name = "N金額"
		Me.N金額.Size = New System.Drawing.Size(45, 19)
		Me.N金額.TabIndex = 13
		Me.N金額.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.N金額.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'Label7
		'
		Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label7.Location = New System.Drawing.Point(744, 2)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(64, 20)
		Me.Label7.TabIndex = 12
		Me.Label7.Text = "金額"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'N備考
		'
		Me.N備考.Dock = System.Windows.Forms.DockStyle.Left
		Me.N備考.Location = New System.Drawing.Point(816, 27)
		Me.N備考.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
		Me.N備考.Name = "N備考"
		Me.N備考.Size = New System.Drawing.Size(45, 19)
		Me.N備考.TabIndex = 15
		Me.N備考.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.N備考.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'Label8
		'
		Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label8.Location = New System.Drawing.Point(816, 2)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(119, 20)
		Me.Label8.TabIndex = 14
		Me.Label8.Text = "備考"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label9.ForeColor = System.Drawing.Color.Red
		Me.Label9.Location = New System.Drawing.Point(12, 8)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(639, 28)
		Me.Label9.TabIndex = 16
		Me.Label9.Text = "①　貼付元の「明細１項目分」をコピーして赤色セルに貼付してください"
		'
		'Button1
		'
		Me.Button1.Location = New System.Drawing.Point(757, 264)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(166, 46)
		Me.Button1.TabIndex = 18
		Me.Button1.Text = "貼付ルールを設定"
		Me.Button1.UseVisualStyleBackColor = True
		'
		'Button2
		'
		Me.Button2.Location = New System.Drawing.Point(759, 566)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(168, 26)
		Me.Button2.TabIndex = 19
		Me.Button2.Text = "キャンセル"
		Me.Button2.UseVisualStyleBackColor = True
		'
		'DGV
		'
		Me.DGV.AllowUserToAddRows = False
		Me.DGV.AllowUserToDeleteRows = False
		Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DGV.Location = New System.Drawing.Point(12, 39)
		Me.DGV.Name = "DGV"
		Me.DGV.ReadOnly = True
		Me.DGV.RowTemplate.Height = 21
		Me.DGV.Size = New System.Drawing.Size(915, 188)
		Me.DGV.TabIndex = 24
		'
		'N一行数
		'
		Me.N一行数.Location = New System.Drawing.Point(342, 38)
		Me.N一行数.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
		Me.N一行数.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.N一行数.Name = "N一行数"
		Me.N一行数.Size = New System.Drawing.Size(63, 19)
		Me.N一行数.TabIndex = 25
		Me.N一行数.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Location = New System.Drawing.Point(340, 13)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(161, 12)
		Me.Label10.TabIndex = 26
		Me.Label10.Text = "貼付元データの明細一行の行数"
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.N行指定)
		Me.GroupBox2.Controls.Add(Me.R上優先)
		Me.GroupBox2.Controls.Add(Me.R行指定)
		Me.GroupBox2.Controls.Add(Me.R下優先)
		Me.GroupBox2.Location = New System.Drawing.Point(525, 13)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(327, 99)
		Me.GroupBox2.TabIndex = 22
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "数値の優先する行（複数ある場合）"
		'
		'N行指定
		'
		Me.N行指定.Location = New System.Drawing.Point(150, 67)
		Me.N行指定.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
		Me.N行指定.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.N行指定.Name = "N行指定"
		Me.N行指定.Size = New System.Drawing.Size(63, 19)
		Me.N行指定.TabIndex = 27
		Me.N行指定.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'R上優先
		'
		Me.R上優先.AutoSize = True
		Me.R上優先.Location = New System.Drawing.Point(46, 18)
		Me.R上優先.Name = "R上優先"
		Me.R上優先.Size = New System.Drawing.Size(71, 16)
		Me.R上優先.TabIndex = 24
		Me.R上優先.Text = "上行優先"
		Me.R上優先.UseVisualStyleBackColor = True
		'
		'R行指定
		'
		Me.R行指定.AutoSize = True
		Me.R行指定.Location = New System.Drawing.Point(46, 68)
		Me.R行指定.Name = "R行指定"
		Me.R行指定.Size = New System.Drawing.Size(87, 16)
		Me.R行指定.TabIndex = 23
		Me.R行指定.Text = "行を指定する"
		Me.R行指定.UseVisualStyleBackColor = True
		'
		'R下優先
		'
		Me.R下優先.AutoSize = True
		Me.R下優先.Checked = True
		Me.R下優先.Location = New System.Drawing.Point(46, 45)
		Me.R下優先.Name = "R下優先"
		Me.R下優先.Size = New System.Drawing.Size(71, 16)
		Me.R下優先.TabIndex = 22
		Me.R下優先.TabStop = True
		Me.R下優先.Text = "下行優先"
		Me.R下優先.UseVisualStyleBackColor = True
		'
		'TLP
		'
		Me.TLP.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Outset
		Me.TLP.ColumnCount = 9
		Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
		Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
		Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 220.0!))
		Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 160.0!))
		Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
		Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
		Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
		Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
		Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 125.0!))
		Me.TLP.Controls.Add(Me.ラ記号, 1, 2)
		Me.TLP.Controls.Add(Me.ラ名称, 2, 2)
		Me.TLP.Controls.Add(Me.ラ仕様, 3, 2)
		Me.TLP.Controls.Add(Me.ラ数量, 4, 2)
		Me.TLP.Controls.Add(Me.ラ単位, 5, 2)
		Me.TLP.Controls.Add(Me.ラ金額, 7, 2)
		Me.TLP.Controls.Add(Me.ラ備考, 8, 2)
		Me.TLP.Controls.Add(Me.Label12, 5, 0)
		Me.TLP.Controls.Add(Me.Label13, 0, 0)
		Me.TLP.Controls.Add(Me.Label11, 0, 1)
		Me.TLP.Controls.Add(Me.Label1, 1, 0)
		Me.TLP.Controls.Add(Me.Label2, 2, 0)
		Me.TLP.Controls.Add(Me.Label3, 3, 0)
		Me.TLP.Controls.Add(Me.Label5, 4, 0)
		Me.TLP.Controls.Add(Me.Label4, 0, 2)
		Me.TLP.Controls.Add(Me.Label6, 6, 0)
		Me.TLP.Controls.Add(Me.Label7, 7, 0)
		Me.TLP.Controls.Add(Me.Label8, 8, 0)
		Me.TLP.Controls.Add(Me.N備考, 8, 1)
		Me.TLP.Controls.Add(Me.N記号, 1, 1)
		Me.TLP.Controls.Add(Me.N金額, 7, 1)
		Me.TLP.Controls.Add(Me.N名称, 2, 1)
		Me.TLP.Controls.Add(Me.N単価, 6, 1)
		Me.TLP.Controls.Add(Me.N仕様, 3, 1)
		Me.TLP.Controls.Add(Me.N単位, 5, 1)
		Me.TLP.Controls.Add(Me.N数量, 4, 1)
		Me.TLP.Controls.Add(Me.ラ単価, 6, 2)
		Me.TLP.Location = New System.Drawing.Point(13, 148)
		Me.TLP.Name = "TLP"
		Me.TLP.RowCount = 4
		Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
		Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
		Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
		Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
		Me.TLP.Size = New System.Drawing.Size(910, 98)
		Me.TLP.TabIndex = 27
		'
		'ラ記号
		'
		Me.ラ記号.BackColor = System.Drawing.Color.White
		Me.ラ記号.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ラ記号.ForeColor = System.Drawing.Color.Red
		Me.ラ記号.Location = New System.Drawing.Point(92, 56)
		Me.ラ記号.Name = "ラ記号"
		Me.ラ記号.Size = New System.Drawing.Size(44, 35)
		Me.ラ記号.TabIndex = 31
		Me.ラ記号.Text = "貼付例"
		Me.ラ記号.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'ラ名称
		'
		Me.ラ名称.BackColor = System.Drawing.Color.White
		Me.ラ名称.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ラ名称.ForeColor = System.Drawing.Color.Red
		Me.ラ名称.Location = New System.Drawing.Point(144, 56)
		Me.ラ名称.Name = "ラ名称"
		Me.ラ名称.Size = New System.Drawing.Size(214, 35)
		Me.ラ名称.TabIndex = 32
		Me.ラ名称.Text = "貼付例"
		Me.ラ名称.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'ラ仕様
		'
		Me.ラ仕様.BackColor = System.Drawing.Color.White
		Me.ラ仕様.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ラ仕様.ForeColor = System.Drawing.Color.Red
		Me.ラ仕様.Location = New System.Drawing.Point(366, 56)
		Me.ラ仕様.Name = "ラ仕様"
		Me.ラ仕様.Size = New System.Drawing.Size(154, 35)
		Me.ラ仕様.TabIndex = 33
		Me.ラ仕様.Text = "貼付例"
		Me.ラ仕様.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'ラ数量
		'
		Me.ラ数量.BackColor = System.Drawing.Color.White
		Me.ラ数量.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ラ数量.ForeColor = System.Drawing.Color.Red
		Me.ラ数量.Location = New System.Drawing.Point(528, 56)
		Me.ラ数量.Name = "ラ数量"
		Me.ラ数量.Size = New System.Drawing.Size(64, 35)
		Me.ラ数量.TabIndex = 34
		Me.ラ数量.Text = "貼付例"
		Me.ラ数量.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'ラ単位
		'
		Me.ラ単位.BackColor = System.Drawing.Color.White
		Me.ラ単位.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ラ単位.ForeColor = System.Drawing.Color.Red
		Me.ラ単位.Location = New System.Drawing.Point(600, 56)
		Me.ラ単位.Name = "ラ単位"
		Me.ラ単位.Size = New System.Drawing.Size(64, 35)
		Me.ラ単位.TabIndex = 35
		Me.ラ単位.Text = "貼付例"
		Me.ラ単位.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'ラ金額
		'
		Me.ラ金額.BackColor = System.Drawing.Color.White
		Me.ラ金額.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ラ金額.ForeColor = System.Drawing.Color.Red
		Me.ラ金額.Location = New System.Drawing.Point(744, 56)
		Me.ラ金額.Name = "ラ金額"
		Me.ラ金額.Size = New System.Drawing.Size(64, 35)
		Me.ラ金額.TabIndex = 37
		Me.ラ金額.Text = "貼付例"
		Me.ラ金額.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'ラ備考
		'
		Me.ラ備考.BackColor = System.Drawing.Color.White
		Me.ラ備考.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ラ備考.ForeColor = System.Drawing.Color.Red
		Me.ラ備考.Location = New System.Drawing.Point(816, 56)
		Me.ラ備考.Name = "ラ備考"
		Me.ラ備考.Size = New System.Drawing.Size(119, 35)
		Me.ラ備考.TabIndex = 38
		Me.ラ備考.Text = "貼付例"
		Me.ラ備考.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label12
		'
		Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label12.Location = New System.Drawing.Point(600, 2)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(64, 20)
		Me.Label12.TabIndex = 28
		Me.Label12.Text = "単位"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label13
		'
		Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label13.Location = New System.Drawing.Point(5, 2)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(79, 20)
		Me.Label13.TabIndex = 29
		Me.Label13.Text = "列"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label11
		'
		Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label11.Location = New System.Drawing.Point(5, 24)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(79, 30)
		Me.Label11.TabIndex = 16
		Me.Label11.Text = "貼付列"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'ラ単価
		'
		Me.ラ単価.BackColor = System.Drawing.Color.White
		Me.ラ単価.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ラ単価.ForeColor = System.Drawing.Color.Red
		Me.ラ単価.Location = New System.Drawing.Point(672, 56)
		Me.ラ単価.Name = "ラ単価"
		Me.ラ単価.Size = New System.Drawing.Size(64, 35)
		Me.ラ単価.TabIndex = 36
		Me.ラ単価.Text = "貼付例"
		Me.ラ単価.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label14.ForeColor = System.Drawing.Color.Red
		Me.Label14.Location = New System.Drawing.Point(13, 117)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(373, 28)
		Me.Label14.TabIndex = 28
		Me.Label14.Text = "③　項目ごとに貼付列を選択してください"
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label15.ForeColor = System.Drawing.Color.Red
		Me.Label15.Location = New System.Drawing.Point(13, 13)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(297, 28)
		Me.Label15.TabIndex = 29
		Me.Label15.Text = "②　行の設定を確認してください"
		'
		'PN1
		'
		Me.PN1.Controls.Add(Me.Label15)
		Me.PN1.Controls.Add(Me.Button1)
		Me.PN1.Controls.Add(Me.Label14)
		Me.PN1.Controls.Add(Me.GroupBox2)
		Me.PN1.Controls.Add(Me.TLP)
		Me.PN1.Controls.Add(Me.N一行数)
		Me.PN1.Controls.Add(Me.Label10)
		Me.PN1.Location = New System.Drawing.Point(2, 233)
		Me.PN1.Name = "PN1"
		Me.PN1.Size = New System.Drawing.Size(934, 327)
		Me.PN1.TabIndex = 30
		'
		'オプション貼付設定フォームクラス
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(937, 594)
		Me.Controls.Add(Me.PN1)
		Me.Controls.Add(Me.DGV)
		Me.Controls.Add(Me.Button2)
		Me.Controls.Add(Me.Label9)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Name = "オプション貼付設定フォームクラス"
		Me.ShowInTaskbar = False
		Me.Text = "EXCEL貼り付け（形式を指定）の設定"
		CType(Me.N記号, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.N名称, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.N仕様, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.N単位, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.N数量, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.N単価, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.N金額, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.N備考, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.N一行数, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		CType(Me.N行指定, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TLP.ResumeLayout(False)
		Me.PN1.ResumeLayout(False)
		Me.PN1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents N記号 As System.Windows.Forms.NumericUpDown
	Friend WithEvents N名称 As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents N仕様 As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents N単位 As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents N数量 As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents N単価 As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents N金額 As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents N備考 As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents DGV As System.Windows.Forms.DataGridView
	Friend WithEvents N一行数 As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents R上優先 As System.Windows.Forms.RadioButton
	Friend WithEvents R行指定 As System.Windows.Forms.RadioButton
	Friend WithEvents R下優先 As System.Windows.Forms.RadioButton
	Friend WithEvents N行指定 As System.Windows.Forms.NumericUpDown
	Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents ラ金額 As System.Windows.Forms.Label
	Friend WithEvents ラ備考 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents ラ記号 As System.Windows.Forms.Label
	Friend WithEvents ラ名称 As System.Windows.Forms.Label
	Friend WithEvents ラ仕様 As System.Windows.Forms.Label
	Friend WithEvents ラ数量 As System.Windows.Forms.Label
	Friend WithEvents ラ単位 As System.Windows.Forms.Label
	Friend WithEvents ラ単価 As System.Windows.Forms.Label
	Friend WithEvents PN1 As System.Windows.Forms.Panel
End Class

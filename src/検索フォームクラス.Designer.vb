<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 検索フォームクラス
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
        Me.TB検索1 = New System.Windows.Forms.TextBox()
        Me.TB検索2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TB検索3 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TB絞込1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TB絞込2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.R3 = New System.Windows.Forms.RadioButton()
        Me.R2 = New System.Windows.Forms.RadioButton()
        Me.R1 = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.P検索 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.R数値 = New System.Windows.Forms.RadioButton()
        Me.R文字 = New System.Windows.Forms.RadioButton()
        Me.P2 = New System.Windows.Forms.Panel()
        Me.CH1 = New System.Windows.Forms.CheckBox()
        Me.LV1 = New System.Windows.Forms.ListView()
        Me.TB置換 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.P置換 = New System.Windows.Forms.Panel()
        Me.Pふせん = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.R23 = New System.Windows.Forms.RadioButton()
        Me.R22 = New System.Windows.Forms.RadioButton()
        Me.R21 = New System.Windows.Forms.RadioButton()
        Me.Ch2 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.Rふせん0 = New System.Windows.Forms.RadioButton()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Rふせん8 = New System.Windows.Forms.RadioButton()
        Me.Rふせん7 = New System.Windows.Forms.RadioButton()
        Me.Rふせん6 = New System.Windows.Forms.RadioButton()
        Me.Rふせん5 = New System.Windows.Forms.RadioButton()
        Me.Rふせん4 = New System.Windows.Forms.RadioButton()
        Me.Rふせん3 = New System.Windows.Forms.RadioButton()
        Me.Rふせん2 = New System.Windows.Forms.RadioButton()
        Me.Rふせん1 = New System.Windows.Forms.RadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.P検索.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.P2.SuspendLayout()
        Me.P置換.SuspendLayout()
        Me.Pふせん.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "検索文字"
        '
        'TB検索1
        '
        Me.TB検索1.Location = New System.Drawing.Point(76, 12)
        Me.TB検索1.Name = "TB検索1"
        Me.TB検索1.Size = New System.Drawing.Size(176, 19)
        Me.TB検索1.TabIndex = 1
        '
        'TB検索2
        '
        Me.TB検索2.Location = New System.Drawing.Point(71, 8)
        Me.TB検索2.Name = "TB検索2"
        Me.TB検索2.Size = New System.Drawing.Size(137, 19)
        Me.TB検索2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "絞込ワード"
        '
        'TB検索3
        '
        Me.TB検索3.Location = New System.Drawing.Point(71, 33)
        Me.TB検索3.Name = "TB検索3"
        Me.TB検索3.Size = New System.Drawing.Size(137, 19)
        Me.TB検索3.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "絞込ワード"
        '
        'TB絞込1
        '
        Me.TB絞込1.Location = New System.Drawing.Point(71, 58)
        Me.TB絞込1.Name = "TB絞込1"
        Me.TB絞込1.Size = New System.Drawing.Size(137, 19)
        Me.TB絞込1.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "除外ワード"
        '
        'TB絞込2
        '
        Me.TB絞込2.Location = New System.Drawing.Point(71, 83)
        Me.TB絞込2.Name = "TB絞込2"
        Me.TB絞込2.Size = New System.Drawing.Size(137, 19)
        Me.TB絞込2.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "除外ワード"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.R3)
        Me.GroupBox1.Controls.Add(Me.R2)
        Me.GroupBox1.Controls.Add(Me.R1)
        Me.GroupBox1.Location = New System.Drawing.Point(105, 37)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(158, 91)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "　範　囲　"
        '
        'R3
        '
        Me.R3.AutoSize = True
        Me.R3.Checked = True
        Me.R3.Location = New System.Drawing.Point(15, 64)
        Me.R3.Name = "R3"
        Me.R3.Size = New System.Drawing.Size(81, 16)
        Me.R3.TabIndex = 2
        Me.R3.TabStop = True
        Me.R3.Text = "現在の明細"
        Me.R3.UseVisualStyleBackColor = True
        '
        'R2
        '
        Me.R2.AutoSize = True
        Me.R2.Location = New System.Drawing.Point(15, 43)
        Me.R2.Name = "R2"
        Me.R2.Size = New System.Drawing.Size(105, 16)
        Me.R2.TabIndex = 1
        Me.R2.Text = "現在の明細以下"
        Me.R2.UseVisualStyleBackColor = True
        '
        'R1
        '
        Me.R1.AutoSize = True
        Me.R1.Location = New System.Drawing.Point(15, 21)
        Me.R1.Name = "R1"
        Me.R1.Size = New System.Drawing.Size(128, 16)
        Me.R1.TabIndex = 0
        Me.R1.Text = "最上位明細以下全て"
        Me.R1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(269, 123)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 27)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "検索"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(387, 123)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(112, 27)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "キャンセル"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'P検索
        '
        Me.P検索.Controls.Add(Me.GroupBox3)
        Me.P検索.Controls.Add(Me.P2)
        Me.P検索.Controls.Add(Me.CH1)
        Me.P検索.Controls.Add(Me.TB検索1)
        Me.P検索.Controls.Add(Me.Button2)
        Me.P検索.Controls.Add(Me.Label1)
        Me.P検索.Controls.Add(Me.Button1)
        Me.P検索.Controls.Add(Me.GroupBox1)
        Me.P検索.Dock = System.Windows.Forms.DockStyle.Top
        Me.P検索.Location = New System.Drawing.Point(0, 0)
        Me.P検索.Name = "P検索"
        Me.P検索.Size = New System.Drawing.Size(507, 166)
        Me.P検索.TabIndex = 15
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.R数値)
        Me.GroupBox3.Controls.Add(Me.R文字)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 37)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(96, 91)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "　対　象　"
        '
        'R数値
        '
        Me.R数値.AutoSize = True
        Me.R数値.Location = New System.Drawing.Point(15, 43)
        Me.R数値.Name = "R数値"
        Me.R数値.Size = New System.Drawing.Size(47, 16)
        Me.R数値.TabIndex = 1
        Me.R数値.Text = "数値"
        Me.R数値.UseVisualStyleBackColor = True
        '
        'R文字
        '
        Me.R文字.AutoSize = True
        Me.R文字.Checked = True
        Me.R文字.Location = New System.Drawing.Point(15, 21)
        Me.R文字.Name = "R文字"
        Me.R文字.Size = New System.Drawing.Size(47, 16)
        Me.R文字.TabIndex = 0
        Me.R文字.TabStop = True
        Me.R文字.Text = "文字"
        Me.R文字.UseVisualStyleBackColor = True
        '
        'P2
        '
        Me.P2.Controls.Add(Me.Label2)
        Me.P2.Controls.Add(Me.Label5)
        Me.P2.Controls.Add(Me.TB絞込2)
        Me.P2.Controls.Add(Me.TB検索3)
        Me.P2.Controls.Add(Me.Label4)
        Me.P2.Controls.Add(Me.Label3)
        Me.P2.Controls.Add(Me.TB絞込1)
        Me.P2.Controls.Add(Me.TB検索2)
        Me.P2.Location = New System.Drawing.Point(269, 4)
        Me.P2.Name = "P2"
        Me.P2.Size = New System.Drawing.Size(229, 113)
        Me.P2.TabIndex = 16
        Me.P2.Visible = False
        '
        'CH1
        '
        Me.CH1.AutoSize = True
        Me.CH1.Checked = True
        Me.CH1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CH1.Location = New System.Drawing.Point(15, 134)
        Me.CH1.Name = "CH1"
        Me.CH1.Size = New System.Drawing.Size(171, 16)
        Me.CH1.TabIndex = 15
        Me.CH1.Text = "検索画面を常に最前面に表示"
        Me.CH1.UseVisualStyleBackColor = True
        Me.CH1.Visible = False
        '
        'LV1
        '
        Me.LV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LV1.Location = New System.Drawing.Point(0, 440)
        Me.LV1.Name = "LV1"
        Me.LV1.Size = New System.Drawing.Size(507, 71)
        Me.LV1.TabIndex = 16
        Me.LV1.UseCompatibleStateImageBehavior = False
        '
        'TB置換
        '
        Me.TB置換.Location = New System.Drawing.Point(83, 13)
        Me.TB置換.Name = "TB置換"
        Me.TB置換.Size = New System.Drawing.Size(176, 19)
        Me.TB置換.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "置換後文字"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(269, 13)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(112, 27)
        Me.Button3.TabIndex = 18
        Me.Button3.Text = "選択行を置換"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(391, 13)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(107, 27)
        Me.Button4.TabIndex = 19
        Me.Button4.Text = "すべて置換"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'P置換
        '
        Me.P置換.Controls.Add(Me.Button4)
        Me.P置換.Controls.Add(Me.Label6)
        Me.P置換.Controls.Add(Me.Button3)
        Me.P置換.Controls.Add(Me.TB置換)
        Me.P置換.Dock = System.Windows.Forms.DockStyle.Top
        Me.P置換.Location = New System.Drawing.Point(0, 389)
        Me.P置換.Name = "P置換"
        Me.P置換.Size = New System.Drawing.Size(507, 51)
        Me.P置換.TabIndex = 18
        '
        'Pふせん
        '
        Me.Pふせん.Controls.Add(Me.GroupBox4)
        Me.Pふせん.Controls.Add(Me.Ch2)
        Me.Pふせん.Controls.Add(Me.GroupBox2)
        Me.Pふせん.Controls.Add(Me.Button5)
        Me.Pふせん.Controls.Add(Me.Button6)
        Me.Pふせん.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pふせん.Location = New System.Drawing.Point(0, 166)
        Me.Pふせん.Name = "Pふせん"
        Me.Pふせん.Size = New System.Drawing.Size(507, 223)
        Me.Pふせん.TabIndex = 20
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.R23)
        Me.GroupBox4.Controls.Add(Me.R22)
        Me.GroupBox4.Controls.Add(Me.R21)
        Me.GroupBox4.Location = New System.Drawing.Point(333, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(166, 146)
        Me.GroupBox4.TabIndex = 22
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "　範　囲　"
        '
        'R23
        '
        Me.R23.AutoSize = True
        Me.R23.Checked = True
        Me.R23.Location = New System.Drawing.Point(15, 64)
        Me.R23.Name = "R23"
        Me.R23.Size = New System.Drawing.Size(81, 16)
        Me.R23.TabIndex = 2
        Me.R23.TabStop = True
        Me.R23.Text = "現在の明細"
        Me.R23.UseVisualStyleBackColor = True
        '
        'R22
        '
        Me.R22.AutoSize = True
        Me.R22.Location = New System.Drawing.Point(15, 43)
        Me.R22.Name = "R22"
        Me.R22.Size = New System.Drawing.Size(105, 16)
        Me.R22.TabIndex = 1
        Me.R22.Text = "現在の明細以下"
        Me.R22.UseVisualStyleBackColor = True
        '
        'R21
        '
        Me.R21.AutoSize = True
        Me.R21.Location = New System.Drawing.Point(15, 21)
        Me.R21.Name = "R21"
        Me.R21.Size = New System.Drawing.Size(128, 16)
        Me.R21.TabIndex = 0
        Me.R21.Text = "最上位明細以下全て"
        Me.R21.UseVisualStyleBackColor = True
        '
        'Ch2
        '
        Me.Ch2.AutoSize = True
        Me.Ch2.Checked = True
        Me.Ch2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Ch2.Location = New System.Drawing.Point(269, 158)
        Me.Ch2.Name = "Ch2"
        Me.Ch2.Size = New System.Drawing.Size(171, 16)
        Me.Ch2.TabIndex = 21
        Me.Ch2.Text = "検索画面を常に最前面に表示"
        Me.Ch2.UseVisualStyleBackColor = True
        Me.Ch2.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PictureBox9)
        Me.GroupBox2.Controls.Add(Me.Rふせん0)
        Me.GroupBox2.Controls.Add(Me.PictureBox8)
        Me.GroupBox2.Controls.Add(Me.PictureBox7)
        Me.GroupBox2.Controls.Add(Me.PictureBox6)
        Me.GroupBox2.Controls.Add(Me.PictureBox5)
        Me.GroupBox2.Controls.Add(Me.PictureBox4)
        Me.GroupBox2.Controls.Add(Me.PictureBox3)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Controls.Add(Me.Rふせん8)
        Me.GroupBox2.Controls.Add(Me.Rふせん7)
        Me.GroupBox2.Controls.Add(Me.Rふせん6)
        Me.GroupBox2.Controls.Add(Me.Rふせん5)
        Me.GroupBox2.Controls.Add(Me.Rふせん4)
        Me.GroupBox2.Controls.Add(Me.Rふせん3)
        Me.GroupBox2.Controls.Add(Me.Rふせん2)
        Me.GroupBox2.Controls.Add(Me.Rふせん1)
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(315, 146)
        Me.GroupBox2.TabIndex = 20
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ふせん検索"
        '
        'PictureBox9
        '
        Me.PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox9.Image = Global.MituMori.My.Resources.Resources._001ふせん0
        Me.PictureBox9.Location = New System.Drawing.Point(20, 30)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(19, 20)
        Me.PictureBox9.TabIndex = 35
        Me.PictureBox9.TabStop = False
        '
        'Rふせん0
        '
        Me.Rふせん0.AutoSize = True
        Me.Rふせん0.Checked = True
        Me.Rふせん0.Location = New System.Drawing.Point(45, 30)
        Me.Rふせん0.Name = "Rふせん0"
        Me.Rふせん0.Size = New System.Drawing.Size(47, 16)
        Me.Rふせん0.TabIndex = 34
        Me.Rふせん0.TabStop = True
        Me.Rふせん0.Text = "全部"
        Me.Rふせん0.UseVisualStyleBackColor = True
        '
        'PictureBox8
        '
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox8.Image = Global.MituMori.My.Resources.Resources._001ふせん8
        Me.PictureBox8.Location = New System.Drawing.Point(170, 118)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(19, 20)
        Me.PictureBox8.TabIndex = 33
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox7.Image = Global.MituMori.My.Resources.Resources._001ふせん7
        Me.PictureBox7.Location = New System.Drawing.Point(170, 96)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(19, 20)
        Me.PictureBox7.TabIndex = 32
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox6.Image = Global.MituMori.My.Resources.Resources._001ふせん6
        Me.PictureBox6.Location = New System.Drawing.Point(170, 74)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(19, 20)
        Me.PictureBox6.TabIndex = 31
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox5.Image = Global.MituMori.My.Resources.Resources._001ふせん5
        Me.PictureBox5.Location = New System.Drawing.Point(170, 52)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(19, 20)
        Me.PictureBox5.TabIndex = 30
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox4.Image = Global.MituMori.My.Resources.Resources._001ふせん4
        Me.PictureBox4.Location = New System.Drawing.Point(20, 116)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(19, 20)
        Me.PictureBox4.TabIndex = 29
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox3.Image = Global.MituMori.My.Resources.Resources._001ふせん3
        Me.PictureBox3.Location = New System.Drawing.Point(20, 96)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(19, 20)
        Me.PictureBox3.TabIndex = 28
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox2.Image = Global.MituMori.My.Resources.Resources._001ふせん2
        Me.PictureBox2.Location = New System.Drawing.Point(20, 74)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(19, 20)
        Me.PictureBox2.TabIndex = 27
        Me.PictureBox2.TabStop = False
        '
        'Rふせん8
        '
        Me.Rふせん8.AutoSize = True
        Me.Rふせん8.Location = New System.Drawing.Point(195, 118)
        Me.Rふせん8.Name = "Rふせん8"
        Me.Rふせん8.Size = New System.Drawing.Size(92, 16)
        Me.Rふせん8.TabIndex = 26
        Me.Rふせん8.Text = "RadioButton8"
        Me.Rふせん8.UseVisualStyleBackColor = True
        '
        'Rふせん7
        '
        Me.Rふせん7.AutoSize = True
        Me.Rふせん7.Location = New System.Drawing.Point(195, 96)
        Me.Rふせん7.Name = "Rふせん7"
        Me.Rふせん7.Size = New System.Drawing.Size(92, 16)
        Me.Rふせん7.TabIndex = 25
        Me.Rふせん7.Text = "RadioButton7"
        Me.Rふせん7.UseVisualStyleBackColor = True
        '
        'Rふせん6
        '
        Me.Rふせん6.AutoSize = True
        Me.Rふせん6.Location = New System.Drawing.Point(195, 74)
        Me.Rふせん6.Name = "Rふせん6"
        Me.Rふせん6.Size = New System.Drawing.Size(92, 16)
        Me.Rふせん6.TabIndex = 24
        Me.Rふせん6.Text = "RadioButton6"
        Me.Rふせん6.UseVisualStyleBackColor = True
        '
        'Rふせん5
        '
        Me.Rふせん5.AutoSize = True
        Me.Rふせん5.Location = New System.Drawing.Point(195, 52)
        Me.Rふせん5.Name = "Rふせん5"
        Me.Rふせん5.Size = New System.Drawing.Size(92, 16)
        Me.Rふせん5.TabIndex = 23
        Me.Rふせん5.Text = "RadioButton5"
        Me.Rふせん5.UseVisualStyleBackColor = True
        '
        'Rふせん4
        '
        Me.Rふせん4.AutoSize = True
        Me.Rふせん4.Location = New System.Drawing.Point(45, 116)
        Me.Rふせん4.Name = "Rふせん4"
        Me.Rふせん4.Size = New System.Drawing.Size(92, 16)
        Me.Rふせん4.TabIndex = 22
        Me.Rふせん4.Text = "RadioButton4"
        Me.Rふせん4.UseVisualStyleBackColor = True
        '
        'Rふせん3
        '
        Me.Rふせん3.AutoSize = True
        Me.Rふせん3.Location = New System.Drawing.Point(45, 96)
        Me.Rふせん3.Name = "Rふせん3"
        Me.Rふせん3.Size = New System.Drawing.Size(92, 16)
        Me.Rふせん3.TabIndex = 21
        Me.Rふせん3.Text = "RadioButton3"
        Me.Rふせん3.UseVisualStyleBackColor = True
        '
        'Rふせん2
        '
        Me.Rふせん2.AutoSize = True
        Me.Rふせん2.Location = New System.Drawing.Point(45, 74)
        Me.Rふせん2.Name = "Rふせん2"
        Me.Rふせん2.Size = New System.Drawing.Size(92, 16)
        Me.Rふせん2.TabIndex = 20
        Me.Rふせん2.Text = "RadioButton2"
        Me.Rふせん2.UseVisualStyleBackColor = True
        '
        'Rふせん1
        '
        Me.Rふせん1.AutoSize = True
        Me.Rふせん1.Location = New System.Drawing.Point(45, 52)
        Me.Rふせん1.Name = "Rふせん1"
        Me.Rふせん1.Size = New System.Drawing.Size(92, 16)
        Me.Rふせん1.TabIndex = 19
        Me.Rふせん1.Text = "RadioButton1"
        Me.Rふせん1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Image = Global.MituMori.My.Resources.Resources._001ふせん1
        Me.PictureBox1.Location = New System.Drawing.Point(20, 52)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(19, 20)
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(391, 180)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(107, 27)
        Me.Button5.TabIndex = 19
        Me.Button5.Text = "キャンセル"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(269, 180)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(112, 27)
        Me.Button6.TabIndex = 18
        Me.Button6.Text = "ふせん検索"
        Me.Button6.UseVisualStyleBackColor = True
        '
        '検索フォームクラス
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(507, 511)
        Me.Controls.Add(Me.LV1)
        Me.Controls.Add(Me.P置換)
        Me.Controls.Add(Me.Pふせん)
        Me.Controls.Add(Me.P検索)
        Me.Name = "検索フォームクラス"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "検索"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.P検索.ResumeLayout(False)
        Me.P検索.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.P2.ResumeLayout(False)
        Me.P2.PerformLayout()
        Me.P置換.ResumeLayout(False)
        Me.P置換.PerformLayout()
        Me.Pふせん.ResumeLayout(False)
        Me.Pふせん.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TB検索1 As System.Windows.Forms.TextBox
    Friend WithEvents TB検索2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TB検索3 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TB絞込1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TB絞込2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents R3 As System.Windows.Forms.RadioButton
    Friend WithEvents R2 As System.Windows.Forms.RadioButton
    Friend WithEvents R1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents P検索 As System.Windows.Forms.Panel
    Friend WithEvents LV1 As System.Windows.Forms.ListView
    Friend WithEvents CH1 As System.Windows.Forms.CheckBox
    Friend WithEvents P2 As System.Windows.Forms.Panel
    Friend WithEvents P置換 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TB置換 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Pふせん As System.Windows.Forms.Panel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Rふせん8 As System.Windows.Forms.RadioButton
    Friend WithEvents Rふせん7 As System.Windows.Forms.RadioButton
    Friend WithEvents Rふせん6 As System.Windows.Forms.RadioButton
    Friend WithEvents Rふせん5 As System.Windows.Forms.RadioButton
    Friend WithEvents Rふせん4 As System.Windows.Forms.RadioButton
    Friend WithEvents Rふせん3 As System.Windows.Forms.RadioButton
    Friend WithEvents Rふせん2 As System.Windows.Forms.RadioButton
    Friend WithEvents Rふせん1 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents R数値 As System.Windows.Forms.RadioButton
    Friend WithEvents R文字 As System.Windows.Forms.RadioButton
    Friend WithEvents Ch2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents R23 As System.Windows.Forms.RadioButton
    Friend WithEvents R22 As System.Windows.Forms.RadioButton
    Friend WithEvents R21 As System.Windows.Forms.RadioButton
    Friend WithEvents Rふせん0 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
End Class

Partial Class ChanPara3200Frm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.PanelOpt = New System.Windows.Forms.Panel
        Me.CmbChanList = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Btn2 = New System.Windows.Forms.Button
        Me.BtnRead = New System.Windows.Forms.Button
        Me.CmbDevs = New System.Windows.Forms.ComboBox
        Me.Lbl1 = New System.Windows.Forms.Label
        Me.GBox1 = New System.Windows.Forms.GroupBox
        Me.TxtSrc = New System.Windows.Forms.TextBox
        Me.BtnCopyChannel = New System.Windows.Forms.Button
        Me.CmbDec = New System.Windows.Forms.ComboBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ComboBox10 = New System.Windows.Forms.ComboBox
        Me.ComboBox6 = New System.Windows.Forms.ComboBox
        Me.ComboBox9 = New System.Windows.Forms.ComboBox
        Me.ComboBox7 = New System.Windows.Forms.ComboBox
        Me.ComboBox8 = New System.Windows.Forms.ComboBox
        Me.NumericUpDown5 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown6 = New System.Windows.Forms.NumericUpDown
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.DataGrid = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.h3 = New System.Windows.Forms.ComboBox
        Me.h4 = New System.Windows.Forms.ComboBox
        Me.h5 = New System.Windows.Forms.NumericUpDown
        Me.h2 = New System.Windows.Forms.NumericUpDown
        Me.Label58 = New System.Windows.Forms.Label
        Me.h1 = New System.Windows.Forms.NumericUpDown
        Me.Label59 = New System.Windows.Forms.Label
        Me.h6 = New System.Windows.Forms.NumericUpDown
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.g5 = New System.Windows.Forms.NumericUpDown
        Me.Label53 = New System.Windows.Forms.Label
        Me.g4 = New System.Windows.Forms.NumericUpDown
        Me.Label52 = New System.Windows.Forms.Label
        Me.g3 = New System.Windows.Forms.ComboBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.g2 = New System.Windows.Forms.NumericUpDown
        Me.Label50 = New System.Windows.Forms.Label
        Me.g1 = New System.Windows.Forms.ComboBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.f8 = New System.Windows.Forms.NumericUpDown
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.f7 = New System.Windows.Forms.NumericUpDown
        Me.Label42 = New System.Windows.Forms.Label
        Me.f6 = New System.Windows.Forms.NumericUpDown
        Me.Label43 = New System.Windows.Forms.Label
        Me.f5 = New System.Windows.Forms.NumericUpDown
        Me.Label44 = New System.Windows.Forms.Label
        Me.f4 = New System.Windows.Forms.NumericUpDown
        Me.Label45 = New System.Windows.Forms.Label
        Me.f3 = New System.Windows.Forms.NumericUpDown
        Me.Label46 = New System.Windows.Forms.Label
        Me.f2 = New System.Windows.Forms.ComboBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.f1 = New System.Windows.Forms.ComboBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.e8 = New System.Windows.Forms.NumericUpDown
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.e7 = New System.Windows.Forms.NumericUpDown
        Me.Label36 = New System.Windows.Forms.Label
        Me.e6 = New System.Windows.Forms.NumericUpDown
        Me.Label37 = New System.Windows.Forms.Label
        Me.e5 = New System.Windows.Forms.NumericUpDown
        Me.Label35 = New System.Windows.Forms.Label
        Me.e4 = New System.Windows.Forms.NumericUpDown
        Me.Label32 = New System.Windows.Forms.Label
        Me.e3 = New System.Windows.Forms.NumericUpDown
        Me.Label33 = New System.Windows.Forms.Label
        Me.e2 = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.e1 = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.d5 = New System.Windows.Forms.NumericUpDown
        Me.d4 = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.d3 = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.d2 = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.d1 = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.c5 = New System.Windows.Forms.NumericUpDown
        Me.c4 = New System.Windows.Forms.NumericUpDown
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.c3 = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.c2 = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.c1 = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.b5 = New System.Windows.Forms.NumericUpDown
        Me.b4 = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.b3 = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.b2 = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.b1 = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.a5 = New System.Windows.Forms.NumericUpDown
        Me.a4 = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.a3 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.a2 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.a1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PanelTitle = New System.Windows.Forms.Panel
        Me.NameChannel = New System.Windows.Forms.Label
        Me.PanelOpt.SuspendLayout()
        Me.GBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.h5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.h2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.h1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.h6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.g5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.g4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.g2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.f8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.f7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.f6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.f5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.f4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.f3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.e8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.e7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.e6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.e5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.e4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.e3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.d5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.d4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.c5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.b5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.b4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.a5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.a4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelOpt
        '
        Me.PanelOpt.BackColor = System.Drawing.Color.White
        Me.PanelOpt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelOpt.Controls.Add(Me.CmbChanList)
        Me.PanelOpt.Controls.Add(Me.Label1)
        Me.PanelOpt.Controls.Add(Me.Btn2)
        Me.PanelOpt.Controls.Add(Me.BtnRead)
        Me.PanelOpt.Controls.Add(Me.CmbDevs)
        Me.PanelOpt.Controls.Add(Me.Lbl1)
        Me.PanelOpt.Controls.Add(Me.GBox1)
        Me.PanelOpt.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelOpt.Location = New System.Drawing.Point(741, 0)
        Me.PanelOpt.Margin = New System.Windows.Forms.Padding(5)
        Me.PanelOpt.Name = "PanelOpt"
        Me.PanelOpt.Size = New System.Drawing.Size(246, 748)
        Me.PanelOpt.TabIndex = 7
        '
        'CmbChanList
        '
        Me.CmbChanList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbChanList.FormattingEnabled = True
        Me.CmbChanList.Items.AddRange(New Object() {"CHAN01+CHAN02", "CHAN03+CHAN04", "CHAN05+CHAN06", "CHAN07+CHAN08", "CHAN09+CHAN10", "CHAN11+CHAN12", "CHAN13+CHAN14", "CHAN15+CHAN16"})
        Me.CmbChanList.Location = New System.Drawing.Point(90, 70)
        Me.CmbChanList.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbChanList.Name = "CmbChanList"
        Me.CmbChanList.Size = New System.Drawing.Size(115, 20)
        Me.CmbChanList.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(7, 74)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Channel"
        '
        'Btn2
        '
        Me.Btn2.Image = My.Resources.Resources.Set_32_11
        Me.Btn2.Location = New System.Drawing.Point(117, 224)
        Me.Btn2.Margin = New System.Windows.Forms.Padding(5)
        Me.Btn2.Name = "Btn2"
        Me.Btn2.Size = New System.Drawing.Size(103, 71)
        Me.Btn2.TabIndex = 3
        Me.Btn2.Text = "Write Parameter"
        Me.Btn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Btn2.UseVisualStyleBackColor = True
        '
        'BtnRead
        '
        Me.BtnRead.Image = My.Resources.Resources.Config_32
        Me.BtnRead.Location = New System.Drawing.Point(1, 224)
        Me.BtnRead.Margin = New System.Windows.Forms.Padding(5)
        Me.BtnRead.Name = "BtnRead"
        Me.BtnRead.Size = New System.Drawing.Size(103, 74)
        Me.BtnRead.TabIndex = 2
        Me.BtnRead.Text = "Read Parameter"
        Me.BtnRead.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnRead.UseVisualStyleBackColor = True
        '
        'CmbDevs
        '
        Me.CmbDevs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDevs.FormattingEnabled = True
        Me.CmbDevs.Location = New System.Drawing.Point(90, 27)
        Me.CmbDevs.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbDevs.Name = "CmbDevs"
        Me.CmbDevs.Size = New System.Drawing.Size(115, 20)
        Me.CmbDevs.TabIndex = 13
        '
        'Lbl1
        '
        Me.Lbl1.AutoSize = True
        Me.Lbl1.BackColor = System.Drawing.Color.Transparent
        Me.Lbl1.Location = New System.Drawing.Point(7, 31)
        Me.Lbl1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Lbl1.Name = "Lbl1"
        Me.Lbl1.Size = New System.Drawing.Size(35, 12)
        Me.Lbl1.TabIndex = 12
        Me.Lbl1.Text = "Model"
        '
        'GBox1
        '
        Me.GBox1.BackColor = System.Drawing.Color.Transparent
        Me.GBox1.Controls.Add(Me.TxtSrc)
        Me.GBox1.Controls.Add(Me.BtnCopyChannel)
        Me.GBox1.Controls.Add(Me.CmbDec)
        Me.GBox1.Controls.Add(Me.Label63)
        Me.GBox1.Controls.Add(Me.Label34)
        Me.GBox1.Location = New System.Drawing.Point(5, 301)
        Me.GBox1.Margin = New System.Windows.Forms.Padding(5)
        Me.GBox1.Name = "GBox1"
        Me.GBox1.Padding = New System.Windows.Forms.Padding(5)
        Me.GBox1.Size = New System.Drawing.Size(226, 144)
        Me.GBox1.TabIndex = 14
        Me.GBox1.TabStop = False
        Me.GBox1.Text = "参数拷贝"
        Me.GBox1.Visible = False
        '
        'TxtSrc
        '
        Me.TxtSrc.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TxtSrc.ForeColor = System.Drawing.Color.White
        Me.TxtSrc.Location = New System.Drawing.Point(8, 45)
        Me.TxtSrc.Margin = New System.Windows.Forms.Padding(5)
        Me.TxtSrc.Name = "TxtSrc"
        Me.TxtSrc.ReadOnly = True
        Me.TxtSrc.Size = New System.Drawing.Size(103, 21)
        Me.TxtSrc.TabIndex = 5
        '
        'BtnCopyChannel
        '
        Me.BtnCopyChannel.Location = New System.Drawing.Point(117, 101)
        Me.BtnCopyChannel.Margin = New System.Windows.Forms.Padding(5)
        Me.BtnCopyChannel.Name = "BtnCopyChannel"
        Me.BtnCopyChannel.Size = New System.Drawing.Size(75, 33)
        Me.BtnCopyChannel.TabIndex = 4
        Me.BtnCopyChannel.Text = "确定"
        Me.BtnCopyChannel.UseVisualStyleBackColor = True
        '
        'CmbDec
        '
        Me.CmbDec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDec.FormattingEnabled = True
        Me.CmbDec.Location = New System.Drawing.Point(8, 103)
        Me.CmbDec.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbDec.Name = "CmbDec"
        Me.CmbDec.Size = New System.Drawing.Size(100, 20)
        Me.CmbDec.TabIndex = 3
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(5, 82)
        Me.Label63.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(53, 12)
        Me.Label63.TabIndex = 1
        Me.Label63.Text = "目标通道"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(5, 25)
        Me.Label34.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(41, 12)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "源通道"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.ComboBox10)
        Me.Panel1.Controls.Add(Me.ComboBox6)
        Me.Panel1.Controls.Add(Me.ComboBox9)
        Me.Panel1.Controls.Add(Me.ComboBox7)
        Me.Panel1.Controls.Add(Me.ComboBox8)
        Me.Panel1.Controls.Add(Me.NumericUpDown5)
        Me.Panel1.Controls.Add(Me.NumericUpDown6)
        Me.Panel1.Controls.Add(Me.TextBox3)
        Me.Panel1.Controls.Add(Me.TextBox4)
        Me.Panel1.Controls.Add(Me.ComboBox3)
        Me.Panel1.Controls.Add(Me.NumericUpDown4)
        Me.Panel1.Controls.Add(Me.NumericUpDown3)
        Me.Panel1.Controls.Add(Me.NumericUpDown2)
        Me.Panel1.Controls.Add(Me.NumericUpDown1)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.ComboBox2)
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.ComboBox5)
        Me.Panel1.Controls.Add(Me.ComboBox4)
        Me.Panel1.Controls.Add(Me.DataGrid)
        Me.Panel1.Controls.Add(Me.GroupBox7)
        Me.Panel1.Controls.Add(Me.GroupBox6)
        Me.Panel1.Controls.Add(Me.GroupBox5)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.PanelTitle)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(741, 748)
        Me.Panel1.TabIndex = 8
        '
        'ComboBox10
        '
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(91, 72)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox10.TabIndex = 65
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(91, 115)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox6.TabIndex = 64
        '
        'ComboBox9
        '
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(91, 95)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox9.TabIndex = 63
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(91, 160)
        Me.ComboBox7.Margin = New System.Windows.Forms.Padding(5)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(107, 20)
        Me.ComboBox7.TabIndex = 62
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(91, 140)
        Me.ComboBox8.Margin = New System.Windows.Forms.Padding(5)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(107, 20)
        Me.ComboBox8.TabIndex = 61
        '
        'NumericUpDown5
        '
        Me.NumericUpDown5.Location = New System.Drawing.Point(546, 161)
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown5.Size = New System.Drawing.Size(120, 21)
        Me.NumericUpDown5.TabIndex = 60
        '
        'NumericUpDown6
        '
        Me.NumericUpDown6.Location = New System.Drawing.Point(546, 141)
        Me.NumericUpDown6.Name = "NumericUpDown6"
        Me.NumericUpDown6.Size = New System.Drawing.Size(120, 21)
        Me.NumericUpDown6.TabIndex = 59
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(401, 149)
        Me.TextBox3.MaxLength = 5
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(100, 21)
        Me.TextBox3.TabIndex = 58
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(401, 128)
        Me.TextBox4.MaxLength = 10
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(100, 21)
        Me.TextBox4.TabIndex = 57
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(265, 72)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox3.TabIndex = 56
        '
        'NumericUpDown4
        '
        Me.NumericUpDown4.Location = New System.Drawing.Point(546, 129)
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.Size = New System.Drawing.Size(120, 21)
        Me.NumericUpDown4.TabIndex = 55
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Location = New System.Drawing.Point(546, 108)
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(120, 21)
        Me.NumericUpDown3.TabIndex = 54
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(546, 87)
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(120, 21)
        Me.NumericUpDown2.TabIndex = 53
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(546, 66)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(120, 21)
        Me.NumericUpDown1.TabIndex = 52
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(410, 107)
        Me.TextBox2.MaxLength = 5
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 21)
        Me.TextBox2.TabIndex = 51
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(410, 86)
        Me.TextBox1.MaxLength = 10
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 21)
        Me.TextBox1.TabIndex = 50
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(265, 115)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox2.TabIndex = 49
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(265, 95)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox1.TabIndex = 48
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {"℃", "％", "m3/h", "Km3/h", "Kg/h", "t/h", "r/min", "Pa", "KPa", "MPa", "mm", "PH", "Hz", "KHz", "mA", "A", "KA", "mV", "V", "KV", "W", "KW", "KWh", "V*A", "KV*A", "mL", "L", "g", "Kg", "L/S", "PPm"})
        Me.ComboBox5.Location = New System.Drawing.Point(265, 160)
        Me.ComboBox5.Margin = New System.Windows.Forms.Padding(5)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(107, 20)
        Me.ComboBox5.TabIndex = 47
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"WRe", "S", "R", "B", "K", "N", "E", "J", "T", "Pt100", "Cu50", "Cu100", "MVXXX", "LESXXX", "3PRES", "0-10V", "0-5V", "1-5V", "4-20MA", "0-10MA", "VXXX", "MAXXX"})
        Me.ComboBox4.Location = New System.Drawing.Point(265, 140)
        Me.ComboBox4.Margin = New System.Windows.Forms.Padding(5)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(107, 20)
        Me.ComboBox4.TabIndex = 46
        '
        'DataGrid
        '
        Me.DataGrid.AllowUserToAddRows = False
        Me.DataGrid.AllowUserToDeleteRows = False
        Me.DataGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.Linen
        Me.DataGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle19
        Me.DataGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(127, Byte), Integer))
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGrid.Location = New System.Drawing.Point(0, 45)
        Me.DataGrid.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.RowHeadersWidth = 20
        Me.DataGrid.RowTemplate.Height = 23
        Me.DataGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGrid.Size = New System.Drawing.Size(724, 216)
        Me.DataGrid.TabIndex = 13
        '
        'Column1
        '
        Me.Column1.HeaderText = "序号"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Visible = False
        '
        'Column2
        '
        Me.Column2.HeaderText = "Parameter"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 150
        '
        'Column3
        '
        Me.Column3.HeaderText = "Value1"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 200
        '
        'Column4
        '
        Me.Column4.HeaderText = "Range"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column5
        '
        Me.Column5.HeaderText = "Value2"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 200
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.h3)
        Me.GroupBox7.Controls.Add(Me.h4)
        Me.GroupBox7.Controls.Add(Me.h5)
        Me.GroupBox7.Controls.Add(Me.h2)
        Me.GroupBox7.Controls.Add(Me.Label58)
        Me.GroupBox7.Controls.Add(Me.h1)
        Me.GroupBox7.Controls.Add(Me.Label59)
        Me.GroupBox7.Controls.Add(Me.h6)
        Me.GroupBox7.Controls.Add(Me.Label54)
        Me.GroupBox7.Controls.Add(Me.Label55)
        Me.GroupBox7.Controls.Add(Me.Label56)
        Me.GroupBox7.Controls.Add(Me.Label57)
        Me.GroupBox7.Controls.Add(Me.g5)
        Me.GroupBox7.Controls.Add(Me.Label53)
        Me.GroupBox7.Controls.Add(Me.g4)
        Me.GroupBox7.Controls.Add(Me.Label52)
        Me.GroupBox7.Controls.Add(Me.g3)
        Me.GroupBox7.Controls.Add(Me.Label51)
        Me.GroupBox7.Controls.Add(Me.g2)
        Me.GroupBox7.Controls.Add(Me.Label50)
        Me.GroupBox7.Controls.Add(Me.g1)
        Me.GroupBox7.Controls.Add(Me.Label49)
        Me.GroupBox7.Location = New System.Drawing.Point(15, 922)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(615, 196)
        Me.GroupBox7.TabIndex = 12
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Other"
        '
        'h3
        '
        Me.h3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.h3.FormattingEnabled = True
        Me.h3.Items.AddRange(New Object() {"0", "1:PV1", "2:PV2", "3:PV1-PV2", "4:(PV1+PV2)/2"})
        Me.h3.Location = New System.Drawing.Point(375, 82)
        Me.h3.Name = "h3"
        Me.h3.Size = New System.Drawing.Size(216, 20)
        Me.h3.TabIndex = 37
        '
        'h4
        '
        Me.h4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.h4.FormattingEnabled = True
        Me.h4.Items.AddRange(New Object() {"0:4~20mA", "1:0~10mA", "2:20~4mA", "3:10~0mA"})
        Me.h4.Location = New System.Drawing.Point(375, 113)
        Me.h4.Name = "h4"
        Me.h4.Size = New System.Drawing.Size(216, 20)
        Me.h4.TabIndex = 36
        '
        'h5
        '
        Me.h5.DecimalPlaces = 3
        Me.h5.Location = New System.Drawing.Point(375, 142)
        Me.h5.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.h5.Minimum = New Decimal(New Integer() {1999, 0, 0, -2147483648})
        Me.h5.Name = "h5"
        Me.h5.Size = New System.Drawing.Size(120, 21)
        Me.h5.TabIndex = 35
        '
        'h2
        '
        Me.h2.DecimalPlaces = 3
        Me.h2.Location = New System.Drawing.Point(375, 50)
        Me.h2.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.h2.Minimum = New Decimal(New Integer() {1999, 0, 0, -2147483648})
        Me.h2.Name = "h2"
        Me.h2.Size = New System.Drawing.Size(120, 21)
        Me.h2.TabIndex = 34
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(325, 52)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(29, 12)
        Me.Label58.TabIndex = 33
        Me.Label58.Text = "MAOH"
        '
        'h1
        '
        Me.h1.DecimalPlaces = 3
        Me.h1.Location = New System.Drawing.Point(375, 20)
        Me.h1.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.h1.Minimum = New Decimal(New Integer() {1999, 0, 0, -2147483648})
        Me.h1.Name = "h1"
        Me.h1.Size = New System.Drawing.Size(120, 21)
        Me.h1.TabIndex = 32
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(325, 22)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(29, 12)
        Me.Label59.TabIndex = 31
        Me.Label59.Text = "MAOL"
        '
        'h6
        '
        Me.h6.DecimalPlaces = 3
        Me.h6.Location = New System.Drawing.Point(375, 171)
        Me.h6.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.h6.Minimum = New Decimal(New Integer() {1999, 0, 0, -2147483648})
        Me.h6.Name = "h6"
        Me.h6.Size = New System.Drawing.Size(120, 21)
        Me.h6.TabIndex = 30
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(325, 174)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(29, 12)
        Me.Label54.TabIndex = 29
        Me.Label54.Text = "OPH2"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(325, 145)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(29, 12)
        Me.Label55.TabIndex = 27
        Me.Label55.Text = "OPL2"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(325, 121)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(23, 12)
        Me.Label56.TabIndex = 25
        Me.Label56.Text = "OP2"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(325, 89)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(23, 12)
        Me.Label57.TabIndex = 23
        Me.Label57.Text = "OPv"
        '
        'g5
        '
        Me.g5.Location = New System.Drawing.Point(66, 145)
        Me.g5.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.g5.Name = "g5"
        Me.g5.Size = New System.Drawing.Size(120, 21)
        Me.g5.TabIndex = 22
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(14, 147)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(29, 12)
        Me.Label53.TabIndex = 21
        Me.Label53.Text = "OPH1"
        '
        'g4
        '
        Me.g4.Location = New System.Drawing.Point(66, 115)
        Me.g4.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.g4.Name = "g4"
        Me.g4.Size = New System.Drawing.Size(120, 21)
        Me.g4.TabIndex = 20
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(14, 117)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(29, 12)
        Me.Label52.TabIndex = 19
        Me.Label52.Text = "OPL1"
        '
        'g3
        '
        Me.g3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.g3.FormattingEnabled = True
        Me.g3.Items.AddRange(New Object() {"0: ", "1:SSr", "2:rELA", "3:i010", "4:i420", "5:FrEE", "6:FrSS", "7:FrrL"})
        Me.g3.Location = New System.Drawing.Point(66, 86)
        Me.g3.Name = "g3"
        Me.g3.Size = New System.Drawing.Size(216, 20)
        Me.g3.TabIndex = 18
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(14, 87)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(23, 12)
        Me.Label51.TabIndex = 17
        Me.Label51.Text = "oP1"
        '
        'g2
        '
        Me.g2.Location = New System.Drawing.Point(66, 56)
        Me.g2.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.g2.Name = "g2"
        Me.g2.Size = New System.Drawing.Size(120, 21)
        Me.g2.TabIndex = 16
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(14, 57)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(23, 12)
        Me.Label50.TabIndex = 15
        Me.Label50.Text = "Fil"
        '
        'g1
        '
        Me.g1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.g1.FormattingEnabled = True
        Me.g1.Items.AddRange(New Object() {"0:OFF", "1:ON"})
        Me.g1.Location = New System.Drawing.Point(66, 24)
        Me.g1.Name = "g1"
        Me.g1.Size = New System.Drawing.Size(216, 20)
        Me.g1.TabIndex = 5
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(14, 27)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(17, 12)
        Me.Label49.TabIndex = 4
        Me.Label49.Text = "cP"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.f8)
        Me.GroupBox6.Controls.Add(Me.Label61)
        Me.GroupBox6.Controls.Add(Me.Label40)
        Me.GroupBox6.Controls.Add(Me.Label41)
        Me.GroupBox6.Controls.Add(Me.f7)
        Me.GroupBox6.Controls.Add(Me.Label42)
        Me.GroupBox6.Controls.Add(Me.f6)
        Me.GroupBox6.Controls.Add(Me.Label43)
        Me.GroupBox6.Controls.Add(Me.f5)
        Me.GroupBox6.Controls.Add(Me.Label44)
        Me.GroupBox6.Controls.Add(Me.f4)
        Me.GroupBox6.Controls.Add(Me.Label45)
        Me.GroupBox6.Controls.Add(Me.f3)
        Me.GroupBox6.Controls.Add(Me.Label46)
        Me.GroupBox6.Controls.Add(Me.f2)
        Me.GroupBox6.Controls.Add(Me.Label47)
        Me.GroupBox6.Controls.Add(Me.f1)
        Me.GroupBox6.Controls.Add(Me.Label48)
        Me.GroupBox6.Location = New System.Drawing.Point(324, 632)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(295, 282)
        Me.GroupBox6.TabIndex = 11
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "SecondParameter"
        '
        'f8
        '
        Me.f8.DecimalPlaces = 1
        Me.f8.Location = New System.Drawing.Point(56, 260)
        Me.f8.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.f8.Minimum = New Decimal(New Integer() {19999, 0, 0, -2147483648})
        Me.f8.Name = "f8"
        Me.f8.Size = New System.Drawing.Size(120, 21)
        Me.f8.TabIndex = 26
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(4, 265)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(23, 12)
        Me.Label61.TabIndex = 25
        Me.Label61.Text = "NOP"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(195, 206)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(65, 12)
        Me.Label40.TabIndex = 24
        Me.Label40.Text = "-1999~9999"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(195, 240)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(65, 12)
        Me.Label41.TabIndex = 23
        Me.Label41.Text = "-1999~9999"
        '
        'f7
        '
        Me.f7.DecimalPlaces = 3
        Me.f7.Location = New System.Drawing.Point(56, 232)
        Me.f7.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.f7.Minimum = New Decimal(New Integer() {19999, 0, 0, -2147483648})
        Me.f7.Name = "f7"
        Me.f7.Size = New System.Drawing.Size(120, 21)
        Me.f7.TabIndex = 22
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(4, 238)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(23, 12)
        Me.Label42.TabIndex = 21
        Me.Label42.Text = "HiL"
        '
        'f6
        '
        Me.f6.DecimalPlaces = 3
        Me.f6.Location = New System.Drawing.Point(56, 200)
        Me.f6.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.f6.Minimum = New Decimal(New Integer() {19999, 0, 0, -2147483648})
        Me.f6.Name = "f6"
        Me.f6.Size = New System.Drawing.Size(120, 21)
        Me.f6.TabIndex = 20
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(4, 203)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(23, 12)
        Me.Label43.TabIndex = 19
        Me.Label43.Text = "LoL"
        '
        'f5
        '
        Me.f5.DecimalPlaces = 3
        Me.f5.Location = New System.Drawing.Point(56, 166)
        Me.f5.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.f5.Name = "f5"
        Me.f5.Size = New System.Drawing.Size(120, 21)
        Me.f5.TabIndex = 18
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(4, 168)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(23, 12)
        Me.Label44.TabIndex = 17
        Me.Label44.Text = "inH"
        '
        'f4
        '
        Me.f4.DecimalPlaces = 3
        Me.f4.Location = New System.Drawing.Point(56, 131)
        Me.f4.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.f4.Name = "f4"
        Me.f4.Size = New System.Drawing.Size(120, 21)
        Me.f4.TabIndex = 16
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(4, 133)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(23, 12)
        Me.Label45.TabIndex = 15
        Me.Label45.Text = "inL"
        '
        'f3
        '
        Me.f3.DecimalPlaces = 3
        Me.f3.Location = New System.Drawing.Point(56, 96)
        Me.f3.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.f3.Minimum = New Decimal(New Integer() {1999, 0, 0, -2147483648})
        Me.f3.Name = "f3"
        Me.f3.Size = New System.Drawing.Size(120, 21)
        Me.f3.TabIndex = 14
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(4, 98)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(23, 12)
        Me.Label46.TabIndex = 13
        Me.Label46.Text = "oSt"
        '
        'f2
        '
        Me.f2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.f2.FormattingEnabled = True
        Me.f2.Items.AddRange(New Object() {"0: no decimal point ", "1: decimal point is fixed to the ten bit", "2: decimal fixed in a hundred", "3: decimal point fixed in a thousand"})
        Me.f2.Location = New System.Drawing.Point(56, 62)
        Me.f2.Name = "f2"
        Me.f2.Size = New System.Drawing.Size(216, 20)
        Me.f2.TabIndex = 7
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(4, 63)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(23, 12)
        Me.Label47.TabIndex = 6
        Me.Label47.Text = "poi"
        '
        'f1
        '
        Me.f1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.f1.FormattingEnabled = True
        Me.f1.Items.AddRange(New Object() {"WRE", "S", "R", "B", "K", "N", "E", "J", "T", "Pt", "Cu5", "Cu10", "Mv", "rES", "3Lr", "U010", "U005", "U105", "i420", "i010", "U", "MA", "oFF"})
        Me.f1.Location = New System.Drawing.Point(56, 28)
        Me.f1.Name = "f1"
        Me.f1.Size = New System.Drawing.Size(216, 20)
        Me.f1.TabIndex = 3
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(4, 28)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(17, 12)
        Me.Label48.TabIndex = 2
        Me.Label48.Text = "Sn"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.e8)
        Me.GroupBox5.Controls.Add(Me.Label60)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.Label38)
        Me.GroupBox5.Controls.Add(Me.e7)
        Me.GroupBox5.Controls.Add(Me.Label36)
        Me.GroupBox5.Controls.Add(Me.e6)
        Me.GroupBox5.Controls.Add(Me.Label37)
        Me.GroupBox5.Controls.Add(Me.e5)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.e4)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.e3)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.e2)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.e1)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Location = New System.Drawing.Point(15, 632)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(295, 282)
        Me.GroupBox5.TabIndex = 10
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "FirstParameter"
        '
        'e8
        '
        Me.e8.DecimalPlaces = 1
        Me.e8.Location = New System.Drawing.Point(56, 261)
        Me.e8.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.e8.Minimum = New Decimal(New Integer() {19999, 0, 0, -2147483648})
        Me.e8.Name = "e8"
        Me.e8.Size = New System.Drawing.Size(120, 21)
        Me.e8.TabIndex = 26
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(4, 263)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(23, 12)
        Me.Label60.TabIndex = 25
        Me.Label60.Text = "NOP"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(195, 206)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 12)
        Me.Label39.TabIndex = 24
        Me.Label39.Text = "-1999~9999"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(195, 240)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(65, 12)
        Me.Label38.TabIndex = 23
        Me.Label38.Text = "-1999~9999"
        '
        'e7
        '
        Me.e7.DecimalPlaces = 3
        Me.e7.Location = New System.Drawing.Point(56, 233)
        Me.e7.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.e7.Minimum = New Decimal(New Integer() {19999, 0, 0, -2147483648})
        Me.e7.Name = "e7"
        Me.e7.Size = New System.Drawing.Size(120, 21)
        Me.e7.TabIndex = 22
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(4, 238)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(23, 12)
        Me.Label36.TabIndex = 21
        Me.Label36.Text = "HiL"
        '
        'e6
        '
        Me.e6.DecimalPlaces = 3
        Me.e6.Location = New System.Drawing.Point(56, 201)
        Me.e6.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.e6.Minimum = New Decimal(New Integer() {19999, 0, 0, -2147483648})
        Me.e6.Name = "e6"
        Me.e6.Size = New System.Drawing.Size(120, 21)
        Me.e6.TabIndex = 20
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(4, 203)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(23, 12)
        Me.Label37.TabIndex = 19
        Me.Label37.Text = "LoL"
        '
        'e5
        '
        Me.e5.DecimalPlaces = 3
        Me.e5.Location = New System.Drawing.Point(56, 166)
        Me.e5.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.e5.Name = "e5"
        Me.e5.Size = New System.Drawing.Size(120, 21)
        Me.e5.TabIndex = 18
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(4, 168)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(23, 12)
        Me.Label35.TabIndex = 17
        Me.Label35.Text = "inH"
        '
        'e4
        '
        Me.e4.DecimalPlaces = 3
        Me.e4.Location = New System.Drawing.Point(56, 131)
        Me.e4.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.e4.Name = "e4"
        Me.e4.Size = New System.Drawing.Size(120, 21)
        Me.e4.TabIndex = 16
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(4, 133)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(23, 12)
        Me.Label32.TabIndex = 15
        Me.Label32.Text = "inL"
        '
        'e3
        '
        Me.e3.DecimalPlaces = 3
        Me.e3.Location = New System.Drawing.Point(56, 96)
        Me.e3.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.e3.Minimum = New Decimal(New Integer() {1999, 0, 0, -2147483648})
        Me.e3.Name = "e3"
        Me.e3.Size = New System.Drawing.Size(120, 21)
        Me.e3.TabIndex = 14
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(4, 98)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(23, 12)
        Me.Label33.TabIndex = 13
        Me.Label33.Text = "oSt"
        '
        'e2
        '
        Me.e2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.e2.FormattingEnabled = True
        Me.e2.Items.AddRange(New Object() {"0: no decimal point ", "1: decimal point is fixed to the ten bit", "2: decimal fixed in a hundred", "3: decimal point fixed in a thousand"})
        Me.e2.Location = New System.Drawing.Point(56, 62)
        Me.e2.Name = "e2"
        Me.e2.Size = New System.Drawing.Size(216, 20)
        Me.e2.TabIndex = 7
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(4, 63)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(23, 12)
        Me.Label31.TabIndex = 6
        Me.Label31.Text = "poi"
        '
        'e1
        '
        Me.e1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.e1.FormattingEnabled = True
        Me.e1.Items.AddRange(New Object() {"WRE", "S", "R", "B", "K", "N", "E", "J", "T", "Pt", "Cu5", "Cu10", "Mv", "rES", "3Lr", "U010", "U005", "U105", "i420", "i010", "U", "MA"})
        Me.e1.Location = New System.Drawing.Point(56, 28)
        Me.e1.Name = "e1"
        Me.e1.Size = New System.Drawing.Size(216, 20)
        Me.e1.TabIndex = 3
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(4, 28)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(17, 12)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "Sn"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.d5)
        Me.GroupBox3.Controls.Add(Me.d4)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.d3)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.d2)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.d1)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Location = New System.Drawing.Point(322, 450)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(298, 176)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Group4"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(198, 151)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 12)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "-1999~9999"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(198, 130)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(77, 12)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "-19999~32767"
        '
        'd5
        '
        Me.d5.DecimalPlaces = 3
        Me.d5.Location = New System.Drawing.Point(59, 149)
        Me.d5.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.d5.Minimum = New Decimal(New Integer() {1999, 0, 0, -2147483648})
        Me.d5.Name = "d5"
        Me.d5.Size = New System.Drawing.Size(120, 21)
        Me.d5.TabIndex = 10
        '
        'd4
        '
        Me.d4.DecimalPlaces = 3
        Me.d4.Location = New System.Drawing.Point(59, 121)
        Me.d4.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.d4.Minimum = New Decimal(New Integer() {19999, 0, 0, -2147483648})
        Me.d4.Name = "d4"
        Me.d4.Size = New System.Drawing.Size(120, 21)
        Me.d4.TabIndex = 9
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(7, 150)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 12)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "Hy"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(7, 121)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(17, 12)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "AL"
        '
        'd3
        '
        Me.d3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.d3.FormattingEnabled = True
        Me.d3.Items.AddRange(New Object() {"0: no physical output interface;", "1: from the main outlet of REL1 output;", "2: from the auxiliary port REL2 output 1;", "3: from the auxiliary 2 port REL3 output;", "4: from the auxiliary 3 port REL4 output;", "5: from the auxiliary port REL5 output 1;", "6: from the main outlet of REL6 output;"})
        Me.d3.Location = New System.Drawing.Point(59, 90)
        Me.d3.Name = "d3"
        Me.d3.Size = New System.Drawing.Size(216, 20)
        Me.d3.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Location = New System.Drawing.Point(7, 63)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(17, 12)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "AM"
        '
        'd2
        '
        Me.d2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.d2.FormattingEnabled = True
        Me.d2.Items.AddRange(New Object() {"0: no alarm", "1: single side back to the upper limit of the alarm: PV greater than AL3 generated alarm, PV less than AL3-Hy3 lift alarm.", "2: single side back to the lower limit of the alarm: PV less than AL3 to generate the alarm, PV greater than AL3+Hy3 lift the alarm.", "3: bilateral back to the upper limit of the alarm: PV greater than AL3+Hy3 generated alarm, PV less than AL3-Hy3 lift alarm.", "4: bilateral back to the lower limit of the alarm: PV less than AL3-Hy3 to generate the alarm, PV greater than AL3+Hy3 to lift the alarm.", "5: with the loop 1 set value alarm: PV-AL1 positive bias is positive and greater than AL3 less than AL3-Hy3 alarm, remove the alarm.", "6 and 1: loop negative deviation alarm set value: AL1- PV is positive and greater than AL3 less than AL3-Hy3 alarm, remove the alarm.", "7: with the loop 1 set value positive and negative deviation alarm: the absolute value of AL1 PV-, greater than AL3 to generate the alarm, less than AL3-Hy3 to lift the alarm.", "8: with the loop 1 set value positive and negative deviation within the alarm: the absolute value of AL1 PV-, less than AL3 generated alarm, greater than AL3+Hy3 to lift the alarm.", "9: sampling failure alarm: sampling over range, short circuit, open circuit to produce alarm, no fault alarm", "10: with the loop 2 set value alarm: PV-AL2 positive bias is positive and greater than AL3 less than AL3-Hy3 alarm, remove the alarm.", "11 and 2: loop negative deviation alarm set value: AL2- PV is positive and greater than AL3 less than AL3-Hy3 alarm, remove the alarm.", "12: with the loop 2 set value positive and negative deviation alarm: the absolute value of AL2 PV-, greater than AL3 to generate the alarm, less than AL3-Hy3 to lift the alarm.", "13: with the loop 2 set value positive and negative deviation within the alarm: the absolute value of AL2 PV-, less than AL3 generated alarm, greater than AL3+Hy3 to lift the alarm."})
        Me.d2.Location = New System.Drawing.Point(59, 60)
        Me.d2.Name = "d2"
        Me.d2.Size = New System.Drawing.Size(216, 20)
        Me.d2.TabIndex = 3
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(7, 92)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(17, 12)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "AS"
        '
        'd1
        '
        Me.d1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.d1.FormattingEnabled = True
        Me.d1.Items.AddRange(New Object() {"0:PV1", "1:PV2", "2:PV1-PV2", "3:(PV1+PV2)/2"})
        Me.d1.Location = New System.Drawing.Point(59, 26)
        Me.d1.Name = "d1"
        Me.d1.Size = New System.Drawing.Size(216, 20)
        Me.d1.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(7, 34)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(17, 12)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "AC"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.c5)
        Me.GroupBox4.Controls.Add(Me.c4)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.c3)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.c2)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.c1)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 450)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(298, 176)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Group3"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(198, 151)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(65, 12)
        Me.Label23.TabIndex = 12
        Me.Label23.Text = "-1999~9999"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(198, 130)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(77, 12)
        Me.Label24.TabIndex = 11
        Me.Label24.Text = "-19999~32767"
        '
        'c5
        '
        Me.c5.DecimalPlaces = 3
        Me.c5.Location = New System.Drawing.Point(59, 149)
        Me.c5.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.c5.Minimum = New Decimal(New Integer() {1999, 0, 0, -2147483648})
        Me.c5.Name = "c5"
        Me.c5.Size = New System.Drawing.Size(120, 21)
        Me.c5.TabIndex = 10
        '
        'c4
        '
        Me.c4.DecimalPlaces = 3
        Me.c4.Location = New System.Drawing.Point(59, 121)
        Me.c4.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.c4.Minimum = New Decimal(New Integer() {19999, 0, 0, -2147483648})
        Me.c4.Name = "c4"
        Me.c4.Size = New System.Drawing.Size(120, 21)
        Me.c4.TabIndex = 9
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(7, 150)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 12)
        Me.Label25.TabIndex = 8
        Me.Label25.Text = "Hy"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(7, 121)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 12)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "AL"
        '
        'c3
        '
        Me.c3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c3.FormattingEnabled = True
        Me.c3.Items.AddRange(New Object() {"0: no physical output interface;", "1: from the main outlet of REL1 output;", "2: from the auxiliary port REL2 output 1;", "3: from the auxiliary 2 port REL3 output;", "4: from the auxiliary 3 port REL4 output;", "5: from the auxiliary port REL5 output 1;", "6: from the main outlet of REL6 output;"})
        Me.c3.Location = New System.Drawing.Point(59, 90)
        Me.c3.Name = "c3"
        Me.c3.Size = New System.Drawing.Size(216, 20)
        Me.c3.TabIndex = 5
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Location = New System.Drawing.Point(7, 63)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(17, 12)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "AM"
        '
        'c2
        '
        Me.c2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c2.FormattingEnabled = True
        Me.c2.Items.AddRange(New Object() {"0: no alarm", "1: single side back to the upper limit of the alarm: PV greater than AL3 generated alarm, PV less than AL3-Hy3 lift alarm.", "2: single side back to the lower limit of the alarm: PV less than AL3 to generate the alarm, PV greater than AL3+Hy3 lift the alarm.", "3: bilateral back to the upper limit of the alarm: PV greater than AL3+Hy3 generated alarm, PV less than AL3-Hy3 lift alarm.", "4: bilateral back to the lower limit of the alarm: PV less than AL3-Hy3 to generate the alarm, PV greater than AL3+Hy3 to lift the alarm.", "5: with the loop 1 set value alarm: PV-AL1 positive bias is positive and greater than AL3 less than AL3-Hy3 alarm, remove the alarm.", "6 and 1: loop negative deviation alarm set value: AL1- PV is positive and greater than AL3 less than AL3-Hy3 alarm, remove the alarm.", "7: with the loop 1 set value positive and negative deviation alarm: the absolute value of AL1 PV-, greater than AL3 to generate the alarm, less than AL3-Hy3 to lift the alarm.", "8: with the loop 1 set value positive and negative deviation within the alarm: the absolute value of AL1 PV-, less than AL3 generated alarm, greater than AL3+Hy3 to lift the alarm.", "9: sampling failure alarm: sampling over range, short circuit, open circuit to produce alarm, no fault alarm", "10: with the loop 2 set value alarm: PV-AL2 positive bias is positive and greater than AL3 less than AL3-Hy3 alarm, remove the alarm.", "11 and 2: loop negative deviation alarm set value: AL2- PV is positive and greater than AL3 less than AL3-Hy3 alarm, remove the alarm.", "12: with the loop 2 set value positive and negative deviation alarm: the absolute value of AL2 PV-, greater than AL3 to generate the alarm, less than AL3-Hy3 to lift the alarm.", "13: with the loop 2 set value positive and negative deviation within the alarm: the absolute value of AL2 PV-, less than AL3 generated alarm, greater than AL3+Hy3 to lift the alarm."})
        Me.c2.Location = New System.Drawing.Point(59, 60)
        Me.c2.Name = "c2"
        Me.c2.Size = New System.Drawing.Size(216, 20)
        Me.c2.TabIndex = 3
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(7, 92)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(17, 12)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "AS"
        '
        'c1
        '
        Me.c1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c1.FormattingEnabled = True
        Me.c1.Items.AddRange(New Object() {"0:PV1", "1:PV2", "2:PV1-PV2", "3:(PV1+PV2)/2"})
        Me.c1.Location = New System.Drawing.Point(59, 26)
        Me.c1.Name = "c1"
        Me.c1.Size = New System.Drawing.Size(216, 20)
        Me.c1.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(7, 34)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(17, 12)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "AC"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.b5)
        Me.GroupBox2.Controls.Add(Me.b4)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.b3)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.b2)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.b1)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Location = New System.Drawing.Point(322, 268)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(298, 176)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Group2"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(198, 151)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "-1999~9999"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(198, 130)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 12)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "-19999~32767"
        '
        'b5
        '
        Me.b5.DecimalPlaces = 3
        Me.b5.Location = New System.Drawing.Point(59, 149)
        Me.b5.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.b5.Minimum = New Decimal(New Integer() {1999, 0, 0, -2147483648})
        Me.b5.Name = "b5"
        Me.b5.Size = New System.Drawing.Size(120, 21)
        Me.b5.TabIndex = 10
        '
        'b4
        '
        Me.b4.DecimalPlaces = 3
        Me.b4.Location = New System.Drawing.Point(59, 121)
        Me.b4.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.b4.Minimum = New Decimal(New Integer() {19999, 0, 0, -2147483648})
        Me.b4.Name = "b4"
        Me.b4.Size = New System.Drawing.Size(120, 21)
        Me.b4.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 150)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 12)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Hy"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 121)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(17, 12)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "AL"
        '
        'b3
        '
        Me.b3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.b3.FormattingEnabled = True
        Me.b3.Items.AddRange(New Object() {"0: no physical output interface;", "1: from the main outlet of REL1 output;", "2: from the auxiliary port REL2 output 1;", "3: from the auxiliary 2 port REL3 output;", "4: from the auxiliary 3 port REL4 output;", "5: from the auxiliary port REL5 output 1;", "6: from the main outlet of REL6 output;"})
        Me.b3.Location = New System.Drawing.Point(59, 90)
        Me.b3.Name = "b3"
        Me.b3.Size = New System.Drawing.Size(216, 20)
        Me.b3.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Location = New System.Drawing.Point(7, 63)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 12)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "AM"
        '
        'b2
        '
        Me.b2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.b2.FormattingEnabled = True
        Me.b2.Items.AddRange(New Object() {"0: no control, no alarm", "1: single side back to the positive (refrigeration) control or unilateral back to the upper limit of the alarm: PV greater than AL1 generated alarm, PV less than AL1-Hy1 lift alarm.", "2: single side back to the reverse (heating) control or unilateral back to the lower limit of the alarm: PV less than AL1 generated alarm, PV greater than AL1+Hy1 lift alarm.", "3: bilateral back to the difference between the positive (cooling) control or bilateral back to the upper limit of the alarm: PV greater than AL1+Hy1 generated alarm, PV less than AL1-Hy1 lift alarm.", "4: bilateral back to back differential (heating) control or bilateral back to the lower limit of the alarm: PV less than AL1-Hy1 generated alarm, PV greater than AL1+Hy1 lift alarm."})
        Me.b2.Location = New System.Drawing.Point(59, 60)
        Me.b2.Name = "b2"
        Me.b2.Size = New System.Drawing.Size(216, 20)
        Me.b2.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 92)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 12)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "AS"
        '
        'b1
        '
        Me.b1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.b1.FormattingEnabled = True
        Me.b1.Items.AddRange(New Object() {"0:PV1", "1:PV2", "2:PV1-PV2", "3:(PV1+PV2)/2"})
        Me.b1.Location = New System.Drawing.Point(59, 26)
        Me.b1.Name = "b1"
        Me.b1.Size = New System.Drawing.Size(216, 20)
        Me.b1.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 34)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 12)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "AC"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.a5)
        Me.GroupBox1.Controls.Add(Me.a4)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.a3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.a2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.a1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 268)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(298, 176)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Group1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(198, 151)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "-1999~9999"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(198, 130)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 12)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "-19999~32767"
        '
        'a5
        '
        Me.a5.DecimalPlaces = 3
        Me.a5.Location = New System.Drawing.Point(59, 149)
        Me.a5.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.a5.Minimum = New Decimal(New Integer() {1999, 0, 0, -2147483648})
        Me.a5.Name = "a5"
        Me.a5.Size = New System.Drawing.Size(120, 21)
        Me.a5.TabIndex = 10
        '
        'a4
        '
        Me.a4.DecimalPlaces = 3
        Me.a4.Location = New System.Drawing.Point(59, 121)
        Me.a4.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.a4.Minimum = New Decimal(New Integer() {19999, 0, 0, -2147483648})
        Me.a4.Name = "a4"
        Me.a4.Size = New System.Drawing.Size(120, 21)
        Me.a4.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 150)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Hy"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 121)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "AL"
        '
        'a3
        '
        Me.a3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a3.FormattingEnabled = True
        Me.a3.Items.AddRange(New Object() {"0: no physical output interface;", "1: from the main outlet of REL1 output;", "2: from the auxiliary port REL2 output 1;", "3: from the auxiliary 2 port REL3 output;", "4: from the auxiliary 3 port REL4 output;", "5: from the auxiliary port REL5 output 1;", "6: from the main outlet of REL6 output;"})
        Me.a3.Location = New System.Drawing.Point(59, 90)
        Me.a3.Name = "a3"
        Me.a3.Size = New System.Drawing.Size(216, 20)
        Me.a3.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Location = New System.Drawing.Point(7, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "AM"
        '
        'a2
        '
        Me.a2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a2.FormattingEnabled = True
        Me.a2.Items.AddRange(New Object() {"0: no control, no alarm", "1: single side back to the positive (refrigeration) control or unilateral back to the upper limit of the alarm: PV greater than AL1 generated alarm, PV less than AL1-Hy1 lift alarm.", "2: single side back to the reverse (heating) control or unilateral back to the lower limit of the alarm: PV less than AL1 generated alarm, PV greater than AL1+Hy1 lift alarm.", "3: bilateral back to the difference between the positive (cooling) control or bilateral back to the upper limit of the alarm: PV greater than AL1+Hy1 generated alarm, PV less than AL1-Hy1 lift alarm.", "4: bilateral back to back differential (heating) control or bilateral back to the lower limit of the alarm: PV less than AL1-Hy1 generated alarm, PV greater than AL1+Hy1 lift alarm."})
        Me.a2.Location = New System.Drawing.Point(59, 60)
        Me.a2.Name = "a2"
        Me.a2.Size = New System.Drawing.Size(216, 20)
        Me.a2.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "AS"
        '
        'a1
        '
        Me.a1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a1.FormattingEnabled = True
        Me.a1.Items.AddRange(New Object() {"0:PV1", "1:PV2", "2:PV1-PV2", "3:(PV1+PV2)/2"})
        Me.a1.Location = New System.Drawing.Point(59, 26)
        Me.a1.Name = "a1"
        Me.a1.Size = New System.Drawing.Size(216, 20)
        Me.a1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "AC"
        '
        'PanelTitle
        '
        Me.PanelTitle.BackColor = System.Drawing.Color.White
        Me.PanelTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelTitle.Controls.Add(Me.NameChannel)
        Me.PanelTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTitle.Location = New System.Drawing.Point(0, 0)
        Me.PanelTitle.Margin = New System.Windows.Forms.Padding(5)
        Me.PanelTitle.Name = "PanelTitle"
        Me.PanelTitle.Size = New System.Drawing.Size(724, 45)
        Me.PanelTitle.TabIndex = 5
        '
        'NameChannel
        '
        Me.NameChannel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.NameChannel.ForeColor = System.Drawing.Color.Red
        Me.NameChannel.Location = New System.Drawing.Point(0, 0)
        Me.NameChannel.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.NameChannel.Name = "NameChannel"
        Me.NameChannel.Size = New System.Drawing.Size(637, 43)
        Me.NameChannel.TabIndex = 0
        Me.NameChannel.Text = "CHAN01"
        Me.NameChannel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ChanPara3200Frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(987, 748)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelOpt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "ChanPara3200Frm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ChanPara3200Frm"
        Me.PanelOpt.ResumeLayout(False)
        Me.PanelOpt.PerformLayout()
        Me.GBox1.ResumeLayout(False)
        Me.GBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.h5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.h2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.h1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.h6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.g5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.g4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.g2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.f8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.f7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.f6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.f5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.f4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.f3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.e8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.e7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.e6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.e5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.e4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.e3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.d5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.d4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.c5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.b5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.b4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.a5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.a4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class

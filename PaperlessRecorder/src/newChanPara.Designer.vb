Partial Class newChanPara
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.PanelOpt = New System.Windows.Forms.Panel
        Me.cmbGropindex = New System.Windows.Forms.ComboBox
        Me.Btn2 = New System.Windows.Forms.Button
        Me.Btn1 = New System.Windows.Forms.Button
        Me.chPanel = New System.Windows.Forms.Panel
        Me.CmbDevs = New System.Windows.Forms.ComboBox
        Me.Lbl1 = New System.Windows.Forms.Label
        Me.GBox1 = New System.Windows.Forms.GroupBox
        Me.TxtSrc = New System.Windows.Forms.TextBox
        Me.BtnCopyChannel = New System.Windows.Forms.Button
        Me.CmbDec = New System.Windows.Forms.ComboBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.PanelTitle = New System.Windows.Forms.Panel
        Me.NameChannel = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.numLowDisp = New System.Windows.Forms.NumericUpDown
        Me.Label41 = New System.Windows.Forms.Label
        Me.numUpDisp = New System.Windows.Forms.NumericUpDown
        Me.LblLowDisp = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.LblUpDisp = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.numCtrlCyc = New System.Windows.Forms.NumericUpDown
        Me.Label50 = New System.Windows.Forms.Label
        Me.numDLP = New System.Windows.Forms.NumericUpDown
        Me.LblCtrlCyc = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.CmbPosNeg = New System.Windows.Forms.ComboBox
        Me.LblDLP = New System.Windows.Forms.Label
        Me.LblPosNeg = New System.Windows.Forms.Label
        Me.CmbCp = New System.Windows.Forms.ComboBox
        Me.LblCp = New System.Windows.Forms.Label
        Me.CmbOutMode = New System.Windows.Forms.ComboBox
        Me.LblOutMode = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.CmbPalm = New System.Windows.Forms.ComboBox
        Me.LblPalm = New System.Windows.Forms.Label
        Me.CmbCtrModel = New System.Windows.Forms.ComboBox
        Me.LblCtrModel = New System.Windows.Forms.Label
        Me.numDFilter = New System.Windows.Forms.NumericUpDown
        Me.CmbPoint = New System.Windows.Forms.ComboBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.LblPoint = New System.Windows.Forms.Label
        Me.LblDFilter = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.CmbTypeAlmLow = New System.Windows.Forms.ComboBox
        Me.CmbTypeAlmUp = New System.Windows.Forms.ComboBox
        Me.CmbTypeAlmDal = New System.Windows.Forms.ComboBox
        Me.LblPointF = New System.Windows.Forms.Label
        Me.LblSignF = New System.Windows.Forms.Label
        Me.LblSignT = New System.Windows.Forms.Label
        Me.LblSignP = New System.Windows.Forms.Label
        Me.CmbCpMode = New System.Windows.Forms.ComboBox
        Me.LblCpMode = New System.Windows.Forms.Label
        Me.LblAlmType = New System.Windows.Forms.Label
        Me.CmbSignT = New System.Windows.Forms.ComboBox
        Me.CmbSignP = New System.Windows.Forms.ComboBox
        Me.CmbSignF = New System.Windows.Forms.ComboBox
        Me.CmbPointF = New System.Windows.Forms.ComboBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Cut = New System.Windows.Forms.NumericUpDown
        Me.FluxK = New System.Windows.Forms.NumericUpDown
        Me.Label51 = New System.Windows.Forms.Label
        Me.LblCut = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.LblFluxK = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.numAlm3 = New System.Windows.Forms.NumericUpDown
        Me.CmbPointAlm = New System.Windows.Forms.ComboBox
        Me.LblAlm3 = New System.Windows.Forms.Label
        Me.LblPointAlm = New System.Windows.Forms.Label
        Me.CmbPointOut = New System.Windows.Forms.ComboBox
        Me.LblPointO = New System.Windows.Forms.Label
        Me.CmbFluxKp = New System.Windows.Forms.ComboBox
        Me.LblFluxKp = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.numOutILow = New System.Windows.Forms.NumericUpDown
        Me.Label24 = New System.Windows.Forms.Label
        Me.numOutIHigh = New System.Windows.Forms.NumericUpDown
        Me.LblOutILow = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.LblOutIHigh = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.numAlm1 = New System.Windows.Forms.NumericUpDown
        Me.Label28 = New System.Windows.Forms.Label
        Me.LblAlm1 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.numAlm2 = New System.Windows.Forms.NumericUpDown
        Me.LblAlm2 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.numHy = New System.Windows.Forms.NumericUpDown
        Me.numRT = New System.Windows.Forms.NumericUpDown
        Me.Label22 = New System.Windows.Forms.Label
        Me.LblHy = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.LblRT = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.numPID2 = New System.Windows.Forms.NumericUpDown
        Me.numPID1 = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.LblPID2 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.LblPID1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.numDalPV = New System.Windows.Forms.NumericUpDown
        Me.numSetValue = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.LblDalPV = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.LblSetValue = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.numLowMv = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.numUpMv = New System.Windows.Forms.NumericUpDown
        Me.LblLowMv = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.LblUpMv = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.numInter = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.CmbUnit = New System.Windows.Forms.ComboBox
        Me.LblInterval = New System.Windows.Forms.Label
        Me.LblUnit = New System.Windows.Forms.Label
        Me.CmbSN = New System.Windows.Forms.ComboBox
        Me.LblSN = New System.Windows.Forms.Label
        Me.CmbBoard = New System.Windows.Forms.ComboBox
        Me.LblBoard = New System.Windows.Forms.Label
        Me.WriteTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.PanelOpt.SuspendLayout()
        Me.GBox1.SuspendLayout()
        Me.PanelTitle.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.numLowDisp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUpDisp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.numCtrlCyc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDLP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.numDFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.Cut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FluxK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.numAlm3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.numOutILow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOutIHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.numAlm1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAlm2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.numHy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.numPID2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPID1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.numDalPV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSetValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.numLowMv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUpMv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.numInter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelOpt
        '
        Me.PanelOpt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelOpt.Controls.Add(Me.cmbGropindex)
        Me.PanelOpt.Controls.Add(Me.Btn2)
        Me.PanelOpt.Controls.Add(Me.Btn1)
        Me.PanelOpt.Controls.Add(Me.chPanel)
        Me.PanelOpt.Controls.Add(Me.CmbDevs)
        Me.PanelOpt.Controls.Add(Me.Lbl1)
        Me.PanelOpt.Controls.Add(Me.GBox1)
        Me.PanelOpt.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelOpt.Location = New System.Drawing.Point(735, 3)
        Me.PanelOpt.Margin = New System.Windows.Forms.Padding(5)
        Me.PanelOpt.Name = "PanelOpt"
        Me.PanelOpt.Size = New System.Drawing.Size(246, 715)
        Me.PanelOpt.TabIndex = 4
        '
        'cmbGropindex
        '
        Me.cmbGropindex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGropindex.FormattingEnabled = True
        Me.cmbGropindex.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "All"})
        Me.cmbGropindex.Location = New System.Drawing.Point(118, 226)
        Me.cmbGropindex.Margin = New System.Windows.Forms.Padding(5)
        Me.cmbGropindex.Name = "cmbGropindex"
        Me.cmbGropindex.Size = New System.Drawing.Size(100, 20)
        Me.cmbGropindex.TabIndex = 18
        '
        'Btn2
        '
        Me.Btn2.Image = Global.Paperless_Recorder.My.Resources.Resources.Set_32_11
        Me.Btn2.Location = New System.Drawing.Point(117, 245)
        Me.Btn2.Margin = New System.Windows.Forms.Padding(5)
        Me.Btn2.Name = "Btn2"
        Me.Btn2.Size = New System.Drawing.Size(103, 50)
        Me.Btn2.TabIndex = 3
        Me.Btn2.Text = "修改参数"
        Me.Btn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Btn2.UseVisualStyleBackColor = True
        '
        'Btn1
        '
        Me.Btn1.Image = Global.Paperless_Recorder.My.Resources.Resources.Config_32
        Me.Btn1.Location = New System.Drawing.Point(1, 224)
        Me.Btn1.Margin = New System.Windows.Forms.Padding(5)
        Me.Btn1.Name = "Btn1"
        Me.Btn1.Size = New System.Drawing.Size(103, 74)
        Me.Btn1.TabIndex = 2
        Me.Btn1.Text = "读取参数"
        Me.Btn1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Btn1.UseVisualStyleBackColor = True
        '
        'chPanel
        '
        Me.chPanel.AutoScroll = True
        Me.chPanel.BackColor = System.Drawing.Color.Transparent
        Me.chPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.chPanel.Location = New System.Drawing.Point(1, 46)
        Me.chPanel.Margin = New System.Windows.Forms.Padding(5)
        Me.chPanel.Name = "chPanel"
        Me.chPanel.Size = New System.Drawing.Size(230, 166)
        Me.chPanel.TabIndex = 17
        '
        'CmbDevs
        '
        Me.CmbDevs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDevs.FormattingEnabled = True
        Me.CmbDevs.Location = New System.Drawing.Point(88, 9)
        Me.CmbDevs.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbDevs.Name = "CmbDevs"
        Me.CmbDevs.Size = New System.Drawing.Size(115, 20)
        Me.CmbDevs.TabIndex = 13
        '
        'Lbl1
        '
        Me.Lbl1.AutoSize = True
        Me.Lbl1.BackColor = System.Drawing.Color.Transparent
        Me.Lbl1.Location = New System.Drawing.Point(5, 13)
        Me.Lbl1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Lbl1.Name = "Lbl1"
        Me.Lbl1.Size = New System.Drawing.Size(53, 12)
        Me.Lbl1.TabIndex = 12
        Me.Lbl1.Text = "仪表类型"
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
        'PanelTitle
        '
        Me.PanelTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelTitle.Controls.Add(Me.NameChannel)
        Me.PanelTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTitle.Location = New System.Drawing.Point(0, 0)
        Me.PanelTitle.Margin = New System.Windows.Forms.Padding(5)
        Me.PanelTitle.Name = "PanelTitle"
        Me.PanelTitle.Size = New System.Drawing.Size(732, 45)
        Me.PanelTitle.TabIndex = 5
        '
        'NameChannel
        '
        Me.NameChannel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameChannel.ForeColor = System.Drawing.Color.Red
        Me.NameChannel.Location = New System.Drawing.Point(0, 0)
        Me.NameChannel.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.NameChannel.Name = "NameChannel"
        Me.NameChannel.Size = New System.Drawing.Size(637, 43)
        Me.NameChannel.TabIndex = 0
        Me.NameChannel.Text = "CHAN01"
        Me.NameChannel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.PanelTitle)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(732, 715)
        Me.Panel1.TabIndex = 6
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.GroupBox10)
        Me.Panel2.Controls.Add(Me.GroupBox13)
        Me.Panel2.Controls.Add(Me.GroupBox12)
        Me.Panel2.Controls.Add(Me.GroupBox11)
        Me.Panel2.Controls.Add(Me.GroupBox9)
        Me.Panel2.Controls.Add(Me.GroupBox8)
        Me.Panel2.Controls.Add(Me.GroupBox6)
        Me.Panel2.Controls.Add(Me.GroupBox7)
        Me.Panel2.Controls.Add(Me.GroupBox5)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Location = New System.Drawing.Point(1, 47)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel2.Size = New System.Drawing.Size(737, 707)
        Me.Panel2.TabIndex = 6
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.numLowDisp)
        Me.GroupBox10.Controls.Add(Me.Label41)
        Me.GroupBox10.Controls.Add(Me.numUpDisp)
        Me.GroupBox10.Controls.Add(Me.LblLowDisp)
        Me.GroupBox10.Controls.Add(Me.Label39)
        Me.GroupBox10.Controls.Add(Me.LblUpDisp)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 324)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(340, 79)
        Me.GroupBox10.TabIndex = 118
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "10"
        '
        'numLowDisp
        '
        Me.numLowDisp.Location = New System.Drawing.Point(118, 46)
        Me.numLowDisp.Margin = New System.Windows.Forms.Padding(5)
        Me.numLowDisp.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.numLowDisp.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.numLowDisp.Name = "numLowDisp"
        Me.numLowDisp.Size = New System.Drawing.Size(107, 21)
        Me.numLowDisp.TabIndex = 20
        Me.numLowDisp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(231, 50)
        Me.Label41.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(77, 12)
        Me.Label41.TabIndex = 15
        Me.Label41.Text = "-9999～19999"
        '
        'numUpDisp
        '
        Me.numUpDisp.Location = New System.Drawing.Point(118, 15)
        Me.numUpDisp.Margin = New System.Windows.Forms.Padding(5)
        Me.numUpDisp.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.numUpDisp.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.numUpDisp.Name = "numUpDisp"
        Me.numUpDisp.Size = New System.Drawing.Size(107, 21)
        Me.numUpDisp.TabIndex = 20
        Me.numUpDisp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numUpDisp.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'LblLowDisp
        '
        Me.LblLowDisp.Location = New System.Drawing.Point(10, 50)
        Me.LblLowDisp.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblLowDisp.Name = "LblLowDisp"
        Me.LblLowDisp.Size = New System.Drawing.Size(105, 17)
        Me.LblLowDisp.TabIndex = 13
        Me.LblLowDisp.Text = "显示下限"
        Me.LblLowDisp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(230, 21)
        Me.Label39.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(77, 12)
        Me.Label39.TabIndex = 15
        Me.Label39.Text = "-9999～19999"
        '
        'LblUpDisp
        '
        Me.LblUpDisp.Location = New System.Drawing.Point(10, 21)
        Me.LblUpDisp.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblUpDisp.Name = "LblUpDisp"
        Me.LblUpDisp.Size = New System.Drawing.Size(105, 17)
        Me.LblUpDisp.TabIndex = 13
        Me.LblUpDisp.Text = "显示上限"
        Me.LblUpDisp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.numCtrlCyc)
        Me.GroupBox13.Controls.Add(Me.Label50)
        Me.GroupBox13.Controls.Add(Me.numDLP)
        Me.GroupBox13.Controls.Add(Me.LblCtrlCyc)
        Me.GroupBox13.Controls.Add(Me.Label55)
        Me.GroupBox13.Controls.Add(Me.CmbPosNeg)
        Me.GroupBox13.Controls.Add(Me.LblDLP)
        Me.GroupBox13.Controls.Add(Me.LblPosNeg)
        Me.GroupBox13.Controls.Add(Me.CmbCp)
        Me.GroupBox13.Controls.Add(Me.LblCp)
        Me.GroupBox13.Controls.Add(Me.CmbOutMode)
        Me.GroupBox13.Controls.Add(Me.LblOutMode)
        Me.GroupBox13.Location = New System.Drawing.Point(352, 550)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(340, 139)
        Me.GroupBox13.TabIndex = 117
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "13"
        '
        'numCtrlCyc
        '
        Me.numCtrlCyc.Location = New System.Drawing.Point(112, 19)
        Me.numCtrlCyc.Margin = New System.Windows.Forms.Padding(5)
        Me.numCtrlCyc.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numCtrlCyc.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numCtrlCyc.Name = "numCtrlCyc"
        Me.numCtrlCyc.Size = New System.Drawing.Size(107, 21)
        Me.numCtrlCyc.TabIndex = 20
        Me.numCtrlCyc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(233, 21)
        Me.Label50.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(41, 12)
        Me.Label50.TabIndex = 18
        Me.Label50.Text = "0～255"
        '
        'numDLP
        '
        Me.numDLP.Location = New System.Drawing.Point(112, 78)
        Me.numDLP.Margin = New System.Windows.Forms.Padding(5)
        Me.numDLP.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numDLP.Name = "numDLP"
        Me.numDLP.Size = New System.Drawing.Size(107, 21)
        Me.numDLP.TabIndex = 21
        Me.numDLP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblCtrlCyc
        '
        Me.LblCtrlCyc.Location = New System.Drawing.Point(4, 22)
        Me.LblCtrlCyc.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblCtrlCyc.Name = "LblCtrlCyc"
        Me.LblCtrlCyc.Size = New System.Drawing.Size(105, 17)
        Me.LblCtrlCyc.TabIndex = 16
        Me.LblCtrlCyc.Text = "控制周期"
        Me.LblCtrlCyc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(233, 83)
        Me.Label55.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(41, 12)
        Me.Label55.TabIndex = 20
        Me.Label55.Text = "0～255"
        '
        'CmbPosNeg
        '
        Me.CmbPosNeg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPosNeg.FormattingEnabled = True
        Me.CmbPosNeg.Items.AddRange(New Object() {"正", "反"})
        Me.CmbPosNeg.Location = New System.Drawing.Point(282, 47)
        Me.CmbPosNeg.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbPosNeg.Name = "CmbPosNeg"
        Me.CmbPosNeg.Size = New System.Drawing.Size(47, 20)
        Me.CmbPosNeg.TabIndex = 1
        '
        'LblDLP
        '
        Me.LblDLP.Location = New System.Drawing.Point(4, 83)
        Me.LblDLP.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblDLP.Name = "LblDLP"
        Me.LblDLP.Size = New System.Drawing.Size(105, 18)
        Me.LblDLP.TabIndex = 10
        Me.LblDLP.Text = "超调抑制"
        Me.LblDLP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPosNeg
        '
        Me.LblPosNeg.Location = New System.Drawing.Point(220, 51)
        Me.LblPosNeg.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblPosNeg.Name = "LblPosNeg"
        Me.LblPosNeg.Size = New System.Drawing.Size(61, 14)
        Me.LblPosNeg.TabIndex = 0
        Me.LblPosNeg.Text = "正反作用"
        Me.LblPosNeg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbCp
        '
        Me.CmbCp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCp.FormattingEnabled = True
        Me.CmbCp.Items.AddRange(New Object() {"无", "有补偿"})
        Me.CmbCp.Location = New System.Drawing.Point(112, 49)
        Me.CmbCp.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbCp.Name = "CmbCp"
        Me.CmbCp.Size = New System.Drawing.Size(107, 20)
        Me.CmbCp.TabIndex = 13
        '
        'LblCp
        '
        Me.LblCp.Location = New System.Drawing.Point(4, 51)
        Me.LblCp.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblCp.Name = "LblCp"
        Me.LblCp.Size = New System.Drawing.Size(105, 20)
        Me.LblCp.TabIndex = 12
        Me.LblCp.Text = "冷端补偿"
        Me.LblCp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbOutMode
        '
        Me.CmbOutMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOutMode.FormattingEnabled = True
        Me.CmbOutMode.Items.AddRange(New Object() {"过零触发", "继电器", "0-10mA", "4-20mA", "Free"})
        Me.CmbOutMode.Location = New System.Drawing.Point(112, 108)
        Me.CmbOutMode.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbOutMode.Name = "CmbOutMode"
        Me.CmbOutMode.Size = New System.Drawing.Size(107, 20)
        Me.CmbOutMode.TabIndex = 11
        '
        'LblOutMode
        '
        Me.LblOutMode.Location = New System.Drawing.Point(4, 113)
        Me.LblOutMode.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblOutMode.Name = "LblOutMode"
        Me.LblOutMode.Size = New System.Drawing.Size(105, 17)
        Me.LblOutMode.TabIndex = 10
        Me.LblOutMode.Text = "输出方式"
        Me.LblOutMode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.CmbPalm)
        Me.GroupBox12.Controls.Add(Me.LblPalm)
        Me.GroupBox12.Controls.Add(Me.CmbCtrModel)
        Me.GroupBox12.Controls.Add(Me.LblCtrModel)
        Me.GroupBox12.Controls.Add(Me.numDFilter)
        Me.GroupBox12.Controls.Add(Me.CmbPoint)
        Me.GroupBox12.Controls.Add(Me.Label56)
        Me.GroupBox12.Controls.Add(Me.LblPoint)
        Me.GroupBox12.Controls.Add(Me.LblDFilter)
        Me.GroupBox12.Location = New System.Drawing.Point(5, 550)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(340, 139)
        Me.GroupBox12.TabIndex = 116
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "12"
        '
        'CmbPalm
        '
        Me.CmbPalm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPalm.FormattingEnabled = True
        Me.CmbPalm.Items.AddRange(New Object() {"上下限报警", "自动清0定量加注", "手动清0定量加注"})
        Me.CmbPalm.Location = New System.Drawing.Point(118, 107)
        Me.CmbPalm.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbPalm.Name = "CmbPalm"
        Me.CmbPalm.Size = New System.Drawing.Size(107, 20)
        Me.CmbPalm.TabIndex = 11
        '
        'LblPalm
        '
        Me.LblPalm.Location = New System.Drawing.Point(10, 110)
        Me.LblPalm.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblPalm.Name = "LblPalm"
        Me.LblPalm.Size = New System.Drawing.Size(105, 17)
        Me.LblPalm.TabIndex = 10
        Me.LblPalm.Text = "PALM"
        Me.LblPalm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbCtrModel
        '
        Me.CmbCtrModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCtrModel.FormattingEnabled = True
        Me.CmbCtrModel.Items.AddRange(New Object() {"位式", "PID", "自整定", "手动"})
        Me.CmbCtrModel.Location = New System.Drawing.Point(118, 76)
        Me.CmbCtrModel.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbCtrModel.Name = "CmbCtrModel"
        Me.CmbCtrModel.Size = New System.Drawing.Size(107, 20)
        Me.CmbCtrModel.TabIndex = 9
        '
        'LblCtrModel
        '
        Me.LblCtrModel.Location = New System.Drawing.Point(10, 81)
        Me.LblCtrModel.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblCtrModel.Name = "LblCtrModel"
        Me.LblCtrModel.Size = New System.Drawing.Size(105, 17)
        Me.LblCtrModel.TabIndex = 8
        Me.LblCtrModel.Text = "控制方式"
        Me.LblCtrModel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numDFilter
        '
        Me.numDFilter.Location = New System.Drawing.Point(118, 45)
        Me.numDFilter.Margin = New System.Windows.Forms.Padding(5)
        Me.numDFilter.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numDFilter.Name = "numDFilter"
        Me.numDFilter.Size = New System.Drawing.Size(107, 21)
        Me.numDFilter.TabIndex = 21
        Me.numDFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmbPoint
        '
        Me.CmbPoint.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPoint.FormattingEnabled = True
        Me.CmbPoint.Items.AddRange(New Object() {"0", "0.1", "0.01", "0.001"})
        Me.CmbPoint.Location = New System.Drawing.Point(118, 18)
        Me.CmbPoint.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbPoint.Name = "CmbPoint"
        Me.CmbPoint.Size = New System.Drawing.Size(107, 20)
        Me.CmbPoint.TabIndex = 9
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(234, 50)
        Me.Label56.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(41, 12)
        Me.Label56.TabIndex = 20
        Me.Label56.Text = "0～255"
        '
        'LblPoint
        '
        Me.LblPoint.Location = New System.Drawing.Point(10, 22)
        Me.LblPoint.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblPoint.Name = "LblPoint"
        Me.LblPoint.Size = New System.Drawing.Size(105, 17)
        Me.LblPoint.TabIndex = 8
        Me.LblPoint.Text = "小数点"
        Me.LblPoint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDFilter
        '
        Me.LblDFilter.Location = New System.Drawing.Point(10, 49)
        Me.LblDFilter.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblDFilter.Name = "LblDFilter"
        Me.LblDFilter.Size = New System.Drawing.Size(105, 17)
        Me.LblDFilter.TabIndex = 8
        Me.LblDFilter.Text = "滤波系数FIL"
        Me.LblDFilter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.CmbTypeAlmLow)
        Me.GroupBox11.Controls.Add(Me.CmbTypeAlmUp)
        Me.GroupBox11.Controls.Add(Me.CmbTypeAlmDal)
        Me.GroupBox11.Controls.Add(Me.LblPointF)
        Me.GroupBox11.Controls.Add(Me.LblSignF)
        Me.GroupBox11.Controls.Add(Me.LblSignT)
        Me.GroupBox11.Controls.Add(Me.LblSignP)
        Me.GroupBox11.Controls.Add(Me.CmbCpMode)
        Me.GroupBox11.Controls.Add(Me.LblCpMode)
        Me.GroupBox11.Controls.Add(Me.LblAlmType)
        Me.GroupBox11.Controls.Add(Me.CmbSignT)
        Me.GroupBox11.Controls.Add(Me.CmbSignP)
        Me.GroupBox11.Controls.Add(Me.CmbSignF)
        Me.GroupBox11.Controls.Add(Me.CmbPointF)
        Me.GroupBox11.Location = New System.Drawing.Point(352, 408)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(340, 139)
        Me.GroupBox11.TabIndex = 111
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "11"
        '
        'CmbTypeAlmLow
        '
        Me.CmbTypeAlmLow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTypeAlmLow.FormattingEnabled = True
        Me.CmbTypeAlmLow.Items.AddRange(New Object() {"OFF", "Low"})
        Me.CmbTypeAlmLow.Location = New System.Drawing.Point(188, 13)
        Me.CmbTypeAlmLow.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbTypeAlmLow.Name = "CmbTypeAlmLow"
        Me.CmbTypeAlmLow.Size = New System.Drawing.Size(70, 20)
        Me.CmbTypeAlmLow.TabIndex = 26
        '
        'CmbTypeAlmUp
        '
        Me.CmbTypeAlmUp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTypeAlmUp.FormattingEnabled = True
        Me.CmbTypeAlmUp.Items.AddRange(New Object() {"OFF", "High"})
        Me.CmbTypeAlmUp.Location = New System.Drawing.Point(112, 13)
        Me.CmbTypeAlmUp.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbTypeAlmUp.Name = "CmbTypeAlmUp"
        Me.CmbTypeAlmUp.Size = New System.Drawing.Size(70, 20)
        Me.CmbTypeAlmUp.TabIndex = 25
        '
        'CmbTypeAlmDal
        '
        Me.CmbTypeAlmDal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTypeAlmDal.Items.AddRange(New Object() {"OFF", "DAL"})
        Me.CmbTypeAlmDal.Location = New System.Drawing.Point(262, 14)
        Me.CmbTypeAlmDal.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbTypeAlmDal.Name = "CmbTypeAlmDal"
        Me.CmbTypeAlmDal.Size = New System.Drawing.Size(70, 20)
        Me.CmbTypeAlmDal.TabIndex = 24
        '
        'LblPointF
        '
        Me.LblPointF.Location = New System.Drawing.Point(186, 109)
        Me.LblPointF.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblPointF.Name = "LblPointF"
        Me.LblPointF.Size = New System.Drawing.Size(75, 21)
        Me.LblPointF.TabIndex = 23
        Me.LblPointF.Text = "流量小数位"
        Me.LblPointF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSignF
        '
        Me.LblSignF.Location = New System.Drawing.Point(4, 81)
        Me.LblSignF.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblSignF.Name = "LblSignF"
        Me.LblSignF.Size = New System.Drawing.Size(105, 17)
        Me.LblSignF.TabIndex = 22
        Me.LblSignF.Text = "流量信号类型"
        Me.LblSignF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSignT
        '
        Me.LblSignT.Location = New System.Drawing.Point(178, 79)
        Me.LblSignT.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblSignT.Name = "LblSignT"
        Me.LblSignT.Size = New System.Drawing.Size(86, 20)
        Me.LblSignT.TabIndex = 21
        Me.LblSignT.Text = "温度信号类型"
        Me.LblSignT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSignP
        '
        Me.LblSignP.Location = New System.Drawing.Point(4, 111)
        Me.LblSignP.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblSignP.Name = "LblSignP"
        Me.LblSignP.Size = New System.Drawing.Size(105, 17)
        Me.LblSignP.TabIndex = 20
        Me.LblSignP.Text = "压力信号类型"
        Me.LblSignP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbCpMode
        '
        Me.CmbCpMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCpMode.FormattingEnabled = True
        Me.CmbCpMode.Items.AddRange(New Object() {"无补偿", "压缩气体", "饱和蒸汽1", "饱和蒸汽2", "过热蒸汽", "液态氨"})
        Me.CmbCpMode.Location = New System.Drawing.Point(112, 47)
        Me.CmbCpMode.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbCpMode.Name = "CmbCpMode"
        Me.CmbCpMode.Size = New System.Drawing.Size(217, 20)
        Me.CmbCpMode.TabIndex = 15
        '
        'LblCpMode
        '
        Me.LblCpMode.Location = New System.Drawing.Point(4, 48)
        Me.LblCpMode.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblCpMode.Name = "LblCpMode"
        Me.LblCpMode.Size = New System.Drawing.Size(105, 17)
        Me.LblCpMode.TabIndex = 14
        Me.LblCpMode.Text = "补偿方式"
        Me.LblCpMode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblAlmType
        '
        Me.LblAlmType.Location = New System.Drawing.Point(4, 17)
        Me.LblAlmType.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblAlmType.Name = "LblAlmType"
        Me.LblAlmType.Size = New System.Drawing.Size(105, 17)
        Me.LblAlmType.TabIndex = 16
        Me.LblAlmType.Text = "报警类型"
        Me.LblAlmType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbSignT
        '
        Me.CmbSignT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSignT.FormattingEnabled = True
        Me.CmbSignT.Items.AddRange(New Object() {"Pt100", "K", "E", "T", "J"})
        Me.CmbSignT.Location = New System.Drawing.Point(268, 79)
        Me.CmbSignT.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbSignT.Name = "CmbSignT"
        Me.CmbSignT.Size = New System.Drawing.Size(62, 20)
        Me.CmbSignT.TabIndex = 1
        '
        'CmbSignP
        '
        Me.CmbSignP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSignP.FormattingEnabled = True
        Me.CmbSignP.Items.AddRange(New Object() {"0-10mA", "4-20mA"})
        Me.CmbSignP.Location = New System.Drawing.Point(112, 109)
        Me.CmbSignP.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbSignP.Name = "CmbSignP"
        Me.CmbSignP.Size = New System.Drawing.Size(65, 20)
        Me.CmbSignP.TabIndex = 1
        '
        'CmbSignF
        '
        Me.CmbSignF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSignF.FormattingEnabled = True
        Me.CmbSignF.Items.AddRange(New Object() {"Fr", "0-10mA/0-5V", "4-20mA/1-5V"})
        Me.CmbSignF.Location = New System.Drawing.Point(112, 79)
        Me.CmbSignF.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbSignF.Name = "CmbSignF"
        Me.CmbSignF.Size = New System.Drawing.Size(65, 20)
        Me.CmbSignF.TabIndex = 1
        '
        'CmbPointF
        '
        Me.CmbPointF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPointF.FormattingEnabled = True
        Me.CmbPointF.Items.AddRange(New Object() {"0", "0.1", "0.01", "0.001"})
        Me.CmbPointF.Location = New System.Drawing.Point(267, 109)
        Me.CmbPointF.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbPointF.Name = "CmbPointF"
        Me.CmbPointF.Size = New System.Drawing.Size(62, 20)
        Me.CmbPointF.TabIndex = 11
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Cut)
        Me.GroupBox9.Controls.Add(Me.FluxK)
        Me.GroupBox9.Controls.Add(Me.Label51)
        Me.GroupBox9.Controls.Add(Me.LblCut)
        Me.GroupBox9.Controls.Add(Me.Label25)
        Me.GroupBox9.Controls.Add(Me.LblFluxK)
        Me.GroupBox9.Location = New System.Drawing.Point(353, 325)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(340, 79)
        Me.GroupBox9.TabIndex = 109
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "9"
        '
        'Cut
        '
        Me.Cut.Location = New System.Drawing.Point(112, 48)
        Me.Cut.Margin = New System.Windows.Forms.Padding(5)
        Me.Cut.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Cut.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.Cut.Name = "Cut"
        Me.Cut.Size = New System.Drawing.Size(107, 21)
        Me.Cut.TabIndex = 20
        Me.Cut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FluxK
        '
        Me.FluxK.Location = New System.Drawing.Point(112, 19)
        Me.FluxK.Margin = New System.Windows.Forms.Padding(5)
        Me.FluxK.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.FluxK.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.FluxK.Name = "FluxK"
        Me.FluxK.Size = New System.Drawing.Size(107, 21)
        Me.FluxK.TabIndex = 20
        Me.FluxK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(233, 54)
        Me.Label51.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(47, 12)
        Me.Label51.TabIndex = 3
        Me.Label51.Text = "0～9999"
        '
        'LblCut
        '
        Me.LblCut.Location = New System.Drawing.Point(4, 54)
        Me.LblCut.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblCut.Name = "LblCut"
        Me.LblCut.Size = New System.Drawing.Size(105, 17)
        Me.LblCut.TabIndex = 0
        Me.LblCut.Text = "小信号切除"
        Me.LblCut.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(233, 25)
        Me.Label25.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(86, 15)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "-9999～19999"
        '
        'LblFluxK
        '
        Me.LblFluxK.Location = New System.Drawing.Point(4, 25)
        Me.LblFluxK.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblFluxK.Name = "LblFluxK"
        Me.LblFluxK.Size = New System.Drawing.Size(105, 17)
        Me.LblFluxK.TabIndex = 0
        Me.LblFluxK.Text = "流量常数K"
        Me.LblFluxK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label1)
        Me.GroupBox8.Controls.Add(Me.numAlm3)
        Me.GroupBox8.Controls.Add(Me.CmbPointAlm)
        Me.GroupBox8.Controls.Add(Me.LblAlm3)
        Me.GroupBox8.Controls.Add(Me.LblPointAlm)
        Me.GroupBox8.Controls.Add(Me.CmbPointOut)
        Me.GroupBox8.Controls.Add(Me.LblPointO)
        Me.GroupBox8.Controls.Add(Me.CmbFluxKp)
        Me.GroupBox8.Controls.Add(Me.LblFluxKp)
        Me.GroupBox8.Location = New System.Drawing.Point(5, 407)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(340, 139)
        Me.GroupBox8.TabIndex = 105
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "8"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(228, 17)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "-9999～19999"
        '
        'numAlm3
        '
        Me.numAlm3.Location = New System.Drawing.Point(118, 15)
        Me.numAlm3.Margin = New System.Windows.Forms.Padding(5)
        Me.numAlm3.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.numAlm3.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.numAlm3.Name = "numAlm3"
        Me.numAlm3.Size = New System.Drawing.Size(107, 21)
        Me.numAlm3.TabIndex = 23
        Me.numAlm3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmbPointAlm
        '
        Me.CmbPointAlm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPointAlm.FormattingEnabled = True
        Me.CmbPointAlm.Items.AddRange(New Object() {"0", "0.1", "0.01", "0.001"})
        Me.CmbPointAlm.Location = New System.Drawing.Point(118, 109)
        Me.CmbPointAlm.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbPointAlm.Name = "CmbPointAlm"
        Me.CmbPointAlm.Size = New System.Drawing.Size(107, 20)
        Me.CmbPointAlm.TabIndex = 11
        '
        'LblAlm3
        '
        Me.LblAlm3.Location = New System.Drawing.Point(10, 20)
        Me.LblAlm3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblAlm3.Name = "LblAlm3"
        Me.LblAlm3.Size = New System.Drawing.Size(105, 15)
        Me.LblAlm3.TabIndex = 21
        Me.LblAlm3.Text = "上限报警"
        Me.LblAlm3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPointAlm
        '
        Me.LblPointAlm.Location = New System.Drawing.Point(49, 107)
        Me.LblPointAlm.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblPointAlm.Name = "LblPointAlm"
        Me.LblPointAlm.Size = New System.Drawing.Size(67, 20)
        Me.LblPointAlm.TabIndex = 10
        Me.LblPointAlm.Text = "报警小数位"
        Me.LblPointAlm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbPointOut
        '
        Me.CmbPointOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPointOut.FormattingEnabled = True
        Me.CmbPointOut.Items.AddRange(New Object() {"0", "0.1", "0.01", "0.001"})
        Me.CmbPointOut.Location = New System.Drawing.Point(118, 78)
        Me.CmbPointOut.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbPointOut.Name = "CmbPointOut"
        Me.CmbPointOut.Size = New System.Drawing.Size(107, 20)
        Me.CmbPointOut.TabIndex = 11
        '
        'LblPointO
        '
        Me.LblPointO.Location = New System.Drawing.Point(10, 82)
        Me.LblPointO.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblPointO.Name = "LblPointO"
        Me.LblPointO.Size = New System.Drawing.Size(105, 17)
        Me.LblPointO.TabIndex = 10
        Me.LblPointO.Text = "变送输出小数位"
        Me.LblPointO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbFluxKp
        '
        Me.CmbFluxKp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFluxKp.FormattingEnabled = True
        Me.CmbFluxKp.Items.AddRange(New Object() {"0.001脉冲/m3", "0.01脉冲/m3", "0.1脉冲/m3", "1脉冲/m3", "10脉冲/m3", "100脉冲/m3"})
        Me.CmbFluxKp.Location = New System.Drawing.Point(118, 47)
        Me.CmbFluxKp.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbFluxKp.Name = "CmbFluxKp"
        Me.CmbFluxKp.Size = New System.Drawing.Size(107, 20)
        Me.CmbFluxKp.TabIndex = 13
        '
        'LblFluxKp
        '
        Me.LblFluxKp.Location = New System.Drawing.Point(10, 53)
        Me.LblFluxKp.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblFluxKp.Name = "LblFluxKp"
        Me.LblFluxKp.Size = New System.Drawing.Size(105, 17)
        Me.LblFluxKp.TabIndex = 12
        Me.LblFluxKp.Text = "流量常数系数单位"
        Me.LblFluxKp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.numOutILow)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.numOutIHigh)
        Me.GroupBox6.Controls.Add(Me.LblOutILow)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.LblOutIHigh)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 241)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(340, 79)
        Me.GroupBox6.TabIndex = 104
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "6"
        '
        'numOutILow
        '
        Me.numOutILow.DecimalPlaces = 3
        Me.numOutILow.Location = New System.Drawing.Point(118, 47)
        Me.numOutILow.Margin = New System.Windows.Forms.Padding(5)
        Me.numOutILow.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numOutILow.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.numOutILow.Name = "numOutILow"
        Me.numOutILow.Size = New System.Drawing.Size(107, 21)
        Me.numOutILow.TabIndex = 20
        Me.numOutILow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(239, 53)
        Me.Label24.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(47, 12)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "0～25.0"
        '
        'numOutIHigh
        '
        Me.numOutIHigh.DecimalPlaces = 3
        Me.numOutIHigh.Location = New System.Drawing.Point(118, 16)
        Me.numOutIHigh.Margin = New System.Windows.Forms.Padding(5)
        Me.numOutIHigh.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numOutIHigh.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.numOutIHigh.Name = "numOutIHigh"
        Me.numOutIHigh.Size = New System.Drawing.Size(107, 21)
        Me.numOutIHigh.TabIndex = 20
        Me.numOutIHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblOutILow
        '
        Me.LblOutILow.Location = New System.Drawing.Point(10, 53)
        Me.LblOutILow.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblOutILow.Name = "LblOutILow"
        Me.LblOutILow.Size = New System.Drawing.Size(105, 17)
        Me.LblOutILow.TabIndex = 0
        Me.LblOutILow.Text = "电流输出下限"
        Me.LblOutILow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(239, 22)
        Me.Label26.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(47, 12)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "0～25.0"
        '
        'LblOutIHigh
        '
        Me.LblOutIHigh.Location = New System.Drawing.Point(10, 22)
        Me.LblOutIHigh.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblOutIHigh.Name = "LblOutIHigh"
        Me.LblOutIHigh.Size = New System.Drawing.Size(105, 17)
        Me.LblOutIHigh.TabIndex = 0
        Me.LblOutIHigh.Text = "电流输出上限"
        Me.LblOutIHigh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.numAlm1)
        Me.GroupBox7.Controls.Add(Me.Label28)
        Me.GroupBox7.Controls.Add(Me.LblAlm1)
        Me.GroupBox7.Controls.Add(Me.Label32)
        Me.GroupBox7.Controls.Add(Me.numAlm2)
        Me.GroupBox7.Controls.Add(Me.LblAlm2)
        Me.GroupBox7.Location = New System.Drawing.Point(353, 240)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(340, 79)
        Me.GroupBox7.TabIndex = 91
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "7"
        '
        'numAlm1
        '
        Me.numAlm1.Location = New System.Drawing.Point(112, 17)
        Me.numAlm1.Margin = New System.Windows.Forms.Padding(5)
        Me.numAlm1.Maximum = New Decimal(New Integer() {19999, 0, 0, 0})
        Me.numAlm1.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.numAlm1.Name = "numAlm1"
        Me.numAlm1.Size = New System.Drawing.Size(107, 21)
        Me.numAlm1.TabIndex = 20
        Me.numAlm1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(233, 23)
        Me.Label28.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(77, 12)
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "-9999～19999"
        '
        'LblAlm1
        '
        Me.LblAlm1.Location = New System.Drawing.Point(4, 21)
        Me.LblAlm1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblAlm1.Name = "LblAlm1"
        Me.LblAlm1.Size = New System.Drawing.Size(105, 17)
        Me.LblAlm1.TabIndex = 4
        Me.LblAlm1.Text = "偏差报警"
        Me.LblAlm1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(233, 51)
        Me.Label32.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(77, 12)
        Me.Label32.TabIndex = 6
        Me.Label32.Text = "-9999～19999"
        '
        'numAlm2
        '
        Me.numAlm2.Location = New System.Drawing.Point(112, 48)
        Me.numAlm2.Margin = New System.Windows.Forms.Padding(5)
        Me.numAlm2.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.numAlm2.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.numAlm2.Name = "numAlm2"
        Me.numAlm2.Size = New System.Drawing.Size(107, 21)
        Me.numAlm2.TabIndex = 20
        Me.numAlm2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblAlm2
        '
        Me.LblAlm2.Location = New System.Drawing.Point(4, 49)
        Me.LblAlm2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblAlm2.Name = "LblAlm2"
        Me.LblAlm2.Size = New System.Drawing.Size(105, 17)
        Me.LblAlm2.TabIndex = 4
        Me.LblAlm2.Text = "下限报警"
        Me.LblAlm2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.numHy)
        Me.GroupBox5.Controls.Add(Me.numRT)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.LblHy)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.LblRT)
        Me.GroupBox5.Location = New System.Drawing.Point(353, 156)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(340, 81)
        Me.GroupBox5.TabIndex = 79
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "5"
        '
        'numHy
        '
        Me.numHy.Location = New System.Drawing.Point(112, 46)
        Me.numHy.Margin = New System.Windows.Forms.Padding(5)
        Me.numHy.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.numHy.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.numHy.Name = "numHy"
        Me.numHy.Size = New System.Drawing.Size(107, 21)
        Me.numHy.TabIndex = 20
        Me.numHy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numRT
        '
        Me.numRT.Location = New System.Drawing.Point(112, 17)
        Me.numRT.Margin = New System.Windows.Forms.Padding(5)
        Me.numRT.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.numRT.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.numRT.Name = "numRT"
        Me.numRT.Size = New System.Drawing.Size(107, 21)
        Me.numRT.TabIndex = 20
        Me.numRT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(233, 52)
        Me.Label22.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 12)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "-9999～19999"
        '
        'LblHy
        '
        Me.LblHy.Location = New System.Drawing.Point(4, 52)
        Me.LblHy.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblHy.Name = "LblHy"
        Me.LblHy.Size = New System.Drawing.Size(105, 17)
        Me.LblHy.TabIndex = 4
        Me.LblHy.Text = "回差"
        Me.LblHy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(233, 21)
        Me.Label20.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 12)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "-9999～19999"
        '
        'LblRT
        '
        Me.LblRT.Location = New System.Drawing.Point(4, 19)
        Me.LblRT.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblRT.Name = "LblRT"
        Me.LblRT.Size = New System.Drawing.Size(105, 17)
        Me.LblRT.TabIndex = 4
        Me.LblRT.Text = "RT"
        Me.LblRT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.numPID2)
        Me.GroupBox4.Controls.Add(Me.numPID1)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.LblPID2)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.LblPID1)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 156)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(340, 81)
        Me.GroupBox4.TabIndex = 76
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "4"
        '
        'numPID2
        '
        Me.numPID2.Location = New System.Drawing.Point(118, 14)
        Me.numPID2.Margin = New System.Windows.Forms.Padding(5)
        Me.numPID2.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.numPID2.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.numPID2.Name = "numPID2"
        Me.numPID2.Size = New System.Drawing.Size(107, 21)
        Me.numPID2.TabIndex = 20
        Me.numPID2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numPID1
        '
        Me.numPID1.Location = New System.Drawing.Point(118, 46)
        Me.numPID1.Margin = New System.Windows.Forms.Padding(5)
        Me.numPID1.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.numPID1.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.numPID1.Name = "numPID1"
        Me.numPID1.Size = New System.Drawing.Size(107, 21)
        Me.numPID1.TabIndex = 20
        Me.numPID1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(235, 20)
        Me.Label18.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 12)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "-1999～19999"
        '
        'LblPID2
        '
        Me.LblPID2.Location = New System.Drawing.Point(9, 20)
        Me.LblPID2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblPID2.Name = "LblPID2"
        Me.LblPID2.Size = New System.Drawing.Size(105, 17)
        Me.LblPID2.TabIndex = 4
        Me.LblPID2.Text = "PID2"
        Me.LblPID2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(235, 52)
        Me.Label16.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 12)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "-1999～19999"
        '
        'LblPID1
        '
        Me.LblPID1.Location = New System.Drawing.Point(10, 52)
        Me.LblPID1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblPID1.Name = "LblPID1"
        Me.LblPID1.Size = New System.Drawing.Size(105, 17)
        Me.LblPID1.TabIndex = 4
        Me.LblPID1.Text = "PID1"
        Me.LblPID1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.numDalPV)
        Me.GroupBox3.Controls.Add(Me.numSetValue)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.LblDalPV)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.LblSetValue)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 74)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(340, 78)
        Me.GroupBox3.TabIndex = 72
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "3"
        '
        'numDalPV
        '
        Me.numDalPV.Location = New System.Drawing.Point(118, 47)
        Me.numDalPV.Margin = New System.Windows.Forms.Padding(5)
        Me.numDalPV.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.numDalPV.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.numDalPV.Name = "numDalPV"
        Me.numDalPV.Size = New System.Drawing.Size(107, 21)
        Me.numDalPV.TabIndex = 20
        Me.numDalPV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'numSetValue
        '
        Me.numSetValue.DecimalPlaces = 3
        Me.numSetValue.Location = New System.Drawing.Point(118, 16)
        Me.numSetValue.Margin = New System.Windows.Forms.Padding(5)
        Me.numSetValue.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.numSetValue.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.numSetValue.Name = "numSetValue"
        Me.numSetValue.Size = New System.Drawing.Size(107, 21)
        Me.numSetValue.TabIndex = 20
        Me.numSetValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(238, 53)
        Me.Label14.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 12)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "-9999～19999"
        '
        'LblDalPV
        '
        Me.LblDalPV.Location = New System.Drawing.Point(10, 53)
        Me.LblDalPV.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblDalPV.Name = "LblDalPV"
        Me.LblDalPV.Size = New System.Drawing.Size(105, 17)
        Me.LblDalPV.TabIndex = 4
        Me.LblDalPV.Text = "修正值"
        Me.LblDalPV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(238, 22)
        Me.Label13.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 12)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "-9999～19999"
        '
        'LblSetValue
        '
        Me.LblSetValue.Location = New System.Drawing.Point(10, 22)
        Me.LblSetValue.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblSetValue.Name = "LblSetValue"
        Me.LblSetValue.Size = New System.Drawing.Size(105, 17)
        Me.LblSetValue.TabIndex = 0
        Me.LblSetValue.Text = "设定值"
        Me.LblSetValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.numLowMv)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.numUpMv)
        Me.GroupBox2.Controls.Add(Me.LblLowMv)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.LblUpMv)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(340, 74)
        Me.GroupBox2.TabIndex = 71
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "2"
        '
        'numLowMv
        '
        Me.numLowMv.Location = New System.Drawing.Point(118, 46)
        Me.numLowMv.Margin = New System.Windows.Forms.Padding(5)
        Me.numLowMv.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.numLowMv.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.numLowMv.Name = "numLowMv"
        Me.numLowMv.Size = New System.Drawing.Size(107, 21)
        Me.numLowMv.TabIndex = 20
        Me.numLowMv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(239, 52)
        Me.Label9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "-9999～19999"
        '
        'numUpMv
        '
        Me.numUpMv.Location = New System.Drawing.Point(118, 15)
        Me.numUpMv.Margin = New System.Windows.Forms.Padding(5)
        Me.numUpMv.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.numUpMv.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.numUpMv.Name = "numUpMv"
        Me.numUpMv.Size = New System.Drawing.Size(107, 21)
        Me.numUpMv.TabIndex = 20
        Me.numUpMv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblLowMv
        '
        Me.LblLowMv.Location = New System.Drawing.Point(10, 52)
        Me.LblLowMv.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblLowMv.Name = "LblLowMv"
        Me.LblLowMv.Size = New System.Drawing.Size(105, 17)
        Me.LblLowMv.TabIndex = 0
        Me.LblLowMv.Text = "量程下限"
        Me.LblLowMv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(238, 19)
        Me.Label11.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 12)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "-9999～19999"
        '
        'LblUpMv
        '
        Me.LblUpMv.Location = New System.Drawing.Point(10, 19)
        Me.LblUpMv.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblUpMv.Name = "LblUpMv"
        Me.LblUpMv.Size = New System.Drawing.Size(105, 17)
        Me.LblUpMv.TabIndex = 0
        Me.LblUpMv.Text = "量程上限"
        Me.LblUpMv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.numInter)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.CmbUnit)
        Me.GroupBox1.Controls.Add(Me.LblInterval)
        Me.GroupBox1.Controls.Add(Me.LblUnit)
        Me.GroupBox1.Controls.Add(Me.CmbSN)
        Me.GroupBox1.Controls.Add(Me.LblSN)
        Me.GroupBox1.Controls.Add(Me.CmbBoard)
        Me.GroupBox1.Controls.Add(Me.LblBoard)
        Me.GroupBox1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(353, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(340, 152)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "1"
        '
        'numInter
        '
        Me.numInter.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numInter.Location = New System.Drawing.Point(112, 114)
        Me.numInter.Margin = New System.Windows.Forms.Padding(5)
        Me.numInter.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.numInter.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numInter.Name = "numInter"
        Me.numInter.Size = New System.Drawing.Size(107, 21)
        Me.numInter.TabIndex = 20
        Me.numInter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numInter.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(233, 117)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "1～240S"
        '
        'CmbUnit
        '
        Me.CmbUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbUnit.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbUnit.FormattingEnabled = True
        Me.CmbUnit.Items.AddRange(New Object() {"℃", "％", "m3/h", "Km3/h", "Kg/h", "t/h", "r/min", "Pa", "KPa", "MPa", "mm", "PH", "Hz", "KHz", "mA", "A", "KA", "mV", "V", "KV", "W", "KW", "KWh", "V*A", "KV*A", "mL", "L", "g", "Kg", "L/S", "PPm"})
        Me.CmbUnit.Location = New System.Drawing.Point(112, 81)
        Me.CmbUnit.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbUnit.Name = "CmbUnit"
        Me.CmbUnit.Size = New System.Drawing.Size(107, 20)
        Me.CmbUnit.TabIndex = 7
        '
        'LblInterval
        '
        Me.LblInterval.Location = New System.Drawing.Point(4, 120)
        Me.LblInterval.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblInterval.Name = "LblInterval"
        Me.LblInterval.Size = New System.Drawing.Size(105, 17)
        Me.LblInterval.TabIndex = 0
        Me.LblInterval.Text = "记录间隔"
        Me.LblInterval.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblUnit
        '
        Me.LblUnit.Location = New System.Drawing.Point(4, 81)
        Me.LblUnit.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblUnit.Name = "LblUnit"
        Me.LblUnit.Size = New System.Drawing.Size(105, 23)
        Me.LblUnit.TabIndex = 6
        Me.LblUnit.Text = "Unit"
        Me.LblUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbSN
        '
        Me.CmbSN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSN.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSN.FormattingEnabled = True
        Me.CmbSN.Items.AddRange(New Object() {"K", "S", "B", "T", "E", "J", "WRe", "N", "Pt100", "Cu50", "Cu100", "0-75mV", "0-5V/10V", "1-5V", "4-20mA", "0-10mA", "0-20mA", "0-10mV"})
        Me.CmbSN.Location = New System.Drawing.Point(112, 48)
        Me.CmbSN.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbSN.Name = "CmbSN"
        Me.CmbSN.Size = New System.Drawing.Size(107, 20)
        Me.CmbSN.TabIndex = 5
        '
        'LblSN
        '
        Me.LblSN.Location = New System.Drawing.Point(4, 48)
        Me.LblSN.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblSN.Name = "LblSN"
        Me.LblSN.Size = New System.Drawing.Size(105, 17)
        Me.LblSN.TabIndex = 4
        Me.LblSN.Text = "Signal"
        Me.LblSN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbBoard
        '
        Me.CmbBoard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBoard.Enabled = False
        Me.CmbBoard.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbBoard.FormattingEnabled = True
        Me.CmbBoard.Items.AddRange(New Object() {"LU901", "LU960", "LU906", "LU50"})
        Me.CmbBoard.Location = New System.Drawing.Point(112, 15)
        Me.CmbBoard.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbBoard.Name = "CmbBoard"
        Me.CmbBoard.Size = New System.Drawing.Size(107, 20)
        Me.CmbBoard.TabIndex = 3
        '
        'LblBoard
        '
        Me.LblBoard.Location = New System.Drawing.Point(4, 15)
        Me.LblBoard.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LblBoard.Name = "LblBoard"
        Me.LblBoard.Size = New System.Drawing.Size(105, 17)
        Me.LblBoard.TabIndex = 2
        Me.LblBoard.Text = "Board"
        Me.LblBoard.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WriteTimer
        '
        Me.WriteTimer.Interval = 500
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(992, 746)
        Me.TabControl1.TabIndex = 19
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.PanelOpt)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(984, 721)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "  LUR1000\2000\3000\5000"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(984, 721)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "   LUR3200   "
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'newChanPara
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(992, 746)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "newChanPara"
        Me.Text = "newChanPara"
        Me.PanelOpt.ResumeLayout(False)
        Me.PanelOpt.PerformLayout()
        Me.GBox1.ResumeLayout(False)
        Me.GBox1.PerformLayout()
        Me.PanelTitle.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.numLowDisp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUpDisp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.numCtrlCyc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDLP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.numDFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.Cut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FluxK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.numAlm3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.numOutILow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOutIHigh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.numAlm1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAlm2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.numHy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.numPID2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPID1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.numDalPV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSetValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.numLowMv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUpMv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numInter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class

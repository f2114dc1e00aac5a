<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeviceHistory
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeviceHistory))
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LblTitle = New System.Windows.Forms.Label
        Me.LblDevice = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.ChkSelectAll = New System.Windows.Forms.CheckBox
        Me.BtnCurve = New System.Windows.Forms.Button
        Me.BtnData = New System.Windows.Forms.Button
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.btnCurveSave = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.LblDir = New System.Windows.Forms.Label
        Me.cmbHV = New System.Windows.Forms.ComboBox
        Me.RightRun = New System.Windows.Forms.Button
        Me.OptAbsCoord = New System.Windows.Forms.RadioButton
        Me.DispValue = New System.Windows.Forms.CheckBox
        Me.DispTime = New System.Windows.Forms.CheckBox
        Me.Pause = New System.Windows.Forms.Button
        Me.CmbMoveScreen = New System.Windows.Forms.ComboBox
        Me.OptRelCoord = New System.Windows.Forms.RadioButton
        Me.LeftRun = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.btnCurveQ = New System.Windows.Forms.Button
        Me.DateTimeCurST = New System.Windows.Forms.DateTimePicker
        Me.CmbTimeLens = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CmbIntervalUnit = New System.Windows.Forms.ComboBox
        Me.TxtInterval = New System.Windows.Forms.NumericUpDown
        Me.EndDT = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.StartDT = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Value2 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.BtnSearch = New System.Windows.Forms.Button
        Me.Value1 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.SearchCondition = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.SupperSearch = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.BtnQuery = New System.Windows.Forms.Button
        Me.BtnSaveAs = New System.Windows.Forms.Button
        Me.ChannelsPanel = New System.Windows.Forms.Panel
        Me.CmbID = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CmbDev = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnSelFile = New System.Windows.Forms.Button
        Me.OptUpLoadFile = New System.Windows.Forms.RadioButton
        Me.OptHisFile = New System.Windows.Forms.RadioButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelCurve = New System.Windows.Forms.Panel
        Me.HisCurve1 = New NS_HisCurve.HisCurve
        Me.PanelCurveInfo = New System.Windows.Forms.Panel
        Me.PanelData = New System.Windows.Forms.Panel
        Me.DataGrid = New System.Windows.Forms.DataGridView
        Me.PanelDataInfo = New System.Windows.Forms.Panel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.TxtST = New System.Windows.Forms.TextBox
        Me.BtnSetTime = New System.Windows.Forms.Button
        Me.MovCurveTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.TxtInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.PanelCurve.SuspendLayout()
        Me.PanelData.SuspendLayout()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LblTitle)
        Me.Panel1.Controls.Add(Me.LblDevice)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(878, 38)
        Me.Panel1.TabIndex = 0
        '
        'LblTitle
        '
        Me.LblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitle.ForeColor = System.Drawing.Color.Red
        Me.LblTitle.Location = New System.Drawing.Point(434, 0)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(442, 36)
        Me.LblTitle.TabIndex = 1
        Me.LblTitle.Text = "History Curve"
        Me.LblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDevice
        '
        Me.LblDevice.Dock = System.Windows.Forms.DockStyle.Left
        Me.LblDevice.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDevice.ForeColor = System.Drawing.Color.Red
        Me.LblDevice.Location = New System.Drawing.Point(0, 0)
        Me.LblDevice.Name = "LblDevice"
        Me.LblDevice.Size = New System.Drawing.Size(434, 36)
        Me.LblDevice.TabIndex = 0
        Me.LblDevice.Text = "LU2100-1"
        Me.LblDevice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.ChkSelectAll)
        Me.Panel2.Controls.Add(Me.BtnCurve)
        Me.Panel2.Controls.Add(Me.BtnData)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.ChannelsPanel)
        Me.Panel2.Controls.Add(Me.CmbID)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.CmbDev)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.BtnSelFile)
        Me.Panel2.Controls.Add(Me.OptUpLoadFile)
        Me.Panel2.Controls.Add(Me.OptHisFile)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 38)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(188, 676)
        Me.Panel2.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(18, 118)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 21)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "Channel"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkSelectAll
        '
        Me.ChkSelectAll.AutoSize = True
        Me.ChkSelectAll.Location = New System.Drawing.Point(81, 122)
        Me.ChkSelectAll.Name = "ChkSelectAll"
        Me.ChkSelectAll.Size = New System.Drawing.Size(76, 19)
        Me.ChkSelectAll.TabIndex = 39
        Me.ChkSelectAll.Text = "Select All"
        Me.ChkSelectAll.UseVisualStyleBackColor = True
        '
        'BtnCurve
        '
        Me.BtnCurve.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCurve.ForeColor = System.Drawing.Color.Blue
        Me.BtnCurve.Image = My.Resources.Resources.Curve_16
        Me.BtnCurve.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCurve.Location = New System.Drawing.Point(103, 237)
        Me.BtnCurve.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnCurve.Name = "BtnCurve"
        Me.BtnCurve.Size = New System.Drawing.Size(76, 28)
        Me.BtnCurve.TabIndex = 38
        Me.BtnCurve.Text = "Curve"
        Me.BtnCurve.UseVisualStyleBackColor = True
        '
        'BtnData
        '
        Me.BtnData.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnData.ForeColor = System.Drawing.Color.Blue
        Me.BtnData.Image = My.Resources.Resources.Data_16
        Me.BtnData.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnData.Location = New System.Drawing.Point(4, 237)
        Me.BtnData.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnData.Name = "BtnData"
        Me.BtnData.Size = New System.Drawing.Size(81, 28)
        Me.BtnData.TabIndex = 37
        Me.BtnData.Text = "Data"
        Me.BtnData.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btnCurveSave)
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Controls.Add(Me.GroupBox2)
        Me.Panel5.Controls.Add(Me.btnCurveQ)
        Me.Panel5.Controls.Add(Me.DateTimeCurST)
        Me.Panel5.Controls.Add(Me.CmbTimeLens)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Location = New System.Drawing.Point(2, 592)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(182, 323)
        Me.Panel5.TabIndex = 9
        '
        'btnCurveSave
        '
        Me.btnCurveSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurveSave.ForeColor = System.Drawing.Color.Red
        Me.btnCurveSave.Image = My.Resources.Resources.SaveAs_16
        Me.btnCurveSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCurveSave.Location = New System.Drawing.Point(99, 84)
        Me.btnCurveSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCurveSave.Name = "btnCurveSave"
        Me.btnCurveSave.Size = New System.Drawing.Size(76, 38)
        Me.btnCurveSave.TabIndex = 42
        Me.btnCurveSave.Text = "Save as"
        Me.btnCurveSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCurveSave.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 15)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "Start-Time"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox2.Controls.Add(Me.LblDir)
        Me.GroupBox2.Controls.Add(Me.cmbHV)
        Me.GroupBox2.Controls.Add(Me.RightRun)
        Me.GroupBox2.Controls.Add(Me.OptAbsCoord)
        Me.GroupBox2.Controls.Add(Me.DispValue)
        Me.GroupBox2.Controls.Add(Me.DispTime)
        Me.GroupBox2.Controls.Add(Me.Pause)
        Me.GroupBox2.Controls.Add(Me.CmbMoveScreen)
        Me.GroupBox2.Controls.Add(Me.OptRelCoord)
        Me.GroupBox2.Controls.Add(Me.LeftRun)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 123)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(174, 191)
        Me.GroupBox2.TabIndex = 34
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Curve Setting"
        '
        'LblDir
        '
        Me.LblDir.AutoSize = True
        Me.LblDir.Location = New System.Drawing.Point(14, 54)
        Me.LblDir.Name = "LblDir"
        Me.LblDir.Size = New System.Drawing.Size(21, 15)
        Me.LblDir.TabIndex = 37
        Me.LblDir.Text = "dir"
        '
        'cmbHV
        '
        Me.cmbHV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHV.FormattingEnabled = True
        Me.cmbHV.Items.AddRange(New Object() {"H", "V"})
        Me.cmbHV.Location = New System.Drawing.Point(84, 48)
        Me.cmbHV.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbHV.Name = "cmbHV"
        Me.cmbHV.Size = New System.Drawing.Size(65, 23)
        Me.cmbHV.TabIndex = 36
        '
        'RightRun
        '
        Me.RightRun.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.RightRun.Enabled = False
        Me.RightRun.Image = My.Resources.Resources.Play
        Me.RightRun.Location = New System.Drawing.Point(112, 74)
        Me.RightRun.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RightRun.Name = "RightRun"
        Me.RightRun.Size = New System.Drawing.Size(40, 35)
        Me.RightRun.TabIndex = 35
        Me.RightRun.UseVisualStyleBackColor = True
        '
        'OptAbsCoord
        '
        Me.OptAbsCoord.AutoSize = True
        Me.OptAbsCoord.BackColor = System.Drawing.Color.Transparent
        Me.OptAbsCoord.Location = New System.Drawing.Point(6, 133)
        Me.OptAbsCoord.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OptAbsCoord.Name = "OptAbsCoord"
        Me.OptAbsCoord.Size = New System.Drawing.Size(135, 19)
        Me.OptAbsCoord.TabIndex = 29
        Me.OptAbsCoord.Text = "Absolute Coordinate"
        Me.OptAbsCoord.UseVisualStyleBackColor = False
        '
        'DispValue
        '
        Me.DispValue.AutoSize = True
        Me.DispValue.BackColor = System.Drawing.Color.Transparent
        Me.DispValue.Location = New System.Drawing.Point(7, 171)
        Me.DispValue.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DispValue.Name = "DispValue"
        Me.DispValue.Size = New System.Drawing.Size(143, 19)
        Me.DispValue.TabIndex = 28
        Me.DispValue.Text = "Display Value's Label"
        Me.DispValue.UseVisualStyleBackColor = False
        '
        'DispTime
        '
        Me.DispTime.AutoSize = True
        Me.DispTime.BackColor = System.Drawing.Color.Transparent
        Me.DispTime.Location = New System.Drawing.Point(7, 153)
        Me.DispTime.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DispTime.Name = "DispTime"
        Me.DispTime.Size = New System.Drawing.Size(140, 19)
        Me.DispTime.TabIndex = 26
        Me.DispTime.Text = "Display Time's Label"
        Me.DispTime.UseVisualStyleBackColor = False
        '
        'Pause
        '
        Me.Pause.BackgroundImage = My.Resources.Resources.Pause
        Me.Pause.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Pause.Enabled = False
        Me.Pause.Location = New System.Drawing.Point(74, 74)
        Me.Pause.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Pause.Name = "Pause"
        Me.Pause.Size = New System.Drawing.Size(40, 35)
        Me.Pause.TabIndex = 34
        Me.Pause.UseVisualStyleBackColor = True
        '
        'CmbMoveScreen
        '
        Me.CmbMoveScreen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMoveScreen.FormattingEnabled = True
        Me.CmbMoveScreen.Items.AddRange(New Object() {"1/300", "1/150", "1/75", "1/30", "1/15", "1/5"})
        Me.CmbMoveScreen.Location = New System.Drawing.Point(84, 19)
        Me.CmbMoveScreen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmbMoveScreen.Name = "CmbMoveScreen"
        Me.CmbMoveScreen.Size = New System.Drawing.Size(66, 23)
        Me.CmbMoveScreen.TabIndex = 32
        '
        'OptRelCoord
        '
        Me.OptRelCoord.AutoSize = True
        Me.OptRelCoord.BackColor = System.Drawing.Color.Transparent
        Me.OptRelCoord.Checked = True
        Me.OptRelCoord.Location = New System.Drawing.Point(6, 113)
        Me.OptRelCoord.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OptRelCoord.Name = "OptRelCoord"
        Me.OptRelCoord.Size = New System.Drawing.Size(132, 19)
        Me.OptRelCoord.TabIndex = 25
        Me.OptRelCoord.TabStop = True
        Me.OptRelCoord.Text = "Relative Coordinate"
        Me.OptRelCoord.UseVisualStyleBackColor = False
        '
        'LeftRun
        '
        Me.LeftRun.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.LeftRun.Enabled = False
        Me.LeftRun.Image = My.Resources.Resources.LeftMov
        Me.LeftRun.Location = New System.Drawing.Point(35, 74)
        Me.LeftRun.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LeftRun.Name = "LeftRun"
        Me.LeftRun.Size = New System.Drawing.Size(40, 35)
        Me.LeftRun.TabIndex = 33
        Me.LeftRun.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(5, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(76, 15)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "MoveScreen"
        '
        'btnCurveQ
        '
        Me.btnCurveQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurveQ.ForeColor = System.Drawing.Color.Red
        Me.btnCurveQ.Image = My.Resources.Resources.QueryFile
        Me.btnCurveQ.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCurveQ.Location = New System.Drawing.Point(6, 84)
        Me.btnCurveQ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCurveQ.Name = "btnCurveQ"
        Me.btnCurveQ.Size = New System.Drawing.Size(94, 38)
        Me.btnCurveQ.TabIndex = 41
        Me.btnCurveQ.Text = "Query"
        Me.btnCurveQ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCurveQ.UseVisualStyleBackColor = True
        '
        'DateTimeCurST
        '
        Me.DateTimeCurST.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DateTimeCurST.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimeCurST.Location = New System.Drawing.Point(11, 23)
        Me.DateTimeCurST.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DateTimeCurST.Name = "DateTimeCurST"
        Me.DateTimeCurST.Size = New System.Drawing.Size(160, 21)
        Me.DateTimeCurST.TabIndex = 36
        '
        'CmbTimeLens
        '
        Me.CmbTimeLens.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTimeLens.FormattingEnabled = True
        Me.CmbTimeLens.Items.AddRange(New Object() {"10分钟", "20分钟", "30分钟", "1小时", "2小时", "3小时", "4小时", "5小时", "6小时", "7小时", "8小时", "9小时", "10小时", "11小时", "12小时", "13小时", "14小时", "15小时", "16小时", "17小时", "18小时", "19小时", "20小时", "21小时", "22小时", "23小时", "24小时", "2天", "3天", "4天", "5天", "6天", "7天", "8天", "9天", "10天"})
        Me.CmbTimeLens.Location = New System.Drawing.Point(84, 53)
        Me.CmbTimeLens.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmbTimeLens.Name = "CmbTimeLens"
        Me.CmbTimeLens.Size = New System.Drawing.Size(85, 23)
        Me.CmbTimeLens.TabIndex = 40
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 15)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Time Length"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.GroupBox1)
        Me.Panel4.Controls.Add(Me.GroupBox3)
        Me.Panel4.Controls.Add(Me.BtnQuery)
        Me.Panel4.Controls.Add(Me.BtnSaveAs)
        Me.Panel4.Location = New System.Drawing.Point(2, 265)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(181, 323)
        Me.Panel4.TabIndex = 9
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CmbIntervalUnit)
        Me.GroupBox1.Controls.Add(Me.TxtInterval)
        Me.GroupBox1.Controls.Add(Me.EndDT)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.StartDT)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 2)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(176, 134)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Query Setting"
        '
        'CmbIntervalUnit
        '
        Me.CmbIntervalUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbIntervalUnit.FormattingEnabled = True
        Me.CmbIntervalUnit.Items.AddRange(New Object() {"Seconds", "Minutes", "Hours", "Days"})
        Me.CmbIntervalUnit.Location = New System.Drawing.Point(94, 62)
        Me.CmbIntervalUnit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmbIntervalUnit.Name = "CmbIntervalUnit"
        Me.CmbIntervalUnit.Size = New System.Drawing.Size(76, 23)
        Me.CmbIntervalUnit.TabIndex = 13
        '
        'TxtInterval
        '
        Me.TxtInterval.Location = New System.Drawing.Point(53, 63)
        Me.TxtInterval.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TxtInterval.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TxtInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TxtInterval.Name = "TxtInterval"
        Me.TxtInterval.Size = New System.Drawing.Size(40, 21)
        Me.TxtInterval.TabIndex = 16
        Me.TxtInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'EndDT
        '
        Me.EndDT.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.EndDT.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.EndDT.Location = New System.Drawing.Point(9, 106)
        Me.EndDT.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.EndDT.Name = "EndDT"
        Me.EndDT.Size = New System.Drawing.Size(145, 21)
        Me.EndDT.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(2, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 15)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "EndTime"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(1, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 15)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Interval"
        '
        'StartDT
        '
        Me.StartDT.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.StartDT.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartDT.Location = New System.Drawing.Point(11, 35)
        Me.StartDT.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.StartDT.Name = "StartDT"
        Me.StartDT.Size = New System.Drawing.Size(143, 21)
        Me.StartDT.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(2, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Start-Time"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox3.Controls.Add(Me.Value2)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.BtnSearch)
        Me.GroupBox3.Controls.Add(Me.Value1)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.SearchCondition)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.SupperSearch)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Location = New System.Drawing.Point(0, 184)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(175, 136)
        Me.GroupBox3.TabIndex = 33
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Advanced Query"
        '
        'Value2
        '
        Me.Value2.Enabled = False
        Me.Value2.Location = New System.Drawing.Point(122, 74)
        Me.Value2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Value2.Name = "Value2"
        Me.Value2.Size = New System.Drawing.Size(48, 21)
        Me.Value2.TabIndex = 18
        Me.Value2.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Enabled = False
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(107, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(12, 15)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "-"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSearch
        '
        Me.BtnSearch.Location = New System.Drawing.Point(31, 100)
        Me.BtnSearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(96, 29)
        Me.BtnSearch.TabIndex = 16
        Me.BtnSearch.Text = "查询"
        Me.BtnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSearch.UseVisualStyleBackColor = True
        '
        'Value1
        '
        Me.Value1.Location = New System.Drawing.Point(49, 73)
        Me.Value1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Value1.Name = "Value1"
        Me.Value1.Size = New System.Drawing.Size(58, 21)
        Me.Value1.TabIndex = 15
        Me.Value1.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(5, 78)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 15)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Value"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SearchCondition
        '
        Me.SearchCondition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SearchCondition.FormattingEnabled = True
        Me.SearchCondition.Items.AddRange(New Object() {"包含", "=", ">", "<"})
        Me.SearchCondition.Location = New System.Drawing.Point(56, 43)
        Me.SearchCondition.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SearchCondition.Name = "SearchCondition"
        Me.SearchCondition.Size = New System.Drawing.Size(117, 23)
        Me.SearchCondition.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(-2, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 15)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Condition"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SupperSearch
        '
        Me.SupperSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SupperSearch.FormattingEnabled = True
        Me.SupperSearch.Location = New System.Drawing.Point(55, 19)
        Me.SupperSearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SupperSearch.Name = "SupperSearch"
        Me.SupperSearch.Size = New System.Drawing.Size(118, 23)
        Me.SupperSearch.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(0, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 15)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Content"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnQuery
        '
        Me.BtnQuery.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnQuery.ForeColor = System.Drawing.Color.Red
        Me.BtnQuery.Image = My.Resources.Resources.QueryFile
        Me.BtnQuery.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnQuery.Location = New System.Drawing.Point(2, 142)
        Me.BtnQuery.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnQuery.Name = "BtnQuery"
        Me.BtnQuery.Size = New System.Drawing.Size(94, 38)
        Me.BtnQuery.TabIndex = 11
        Me.BtnQuery.Text = "Query"
        Me.BtnQuery.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnQuery.UseVisualStyleBackColor = True
        '
        'BtnSaveAs
        '
        Me.BtnSaveAs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSaveAs.ForeColor = System.Drawing.Color.Red
        Me.BtnSaveAs.Image = My.Resources.Resources.SaveAs_16
        Me.BtnSaveAs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSaveAs.Location = New System.Drawing.Point(95, 142)
        Me.BtnSaveAs.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnSaveAs.Name = "BtnSaveAs"
        Me.BtnSaveAs.Size = New System.Drawing.Size(76, 38)
        Me.BtnSaveAs.TabIndex = 35
        Me.BtnSaveAs.Text = "Save as"
        Me.BtnSaveAs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSaveAs.UseVisualStyleBackColor = True
        '
        'ChannelsPanel
        '
        Me.ChannelsPanel.AutoScroll = True
        Me.ChannelsPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ChannelsPanel.Location = New System.Drawing.Point(5, 142)
        Me.ChannelsPanel.Name = "ChannelsPanel"
        Me.ChannelsPanel.Size = New System.Drawing.Size(177, 89)
        Me.ChannelsPanel.TabIndex = 36
        '
        'CmbID
        '
        Me.CmbID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbID.FormattingEnabled = True
        Me.CmbID.Location = New System.Drawing.Point(81, 96)
        Me.CmbID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmbID.Name = "CmbID"
        Me.CmbID.Size = New System.Drawing.Size(89, 23)
        Me.CmbID.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(18, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 21)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Address"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbDev
        '
        Me.CmbDev.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDev.FormattingEnabled = True
        Me.CmbDev.Items.AddRange(New Object() {"LU1000", "LU2100", "LU3000", "LU5000", "LU5200", "LU5000V2", "LU3200", "LU2200", "LU3000V2", "LU2100V2", "LU1200", "LU1300"})
        Me.CmbDev.Location = New System.Drawing.Point(81, 72)
        Me.CmbDev.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmbDev.Name = "CmbDev"
        Me.CmbDev.Size = New System.Drawing.Size(89, 23)
        Me.CmbDev.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(5, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 21)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Model"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSelFile
        '
        Me.BtnSelFile.Location = New System.Drawing.Point(1, 43)
        Me.BtnSelFile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnSelFile.Name = "BtnSelFile"
        Me.BtnSelFile.Size = New System.Drawing.Size(177, 29)
        Me.BtnSelFile.TabIndex = 2
        Me.BtnSelFile.Text = "Select File..."
        Me.BtnSelFile.UseVisualStyleBackColor = True
        '
        'OptUpLoadFile
        '
        Me.OptUpLoadFile.AutoSize = True
        Me.OptUpLoadFile.Location = New System.Drawing.Point(19, 24)
        Me.OptUpLoadFile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OptUpLoadFile.Name = "OptUpLoadFile"
        Me.OptUpLoadFile.Size = New System.Drawing.Size(121, 19)
        Me.OptUpLoadFile.TabIndex = 1
        Me.OptUpLoadFile.Text = "UpLoad Data File"
        Me.OptUpLoadFile.UseVisualStyleBackColor = True
        '
        'OptHisFile
        '
        Me.OptHisFile.AutoSize = True
        Me.OptHisFile.Checked = True
        Me.OptHisFile.Location = New System.Drawing.Point(19, 2)
        Me.OptHisFile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OptHisFile.Name = "OptHisFile"
        Me.OptHisFile.Size = New System.Drawing.Size(114, 19)
        Me.OptHisFile.TabIndex = 0
        Me.OptHisFile.TabStop = True
        Me.OptHisFile.Text = "History Data File"
        Me.OptHisFile.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Data_16.png")
        Me.ImageList1.Images.SetKeyName(1, "Curve_16.png")
        Me.ImageList1.Images.SetKeyName(2, "Curve_32.png")
        Me.ImageList1.Images.SetKeyName(3, "Data_32.png")
        '
        'PanelCurve
        '
        Me.PanelCurve.Controls.Add(Me.HisCurve1)
        Me.PanelCurve.Controls.Add(Me.PanelCurveInfo)
        Me.PanelCurve.Location = New System.Drawing.Point(237, 378)
        Me.PanelCurve.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelCurve.Name = "PanelCurve"
        Me.PanelCurve.Size = New System.Drawing.Size(363, 230)
        Me.PanelCurve.TabIndex = 6
        '
        'HisCurve1
        '
        Me.HisCurve1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.HisCurve1.DashedCoordColor_X = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.HisCurve1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HisCurve1.DrawCoordStyle = ComplexPB_ZALSAREL.ComplexPB.TTDrawCoord.ValueDash
        Me.HisCurve1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HisCurve1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.HisCurve1.isVertical = False
        Me.HisCurve1.Location = New System.Drawing.Point(0, 0)
        Me.HisCurve1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.HisCurve1.Name = "HisCurve1"
        Me.HisCurve1.PTimeBackColor = System.Drawing.Color.Blue
        Me.HisCurve1.PTimeTextColor = System.Drawing.Color.White
        Me.HisCurve1.PVBackColor = System.Drawing.SystemColors.ControlText
        Me.HisCurve1.PVTextColor = System.Drawing.SystemColors.ControlLightLight
        Me.HisCurve1.RealCoordColor_X = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.HisCurve1.Size = New System.Drawing.Size(215, 230)
        Me.HisCurve1.TabIndex = 5
        Me.HisCurve1.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.OnlyTime
        '
        'PanelCurveInfo
        '
        Me.PanelCurveInfo.AutoScroll = True
        Me.PanelCurveInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelCurveInfo.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelCurveInfo.Location = New System.Drawing.Point(215, 0)
        Me.PanelCurveInfo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelCurveInfo.Name = "PanelCurveInfo"
        Me.PanelCurveInfo.Size = New System.Drawing.Size(148, 230)
        Me.PanelCurveInfo.TabIndex = 4
        '
        'PanelData
        '
        Me.PanelData.Controls.Add(Me.DataGrid)
        Me.PanelData.Controls.Add(Me.PanelDataInfo)
        Me.PanelData.Location = New System.Drawing.Point(237, 46)
        Me.PanelData.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelData.Name = "PanelData"
        Me.PanelData.Size = New System.Drawing.Size(363, 312)
        Me.PanelData.TabIndex = 7
        '
        'DataGrid
        '
        Me.DataGrid.AllowUserToAddRows = False
        Me.DataGrid.AllowUserToDeleteRows = False
        Me.DataGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle61.BackColor = System.Drawing.SystemColors.ControlLightLight
        DataGridViewCellStyle61.ForeColor = System.Drawing.Color.Black
        Me.DataGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle61
        Me.DataGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomCenter
        DataGridViewCellStyle62.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle62.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle62.NullValue = Nothing
        DataGridViewCellStyle62.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle62.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.DataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle62
        Me.DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle63.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle63.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle63.Format = "G"
        DataGridViewCellStyle63.NullValue = Nothing
        DataGridViewCellStyle63.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle63.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle63.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid.DefaultCellStyle = DataGridViewCellStyle63
        Me.DataGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGrid.EnableHeadersVisualStyles = False
        Me.DataGrid.Location = New System.Drawing.Point(0, 70)
        Me.DataGrid.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.ReadOnly = True
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle64.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle64.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle64.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle64.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle64.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle64
        Me.DataGrid.RowHeadersWidth = 55
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGrid.RowsDefaultCellStyle = DataGridViewCellStyle65
        Me.DataGrid.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGrid.RowTemplate.Height = 23
        Me.DataGrid.Size = New System.Drawing.Size(363, 242)
        Me.DataGrid.TabIndex = 6
        '
        'PanelDataInfo
        '
        Me.PanelDataInfo.AutoScroll = True
        Me.PanelDataInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelDataInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelDataInfo.Location = New System.Drawing.Point(0, 0)
        Me.PanelDataInfo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelDataInfo.Name = "PanelDataInfo"
        Me.PanelDataInfo.Size = New System.Drawing.Size(363, 70)
        Me.PanelDataInfo.TabIndex = 0
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 1
        Me.ToolTip1.ReshowDelay = 100
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.TxtST)
        Me.Panel3.Controls.Add(Me.BtnSetTime)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 714)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(878, 32)
        Me.Panel3.TabIndex = 8
        '
        'TxtST
        '
        Me.TxtST.BackColor = System.Drawing.Color.DarkSlateGray
        Me.TxtST.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtST.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtST.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TxtST.Location = New System.Drawing.Point(0, 0)
        Me.TxtST.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TxtST.Name = "TxtST"
        Me.TxtST.ReadOnly = True
        Me.TxtST.Size = New System.Drawing.Size(718, 23)
        Me.TxtST.TabIndex = 1
        Me.TxtST.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BtnSetTime
        '
        Me.BtnSetTime.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSetTime.ForeColor = System.Drawing.Color.Blue
        Me.BtnSetTime.Location = New System.Drawing.Point(718, 0)
        Me.BtnSetTime.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnSetTime.Name = "BtnSetTime"
        Me.BtnSetTime.Size = New System.Drawing.Size(156, 28)
        Me.BtnSetTime.TabIndex = 0
        Me.BtnSetTime.Text = "Set start-time"
        Me.BtnSetTime.UseVisualStyleBackColor = True
        '
        'MovCurveTimer
        '
        Me.MovCurveTimer.Interval = 500
        '
        'DeviceHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(878, 746)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PanelCurve)
        Me.Controls.Add(Me.PanelData)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "DeviceHistory"
        Me.Text = "HistoryForm"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TxtInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.PanelCurve.ResumeLayout(False)
        Me.PanelData.ResumeLayout(False)
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LblDevice As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents OptUpLoadFile As System.Windows.Forms.RadioButton
    Friend WithEvents OptHisFile As System.Windows.Forms.RadioButton
    Friend WithEvents BtnSelFile As System.Windows.Forms.Button
    Friend WithEvents CmbID As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbDev As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents StartDT As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnQuery As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RightRun As System.Windows.Forms.Button
    Friend WithEvents OptAbsCoord As System.Windows.Forms.RadioButton
    Friend WithEvents Pause As System.Windows.Forms.Button
    Friend WithEvents DispValue As System.Windows.Forms.CheckBox
    Friend WithEvents DispTime As System.Windows.Forms.CheckBox
    Friend WithEvents LeftRun As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents CmbMoveScreen As System.Windows.Forms.ComboBox
    Friend WithEvents OptRelCoord As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Value2 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents Value1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SearchCondition As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents SupperSearch As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BtnSaveAs As System.Windows.Forms.Button
    Friend WithEvents PanelCurve As System.Windows.Forms.Panel
    Friend WithEvents HisCurve1 As NS_HisCurve.HisCurve
    Friend WithEvents PanelCurveInfo As System.Windows.Forms.Panel
    Friend WithEvents PanelData As System.Windows.Forms.Panel
    Friend WithEvents PanelDataInfo As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TxtST As System.Windows.Forms.TextBox
    Friend WithEvents BtnSetTime As System.Windows.Forms.Button
    Friend WithEvents DataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents MovCurveTimer As System.Windows.Forms.Timer
    Friend WithEvents LblDir As System.Windows.Forms.Label
    Friend WithEvents cmbHV As System.Windows.Forms.ComboBox
    Friend WithEvents ChannelsPanel As System.Windows.Forms.Panel
    Friend WithEvents DateTimeCurST As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CmbTimeLens As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents CmbIntervalUnit As System.Windows.Forms.ComboBox
    Friend WithEvents TxtInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents EndDT As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnCurveSave As System.Windows.Forms.Button
    Friend WithEvents btnCurveQ As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents BtnCurve As System.Windows.Forms.Button
    Friend WithEvents BtnData As System.Windows.Forms.Button
    Friend WithEvents ChkSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label


End Class

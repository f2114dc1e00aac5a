<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AlarmForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ChkSelectAll = New System.Windows.Forms.CheckBox()
        Me.BtnSaveAs = New System.Windows.Forms.Button()
        Me.CmbAlarmType = New System.Windows.Forms.ComboBox()
        Me.BtnQuery = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ChannelsPanel = New System.Windows.Forms.Panel()
        Me.CmbID = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbDev = New System.Windows.Forms.ComboBox()
        Me.BtnDataFile = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.EndDT = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.StartDT = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnSetTime = New System.Windows.Forms.Button()
        Me.TxtST = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.LblDevice = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.DataGrid = New System.Windows.Forms.DataGridView()
        Me.PanelInfo = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.ChkSelectAll)
        Me.Panel1.Controls.Add(Me.BtnSaveAs)
        Me.Panel1.Controls.Add(Me.CmbAlarmType)
        Me.Panel1.Controls.Add(Me.BtnQuery)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.ChannelsPanel)
        Me.Panel1.Controls.Add(Me.CmbID)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.CmbDev)
        Me.Panel1.Controls.Add(Me.BtnDataFile)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(184, 746)
        Me.Panel1.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(7, 102)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 21)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "Channel"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkSelectAll
        '
        Me.ChkSelectAll.AutoSize = True
        Me.ChkSelectAll.Location = New System.Drawing.Point(76, 106)
        Me.ChkSelectAll.Name = "ChkSelectAll"
        Me.ChkSelectAll.Size = New System.Drawing.Size(76, 19)
        Me.ChkSelectAll.TabIndex = 41
        Me.ChkSelectAll.Text = "Select All"
        Me.ChkSelectAll.UseVisualStyleBackColor = True
        '
        'BtnSaveAs
        '
        Me.BtnSaveAs.Location = New System.Drawing.Point(88, 424)
        Me.BtnSaveAs.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSaveAs.Name = "BtnSaveAs"
        Me.BtnSaveAs.Size = New System.Drawing.Size(90, 33)
        Me.BtnSaveAs.TabIndex = 23
        Me.BtnSaveAs.Text = "Save As..."
        Me.BtnSaveAs.UseVisualStyleBackColor = True
        '
        'CmbAlarmType
        '
        Me.CmbAlarmType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAlarmType.FormattingEnabled = True
        Me.CmbAlarmType.Items.AddRange(New Object() {"全类型"})
        Me.CmbAlarmType.Location = New System.Drawing.Point(4, 275)
        Me.CmbAlarmType.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbAlarmType.Name = "CmbAlarmType"
        Me.CmbAlarmType.Size = New System.Drawing.Size(168, 23)
        Me.CmbAlarmType.TabIndex = 19
        '
        'BtnQuery
        '
        Me.BtnQuery.Location = New System.Drawing.Point(4, 424)
        Me.BtnQuery.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnQuery.Name = "BtnQuery"
        Me.BtnQuery.Size = New System.Drawing.Size(87, 33)
        Me.BtnQuery.TabIndex = 22
        Me.BtnQuery.Text = "Query"
        Me.BtnQuery.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(4, 256)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 15)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Alarm Type"
        '
        'ChannelsPanel
        '
        Me.ChannelsPanel.AutoScroll = True
        Me.ChannelsPanel.BackColor = System.Drawing.Color.Lavender
        Me.ChannelsPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ChannelsPanel.Location = New System.Drawing.Point(4, 130)
        Me.ChannelsPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.ChannelsPanel.Name = "ChannelsPanel"
        Me.ChannelsPanel.Size = New System.Drawing.Size(175, 121)
        Me.ChannelsPanel.TabIndex = 11
        '
        'CmbID
        '
        Me.CmbID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbID.FormattingEnabled = True
        Me.CmbID.Location = New System.Drawing.Point(70, 74)
        Me.CmbID.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbID.Name = "CmbID"
        Me.CmbID.Size = New System.Drawing.Size(92, 23)
        Me.CmbID.TabIndex = 19
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.ICO_1
        Me.PictureBox1.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(38, 40)
        Me.PictureBox1.TabIndex = 23
        Me.PictureBox1.TabStop = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(4, 80)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 15)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Address"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbDev
        '
        Me.CmbDev.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDev.FormattingEnabled = True
        Me.CmbDev.Items.AddRange(New Object() {"LU1000", "LU2100", "LU3000", "LU5000", "LU5200", "LU5000V2", "LU3200", "LU2200", "LU3000V2", "LU2100V2", "LU1200", "LU1300"})
        Me.CmbDev.Location = New System.Drawing.Point(70, 46)
        Me.CmbDev.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbDev.Name = "CmbDev"
        Me.CmbDev.Size = New System.Drawing.Size(92, 23)
        Me.CmbDev.TabIndex = 17
        '
        'BtnDataFile
        '
        Me.BtnDataFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDataFile.Location = New System.Drawing.Point(43, 10)
        Me.BtnDataFile.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDataFile.Name = "BtnDataFile"
        Me.BtnDataFile.Size = New System.Drawing.Size(136, 30)
        Me.BtnDataFile.TabIndex = 6
        Me.BtnDataFile.Text = "选择文件..."
        Me.BtnDataFile.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnDataFile.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(4, 56)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 15)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Model"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox2.Controls.Add(Me.EndDT)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.StartDT)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 297)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(175, 124)
        Me.GroupBox2.TabIndex = 19
        Me.GroupBox2.TabStop = False
        '
        'EndDT
        '
        Me.EndDT.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.EndDT.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.EndDT.Location = New System.Drawing.Point(7, 87)
        Me.EndDT.Margin = New System.Windows.Forms.Padding(4)
        Me.EndDT.Name = "EndDT"
        Me.EndDT.Size = New System.Drawing.Size(162, 21)
        Me.EndDT.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(4, 68)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "EndTime"
        '
        'StartDT
        '
        Me.StartDT.CalendarTitleForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.StartDT.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.StartDT.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartDT.Location = New System.Drawing.Point(7, 37)
        Me.StartDT.Margin = New System.Windows.Forms.Padding(4)
        Me.StartDT.Name = "StartDT"
        Me.StartDT.Size = New System.Drawing.Size(162, 21)
        Me.StartDT.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(4, 18)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "StartTime"
        '
        'BtnSetTime
        '
        Me.BtnSetTime.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSetTime.ForeColor = System.Drawing.Color.Red
        Me.BtnSetTime.Location = New System.Drawing.Point(614, 0)
        Me.BtnSetTime.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSetTime.Name = "BtnSetTime"
        Me.BtnSetTime.Size = New System.Drawing.Size(136, 29)
        Me.BtnSetTime.TabIndex = 20
        Me.BtnSetTime.Text = "Start-Time"
        Me.BtnSetTime.UseVisualStyleBackColor = True
        '
        'TxtST
        '
        Me.TxtST.BackColor = System.Drawing.Color.Black
        Me.TxtST.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtST.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtST.Location = New System.Drawing.Point(0, 0)
        Me.TxtST.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtST.Name = "TxtST"
        Me.TxtST.ReadOnly = True
        Me.TxtST.Size = New System.Drawing.Size(614, 21)
        Me.TxtST.TabIndex = 21
        Me.TxtST.Text = "2007-09-10 12:12:12"
        Me.TxtST.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.LblTitle)
        Me.Panel2.Controls.Add(Me.LblDevice)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(184, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(750, 39)
        Me.Panel2.TabIndex = 12
        '
        'LblTitle
        '
        Me.LblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitle.ForeColor = System.Drawing.Color.Red
        Me.LblTitle.Location = New System.Drawing.Point(346, 0)
        Me.LblTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(402, 37)
        Me.LblTitle.TabIndex = 1
        Me.LblTitle.Text = "History Alarm"
        Me.LblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDevice
        '
        Me.LblDevice.Dock = System.Windows.Forms.DockStyle.Left
        Me.LblDevice.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDevice.ForeColor = System.Drawing.Color.Red
        Me.LblDevice.Location = New System.Drawing.Point(0, 0)
        Me.LblDevice.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblDevice.Name = "LblDevice"
        Me.LblDevice.Size = New System.Drawing.Size(346, 37)
        Me.LblDevice.TabIndex = 0
        Me.LblDevice.Text = "LU2100-1"
        Me.LblDevice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TxtST)
        Me.Panel3.Controls.Add(Me.BtnSetTime)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(184, 717)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(750, 29)
        Me.Panel3.TabIndex = 13
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.DataGrid)
        Me.Panel4.Controls.Add(Me.PanelInfo)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(184, 39)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(750, 678)
        Me.Panel4.TabIndex = 14
        '
        'DataGrid
        '
        Me.DataGrid.AllowUserToAddRows = False
        Me.DataGrid.AllowUserToDeleteRows = False
        Me.DataGrid.AllowUserToResizeColumns = False
        Me.DataGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLightLight
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        Me.DataGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.NullValue = Nothing
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.Format = "G"
        DataGridViewCellStyle5.NullValue = Nothing
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGrid.EnableHeadersVisualStyles = False
        Me.DataGrid.Location = New System.Drawing.Point(0, 70)
        Me.DataGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGrid.RowHeadersWidth = 55
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGrid.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGrid.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGrid.RowTemplate.Height = 23
        Me.DataGrid.Size = New System.Drawing.Size(750, 608)
        Me.DataGrid.TabIndex = 17
        '
        'PanelInfo
        '
        Me.PanelInfo.AutoScroll = True
        Me.PanelInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelInfo.Location = New System.Drawing.Point(0, 0)
        Me.PanelInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelInfo.Name = "PanelInfo"
        Me.PanelInfo.Size = New System.Drawing.Size(750, 70)
        Me.PanelInfo.TabIndex = 16
        '
        'AlarmForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(934, 746)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "AlarmForm"
        Me.Text = "AlarmForm"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ChannelsPanel As System.Windows.Forms.Panel
    Friend WithEvents BtnDataFile As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents EndDT As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents StartDT As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnSaveAs As System.Windows.Forms.Button
    Friend WithEvents BtnQuery As System.Windows.Forms.Button
    Friend WithEvents CmbID As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CmbDev As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CmbAlarmType As System.Windows.Forms.ComboBox
    Friend WithEvents TxtST As System.Windows.Forms.TextBox
    Friend WithEvents BtnSetTime As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents LblDevice As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents DataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents PanelInfo As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ChkSelectAll As System.Windows.Forms.CheckBox
End Class

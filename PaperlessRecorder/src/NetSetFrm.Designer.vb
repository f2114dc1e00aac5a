<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NetSetFrm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.txtEndIp = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSegPort = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtStIP = New System.Windows.Forms.TextBox
        Me.btnScan = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtIP = New System.Windows.Forms.TextBox
        Me.btn_ConnClose = New System.Windows.Forms.Button
        Me.DataGrid = New System.Windows.Forms.DataGridView
        Me.s2eID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.s2eIP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.s2ePort = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.s2eState = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBoxJindu = New System.Windows.Forms.GroupBox
        Me.labJindu = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.btnSaveXml = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnFresh = New System.Windows.Forms.Button
        Me.btnDel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxJindu.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(0, 275)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(588, 143)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Remote Server"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ListBox1)
        Me.GroupBox4.Controls.Add(Me.txtEndIp)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.txtSegPort)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.txtStIP)
        Me.GroupBox4.Controls.Add(Me.btnScan)
        Me.GroupBox4.Location = New System.Drawing.Point(233, 14)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(345, 126)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "自动添加"
        '
        'ListBox1
        '
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(3, 71)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.ScrollAlwaysVisible = True
        Me.ListBox1.Size = New System.Drawing.Size(339, 52)
        Me.ListBox1.TabIndex = 6
        '
        'txtEndIp
        '
        Me.txtEndIp.Location = New System.Drawing.Point(207, 13)
        Me.txtEndIp.Name = "txtEndIp"
        Me.txtEndIp.Size = New System.Drawing.Size(106, 21)
        Me.txtEndIp.TabIndex = 5
        Me.txtEndIp.Text = "192.168.0.240"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(190, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "-"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "IP Address"
        '
        'txtSegPort
        '
        Me.txtSegPort.Location = New System.Drawing.Point(77, 41)
        Me.txtSegPort.Name = "txtSegPort"
        Me.txtSegPort.Size = New System.Drawing.Size(106, 21)
        Me.txtSegPort.TabIndex = 3
        Me.txtSegPort.Text = "502"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Port"
        '
        'txtStIP
        '
        Me.txtStIP.Location = New System.Drawing.Point(77, 14)
        Me.txtStIP.Name = "txtStIP"
        Me.txtStIP.Size = New System.Drawing.Size(106, 21)
        Me.txtStIP.TabIndex = 2
        Me.txtStIP.Text = "192.168.0.230"
        '
        'btnScan
        '
        Me.btnScan.Location = New System.Drawing.Point(207, 38)
        Me.btnScan.Name = "btnScan"
        Me.btnScan.Size = New System.Drawing.Size(106, 26)
        Me.btnScan.TabIndex = 1
        Me.btnScan.Text = "开始扫描"
        Me.btnScan.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txtPort)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.txtIP)
        Me.GroupBox3.Controls.Add(Me.btn_ConnClose)
        Me.GroupBox3.Location = New System.Drawing.Point(15, 14)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(212, 118)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "手动"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "IP Address"
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(77, 41)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(106, 21)
        Me.txtPort.TabIndex = 3
        Me.txtPort.Text = "502"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Port"
        '
        'txtIP
        '
        Me.txtIP.Location = New System.Drawing.Point(77, 14)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(106, 21)
        Me.txtIP.TabIndex = 2
        Me.txtIP.Text = "192.168.0.234"
        '
        'btn_ConnClose
        '
        Me.btn_ConnClose.Location = New System.Drawing.Point(77, 74)
        Me.btn_ConnClose.Name = "btn_ConnClose"
        Me.btn_ConnClose.Size = New System.Drawing.Size(106, 26)
        Me.btn_ConnClose.TabIndex = 1
        Me.btn_ConnClose.Text = "Connection"
        Me.btn_ConnClose.UseVisualStyleBackColor = True
        '
        'DataGrid
        '
        Me.DataGrid.AllowUserToAddRows = False
        Me.DataGrid.AllowUserToDeleteRows = False
        Me.DataGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Linen
        Me.DataGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.DataGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.s2eID, Me.s2eIP, Me.s2ePort, Me.s2eState})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(127, Byte), Integer))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGrid.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.ReadOnly = True
        Me.DataGrid.RowTemplate.Height = 23
        Me.DataGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGrid.Size = New System.Drawing.Size(588, 208)
        Me.DataGrid.TabIndex = 2
        '
        's2eID
        '
        Me.s2eID.HeaderText = "ID"
        Me.s2eID.Name = "s2eID"
        Me.s2eID.ReadOnly = True
        '
        's2eIP
        '
        Me.s2eIP.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.s2eIP.DefaultCellStyle = DataGridViewCellStyle7
        Me.s2eIP.HeaderText = "IP Address"
        Me.s2eIP.Name = "s2eIP"
        Me.s2eIP.ReadOnly = True
        '
        's2ePort
        '
        Me.s2ePort.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.s2ePort.DefaultCellStyle = DataGridViewCellStyle8
        Me.s2ePort.HeaderText = "Port"
        Me.s2ePort.Name = "s2ePort"
        Me.s2ePort.ReadOnly = True
        '
        's2eState
        '
        Me.s2eState.HeaderText = "State"
        Me.s2eState.Name = "s2eState"
        Me.s2eState.ReadOnly = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBoxJindu)
        Me.GroupBox2.Controls.Add(Me.btnSaveXml)
        Me.GroupBox2.Controls.Add(Me.btnAdd)
        Me.GroupBox2.Controls.Add(Me.btnUpdate)
        Me.GroupBox2.Controls.Add(Me.btnFresh)
        Me.GroupBox2.Controls.Add(Me.btnDel)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 216)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(578, 49)
        Me.GroupBox2.TabIndex = 39
        Me.GroupBox2.TabStop = False
        '
        'GroupBoxJindu
        '
        Me.GroupBoxJindu.Controls.Add(Me.labJindu)
        Me.GroupBoxJindu.Controls.Add(Me.ProgressBar1)
        Me.GroupBoxJindu.Location = New System.Drawing.Point(4, 3)
        Me.GroupBoxJindu.Name = "GroupBoxJindu"
        Me.GroupBoxJindu.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBoxJindu.Size = New System.Drawing.Size(572, 50)
        Me.GroupBoxJindu.TabIndex = 40
        Me.GroupBoxJindu.TabStop = False
        Me.GroupBoxJindu.Visible = False
        '
        'labJindu
        '
        Me.labJindu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labJindu.Location = New System.Drawing.Point(0, 33)
        Me.labJindu.Name = "labJindu"
        Me.labJindu.Size = New System.Drawing.Size(572, 17)
        Me.labJindu.TabIndex = 1
        Me.labJindu.Text = "Label1"
        Me.labJindu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 14)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(572, 19)
        Me.ProgressBar1.TabIndex = 0
        Me.ProgressBar1.Value = 10
        '
        'btnSaveXml
        '
        Me.btnSaveXml.Enabled = False
        Me.btnSaveXml.Location = New System.Drawing.Point(495, 12)
        Me.btnSaveXml.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSaveXml.Name = "btnSaveXml"
        Me.btnSaveXml.Size = New System.Drawing.Size(75, 29)
        Me.btnSaveXml.TabIndex = 44
        Me.btnSaveXml.Text = "保存"
        Me.btnSaveXml.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Enabled = False
        Me.btnAdd.Location = New System.Drawing.Point(135, 13)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 29)
        Me.btnAdd.TabIndex = 42
        Me.btnAdd.Tag = "new"
        Me.btnAdd.Text = "新增"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Enabled = False
        Me.btnUpdate.Location = New System.Drawing.Point(255, 13)
        Me.btnUpdate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(75, 29)
        Me.btnUpdate.TabIndex = 41
        Me.btnUpdate.Text = "修改"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnFresh
        '
        Me.btnFresh.Location = New System.Drawing.Point(15, 12)
        Me.btnFresh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnFresh.Name = "btnFresh"
        Me.btnFresh.Size = New System.Drawing.Size(75, 29)
        Me.btnFresh.TabIndex = 40
        Me.btnFresh.Text = "刷新"
        Me.btnFresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnFresh.UseVisualStyleBackColor = True
        '
        'btnDel
        '
        Me.btnDel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDel.Location = New System.Drawing.Point(375, 12)
        Me.btnDel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(75, 29)
        Me.btnDel.TabIndex = 43
        Me.btnDel.Text = "删除"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'NetSetFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(588, 418)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.DataGrid)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NetSetFrm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "NetSetFrm"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBoxJindu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_ConnClose As System.Windows.Forms.Button
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents txtIP As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSaveXml As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnFresh As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents s2eID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents s2eIP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents s2ePort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents s2eState As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSegPort As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtStIP As System.Windows.Forms.TextBox
    Friend WithEvents btnScan As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtEndIp As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxJindu As System.Windows.Forms.GroupBox
    Friend WithEvents labJindu As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
End Class

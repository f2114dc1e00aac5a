<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpLoadForm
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UpLoadForm))
        Me.btn2 = New System.Windows.Forms.Button
        Me.btn1 = New System.Windows.Forms.Button
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.UpData = New System.Windows.Forms.TabPage
        Me.Label8 = New System.Windows.Forms.Label
        Me.PrgressChan = New System.Windows.Forms.ProgressBar
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.EndDT = New System.Windows.Forms.DateTimePicker
        Me.ProgressTime = New System.Windows.Forms.ProgressBar
        Me.CmbID = New System.Windows.Forms.ComboBox
        Me.StartDT = New System.Windows.Forms.DateTimePicker
        Me.Lbl2 = New System.Windows.Forms.Label
        Me.Lbl3 = New System.Windows.Forms.Label
        Me.Lbl1 = New System.Windows.Forms.Label
        Me.CmbDev = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.CmbTimeLen = New System.Windows.Forms.ComboBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl.SuspendLayout()
        Me.UpData.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn2
        '
        Me.btn2.Location = New System.Drawing.Point(268, 331)
        Me.btn2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(69, 31)
        Me.btn2.TabIndex = 30
        Me.btn2.Text = "关闭"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn1
        '
        Me.btn1.Location = New System.Drawing.Point(268, 296)
        Me.btn1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(69, 31)
        Me.btn1.TabIndex = 29
        Me.btn1.Text = "上传"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.UpData)
        Me.TabControl.Location = New System.Drawing.Point(3, 2)
        Me.TabControl.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(342, 285)
        Me.TabControl.TabIndex = 31
        '
        'UpData
        '
        Me.UpData.BackColor = System.Drawing.Color.GhostWhite
        Me.UpData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UpData.Controls.Add(Me.Label8)
        Me.UpData.Controls.Add(Me.PrgressChan)
        Me.UpData.Controls.Add(Me.Label3)
        Me.UpData.Controls.Add(Me.Label1)
        Me.UpData.Controls.Add(Me.EndDT)
        Me.UpData.Controls.Add(Me.ProgressTime)
        Me.UpData.Controls.Add(Me.CmbID)
        Me.UpData.Controls.Add(Me.StartDT)
        Me.UpData.Controls.Add(Me.Lbl2)
        Me.UpData.Controls.Add(Me.Lbl3)
        Me.UpData.Controls.Add(Me.Lbl1)
        Me.UpData.Controls.Add(Me.CmbDev)
        Me.UpData.Controls.Add(Me.Label7)
        Me.UpData.Controls.Add(Me.Label6)
        Me.UpData.Controls.Add(Me.Label5)
        Me.UpData.Controls.Add(Me.Label4)
        Me.UpData.Location = New System.Drawing.Point(4, 24)
        Me.UpData.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.UpData.Name = "UpData"
        Me.UpData.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.UpData.Size = New System.Drawing.Size(334, 257)
        Me.UpData.TabIndex = 0
        Me.UpData.Text = "上传历史数据"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(145, 214)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(0, 15)
        Me.Label8.TabIndex = 25
        '
        'PrgressChan
        '
        Me.PrgressChan.Location = New System.Drawing.Point(3, 199)
        Me.PrgressChan.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PrgressChan.Name = "PrgressChan"
        Me.PrgressChan.Size = New System.Drawing.Size(323, 14)
        Me.PrgressChan.TabIndex = 20
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(10, 216)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 15)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "正在读取......."
        Me.Label3.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 15)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "结束时间"
        '
        'EndDT
        '
        Me.EndDT.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.EndDT.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.EndDT.Location = New System.Drawing.Point(106, 111)
        Me.EndDT.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.EndDT.Name = "EndDT"
        Me.EndDT.Size = New System.Drawing.Size(196, 21)
        Me.EndDT.TabIndex = 17
        '
        'ProgressTime
        '
        Me.ProgressTime.Location = New System.Drawing.Point(3, 232)
        Me.ProgressTime.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ProgressTime.Name = "ProgressTime"
        Me.ProgressTime.Size = New System.Drawing.Size(323, 14)
        Me.ProgressTime.Step = 1
        Me.ProgressTime.TabIndex = 1
        '
        'CmbID
        '
        Me.CmbID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbID.FormattingEnabled = True
        Me.CmbID.Location = New System.Drawing.Point(106, 9)
        Me.CmbID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmbID.Name = "CmbID"
        Me.CmbID.Size = New System.Drawing.Size(130, 23)
        Me.CmbID.TabIndex = 13
        '
        'StartDT
        '
        Me.StartDT.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.StartDT.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartDT.Location = New System.Drawing.Point(106, 72)
        Me.StartDT.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.StartDT.Name = "StartDT"
        Me.StartDT.Size = New System.Drawing.Size(196, 21)
        Me.StartDT.TabIndex = 15
        '
        'Lbl2
        '
        Me.Lbl2.AutoSize = True
        Me.Lbl2.BackColor = System.Drawing.Color.Transparent
        Me.Lbl2.Location = New System.Drawing.Point(30, 16)
        Me.Lbl2.Name = "Lbl2"
        Me.Lbl2.Size = New System.Drawing.Size(55, 15)
        Me.Lbl2.TabIndex = 12
        Me.Lbl2.Text = "设备地址"
        '
        'Lbl3
        '
        Me.Lbl3.AutoSize = True
        Me.Lbl3.BackColor = System.Drawing.Color.Transparent
        Me.Lbl3.Location = New System.Drawing.Point(30, 80)
        Me.Lbl3.Name = "Lbl3"
        Me.Lbl3.Size = New System.Drawing.Size(55, 15)
        Me.Lbl3.TabIndex = 14
        Me.Lbl3.Text = "起始时间"
        '
        'Lbl1
        '
        Me.Lbl1.AutoSize = True
        Me.Lbl1.BackColor = System.Drawing.Color.Transparent
        Me.Lbl1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.Lbl1.Location = New System.Drawing.Point(30, 47)
        Me.Lbl1.Name = "Lbl1"
        Me.Lbl1.Size = New System.Drawing.Size(55, 15)
        Me.Lbl1.TabIndex = 0
        Me.Lbl1.Text = "仪表类型"
        '
        'CmbDev
        '
        Me.CmbDev.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDev.Enabled = False
        Me.CmbDev.FormattingEnabled = True
        Me.CmbDev.Items.AddRange(New Object() {"LU5000", "LU3000", "LU2100", "LU1000"})
        Me.CmbDev.Location = New System.Drawing.Point(106, 41)
        Me.CmbDev.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmbDev.Name = "CmbDev"
        Me.CmbDev.Size = New System.Drawing.Size(130, 23)
        Me.CmbDev.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(3, 141)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(323, 33)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Select the time period data are not available, please re-select time period"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(132, 180)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(21, 15)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "11"
        Me.Label6.Visible = False
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(7, 180)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 15)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Channel's Number:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Visible = False
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(9, 180)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(318, 15)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "数据上传结束!"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(6, 291)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(259, 90)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "提示：根据历史数据传输量的大小，这可能需要占用较多的时间，在提示成功之前，请不要关闭软件和本窗体。"
        '
        'CmbTimeLen
        '
        Me.CmbTimeLen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTimeLen.FormattingEnabled = True
        Me.CmbTimeLen.Items.AddRange(New Object() {"10分钟", "20分钟", "30分钟", "40分钟", "50分钟", "1小时"})
        Me.CmbTimeLen.Location = New System.Drawing.Point(103, 300)
        Me.CmbTimeLen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmbTimeLen.Name = "CmbTimeLen"
        Me.CmbTimeLen.Size = New System.Drawing.Size(123, 23)
        Me.CmbTimeLen.TabIndex = 33
        Me.CmbTimeLen.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'Timer2
        '
        Me.Timer2.Interval = 10
        '
        'UpLoadForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(346, 371)
        Me.Controls.Add(Me.btn2)
        Me.Controls.Add(Me.btn1)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbTimeLen)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UpLoadForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "UpLoadForm"
        Me.TabControl.ResumeLayout(False)
        Me.UpData.ResumeLayout(False)
        Me.UpData.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents UpData As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PrgressChan As System.Windows.Forms.ProgressBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents EndDT As System.Windows.Forms.DateTimePicker
    Friend WithEvents ProgressTime As System.Windows.Forms.ProgressBar
    Friend WithEvents CmbID As System.Windows.Forms.ComboBox
    Friend WithEvents StartDT As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lbl2 As System.Windows.Forms.Label
    Friend WithEvents Lbl3 As System.Windows.Forms.Label
    Friend WithEvents Lbl1 As System.Windows.Forms.Label
    Friend WithEvents CmbDev As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbTimeLen As System.Windows.Forms.ComboBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class progSetupFrm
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
        Me.components = New System.ComponentModel.Container()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmb960Meter = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btn_setSeg = New System.Windows.Forms.Button()
        Me.btn_readSegs = New System.Windows.Forms.Button()
        Me.cmb960Seg = New System.Windows.Forms.ComboBox()
        Me.cmb960SegGroup = New System.Windows.Forms.ComboBox()
        Me.titlePanel = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.segPanel = New System.Windows.Forms.Panel()
        Me.initTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.GroupBoxJindu = New System.Windows.Forms.GroupBox()
        Me.labJindu = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.titlePanel.SuspendLayout()
        Me.GroupBoxJindu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.cmb960Meter)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(592, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(183, 505)
        Me.Panel2.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(36, 303)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(137, 23)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "test"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'cmb960Meter
        '
        Me.cmb960Meter.FormattingEnabled = True
        Me.cmb960Meter.Location = New System.Drawing.Point(77, 30)
        Me.cmb960Meter.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmb960Meter.Name = "cmb960Meter"
        Me.cmb960Meter.Size = New System.Drawing.Size(101, 20)
        Me.cmb960Meter.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(3, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "仪表类型"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.btn_setSeg)
        Me.GroupBox4.Controls.Add(Me.btn_readSegs)
        Me.GroupBox4.Controls.Add(Me.cmb960Seg)
        Me.GroupBox4.Controls.Add(Me.cmb960SegGroup)
        Me.GroupBox4.Location = New System.Drawing.Point(5, 95)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(175, 201)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        '
        'btn_setSeg
        '
        Me.btn_setSeg.Location = New System.Drawing.Point(74, 158)
        Me.btn_setSeg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_setSeg.Name = "btn_setSeg"
        Me.btn_setSeg.Size = New System.Drawing.Size(94, 29)
        Me.btn_setSeg.TabIndex = 4
        Me.btn_setSeg.Text = "设置"
        Me.btn_setSeg.UseVisualStyleBackColor = True
        '
        'btn_readSegs
        '
        Me.btn_readSegs.Location = New System.Drawing.Point(74, 54)
        Me.btn_readSegs.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_readSegs.Name = "btn_readSegs"
        Me.btn_readSegs.Size = New System.Drawing.Size(94, 29)
        Me.btn_readSegs.TabIndex = 4
        Me.btn_readSegs.Text = "读取"
        Me.btn_readSegs.UseVisualStyleBackColor = True
        '
        'cmb960Seg
        '
        Me.cmb960Seg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb960Seg.FormattingEnabled = True
        Me.cmb960Seg.Location = New System.Drawing.Point(9, 127)
        Me.cmb960Seg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmb960Seg.Name = "cmb960Seg"
        Me.cmb960Seg.Size = New System.Drawing.Size(160, 20)
        Me.cmb960Seg.TabIndex = 3
        '
        'cmb960SegGroup
        '
        Me.cmb960SegGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb960SegGroup.FormattingEnabled = True
        Me.cmb960SegGroup.Location = New System.Drawing.Point(9, 23)
        Me.cmb960SegGroup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmb960SegGroup.Name = "cmb960SegGroup"
        Me.cmb960SegGroup.Size = New System.Drawing.Size(160, 20)
        Me.cmb960SegGroup.TabIndex = 3
        '
        'titlePanel
        '
        Me.titlePanel.Controls.Add(Me.Label2)
        Me.titlePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.titlePanel.Location = New System.Drawing.Point(0, 0)
        Me.titlePanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.titlePanel.Name = "titlePanel"
        Me.titlePanel.Size = New System.Drawing.Size(592, 65)
        Me.titlePanel.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(592, 39)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "CHAN01"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'segPanel
        '
        Me.segPanel.AutoScroll = True
        Me.segPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.segPanel.Location = New System.Drawing.Point(0, 65)
        Me.segPanel.Name = "segPanel"
        Me.segPanel.Size = New System.Drawing.Size(592, 440)
        Me.segPanel.TabIndex = 7
        '
        'initTimer
        '
        Me.initTimer.Enabled = True
        Me.initTimer.Interval = 500
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgressBar1.Location = New System.Drawing.Point(3, 17)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(538, 25)
        Me.ProgressBar1.TabIndex = 0
        Me.ProgressBar1.Value = 10
        '
        'GroupBoxJindu
        '
        Me.GroupBoxJindu.Controls.Add(Me.labJindu)
        Me.GroupBoxJindu.Controls.Add(Me.ProgressBar1)
        Me.GroupBoxJindu.Location = New System.Drawing.Point(30, 240)
        Me.GroupBoxJindu.Name = "GroupBoxJindu"
        Me.GroupBoxJindu.Size = New System.Drawing.Size(544, 74)
        Me.GroupBoxJindu.TabIndex = 1
        Me.GroupBoxJindu.TabStop = False
        Me.GroupBoxJindu.Visible = False
        '
        'labJindu
        '
        Me.labJindu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labJindu.Location = New System.Drawing.Point(3, 42)
        Me.labJindu.Name = "labJindu"
        Me.labJindu.Size = New System.Drawing.Size(538, 29)
        Me.labJindu.TabIndex = 1
        Me.labJindu.Text = "Label1"
        Me.labJindu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'progSetupFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(775, 505)
        Me.Controls.Add(Me.GroupBoxJindu)
        Me.Controls.Add(Me.segPanel)
        Me.Controls.Add(Me.titlePanel)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "progSetupFrm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "progSetupFrm"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.titlePanel.ResumeLayout(False)
        Me.GroupBoxJindu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmb960Meter As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_setSeg As System.Windows.Forms.Button
    Friend WithEvents btn_readSegs As System.Windows.Forms.Button
    Friend WithEvents cmb960Seg As System.Windows.Forms.ComboBox
    Friend WithEvents cmb960SegGroup As System.Windows.Forms.ComboBox
    Friend WithEvents titlePanel As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents segPanel As System.Windows.Forms.Panel
    Friend WithEvents initTimer As System.Windows.Forms.Timer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBoxJindu As System.Windows.Forms.GroupBox
    Friend WithEvents labJindu As System.Windows.Forms.Label

End Class

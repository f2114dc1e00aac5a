<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PollingForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PollingForm))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.BtnExit = New System.Windows.Forms.Button
        Me.BtnRead = New System.Windows.Forms.Button
        Me.LblInfo = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.BasalParaTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TimerAuto = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.BtnExit)
        Me.Panel1.Controls.Add(Me.BtnRead)
        Me.Panel1.Controls.Add(Me.LblInfo)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(423, 108)
        Me.Panel1.TabIndex = 0
        '
        'BtnExit
        '
        Me.BtnExit.ForeColor = System.Drawing.Color.Blue
        Me.BtnExit.Location = New System.Drawing.Point(344, 43)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(75, 23)
        Me.BtnExit.TabIndex = 6
        Me.BtnExit.Text = "Exit"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'BtnRead
        '
        Me.BtnRead.ForeColor = System.Drawing.Color.Blue
        Me.BtnRead.Location = New System.Drawing.Point(344, 21)
        Me.BtnRead.Name = "BtnRead"
        Me.BtnRead.Size = New System.Drawing.Size(75, 23)
        Me.BtnRead.TabIndex = 5
        Me.BtnRead.Text = "Polling"
        Me.BtnRead.UseVisualStyleBackColor = True
        '
        'LblInfo
        '
        Me.LblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblInfo.ForeColor = System.Drawing.Color.Red
        Me.LblInfo.Location = New System.Drawing.Point(3, 4)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(340, 79)
        Me.LblInfo.TabIndex = 1
        Me.LblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(3, 87)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(415, 15)
        Me.ProgressBar1.TabIndex = 0
        '
        'BasalParaTimer
        '
        Me.BasalParaTimer.Interval = 10
        '
        'TimerAuto
        '
        Me.TimerAuto.Interval = 500
        '
        'PollingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(423, 108)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PollingForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PollingParaters"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnRead As System.Windows.Forms.Button
    Friend WithEvents BasalParaTimer As System.Windows.Forms.Timer
    Friend WithEvents TimerAuto As System.Windows.Forms.Timer
End Class

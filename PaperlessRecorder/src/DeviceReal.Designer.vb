<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeviceReal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PanelBg = New System.Windows.Forms.Panel
        Me.DevicesPanel = New System.Windows.Forms.Panel
        Me.Lbl1 = New System.Windows.Forms.Label
        Me.BtnRight = New System.Windows.Forms.Button
        Me.btnLeft = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.BtnPlay = New System.Windows.Forms.Button
        Me.BtnPause = New System.Windows.Forms.Button
        Me.MainContianer = New CentralView_ZALSAREL.CentralView
        Me.StoreTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MousePressTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.PanelBg.SuspendLayout()
        Me.DevicesPanel.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PanelBg)
        Me.Panel1.Controls.Add(Me.BtnRight)
        Me.Panel1.Controls.Add(Me.btnLeft)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(810, 59)
        Me.Panel1.TabIndex = 0
        '
        'PanelBg
        '
        Me.PanelBg.Controls.Add(Me.DevicesPanel)
        Me.PanelBg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelBg.Location = New System.Drawing.Point(20, 0)
        Me.PanelBg.Name = "PanelBg"
        Me.PanelBg.Size = New System.Drawing.Size(663, 57)
        Me.PanelBg.TabIndex = 2
        '
        'DevicesPanel
        '
        Me.DevicesPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DevicesPanel.Controls.Add(Me.Lbl1)
        Me.DevicesPanel.Location = New System.Drawing.Point(0, 0)
        Me.DevicesPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DevicesPanel.Name = "DevicesPanel"
        Me.DevicesPanel.Size = New System.Drawing.Size(657, 56)
        Me.DevicesPanel.TabIndex = 4
        '
        'Lbl1
        '
        Me.Lbl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl1.ForeColor = System.Drawing.Color.Red
        Me.Lbl1.Location = New System.Drawing.Point(0, 0)
        Me.Lbl1.Name = "Lbl1"
        Me.Lbl1.Size = New System.Drawing.Size(653, 52)
        Me.Lbl1.TabIndex = 0
        Me.Lbl1.Text = "The SoftWare Doesn' t  find communication devices"
        Me.Lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnRight
        '
        Me.BtnRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRight.Location = New System.Drawing.Point(683, 0)
        Me.BtnRight.Name = "BtnRight"
        Me.BtnRight.Size = New System.Drawing.Size(20, 57)
        Me.BtnRight.TabIndex = 9
        Me.BtnRight.Text = ">"
        Me.BtnRight.UseVisualStyleBackColor = True
        '
        'btnLeft
        '
        Me.btnLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLeft.Location = New System.Drawing.Point(0, 0)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(20, 57)
        Me.btnLeft.TabIndex = 8
        Me.btnLeft.Text = "<"
        Me.btnLeft.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BtnPlay)
        Me.Panel2.Controls.Add(Me.BtnPause)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(703, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(105, 57)
        Me.Panel2.TabIndex = 3
        '
        'BtnPlay
        '
        Me.BtnPlay.BackgroundImage = My.Resources.Play
        Me.BtnPlay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnPlay.Location = New System.Drawing.Point(3, 4)
        Me.BtnPlay.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnPlay.Name = "BtnPlay"
        Me.BtnPlay.Size = New System.Drawing.Size(52, 51)
        Me.BtnPlay.TabIndex = 1
        Me.BtnPlay.UseVisualStyleBackColor = True
        '
        'BtnPause
        '
        Me.BtnPause.BackgroundImage = My.Resources.Pause
        Me.BtnPause.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnPause.Enabled = False
        Me.BtnPause.Location = New System.Drawing.Point(52, 4)
        Me.BtnPause.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnPause.Name = "BtnPause"
        Me.BtnPause.Size = New System.Drawing.Size(52, 51)
        Me.BtnPause.TabIndex = 2
        Me.BtnPause.UseVisualStyleBackColor = True
        '
        'MainContianer
        '
        Me.MainContianer.BackColor = System.Drawing.Color.SteelBlue
        Me.MainContianer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainContianer.Location = New System.Drawing.Point(0, 59)
        Me.MainContianer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MainContianer.Name = "MainContianer"
        Me.MainContianer.Size = New System.Drawing.Size(810, 612)
        Me.MainContianer.TabIndex = 1
        '
        'StoreTimer
        '
        Me.StoreTimer.Interval = 3000
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'DeviceReal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(810, 671)
        Me.Controls.Add(Me.MainContianer)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "DeviceReal"
        Me.Text = "MainRealForm"
        Me.Panel1.ResumeLayout(False)
        Me.PanelBg.ResumeLayout(False)
        Me.DevicesPanel.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MainContianer As CentralView_ZALSAREL.CentralView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnPause As System.Windows.Forms.Button
    Friend WithEvents BtnPlay As System.Windows.Forms.Button
    Friend WithEvents DevicesPanel As System.Windows.Forms.Panel
    Friend WithEvents StoreTimer As System.Windows.Forms.Timer
    Friend WithEvents Lbl1 As System.Windows.Forms.Label
    Friend WithEvents PanelBg As System.Windows.Forms.Panel
    Friend WithEvents BtnRight As System.Windows.Forms.Button
    Friend WithEvents btnLeft As System.Windows.Forms.Button
    Friend WithEvents MousePressTimer As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class myBrowser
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbGoBack = New System.Windows.Forms.ToolStripButton
        Me.tsbGoForward = New System.Windows.Forms.ToolStripButton
        Me.tsbStop = New System.Windows.Forms.ToolStripButton
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbGoHome = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsladdr = New System.Windows.Forms.ToolStripLabel
        Me.tsbcmbAddr = New System.Windows.Forms.ToolStripComboBox
        Me.tsbGo = New System.Windows.Forms.ToolStripButton
        Me.tsbClear = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tsslMsg = New System.Windows.Forms.ToolStripStatusLabel
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbGoBack, Me.tsbGoForward, Me.tsbStop, Me.tsbRefresh, Me.ToolStripSeparator1, Me.tsbGoHome, Me.ToolStripSeparator2, Me.tsladdr, Me.tsbcmbAddr, Me.tsbGo, Me.tsbClear})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(676, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbGoBack
        '
        Me.tsbGoBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGoBack.Enabled = False
        Me.tsbGoBack.Image = My.Resources.Resources._1
        Me.tsbGoBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGoBack.Name = "tsbGoBack"
        Me.tsbGoBack.Size = New System.Drawing.Size(23, 22)
        Me.tsbGoBack.Text = "GoBack"
        '
        'tsbGoForward
        '
        Me.tsbGoForward.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGoForward.Enabled = False
        Me.tsbGoForward.Image = My.Resources.Resources._5
        Me.tsbGoForward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGoForward.Name = "tsbGoForward"
        Me.tsbGoForward.Size = New System.Drawing.Size(23, 22)
        Me.tsbGoForward.Text = "GoForward"
        '
        'tsbStop
        '
        Me.tsbStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbStop.Image = My.Resources.Resources.w
        Me.tsbStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStop.Name = "tsbStop"
        Me.tsbStop.Size = New System.Drawing.Size(23, 22)
        Me.tsbStop.Text = "Stop"
        '
        'tsbRefresh
        '
        Me.tsbRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRefresh.Image = My.Resources.Resources.e
        Me.tsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Size = New System.Drawing.Size(23, 22)
        Me.tsbRefresh.Text = "Refresh"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbGoHome
        '
        Me.tsbGoHome.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGoHome.Image = My.Resources.Resources.r
        Me.tsbGoHome.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGoHome.Name = "tsbGoHome"
        Me.tsbGoHome.Size = New System.Drawing.Size(23, 22)
        Me.tsbGoHome.Text = "GoHome"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsladdr
        '
        Me.tsladdr.Name = "tsladdr"
        Me.tsladdr.Size = New System.Drawing.Size(47, 22)
        Me.tsladdr.Text = "Address"
        '
        'tsbcmbAddr
        '
        Me.tsbcmbAddr.AutoSize = False
        Me.tsbcmbAddr.Name = "tsbcmbAddr"
        Me.tsbcmbAddr.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.tsbcmbAddr.Size = New System.Drawing.Size(321, 20)
        Me.tsbcmbAddr.Text = "http://www.vendor.example"
        '
        'tsbGo
        '
        Me.tsbGo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGo.Image = My.Resources.Resources.Web_Browser
        Me.tsbGo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGo.Name = "tsbGo"
        Me.tsbGo.Size = New System.Drawing.Size(23, 22)
        Me.tsbGo.Text = "Goto"
        '
        'tsbClear
        '
        Me.tsbClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClear.Image = My.Resources.Resources.Cut
        Me.tsbClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClear.Name = "tsbClear"
        Me.tsbClear.Size = New System.Drawing.Size(23, 22)
        Me.tsbClear.Text = "Close"
        Me.tsbClear.ToolTipText = "Clear"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 430)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(676, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "ggg"
        '
        'tsslMsg
        '
        Me.tsslMsg.Name = "tsslMsg"
        Me.tsslMsg.Size = New System.Drawing.Size(0, 17)
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 25)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(676, 405)
        Me.WebBrowser1.TabIndex = 2
        '
        'myBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(676, 452)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "myBrowser"
        Me.Text = "myBrowser"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbGoBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbGoForward As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbGoHome As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents tsladdr As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbcmbAddr As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsbGo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsslMsg As System.Windows.Forms.ToolStripStatusLabel
End Class

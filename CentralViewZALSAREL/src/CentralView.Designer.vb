<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CentralView
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写处置以清理组件列表。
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
        Me.View = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'View
        '
        Me.View.BackColor = System.Drawing.Color.SteelBlue
        Me.View.Dock = System.Windows.Forms.DockStyle.Fill
        Me.View.Location = New System.Drawing.Point(0, 0)
        Me.View.Name = "View"
        Me.View.Size = New System.Drawing.Size(577, 390)
        Me.View.TabIndex = 0
        '
        'CentralView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.View)
        Me.Name = "CentralView"
        Me.Size = New System.Drawing.Size(577, 390)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents View As System.Windows.Forms.Panel

End Class

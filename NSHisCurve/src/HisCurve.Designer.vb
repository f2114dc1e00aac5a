<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HisCurve
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.PicStaff = New System.Windows.Forms.PictureBox
        Me.PicTime = New System.Windows.Forms.PictureBox
        Me.ReSizeTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Pic = New ComplexPB_ZALSAREL.ComplexPB
        CType(Me.PicStaff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicStaff
        '
        Me.PicStaff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicStaff.Location = New System.Drawing.Point(3, 0)
        Me.PicStaff.MinimumSize = New System.Drawing.Size(10, 10)
        Me.PicStaff.Name = "PicStaff"
        Me.PicStaff.Size = New System.Drawing.Size(686, 58)
        Me.PicStaff.TabIndex = 99
        Me.PicStaff.TabStop = False
        '
        'PicTime
        '
        Me.PicTime.Location = New System.Drawing.Point(604, 60)
        Me.PicTime.MinimumSize = New System.Drawing.Size(10, 10)
        Me.PicTime.Name = "PicTime"
        Me.PicTime.Size = New System.Drawing.Size(85, 506)
        Me.PicTime.TabIndex = 100
        Me.PicTime.TabStop = False
        '
        'ReSizeTimer
        '
        '
        'Pic
        '
        Me.Pic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic.CoordColor = System.Drawing.Color.Blue
        Me.Pic.CoordLabelStyle = ComplexPB_ZALSAREL.ComplexPB.TTCoordTipsStyle.Bottom
        Me.Pic.CoordStyle = ComplexPB_ZALSAREL.ComplexPB.TTCoordStyle.BothDraw
        Me.Pic.CoordTextColor = System.Drawing.Color.White
        Me.Pic.CursorTipColor = System.Drawing.SystemColors.ControlText
        Me.Pic.CursorTipTextColor = System.Drawing.SystemColors.HighlightText
        Me.Pic.DateDispStyle = ComplexPB_ZALSAREL.ComplexPB.TTDateViewStyle.[Date]
        Me.Pic.DecimalDigits = ComplexPB_ZALSAREL.ComplexPB.TTDecimalDigits.Two
        Me.Pic.DrawCoordStyle = ComplexPB_ZALSAREL.ComplexPB.TTDrawCoord.X_Decade
        Me.Pic.Image = Nothing
        Me.Pic.Location = New System.Drawing.Point(3, 60)
        Me.Pic.MinimumSize = New System.Drawing.Size(10, 10)
        Me.Pic.Name = "Pic"
        Me.Pic.Size = New System.Drawing.Size(595, 506)
        Me.Pic.TabIndex = 101
        Me.Pic.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.Percentage
        Me.Pic.XMaxViewValue = New Date(2009, 4, 15, 16, 36, 19, 230)
        Me.Pic.XMinViewValue = New Date(2009, 4, 15, 16, 36, 19, 230)
        Me.Pic.YMaxValuePosition = ComplexPB_ZALSAREL.ComplexPB.TTMaxPosition.RIGHT
        Me.Pic.YMaxViewValue = 100
        Me.Pic.YMinViewValue = 0
        '
        'HisCurve
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Controls.Add(Me.PicStaff)
        Me.Controls.Add(Me.PicTime)
        Me.Controls.Add(Me.Pic)
        Me.Name = "HisCurve"
        Me.Size = New System.Drawing.Size(715, 594)
        CType(Me.PicStaff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PicStaff As System.Windows.Forms.PictureBox 'Picture图片刻度
    Friend WithEvents PicTime As System.Windows.Forms.PictureBox
    Friend WithEvents ReSizeTimer As System.Windows.Forms.Timer
    Public WithEvents Pic As ComplexPB_ZALSAREL.ComplexPB
End Class

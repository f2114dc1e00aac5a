<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RealForm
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
        Me.TurnPageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Title = New System.Windows.Forms.Panel
        Me.TitleName = New System.Windows.Forms.Label
        Me.DevName = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LblDir = New System.Windows.Forms.Label
        Me.cmbHV = New System.Windows.Forms.ComboBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.BtnNxtPage = New System.Windows.Forms.Button
        Me.BtnPrePage = New System.Windows.Forms.Button
        Me.OptManualPage = New System.Windows.Forms.RadioButton
        Me.OptAutoPage = New System.Windows.Forms.RadioButton
        Me.GrupBx1 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.DispTime = New System.Windows.Forms.CheckBox
        Me.DispValue = New System.Windows.Forms.CheckBox
        Me.GrupBx2 = New System.Windows.Forms.GroupBox
        Me.OptAbsCoord = New System.Windows.Forms.RadioButton
        Me.OptRelCoord = New System.Windows.Forms.RadioButton
        Me.Zoom = New System.Windows.Forms.ComboBox
        Me.LblZoom = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.BtnData = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.BtnCurve = New System.Windows.Forms.Button
        Me.CurvePanel = New System.Windows.Forms.Panel
        Me.RealCurve1 = New NS_RealCurveScreen.RealCurve
        Me.PanelInfo = New System.Windows.Forms.Panel
        Me.DataPanel = New System.Windows.Forms.Panel
        Me.ShowValueTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ReadRunTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Title.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GrupBx1.SuspendLayout()
        Me.GrupBx2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.CurvePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'TurnPageTimer
        '
        Me.TurnPageTimer.Interval = 10000
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 1
        Me.ToolTip1.ReshowDelay = 100
        '
        'Title
        '
        Me.Title.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Title.Controls.Add(Me.TitleName)
        Me.Title.Controls.Add(Me.DevName)
        Me.Title.Dock = System.Windows.Forms.DockStyle.Top
        Me.Title.Location = New System.Drawing.Point(0, 0)
        Me.Title.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Title.Name = "Title"
        Me.Title.Size = New System.Drawing.Size(831, 33)
        Me.Title.TabIndex = 3
        '
        'TitleName
        '
        Me.TitleName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TitleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleName.ForeColor = System.Drawing.Color.Red
        Me.TitleName.Location = New System.Drawing.Point(335, 0)
        Me.TitleName.Name = "TitleName"
        Me.TitleName.Size = New System.Drawing.Size(494, 31)
        Me.TitleName.TabIndex = 1
        Me.TitleName.Text = "RealCurve"
        Me.TitleName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DevName
        '
        Me.DevName.Dock = System.Windows.Forms.DockStyle.Left
        Me.DevName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevName.ForeColor = System.Drawing.Color.Red
        Me.DevName.Location = New System.Drawing.Point(0, 0)
        Me.DevName.Name = "DevName"
        Me.DevName.Size = New System.Drawing.Size(335, 31)
        Me.DevName.TabIndex = 0
        Me.DevName.Text = "LU2100"
        Me.DevName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LblDir)
        Me.Panel1.Controls.Add(Me.cmbHV)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.GrupBx1)
        Me.Panel1.Controls.Add(Me.GrupBx2)
        Me.Panel1.Controls.Add(Me.Zoom)
        Me.Panel1.Controls.Add(Me.LblZoom)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 633)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(831, 82)
        Me.Panel1.TabIndex = 4
        '
        'LblDir
        '
        Me.LblDir.AutoSize = True
        Me.LblDir.Location = New System.Drawing.Point(131, 47)
        Me.LblDir.Name = "LblDir"
        Me.LblDir.Size = New System.Drawing.Size(21, 15)
        Me.LblDir.TabIndex = 20
        Me.LblDir.Text = "dir"
        '
        'cmbHV
        '
        Me.cmbHV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHV.FormattingEnabled = True
        Me.cmbHV.Items.AddRange(New Object() {"H", "V"})
        Me.cmbHV.Location = New System.Drawing.Point(172, 43)
        Me.cmbHV.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbHV.Name = "cmbHV"
        Me.cmbHV.Size = New System.Drawing.Size(71, 23)
        Me.cmbHV.TabIndex = 19
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.BtnNxtPage)
        Me.Panel4.Controls.Add(Me.BtnPrePage)
        Me.Panel4.Controls.Add(Me.OptManualPage)
        Me.Panel4.Controls.Add(Me.OptAutoPage)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(646, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(183, 80)
        Me.Panel4.TabIndex = 17
        '
        'BtnNxtPage
        '
        Me.BtnNxtPage.Location = New System.Drawing.Point(91, 48)
        Me.BtnNxtPage.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnNxtPage.Name = "BtnNxtPage"
        Me.BtnNxtPage.Size = New System.Drawing.Size(87, 29)
        Me.BtnNxtPage.TabIndex = 14
        Me.BtnNxtPage.Text = "Next CHANs"
        Me.BtnNxtPage.UseVisualStyleBackColor = True
        '
        'BtnPrePage
        '
        Me.BtnPrePage.Location = New System.Drawing.Point(2, 48)
        Me.BtnPrePage.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnPrePage.Name = "BtnPrePage"
        Me.BtnPrePage.Size = New System.Drawing.Size(87, 29)
        Me.BtnPrePage.TabIndex = 13
        Me.BtnPrePage.Text = "Pre. CHANs"
        Me.BtnPrePage.UseVisualStyleBackColor = True
        '
        'OptManualPage
        '
        Me.OptManualPage.AutoSize = True
        Me.OptManualPage.Checked = True
        Me.OptManualPage.Location = New System.Drawing.Point(5, 28)
        Me.OptManualPage.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OptManualPage.Name = "OptManualPage"
        Me.OptManualPage.Size = New System.Drawing.Size(128, 19)
        Me.OptManualPage.TabIndex = 12
        Me.OptManualPage.TabStop = True
        Me.OptManualPage.Text = "Manual to page up"
        Me.OptManualPage.UseVisualStyleBackColor = True
        '
        'OptAutoPage
        '
        Me.OptAutoPage.AutoSize = True
        Me.OptAutoPage.Location = New System.Drawing.Point(5, 6)
        Me.OptAutoPage.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OptAutoPage.Name = "OptAutoPage"
        Me.OptAutoPage.Size = New System.Drawing.Size(110, 19)
        Me.OptAutoPage.TabIndex = 11
        Me.OptAutoPage.Text = "Auto to page up"
        Me.OptAutoPage.UseVisualStyleBackColor = True
        '
        'GrupBx1
        '
        Me.GrupBx1.Controls.Add(Me.Button1)
        Me.GrupBx1.Controls.Add(Me.DispTime)
        Me.GrupBx1.Controls.Add(Me.DispValue)
        Me.GrupBx1.Location = New System.Drawing.Point(250, -2)
        Me.GrupBx1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrupBx1.Name = "GrupBx1"
        Me.GrupBx1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrupBx1.Size = New System.Drawing.Size(388, 41)
        Me.GrupBx1.TabIndex = 15
        Me.GrupBx1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(321, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "历史测试"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'DispTime
        '
        Me.DispTime.AutoSize = True
        Me.DispTime.Location = New System.Drawing.Point(7, 15)
        Me.DispTime.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DispTime.Name = "DispTime"
        Me.DispTime.Size = New System.Drawing.Size(126, 19)
        Me.DispTime.TabIndex = 13
        Me.DispTime.Text = "Disp-Time's Label"
        Me.DispTime.UseVisualStyleBackColor = True
        '
        'DispValue
        '
        Me.DispValue.AutoSize = True
        Me.DispValue.Location = New System.Drawing.Point(192, 15)
        Me.DispValue.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DispValue.Name = "DispValue"
        Me.DispValue.Size = New System.Drawing.Size(129, 19)
        Me.DispValue.TabIndex = 14
        Me.DispValue.Text = "Disp-Value's Label"
        Me.DispValue.UseVisualStyleBackColor = True
        '
        'GrupBx2
        '
        Me.GrupBx2.Controls.Add(Me.OptAbsCoord)
        Me.GrupBx2.Controls.Add(Me.OptRelCoord)
        Me.GrupBx2.Location = New System.Drawing.Point(250, 32)
        Me.GrupBx2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrupBx2.Name = "GrupBx2"
        Me.GrupBx2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrupBx2.Size = New System.Drawing.Size(388, 41)
        Me.GrupBx2.TabIndex = 16
        Me.GrupBx2.TabStop = False
        '
        'OptAbsCoord
        '
        Me.OptAbsCoord.AutoSize = True
        Me.OptAbsCoord.Location = New System.Drawing.Point(192, 15)
        Me.OptAbsCoord.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OptAbsCoord.Name = "OptAbsCoord"
        Me.OptAbsCoord.Size = New System.Drawing.Size(135, 19)
        Me.OptAbsCoord.TabIndex = 1
        Me.OptAbsCoord.Text = "Absolute Coordinate"
        Me.OptAbsCoord.UseVisualStyleBackColor = True
        '
        'OptRelCoord
        '
        Me.OptRelCoord.AutoSize = True
        Me.OptRelCoord.Location = New System.Drawing.Point(6, 15)
        Me.OptRelCoord.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OptRelCoord.Name = "OptRelCoord"
        Me.OptRelCoord.Size = New System.Drawing.Size(132, 19)
        Me.OptRelCoord.TabIndex = 0
        Me.OptRelCoord.Text = "Relative Coordinate"
        Me.OptRelCoord.UseVisualStyleBackColor = True
        '
        'Zoom
        '
        Me.Zoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Zoom.FormattingEnabled = True
        Me.Zoom.Items.AddRange(New Object() {"1Min/div", "2Mins/div", "3Mins/div", "4Mins/div", "5Mins/div", "6Mins/div", "7Mins/div", "8Mins/div", "9Mins/div", "10Mins/div"})
        Me.Zoom.Location = New System.Drawing.Point(173, 9)
        Me.Zoom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Zoom.Name = "Zoom"
        Me.Zoom.Size = New System.Drawing.Size(71, 23)
        Me.Zoom.TabIndex = 12
        '
        'LblZoom
        '
        Me.LblZoom.AutoSize = True
        Me.LblZoom.Location = New System.Drawing.Point(128, 12)
        Me.LblZoom.Name = "LblZoom"
        Me.LblZoom.Size = New System.Drawing.Size(39, 15)
        Me.LblZoom.TabIndex = 11
        Me.LblZoom.Text = "Zoom"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.BtnData)
        Me.Panel3.Location = New System.Drawing.Point(2, 41)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(124, 38)
        Me.Panel3.TabIndex = 6
        '
        'BtnData
        '
        Me.BtnData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnData.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnData.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnData.Image = My.Resources.Resources.Data_32
        Me.BtnData.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnData.Location = New System.Drawing.Point(0, 0)
        Me.BtnData.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnData.Name = "BtnData"
        Me.BtnData.Size = New System.Drawing.Size(120, 34)
        Me.BtnData.TabIndex = 5
        Me.BtnData.Text = "VALUE"
        Me.BtnData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnData.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.BtnCurve)
        Me.Panel2.Location = New System.Drawing.Point(2, 2)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(124, 38)
        Me.Panel2.TabIndex = 4
        '
        'BtnCurve
        '
        Me.BtnCurve.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnCurve.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCurve.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnCurve.Image = My.Resources.Resources.Curve_32
        Me.BtnCurve.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCurve.Location = New System.Drawing.Point(0, 0)
        Me.BtnCurve.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnCurve.Name = "BtnCurve"
        Me.BtnCurve.Size = New System.Drawing.Size(120, 34)
        Me.BtnCurve.TabIndex = 4
        Me.BtnCurve.Text = "CURVE"
        Me.BtnCurve.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnCurve.UseVisualStyleBackColor = True
        '
        'CurvePanel
        '
        Me.CurvePanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CurvePanel.Controls.Add(Me.RealCurve1)
        Me.CurvePanel.Controls.Add(Me.PanelInfo)
        Me.CurvePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CurvePanel.Location = New System.Drawing.Point(0, 33)
        Me.CurvePanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CurvePanel.Name = "CurvePanel"
        Me.CurvePanel.Size = New System.Drawing.Size(831, 600)
        Me.CurvePanel.TabIndex = 7
        '
        'RealCurve1
        '
        Me.RealCurve1.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.RealCurve1.DashedCoordColor_X = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RealCurve1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RealCurve1.DrawCoordStyle = ComplexPB_ZALSAREL.ComplexPB.TTDrawCoord.TTAuto
        Me.RealCurve1.IsVertical = False
        Me.RealCurve1.Location = New System.Drawing.Point(150, 0)
        Me.RealCurve1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RealCurve1.Name = "RealCurve1"
        Me.RealCurve1.PTimeBackColor = System.Drawing.Color.Blue
        Me.RealCurve1.PTimeTextColor = System.Drawing.Color.White
        Me.RealCurve1.PVBackColor = System.Drawing.SystemColors.ControlText
        Me.RealCurve1.PVTextColor = System.Drawing.SystemColors.HighlightText
        Me.RealCurve1.RealCoordColor_X = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RealCurve1.Size = New System.Drawing.Size(677, 596)
        Me.RealCurve1.TabIndex = 3
        Me.RealCurve1.ValueViewStyle = ComplexPB_ZALSAREL.ComplexPB.TTViewStyle.TTInValid
        '
        'PanelInfo
        '
        Me.PanelInfo.AutoScroll = True
        Me.PanelInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelInfo.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelInfo.Location = New System.Drawing.Point(0, 0)
        Me.PanelInfo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelInfo.Name = "PanelInfo"
        Me.PanelInfo.Size = New System.Drawing.Size(150, 596)
        Me.PanelInfo.TabIndex = 2
        '
        'DataPanel
        '
        Me.DataPanel.AutoScroll = True
        Me.DataPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataPanel.Location = New System.Drawing.Point(0, 33)
        Me.DataPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataPanel.Name = "DataPanel"
        Me.DataPanel.Size = New System.Drawing.Size(831, 600)
        Me.DataPanel.TabIndex = 6
        Me.DataPanel.Visible = False
        '
        'ShowValueTimer
        '
        Me.ShowValueTimer.Interval = 1000
        '
        'ReadRunTimer
        '
        Me.ReadRunTimer.Interval = 10000
        '
        'RealForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(831, 715)
        Me.Controls.Add(Me.CurvePanel)
        Me.Controls.Add(Me.DataPanel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Title)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "RealForm"
        Me.Text = "Form1"
        Me.Title.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GrupBx1.ResumeLayout(False)
        Me.GrupBx1.PerformLayout()
        Me.GrupBx2.ResumeLayout(False)
        Me.GrupBx2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.CurvePanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TurnPageTimer As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Title As System.Windows.Forms.Panel
    Friend WithEvents TitleName As System.Windows.Forms.Label
    Friend WithEvents DevName As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CurvePanel As System.Windows.Forms.Panel
    Friend WithEvents RealCurve1 As NS_RealCurveScreen.RealCurve
    Friend WithEvents PanelInfo As System.Windows.Forms.Panel
    Public WithEvents DataPanel As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents BtnData As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnCurve As System.Windows.Forms.Button
    Friend WithEvents Zoom As System.Windows.Forms.ComboBox
    Friend WithEvents LblZoom As System.Windows.Forms.Label
    Friend WithEvents DispValue As System.Windows.Forms.CheckBox
    Friend WithEvents DispTime As System.Windows.Forms.CheckBox
    Friend WithEvents GrupBx1 As System.Windows.Forms.GroupBox
    Friend WithEvents GrupBx2 As System.Windows.Forms.GroupBox
    Friend WithEvents OptAbsCoord As System.Windows.Forms.RadioButton
    Friend WithEvents OptRelCoord As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents BtnNxtPage As System.Windows.Forms.Button
    Friend WithEvents BtnPrePage As System.Windows.Forms.Button
    Friend WithEvents OptManualPage As System.Windows.Forms.RadioButton
    Friend WithEvents OptAutoPage As System.Windows.Forms.RadioButton
    Friend WithEvents ShowValueTimer As System.Windows.Forms.Timer
    Friend WithEvents ReadRunTimer As System.Windows.Forms.Timer
    Friend WithEvents cmbHV As System.Windows.Forms.ComboBox
    Friend WithEvents LblDir As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RealValue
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.TagValue = New System.Windows.Forms.Label
        Me.LblTag = New System.Windows.Forms.Label
        Me.LblNameCHAN = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Out = New System.Windows.Forms.PictureBox
        Me.Min = New System.Windows.Forms.Label
        Me.Seg = New System.Windows.Forms.Label
        Me.LblMin = New System.Windows.Forms.Label
        Me.LblSeg = New System.Windows.Forms.Label
        Me.LblRun = New System.Windows.Forms.Label
        Me.LblOut = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.LblDensity = New System.Windows.Forms.Label
        Me.LblPress = New System.Windows.Forms.Label
        Me.Temp = New System.Windows.Forms.Label
        Me.Freq = New System.Windows.Forms.Label
        Me.LblFreq = New System.Windows.Forms.Label
        Me.Press = New System.Windows.Forms.Label
        Me.Density = New System.Windows.Forms.Label
        Me.LblTemp = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.DataValue = New System.Windows.Forms.Label
        Me.PileValue = New System.Windows.Forms.Label
        Me.Alm = New System.Windows.Forms.Label
        Me.PicAlm = New System.Windows.Forms.PictureBox
        Me.LblPile = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.SN = New System.Windows.Forms.Label
        Me.LblSN = New System.Windows.Forms.Label
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.CtrType = New System.Windows.Forms.Label
        Me.LblCtrType = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Unit = New System.Windows.Forms.Label
        Me.LblUnit = New System.Windows.Forms.Label
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.LblBoard = New System.Windows.Forms.Label
        Me.Board = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.SetValue = New System.Windows.Forms.Label
        Me.LblSetValue = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.Out, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PicAlm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Panel11)
        Me.Panel1.Controls.Add(Me.LblNameCHAN)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(201, 26)
        Me.Panel1.TabIndex = 0
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.TagValue)
        Me.Panel11.Controls.Add(Me.LblTag)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(62, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(135, 22)
        Me.Panel11.TabIndex = 2
        '
        'TagValue
        '
        Me.TagValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TagValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TagValue.ForeColor = System.Drawing.Color.Red
        Me.TagValue.Location = New System.Drawing.Point(30, 0)
        Me.TagValue.Name = "TagValue"
        Me.TagValue.Size = New System.Drawing.Size(105, 22)
        Me.TagValue.TabIndex = 3
        Me.TagValue.Text = "LLLLLLLHHH"
        Me.TagValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblTag
        '
        Me.LblTag.Dock = System.Windows.Forms.DockStyle.Left
        Me.LblTag.Location = New System.Drawing.Point(0, 0)
        Me.LblTag.Name = "LblTag"
        Me.LblTag.Size = New System.Drawing.Size(30, 22)
        Me.LblTag.TabIndex = 0
        Me.LblTag.Text = "位号"
        Me.LblTag.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNameCHAN
        '
        Me.LblNameCHAN.Dock = System.Windows.Forms.DockStyle.Left
        Me.LblNameCHAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNameCHAN.Location = New System.Drawing.Point(0, 0)
        Me.LblNameCHAN.Name = "LblNameCHAN"
        Me.LblNameCHAN.Size = New System.Drawing.Size(62, 22)
        Me.LblNameCHAN.TabIndex = 1
        Me.LblNameCHAN.Text = "CHAN100"
        Me.LblNameCHAN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Out)
        Me.Panel2.Controls.Add(Me.Min)
        Me.Panel2.Controls.Add(Me.Seg)
        Me.Panel2.Controls.Add(Me.LblMin)
        Me.Panel2.Controls.Add(Me.LblSeg)
        Me.Panel2.Controls.Add(Me.LblRun)
        Me.Panel2.Controls.Add(Me.LblOut)
        Me.Panel2.Location = New System.Drawing.Point(0, 167)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(222, 33)
        Me.Panel2.TabIndex = 1
        '
        'Out
        '
        Me.Out.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Out.Location = New System.Drawing.Point(32, 14)
        Me.Out.Name = "Out"
        Me.Out.Size = New System.Drawing.Size(164, 14)
        Me.Out.TabIndex = 7
        Me.Out.TabStop = False
        '
        'Min
        '
        Me.Min.AutoSize = True
        Me.Min.Location = New System.Drawing.Point(125, 1)
        Me.Min.Name = "Min"
        Me.Min.Size = New System.Drawing.Size(23, 12)
        Me.Min.TabIndex = 6
        Me.Min.Text = "300"
        '
        'Seg
        '
        Me.Seg.AutoSize = True
        Me.Seg.Location = New System.Drawing.Point(64, 1)
        Me.Seg.Name = "Seg"
        Me.Seg.Size = New System.Drawing.Size(23, 12)
        Me.Seg.TabIndex = 5
        Me.Seg.Text = "300"
        '
        'LblMin
        '
        Me.LblMin.AutoSize = True
        Me.LblMin.Location = New System.Drawing.Point(155, 1)
        Me.LblMin.Name = "LblMin"
        Me.LblMin.Size = New System.Drawing.Size(23, 12)
        Me.LblMin.TabIndex = 4
        Me.LblMin.Text = "Min"
        '
        'LblSeg
        '
        Me.LblSeg.AutoSize = True
        Me.LblSeg.Location = New System.Drawing.Point(96, 1)
        Me.LblSeg.Name = "LblSeg"
        Me.LblSeg.Size = New System.Drawing.Size(23, 12)
        Me.LblSeg.TabIndex = 3
        Me.LblSeg.Text = "Seg"
        '
        'LblRun
        '
        Me.LblRun.AutoSize = True
        Me.LblRun.Location = New System.Drawing.Point(0, 1)
        Me.LblRun.Name = "LblRun"
        Me.LblRun.Size = New System.Drawing.Size(59, 12)
        Me.LblRun.TabIndex = 2
        Me.LblRun.Text = "RunStatus"
        '
        'LblOut
        '
        Me.LblOut.AutoSize = True
        Me.LblOut.Location = New System.Drawing.Point(0, 17)
        Me.LblOut.Name = "LblOut"
        Me.LblOut.Size = New System.Drawing.Size(23, 12)
        Me.LblOut.TabIndex = 0
        Me.LblOut.Text = "Out"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.LblDensity)
        Me.Panel3.Controls.Add(Me.LblPress)
        Me.Panel3.Controls.Add(Me.Temp)
        Me.Panel3.Controls.Add(Me.Freq)
        Me.Panel3.Controls.Add(Me.LblFreq)
        Me.Panel3.Controls.Add(Me.Press)
        Me.Panel3.Controls.Add(Me.Density)
        Me.Panel3.Controls.Add(Me.LblTemp)
        Me.Panel3.Location = New System.Drawing.Point(0, 263)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(201, 33)
        Me.Panel3.TabIndex = 2
        '
        'LblDensity
        '
        Me.LblDensity.AutoSize = True
        Me.LblDensity.Location = New System.Drawing.Point(0, 1)
        Me.LblDensity.Name = "LblDensity"
        Me.LblDensity.Size = New System.Drawing.Size(47, 12)
        Me.LblDensity.TabIndex = 7
        Me.LblDensity.Text = "Density"
        Me.LblDensity.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblPress
        '
        Me.LblPress.AutoSize = True
        Me.LblPress.Location = New System.Drawing.Point(97, 1)
        Me.LblPress.Name = "LblPress"
        Me.LblPress.Size = New System.Drawing.Size(35, 12)
        Me.LblPress.TabIndex = 3
        Me.LblPress.Text = "Press"
        '
        'Temp
        '
        Me.Temp.AutoSize = True
        Me.Temp.Location = New System.Drawing.Point(72, 15)
        Me.Temp.Name = "Temp"
        Me.Temp.Size = New System.Drawing.Size(23, 12)
        Me.Temp.TabIndex = 5
        Me.Temp.Text = "300"
        '
        'Freq
        '
        Me.Freq.AutoSize = True
        Me.Freq.Location = New System.Drawing.Point(158, 15)
        Me.Freq.Name = "Freq"
        Me.Freq.Size = New System.Drawing.Size(23, 12)
        Me.Freq.TabIndex = 0
        Me.Freq.Text = "300"
        '
        'LblFreq
        '
        Me.LblFreq.AutoSize = True
        Me.LblFreq.Location = New System.Drawing.Point(97, 15)
        Me.LblFreq.Name = "LblFreq"
        Me.LblFreq.Size = New System.Drawing.Size(59, 12)
        Me.LblFreq.TabIndex = 4
        Me.LblFreq.Text = "Frequency"
        '
        'Press
        '
        Me.Press.AutoSize = True
        Me.Press.Location = New System.Drawing.Point(135, 1)
        Me.Press.Name = "Press"
        Me.Press.Size = New System.Drawing.Size(29, 12)
        Me.Press.TabIndex = 6
        Me.Press.Text = "1406"
        '
        'Density
        '
        Me.Density.AutoSize = True
        Me.Density.Location = New System.Drawing.Point(50, 1)
        Me.Density.Name = "Density"
        Me.Density.Size = New System.Drawing.Size(29, 12)
        Me.Density.TabIndex = 1
        Me.Density.Text = "7140"
        Me.Density.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblTemp
        '
        Me.LblTemp.AutoSize = True
        Me.LblTemp.Location = New System.Drawing.Point(-1, 15)
        Me.LblTemp.Name = "LblTemp"
        Me.LblTemp.Size = New System.Drawing.Size(71, 12)
        Me.LblTemp.TabIndex = 2
        Me.LblTemp.Text = "Temperature"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.DataValue)
        Me.Panel4.Controls.Add(Me.PileValue)
        Me.Panel4.Controls.Add(Me.Alm)
        Me.Panel4.Controls.Add(Me.PicAlm)
        Me.Panel4.Controls.Add(Me.LblPile)
        Me.Panel4.Location = New System.Drawing.Point(76, 26)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(127, 139)
        Me.Panel4.TabIndex = 3
        '
        'DataValue
        '
        Me.DataValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataValue.Location = New System.Drawing.Point(1, 49)
        Me.DataValue.Name = "DataValue"
        Me.DataValue.Size = New System.Drawing.Size(119, 26)
        Me.DataValue.TabIndex = 13
        Me.DataValue.Text = "1356.85"
        Me.DataValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PileValue
        '
        Me.PileValue.AutoSize = True
        Me.PileValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PileValue.Location = New System.Drawing.Point(26, 19)
        Me.PileValue.Name = "PileValue"
        Me.PileValue.Size = New System.Drawing.Size(90, 20)
        Me.PileValue.TabIndex = 12
        Me.PileValue.Text = "123456789"
        '
        'Alm
        '
        Me.Alm.AutoSize = True
        Me.Alm.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Alm.ForeColor = System.Drawing.Color.Brown
        Me.Alm.Location = New System.Drawing.Point(24, 103)
        Me.Alm.Name = "Alm"
        Me.Alm.Size = New System.Drawing.Size(69, 17)
        Me.Alm.TabIndex = 11
        Me.Alm.Text = "H、L、D"
        '
        'PicAlm
        '
        Me.PicAlm.Image = My.Resources.Resources.Alm
        Me.PicAlm.Location = New System.Drawing.Point(1, 101)
        Me.PicAlm.Name = "PicAlm"
        Me.PicAlm.Size = New System.Drawing.Size(22, 21)
        Me.PicAlm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicAlm.TabIndex = 10
        Me.PicAlm.TabStop = False
        '
        'LblPile
        '
        Me.LblPile.AutoSize = True
        Me.LblPile.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPile.Location = New System.Drawing.Point(1, 15)
        Me.LblPile.Name = "LblPile"
        Me.LblPile.Size = New System.Drawing.Size(25, 24)
        Me.LblPile.TabIndex = 1
        Me.LblPile.Text = "∑"
        Me.LblPile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Panel8)
        Me.Panel5.Controls.Add(Me.Panel10)
        Me.Panel5.Controls.Add(Me.Panel7)
        Me.Panel5.Controls.Add(Me.Panel9)
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Location = New System.Drawing.Point(2, 27)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(73, 139)
        Me.Panel5.TabIndex = 4
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.SN)
        Me.Panel8.Controls.Add(Me.LblSN)
        Me.Panel8.Location = New System.Drawing.Point(0, 18)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(73, 31)
        Me.Panel8.TabIndex = 10
        '
        'SN
        '
        Me.SN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SN.Location = New System.Drawing.Point(0, 14)
        Me.SN.Name = "SN"
        Me.SN.Size = New System.Drawing.Size(69, 13)
        Me.SN.TabIndex = 5
        Me.SN.Text = "0-5V/10V"
        Me.SN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSN
        '
        Me.LblSN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSN.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblSN.Location = New System.Drawing.Point(0, 0)
        Me.LblSN.Name = "LblSN"
        Me.LblSN.Size = New System.Drawing.Size(69, 14)
        Me.LblSN.TabIndex = 4
        Me.LblSN.Text = "SN"
        Me.LblSN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Controls.Add(Me.CtrType)
        Me.Panel10.Controls.Add(Me.LblCtrType)
        Me.Panel10.Location = New System.Drawing.Point(0, 78)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(73, 31)
        Me.Panel10.TabIndex = 12
        '
        'CtrType
        '
        Me.CtrType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CtrType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtrType.Location = New System.Drawing.Point(0, 14)
        Me.CtrType.Name = "CtrType"
        Me.CtrType.Size = New System.Drawing.Size(69, 13)
        Me.CtrType.TabIndex = 9
        Me.CtrType.Text = "Manual-Regulation"
        Me.CtrType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCtrType
        '
        Me.LblCtrType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCtrType.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblCtrType.Location = New System.Drawing.Point(0, 0)
        Me.LblCtrType.Name = "LblCtrType"
        Me.LblCtrType.Size = New System.Drawing.Size(69, 14)
        Me.LblCtrType.TabIndex = 8
        Me.LblCtrType.Text = "CtrType"
        Me.LblCtrType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.Unit)
        Me.Panel7.Controls.Add(Me.LblUnit)
        Me.Panel7.Location = New System.Drawing.Point(0, 48)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(73, 31)
        Me.Panel7.TabIndex = 9
        '
        'Unit
        '
        Me.Unit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Unit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Unit.Location = New System.Drawing.Point(0, 14)
        Me.Unit.Name = "Unit"
        Me.Unit.Size = New System.Drawing.Size(69, 13)
        Me.Unit.TabIndex = 9
        Me.Unit.Text = "Km3/h"
        Me.Unit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblUnit
        '
        Me.LblUnit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblUnit.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblUnit.Location = New System.Drawing.Point(0, 0)
        Me.LblUnit.Name = "LblUnit"
        Me.LblUnit.Size = New System.Drawing.Size(69, 14)
        Me.LblUnit.TabIndex = 8
        Me.LblUnit.Text = "Unit"
        Me.LblUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel9.Controls.Add(Me.LblBoard)
        Me.Panel9.Controls.Add(Me.Board)
        Me.Panel9.Location = New System.Drawing.Point(0, 1)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(73, 18)
        Me.Panel9.TabIndex = 11
        '
        'LblBoard
        '
        Me.LblBoard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBoard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblBoard.Location = New System.Drawing.Point(0, 0)
        Me.LblBoard.Name = "LblBoard"
        Me.LblBoard.Size = New System.Drawing.Size(43, 14)
        Me.LblBoard.TabIndex = 0
        Me.LblBoard.Text = "Board"
        Me.LblBoard.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Board
        '
        Me.Board.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Board.Dock = System.Windows.Forms.DockStyle.Right
        Me.Board.Location = New System.Drawing.Point(43, 0)
        Me.Board.Name = "Board"
        Me.Board.Size = New System.Drawing.Size(26, 14)
        Me.Board.TabIndex = 1
        Me.Board.Text = "901"
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.SetValue)
        Me.Panel6.Controls.Add(Me.LblSetValue)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 108)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(73, 31)
        Me.Panel6.TabIndex = 8
        '
        'SetValue
        '
        Me.SetValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SetValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SetValue.Location = New System.Drawing.Point(0, 14)
        Me.SetValue.Name = "SetValue"
        Me.SetValue.Size = New System.Drawing.Size(69, 13)
        Me.SetValue.TabIndex = 7
        Me.SetValue.Text = "13.5"
        Me.SetValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSetValue
        '
        Me.LblSetValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSetValue.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblSetValue.Location = New System.Drawing.Point(0, 0)
        Me.LblSetValue.Name = "LblSetValue"
        Me.LblSetValue.Size = New System.Drawing.Size(69, 14)
        Me.LblSetValue.TabIndex = 6
        Me.LblSetValue.Text = "SetValue"
        Me.LblSetValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RealValue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel1)
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = "RealValue"
        Me.Size = New System.Drawing.Size(201, 371)
        Me.Panel1.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.Out, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PicAlm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LblOut As System.Windows.Forms.Label
    Friend WithEvents LblRun As System.Windows.Forms.Label
    Friend WithEvents LblMin As System.Windows.Forms.Label
    Friend WithEvents LblSeg As System.Windows.Forms.Label
    Friend WithEvents Min As System.Windows.Forms.Label
    Friend WithEvents Seg As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Press As System.Windows.Forms.Label
    Friend WithEvents Temp As System.Windows.Forms.Label
    Friend WithEvents LblFreq As System.Windows.Forms.Label
    Friend WithEvents LblPress As System.Windows.Forms.Label
    Friend WithEvents LblTemp As System.Windows.Forms.Label
    Friend WithEvents Density As System.Windows.Forms.Label
    Friend WithEvents Freq As System.Windows.Forms.Label
    Friend WithEvents LblDensity As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents LblPile As System.Windows.Forms.Label
    Friend WithEvents Alm As System.Windows.Forms.Label
    Friend WithEvents PicAlm As System.Windows.Forms.PictureBox
    Friend WithEvents DataValue As System.Windows.Forms.Label
    Friend WithEvents PileValue As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents LblBoard As System.Windows.Forms.Label
    Friend WithEvents Board As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents SN As System.Windows.Forms.Label
    Friend WithEvents LblSN As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Unit As System.Windows.Forms.Label
    Friend WithEvents LblUnit As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents SetValue As System.Windows.Forms.Label
    Friend WithEvents LblSetValue As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents CtrType As System.Windows.Forms.Label
    Friend WithEvents LblCtrType As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Out As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LblNameCHAN As System.Windows.Forms.Label
    Friend WithEvents TagValue As System.Windows.Forms.Label
    Friend WithEvents LblTag As System.Windows.Forms.Label

End Class

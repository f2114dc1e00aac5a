<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class USBForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(USBForm))
        Me.BtnClose = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnBrower = New System.Windows.Forms.Button
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnDown = New System.Windows.Forms.Button
        Me.btnUp = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.LbBlock = New System.Windows.Forms.Label
        Me.Lberror = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Lblinfo = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadBut3Bit = New System.Windows.Forms.RadioButton
        Me.RadBut2Bit = New System.Windows.Forms.RadioButton
        Me.cmbReadType = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbYBType = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnClose
        '
        Me.BtnClose.Location = New System.Drawing.Point(279, 196)
        Me.BtnClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(76, 31)
        Me.BtnClose.TabIndex = 2
        Me.BtnClose.Text = "退出(&X)"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnBrower)
        Me.GroupBox2.Controls.Add(Me.txtFileName)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(457, 4)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(371, 180)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "U盘采集"
        Me.GroupBox2.Visible = False
        '
        'btnBrower
        '
        Me.btnBrower.Location = New System.Drawing.Point(280, 100)
        Me.btnBrower.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnBrower.Name = "btnBrower"
        Me.btnBrower.Size = New System.Drawing.Size(82, 26)
        Me.btnBrower.TabIndex = 2
        Me.btnBrower.Text = "浏览..."
        Me.btnBrower.UseVisualStyleBackColor = True
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(12, 100)
        Me.txtFileName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.ReadOnly = True
        Me.txtFileName.Size = New System.Drawing.Size(261, 21)
        Me.txtFileName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(350, 60)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "点击...选择数据或报警记录所在盘符，然后点击""下一步"""
        '
        'btnDown
        '
        Me.btnDown.Location = New System.Drawing.Point(161, 196)
        Me.btnDown.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(76, 31)
        Me.btnDown.TabIndex = 8
        Me.btnDown.Text = ">下一步"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Enabled = False
        Me.btnUp.Location = New System.Drawing.Point(43, 196)
        Me.btnUp.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(76, 31)
        Me.btnUp.TabIndex = 9
        Me.btnUp.Text = "<上一步"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LbBlock)
        Me.GroupBox3.Controls.Add(Me.Lberror)
        Me.GroupBox3.Controls.Add(Me.ProgressBar1)
        Me.GroupBox3.Controls.Add(Me.Lblinfo)
        Me.GroupBox3.Location = New System.Drawing.Point(457, 215)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(371, 180)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "读取数据"
        Me.GroupBox3.Visible = False
        '
        'LbBlock
        '
        Me.LbBlock.AutoSize = True
        Me.LbBlock.Location = New System.Drawing.Point(157, 118)
        Me.LbBlock.Name = "LbBlock"
        Me.LbBlock.Size = New System.Drawing.Size(59, 15)
        Me.LbBlock.TabIndex = 9
        Me.LbBlock.Text = "222/1111"
        '
        'Lberror
        '
        Me.Lberror.ForeColor = System.Drawing.Color.Red
        Me.Lberror.Location = New System.Drawing.Point(20, 144)
        Me.Lberror.Name = "Lberror"
        Me.Lberror.Size = New System.Drawing.Size(327, 24)
        Me.Lberror.TabIndex = 8
        Me.Lberror.Text = "Date Error! Count:1111,ex:2008-7-14 17:10:10"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 88)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(345, 25)
        Me.ProgressBar1.TabIndex = 7
        '
        'Lblinfo
        '
        Me.Lblinfo.Location = New System.Drawing.Point(14, 21)
        Me.Lblinfo.Name = "Lblinfo"
        Me.Lblinfo.Size = New System.Drawing.Size(342, 60)
        Me.Lblinfo.TabIndex = 5
        Me.Lblinfo.Text = "正在将文件读入数据库，请稍候。"
        '
        'Timer1
        '
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "数据信息(*.his,*.bin)|*.his;*.bin|报警记录(*.alm)|*.alm"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadBut3Bit)
        Me.GroupBox1.Controls.Add(Me.RadBut2Bit)
        Me.GroupBox1.Controls.Add(Me.cmbReadType)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cmbYBType)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 9)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(371, 180)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "选择仪表型号"
        '
        'RadBut3Bit
        '
        Me.RadBut3Bit.AutoSize = True
        Me.RadBut3Bit.Checked = True
        Me.RadBut3Bit.Location = New System.Drawing.Point(253, 121)
        Me.RadBut3Bit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadBut3Bit.Name = "RadBut3Bit"
        Me.RadBut3Bit.Size = New System.Drawing.Size(92, 19)
        Me.RadBut3Bit.TabIndex = 7
        Me.RadBut3Bit.TabStop = True
        Me.RadBut3Bit.Text = "3bit address"
        Me.RadBut3Bit.UseVisualStyleBackColor = True
        '
        'RadBut2Bit
        '
        Me.RadBut2Bit.AutoSize = True
        Me.RadBut2Bit.Location = New System.Drawing.Point(253, 78)
        Me.RadBut2Bit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadBut2Bit.Name = "RadBut2Bit"
        Me.RadBut2Bit.Size = New System.Drawing.Size(100, 19)
        Me.RadBut2Bit.TabIndex = 6
        Me.RadBut2Bit.Text = "other address"
        Me.RadBut2Bit.UseVisualStyleBackColor = True
        '
        'cmbReadType
        '
        Me.cmbReadType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReadType.FormattingEnabled = True
        Me.cmbReadType.Items.AddRange(New Object() {"报警记录", "数据信息", "para"})
        Me.cmbReadType.Location = New System.Drawing.Point(126, 121)
        Me.cmbReadType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbReadType.Name = "cmbReadType"
        Me.cmbReadType.Size = New System.Drawing.Size(110, 23)
        Me.cmbReadType.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(30, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 15)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "读取选择"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(30, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "仪表型号"
        '
        'cmbYBType
        '
        Me.cmbYBType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYBType.FormattingEnabled = True
        Me.cmbYBType.Items.AddRange(New Object() {"5000"})
        Me.cmbYBType.Location = New System.Drawing.Point(126, 78)
        Me.cmbYBType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbYBType.Name = "cmbYBType"
        Me.cmbYBType.Size = New System.Drawing.Size(110, 23)
        Me.cmbYBType.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(298, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "请选择你要采集U盘的型号，选择完毕，点击[下一步]。"
        '
        'USBForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(403, 238)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.BtnClose)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "USBForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "U盘读取工具"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnBrower As System.Windows.Forms.Button
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Lblinfo As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbYBType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbReadType As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Lberror As System.Windows.Forms.Label
    Friend WithEvents LbBlock As System.Windows.Forms.Label
    Friend WithEvents RadBut3Bit As System.Windows.Forms.RadioButton
    Friend WithEvents RadBut2Bit As System.Windows.Forms.RadioButton
End Class

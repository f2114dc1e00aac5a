<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComForm))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComStopBit1 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComDataBit1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComParity1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComBaudRate1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Com1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ComStopBit2 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComDataBit2 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComParity2 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComBaudRate2 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Com2 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.BtnCom1 = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnCom2 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComStopBit1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.ComDataBit1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ComParity1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ComBaudRate1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Com1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Red
        Me.GroupBox1.Location = New System.Drawing.Point(7, 2)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(188, 208)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Com.1"
        '
        'ComStopBit1
        '
        Me.ComStopBit1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComStopBit1.FormattingEnabled = True
        Me.ComStopBit1.Items.AddRange(New Object() {"1", "2"})
        Me.ComStopBit1.Location = New System.Drawing.Point(101, 164)
        Me.ComStopBit1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComStopBit1.Name = "ComStopBit1"
        Me.ComStopBit1.Size = New System.Drawing.Size(77, 23)
        Me.ComStopBit1.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(5, 174)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 15)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Stop Bit"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComDataBit1
        '
        Me.ComDataBit1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComDataBit1.FormattingEnabled = True
        Me.ComDataBit1.Items.AddRange(New Object() {"7", "8"})
        Me.ComDataBit1.Location = New System.Drawing.Point(101, 129)
        Me.ComDataBit1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComDataBit1.Name = "ComDataBit1"
        Me.ComDataBit1.Size = New System.Drawing.Size(77, 23)
        Me.ComDataBit1.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(5, 139)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Data Bit"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComParity1
        '
        Me.ComParity1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComParity1.FormattingEnabled = True
        Me.ComParity1.Items.AddRange(New Object() {"N", "O", "E"})
        Me.ComParity1.Location = New System.Drawing.Point(101, 94)
        Me.ComParity1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComParity1.Name = "ComParity1"
        Me.ComParity1.Size = New System.Drawing.Size(77, 23)
        Me.ComParity1.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(5, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Parity"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComBaudRate1
        '
        Me.ComBaudRate1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComBaudRate1.FormattingEnabled = True
        Me.ComBaudRate1.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.ComBaudRate1.Location = New System.Drawing.Point(101, 58)
        Me.ComBaudRate1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComBaudRate1.Name = "ComBaudRate1"
        Me.ComBaudRate1.Size = New System.Drawing.Size(77, 23)
        Me.ComBaudRate1.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(5, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "BaudRate"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Com1
        '
        Me.Com1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Com1.FormattingEnabled = True
        Me.Com1.Location = New System.Drawing.Point(101, 22)
        Me.Com1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Com1.Name = "Com1"
        Me.Com1.Size = New System.Drawing.Size(79, 23)
        Me.Com1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(5, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Commu Port1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ComStopBit2)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.ComDataBit2)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.ComParity2)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.ComBaudRate2)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Com2)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Red
        Me.GroupBox2.Location = New System.Drawing.Point(202, 2)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(188, 208)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Com.2"
        '
        'ComStopBit2
        '
        Me.ComStopBit2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComStopBit2.FormattingEnabled = True
        Me.ComStopBit2.Items.AddRange(New Object() {"1", "2"})
        Me.ComStopBit2.Location = New System.Drawing.Point(101, 164)
        Me.ComStopBit2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComStopBit2.Name = "ComStopBit2"
        Me.ComStopBit2.Size = New System.Drawing.Size(77, 23)
        Me.ComStopBit2.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Indigo
        Me.Label6.Location = New System.Drawing.Point(5, 174)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 15)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Stop Bit"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComDataBit2
        '
        Me.ComDataBit2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComDataBit2.FormattingEnabled = True
        Me.ComDataBit2.Items.AddRange(New Object() {"7", "8"})
        Me.ComDataBit2.Location = New System.Drawing.Point(101, 129)
        Me.ComDataBit2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComDataBit2.Name = "ComDataBit2"
        Me.ComDataBit2.Size = New System.Drawing.Size(77, 23)
        Me.ComDataBit2.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Indigo
        Me.Label7.Location = New System.Drawing.Point(5, 139)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 15)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Data Bit"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComParity2
        '
        Me.ComParity2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComParity2.FormattingEnabled = True
        Me.ComParity2.Items.AddRange(New Object() {"N", "O", "E"})
        Me.ComParity2.Location = New System.Drawing.Point(101, 94)
        Me.ComParity2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComParity2.Name = "ComParity2"
        Me.ComParity2.Size = New System.Drawing.Size(77, 23)
        Me.ComParity2.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Indigo
        Me.Label8.Location = New System.Drawing.Point(5, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 15)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Parity"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComBaudRate2
        '
        Me.ComBaudRate2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComBaudRate2.FormattingEnabled = True
        Me.ComBaudRate2.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.ComBaudRate2.Location = New System.Drawing.Point(101, 58)
        Me.ComBaudRate2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComBaudRate2.Name = "ComBaudRate2"
        Me.ComBaudRate2.Size = New System.Drawing.Size(77, 23)
        Me.ComBaudRate2.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Indigo
        Me.Label9.Location = New System.Drawing.Point(5, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 15)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "BaudRate"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Com2
        '
        Me.Com2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Com2.FormattingEnabled = True
        Me.Com2.Location = New System.Drawing.Point(101, 22)
        Me.Com2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Com2.Name = "Com2"
        Me.Com2.Size = New System.Drawing.Size(77, 23)
        Me.Com2.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.Indigo
        Me.Label10.Location = New System.Drawing.Point(5, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 15)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Commu Port2"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnCom1
        '
        Me.BtnCom1.ForeColor = System.Drawing.Color.Blue
        Me.BtnCom1.Location = New System.Drawing.Point(37, 218)
        Me.BtnCom1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnCom1.Name = "BtnCom1"
        Me.BtnCom1.Size = New System.Drawing.Size(106, 29)
        Me.BtnCom1.TabIndex = 2
        Me.BtnCom1.Text = "Open Com.1"
        Me.BtnCom1.UseVisualStyleBackColor = True
        '
        'BtnExit
        '
        Me.BtnExit.ForeColor = System.Drawing.Color.Blue
        Me.BtnExit.Location = New System.Drawing.Point(143, 218)
        Me.BtnExit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(106, 29)
        Me.BtnExit.TabIndex = 3
        Me.BtnExit.Text = "<<OK>>"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'BtnCom2
        '
        Me.BtnCom2.ForeColor = System.Drawing.Color.Indigo
        Me.BtnCom2.Location = New System.Drawing.Point(248, 218)
        Me.BtnCom2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnCom2.Name = "BtnCom2"
        Me.BtnCom2.Size = New System.Drawing.Size(106, 29)
        Me.BtnCom2.TabIndex = 4
        Me.BtnCom2.Text = "Open Com.2"
        Me.BtnCom2.UseVisualStyleBackColor = True
        '
        'ComForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(406, 255)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnCom2)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnCom1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "ComForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ComForm"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComParity1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComBaudRate1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Com1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComDataBit1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComStopBit1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ComStopBit2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComDataBit2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComParity2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComBaudRate2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Com2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents BtnCom1 As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnCom2 As System.Windows.Forms.Button
End Class

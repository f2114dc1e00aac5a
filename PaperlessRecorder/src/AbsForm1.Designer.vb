<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AbsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AbsForm))
        Me.Btn2 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TxtUp = New System.Windows.Forms.NumericUpDown
        Me.TxtLow = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Btn1 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        CType(Me.TxtUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtLow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn2
        '
        Me.Btn2.Location = New System.Drawing.Point(89, 124)
        Me.Btn2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Btn2.Name = "Btn2"
        Me.Btn2.Size = New System.Drawing.Size(68, 29)
        Me.Btn2.TabIndex = 17
        Me.Btn2.Text = "Cancel"
        Me.Btn2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtUp)
        Me.GroupBox1.Controls.Add(Me.TxtLow)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(167, 116)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "SetAbsCoordinate"
        '
        'TxtUp
        '
        Me.TxtUp.DecimalPlaces = 1
        Me.TxtUp.Location = New System.Drawing.Point(75, 70)
        Me.TxtUp.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TxtUp.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.TxtUp.Minimum = New Decimal(New Integer() {999999, 0, 0, -2147483648})
        Me.TxtUp.Name = "TxtUp"
        Me.TxtUp.Size = New System.Drawing.Size(75, 21)
        Me.TxtUp.TabIndex = 18
        '
        'TxtLow
        '
        Me.TxtLow.DecimalPlaces = 1
        Me.TxtLow.Location = New System.Drawing.Point(75, 25)
        Me.TxtLow.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TxtLow.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.TxtLow.Minimum = New Decimal(New Integer() {999999, 0, 0, -2147483648})
        Me.TxtLow.Name = "TxtLow"
        Me.TxtLow.Size = New System.Drawing.Size(75, 21)
        Me.TxtLow.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 15)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "LowRang"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(8, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 15)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "UpRang"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Btn1
        '
        Me.Btn1.ForeColor = System.Drawing.Color.Blue
        Me.Btn1.Location = New System.Drawing.Point(22, 124)
        Me.Btn1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Btn1.Name = "Btn1"
        Me.Btn1.Size = New System.Drawing.Size(68, 29)
        Me.Btn1.TabIndex = 16
        Me.Btn1.Text = "OK"
        Me.Btn1.UseVisualStyleBackColor = True
        '
        'AbsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(196, 165)
        Me.ControlBox = False
        Me.Controls.Add(Me.Btn2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Btn1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "AbsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SetAbsCoordinate"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.TxtUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtLow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Btn1 As System.Windows.Forms.Button
    Friend WithEvents TxtUp As System.Windows.Forms.NumericUpDown
    Friend WithEvents TxtLow As System.Windows.Forms.NumericUpDown
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HisReadTestFrm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.CmbDev = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.NumChan = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.DT = New System.Windows.Forms.DateTimePicker
        Me.BtnRead = New System.Windows.Forms.Button
        Me.LstData = New System.Windows.Forms.ListBox
        CType(Me.NumChan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Text = "设备"
        '
        'CmbDev
        '
        Me.CmbDev.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDev.Location = New System.Drawing.Point(78, 12)
        Me.CmbDev.Name = "CmbDev"
        Me.CmbDev.Size = New System.Drawing.Size(160, 20)
        Me.CmbDev.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.Text = "通道"
        '
        'NumChan
        '
        Me.NumChan.Location = New System.Drawing.Point(78, 40)
        Me.NumChan.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.NumChan.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumChan.Name = "NumChan"
        Me.NumChan.Size = New System.Drawing.Size(160, 21)
        Me.NumChan.TabIndex = 1
        Me.NumChan.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.Text = "时间"
        '
        'DT
        '
        Me.DT.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DT.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DT.Location = New System.Drawing.Point(78, 68)
        Me.DT.Name = "DT"
        Me.DT.Size = New System.Drawing.Size(160, 21)
        Me.DT.TabIndex = 2
        '
        'BtnRead
        '
        Me.BtnRead.Location = New System.Drawing.Point(250, 66)
        Me.BtnRead.Name = "BtnRead"
        Me.BtnRead.Size = New System.Drawing.Size(75, 23)
        Me.BtnRead.TabIndex = 3
        Me.BtnRead.Text = "读取"
        Me.BtnRead.UseVisualStyleBackColor = True
        '
        'LstData
        '
        Me.LstData.Location = New System.Drawing.Point(12, 100)
        Me.LstData.Name = "LstData"
        Me.LstData.Size = New System.Drawing.Size(313, 280)
        Me.LstData.TabIndex = 4
        '
        'HisReadTestFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(337, 392)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbDev)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NumChan)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DT)
        Me.Controls.Add(Me.BtnRead)
        Me.Controls.Add(Me.LstData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HisReadTestFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "历史测试"
        CType(Me.NumChan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbDev As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumChan As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DT As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnRead As System.Windows.Forms.Button
    Friend WithEvents LstData As System.Windows.Forms.ListBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddS2eFrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbIPs = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Btnaddress = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.CmbID = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbModel = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cmbModel)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmbIPs)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.CmbID)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(412, 162)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "DeviceParameters"
        '
        'cmbIPs
        '
        Me.cmbIPs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIPs.FormattingEnabled = True
        Me.cmbIPs.Location = New System.Drawing.Point(141, 73)
        Me.cmbIPs.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbIPs.Name = "cmbIPs"
        Me.cmbIPs.Size = New System.Drawing.Size(141, 20)
        Me.cmbIPs.TabIndex = 28
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(40, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 15)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "IP Address"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Btnaddress
        '
        Me.Btnaddress.Location = New System.Drawing.Point(229, 201)
        Me.Btnaddress.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Btnaddress.Name = "Btnaddress"
        Me.Btnaddress.Size = New System.Drawing.Size(118, 29)
        Me.Btnaddress.TabIndex = 26
        Me.Btnaddress.Text = "add"
        Me.Btnaddress.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(77, 201)
        Me.BtnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(120, 29)
        Me.BtnCancel.TabIndex = 25
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'CmbID
        '
        Me.CmbID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbID.FormattingEnabled = True
        Me.CmbID.Location = New System.Drawing.Point(141, 37)
        Me.CmbID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmbID.Name = "CmbID"
        Me.CmbID.Size = New System.Drawing.Size(141, 20)
        Me.CmbID.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(40, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "ModelAddress"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(63, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "ModelType"
        '
        'cmbModel
        '
        Me.cmbModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModel.Enabled = False
        Me.cmbModel.FormattingEnabled = True
        Me.cmbModel.Items.AddRange(New Object() {"LU1000", "LU2100", "LU3000", "LU5000"})
        Me.cmbModel.Location = New System.Drawing.Point(141, 115)
        Me.cmbModel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbModel.Name = "cmbModel"
        Me.cmbModel.Size = New System.Drawing.Size(141, 20)
        Me.cmbModel.TabIndex = 30
        '
        'AddS2eFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(436, 256)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Btnaddress)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "AddS2eFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AddS2eFrm"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Btnaddress As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Public WithEvents cmbIPs As System.Windows.Forms.ComboBox
    Public WithEvents CmbID As System.Windows.Forms.ComboBox
    Public WithEvents cmbModel As System.Windows.Forms.ComboBox
End Class

Option Strict On
Option Explicit On 

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComplexPB
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.PictureBoxTT = New System.Windows.Forms.PictureBox
        Me.ValueToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBoxTT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBoxTT
        '
        Me.PictureBoxTT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxTT.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxTT.Name = "PictureBoxTT"
        Me.PictureBoxTT.Size = New System.Drawing.Size(512, 280)
        Me.PictureBoxTT.TabIndex = 0
        Me.PictureBoxTT.TabStop = False
        '
        'ValueToolTip
        '
        Me.ValueToolTip.BackColor = System.Drawing.SystemColors.ControlText
        Me.ValueToolTip.ForeColor = System.Drawing.SystemColors.HighlightText
        '
        'ComplexPB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBoxTT)
        Me.Name = "ComplexPB"
        Me.Size = New System.Drawing.Size(512, 280)
        CType(Me.PictureBoxTT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBoxTT As System.Windows.Forms.PictureBox
    Friend WithEvents ValueToolTip As System.Windows.Forms.ToolTip

End Class

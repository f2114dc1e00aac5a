' Part of a Windows Forms dialog for channel parameters, holding the form's state and its
' designer-placed editor controls. The state is a device object, a flag for network communication,
' arrays that group the channel, main-channel and unit-bearing editors, a reference to a second
' form and two message strings. Dispose releases the designer's component container and then hands
' off to the base Form.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ChanPara3200Frm
    Inherits System.Windows.Forms.Form
    Private m_DevLU As DevLU
    Private isNetComm As Boolean    '是否为网络通讯
    ''' <summary>
    ''' Typed as the base Control so that ComboBox, NumericUpDown and TextBox editors can share one
    ''' array and be handled through common members.
    ''' </summary>
    Private groupControl() As Control     '通道相关参数控件
    Private headControl() As Control      '主通道其余相关参数控件
    ''' <summary>
    ''' The number boxes that hold a value in a channel's units, in the units of: the pair's first channel, its
    ''' second, alarms 1 to 4 (the channel their AC names) and the output (the channel its OPv names).
    ''' </summary>
    Private unitControl()() As NumericUpDown
    Private m_otherFrm As newChanPara
    ''' <summary>
    ''' Dim at class level declares a Private field, so these two strings behave like the Private
    ''' fields above.
    ''' </summary>
    Dim m_strOK As String
    Dim m_strErr As String

#Region " Windows 窗体设计器生成的代码 "

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if releasing the components throws, so the
        ' form's own handle is still freed.
        Try
            ' Managed components are released only on an explicit Dispose call; when disposing is
            ' False, other objects may already be gone and must not be touched.
            If disposing Then
                ' The container can be Nothing when the form holds no container-tracked
                ' components, and calling Dispose on it would then fail.
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents allows Handles clauses to attach event handlers to these controls, and Friend
    ''' exposes them to other code in the same assembly.
    ''' </summary>
    Friend WithEvents g4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents g3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents g2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents g1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents h4 As System.Windows.Forms.ComboBox
    Friend WithEvents h5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents h2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents h1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents h3 As System.Windows.Forms.ComboBox
    Friend WithEvents f8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents e8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These are grid column objects, and their headers and cells are configured outside this
    ''' declaration list.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region
End Class

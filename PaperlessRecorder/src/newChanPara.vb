' Declares the fields of a designer-built Windows Forms form: combo boxes, numeric up-down inputs,
' labels, group boxes, two tab pages and a timer, plus the state the form keeps between events.
' Constructing the form runs the field initializers first, which creates a ChanPara3200Frm that is
' handed this form, and then InitializeComponent builds the declared controls. Dispose releases
' the component container and then always hands off to the base form.
Imports System.Threading
Imports System.Collections.Generic
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class newChanPara
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any procedure with a Handles clause on one of these controls be attached
    ''' automatically whenever a control is assigned to the field.
    ''' </summary>
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbOutMode As System.Windows.Forms.ComboBox
    Friend WithEvents LblOutMode As System.Windows.Forms.Label
    Friend WithEvents CmbCp As System.Windows.Forms.ComboBox
    Friend WithEvents LblCp As System.Windows.Forms.Label
    Friend WithEvents CmbPosNeg As System.Windows.Forms.ComboBox
    Friend WithEvents LblPosNeg As System.Windows.Forms.Label
    Friend WithEvents numDLP As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents LblDLP As System.Windows.Forms.Label
    Friend WithEvents CmbSignF As System.Windows.Forms.ComboBox
    Friend WithEvents CmbSignP As System.Windows.Forms.ComboBox
    Friend WithEvents CmbSignT As System.Windows.Forms.ComboBox
    Friend WithEvents CmbPointF As System.Windows.Forms.ComboBox
    Friend WithEvents CmbCpMode As System.Windows.Forms.ComboBox
    Friend WithEvents LblCpMode As System.Windows.Forms.Label
    Friend WithEvents LblAlmType As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents numLowDisp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents numUpDisp As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblLowDisp As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents LblUpDisp As System.Windows.Forms.Label
    Friend WithEvents LblSignF As System.Windows.Forms.Label
    Friend WithEvents LblSignT As System.Windows.Forms.Label
    Friend WithEvents LblSignP As System.Windows.Forms.Label
    Friend WithEvents LblPointF As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numAlm3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblAlm3 As System.Windows.Forms.Label
    Friend WithEvents cmbGropindex As System.Windows.Forms.ComboBox
    Friend WithEvents numCtrlCyc As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents LblCtrlCyc As System.Windows.Forms.Label
    Friend WithEvents CmbTypeAlmLow As System.Windows.Forms.ComboBox
    Friend WithEvents CmbTypeAlmUp As System.Windows.Forms.ComboBox
    Friend WithEvents CmbTypeAlmDal As System.Windows.Forms.ComboBox
    Friend WithEvents WriteTimer As System.Windows.Forms.Timer
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage

    ''' <summary>
    ''' Integer bounds kept together so one lower and one upper limit, -9999 and 200000, can be
    ''' shared by range checks.
    ''' </summary>
    Private Const MinValue As Integer = -9999
    Private Const MaxValue As Integer = 200000
    Private Const DevSleepTime As Integer = 2000

    ''' <summary>
    ''' Holds no instance until code assigns one, so any use before that meets Nothing.
    ''' </summary>
    Private m_DevLU As DevLU
    Private isNetComm As Boolean

    Private paraGroupIndex As Integer = 0
    Private m_bParaChanged As Boolean = False
    Private m_strNeedPolling As String = ""

    ''' <summary>
    ''' Field initializers run before the constructor body, so this object receives the form while
    ''' every control field here is still Nothing.
    ''' </summary>
    Private m_3200frm As ChanPara3200Frm = New ChanPara3200Frm(Me)

    ''' <summary>
    ''' InitializeComponent must run before any control field is read; until it does, each one is
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is disposed even if releasing the components throws.
        Try
            ' On the finalizer path disposing is False, so the managed component container is left
            ' alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

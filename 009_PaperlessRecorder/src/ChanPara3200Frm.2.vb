Imports System.Text

Partial Public Class ChanPara3200Frm
    Inherits System.Windows.Forms.Form

    Private WithEvents DataGrid As System.Windows.Forms.DataGridView

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' newChanPara builds its embedded page this way before its own controls exist, so only the
    ''' owner is kept here.
    ''' </summary>
    Public Sub New(ByVal frm As newChanPara)
        Me.New()
        m_otherFrm = frm
    End Sub

    ''' <summary>
    ''' Fills screen texts from the language resource; each default is the text the designer gave.
    ''' param1 to param47 name the settings a1-a5, b1-b5, c1-c5, d1-d5, e1-e8, f1-f8, g1-g5 and h1-h6
    ''' in that order. A list key holds a combo's items joined by ';', replaced by index.
    ''' </summary>
    Friend Sub Language()
        Dim lbls() As Label = {Label2, Label4, Label3, Label5, Label6, Label15, Label13, Label14, Label12, Label11, _
            Label29, Label27, Label28, Label26, Label25, Label22, Label20, Label21, Label19, Label18, _
            Label30, Label31, Label33, Label32, Label35, Label37, Label36, Label60, _
            Label48, Label47, Label46, Label45, Label44, Label43, Label42, Label61, _
            Label49, Label50, Label51, Label52, Label53, Label59, Label58, Label57, Label56, Label55, Label54}
        For i As Integer = 0 To lbls.Length - 1
            lbls(i).Text = Sys.SysGetNodeValue(cPara3200Frm, "param" & (i + 1).ToString, lbls(i).Text)
        Next

        Column1.HeaderText = Sys.SysGetNodeValue(cPara3200Frm, ChanPara3200FrmXuhao, Column1.HeaderText)
        Column2.HeaderText = Sys.SysGetNodeValue(cPara3200Frm, ChanPara3200FrmPara, Column2.HeaderText)
        Column3.HeaderText = Sys.SysGetNodeValue(cPara3200Frm, ChanPara3200FrmVal, Column3.HeaderText)
        Column4.HeaderText = Sys.SysGetNodeValue(cPara3200Frm, ChanPara3200FrmRange, Column4.HeaderText)

        Dim keys() As String = {ChanPara3200FrmAM, ChanPara3200FrmAM13, ChanPara3200FrmAS, ChanPara3200FrmPOI}
        Dim cmbs()() As ComboBox = {New ComboBox() {a2, b2}, New ComboBox() {c2, d2}, New ComboBox() {a3, b3, c3, d3}, New ComboBox() {e2, f2}}
        For i As Integer = 0 To keys.Length - 1
            Dim def As String = ""
            For Each o As Object In cmbs(i)(0).Items
                def &= IIf(def = "", "", ";").ToString & o.ToString.TrimEnd(";"c)
            Next
            Dim items() As String = Sys.SysGetNodeValue(cPara3200Frm, keys(i), def).Split(";"c)
            For Each cmb As ComboBox In cmbs(i)
                For k As Integer = 0 To Math.Min(items.Length, cmb.Items.Count) - 1
                    cmb.Items(k) = items(k)
                Next
            Next
        Next

        m_strOK = Sys.SysGetNodeValue(cPara3200Frm, ChanPara3200FrmOK, "成功")
        m_strErr = Sys.SysGetNodeValue(cPara3200Frm, ChanPara3200FrmErr, "失败")
    End Sub

    Private Sub BtnCopyChannel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCopyChannel.Click
        If loginPower <> userPower.super Then MsgBox(m_ErrPower) : Exit Sub
        If isNetComm AndAlso Not App_netComm.Connection Then Exit Sub
        If TxtSrc.Text = "" Or CmbDec.Text = "" Then Exit Sub

        ' The maximum of 20 must match the step count that Copy3200ChansParam reports to
        ' ProgressForm.
        ProgressForm.ProgressBar1.Maximum = 20
        ProgressForm.ProgressBar1.Value = 0
        ProgressForm.Show()
        Dim ret As Boolean
        ' Turns "CHAN5" into the zero-based index 4. CInt throws if anything other than digits is
        ' left after "CHAN" is removed.
        Dim h As Integer = CInt(NameChannel.Text.Replace("CHAN", "")) - 1
        Dim d As Integer = CInt(CmbDec.Text.Replace("CHAN", "")) - 1
        ret = m_DevLU.Copy3200ChansParam(h, d)
        If ret Then
        Else
            ProgressForm.Hide()
            MsgBox("error!")
        End If
        ProgressForm.Close()


    End Sub

    Private Sub ChanPara3200Frm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel1.Height = Me.Height - 50

    End Sub


    ''' <summary>
    ''' Overlay controls sit on top of the grid: headControl(1..10) cover column 2 and
    ''' headControl(11..20) cover column 4, one per row. Index i is the 1-based row number.
    ''' </summary>
    Private Sub DataGrid_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        If DataGrid.Rows.Count < 10 Then Return
        Dim j As Integer
        ' Hide the overlays of rows that have scrolled above the visible area.
        For j = 1 To DataGrid.FirstDisplayedScrollingRowIndex
            headControl(j).Visible = False '隐藏所有控件
            headControl(j + 10).Visible = False
        Next

        Dim i As Integer
        For i = (DataGrid.FirstDisplayedScrollingRowIndex + 1) To (DataGrid.DisplayedRowCount(True) + DataGrid.FirstDisplayedScrollingRowIndex)
            Dim r As Rectangle = DataGrid.GetCellDisplayRectangle(2, i - 1, False)
            headControl(i).Left = r.Left
            headControl(i).Height = r.Height
            ' The cell rectangle is relative to the grid, so the header height and an 11-pixel
            ' offset are added. The outer panel's scroll value is then subtracted so the control
            ' follows the panel when it scrolls.
            headControl(i).Top = r.Bottom + DataGrid.ColumnHeadersHeight + 11 - Panel1.VerticalScroll.Value '内部panel滚动条的值
            headControl(i).Width = r.Width
            headControl(i).Visible = True
            r = DataGrid.GetCellDisplayRectangle(4, i - 1, False)
            headControl(i + 10).Left = r.Left
            headControl(i + 10).Height = r.Height
            headControl(i + 10).Top = r.Bottom + DataGrid.ColumnHeadersHeight + 11 - Panel1.VerticalScroll.Value '内部panel滚动条的值
            headControl(i + 10).Width = r.Width
            headControl(i + 10).Visible = True
        Next

        ' Hide the overlays of rows below the visible area, up to the tenth row.
        For j = DataGrid.FirstDisplayedScrollingRowIndex + DataGrid.DisplayedRowCount(True) + 1 To 10
            headControl(j).Visible = False '隐藏所有控件
            headControl(j + 10).Visible = False
        Next

    End Sub

    Private Sub DataGrid_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Forces a repaint so the overlays are laid out again for the new size.
        DataGrid.Refresh()

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim t As Byte() = System.Text.Encoding.UTF8.GetBytes("通道1")
        t = System.Text.Encoding.Unicode.GetBytes("通道1")
        t(1) = 0

    End Sub
End Class

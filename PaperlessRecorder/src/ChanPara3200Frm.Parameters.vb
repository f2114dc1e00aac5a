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
    ''' in that order; row1 to row10 name the grid's rows (Load adds them). A list key holds a combo's items joined by
    ''' ';', replaced by index.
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
        GroupBox1.Text = Sys.SysGetNodeValue(cPara3200Frm, ChanPara3200FrmGroup1, GroupBox1.Text)
        GroupBox2.Text = Sys.SysGetNodeValue(cPara3200Frm, ChanPara3200FrmGroup2, GroupBox2.Text)
        GroupBox4.Text = Sys.SysGetNodeValue(cPara3200Frm, ChanPara3200FrmGroup3, GroupBox4.Text)
        GroupBox3.Text = Sys.SysGetNodeValue(cPara3200Frm, ChanPara3200FrmGroup4, GroupBox3.Text)
        BtnRead.Text = Sys.SysGetNodeValue(cPara3200Frm, ChanPara3200FrmRead, BtnRead.Text)
        Btn2.Text = Sys.SysGetNodeValue(cPara3200Frm, ChanPara3200FrmWrite, Btn2.Text)
        Label1.Text = Sys.SysGetNodeValue(cPara3200Frm, ChanPara3200FrmChannel, Label1.Text)
        For i As Integer = 0 To DataGrid.Rows.Count - 1
            DataGrid.Rows(i).Cells(1).Value = Sys.SysGetNodeValue(cPara3200Frm, "row" & (i + 1).ToString, DataGrid.Rows(i).Cells(1).Value.ToString)
        Next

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

    ''' <summary>
    ''' Grid row i (1 to 10) shows value i-1 of a channel's head record: headControl(i) for the pair's
    ''' first channel, headControl(i + 10) for its second. groupControl(k) holds register k-1 of the
    ''' pair's 47-register block, as val(k) does, in the order a1-a5 ... h1-h6.
    ''' </summary>
    Private Sub ChanPara3200Frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        headControl = New Control() {Nothing, ComboBox3, TextBox1, ComboBox1, ComboBox4, NumericUpDown1, ComboBox5, TextBox2, ComboBox2, NumericUpDown2, NumericUpDown3, _
            ComboBox10, TextBox4, ComboBox9, ComboBox8, NumericUpDown4, ComboBox7, TextBox3, ComboBox6, NumericUpDown6, NumericUpDown5}
        groupControl = New Control() {Nothing, a1, a2, a3, a4, a5, b1, b2, b3, b4, b5, c1, c2, c3, c4, c5, d1, d2, d3, d4, d5, _
            e1, e2, e3, e4, e5, e6, e7, e8, f1, f2, f3, f4, f5, f6, f7, f8, g1, g2, g3, g4, g5, h1, h2, h3, h4, h5, h6}
        ' The designer's limits of these boxes are their registers' raw limits: they show no places until a read.
        unitControl = New NumericUpDown()() {New NumericUpDown() {NumericUpDown2, NumericUpDown3, e3, e4, e5, e6, e7, e8}, New NumericUpDown() {NumericUpDown6, NumericUpDown5, f3, f4, f5, f6, f7, f8}, _
            New NumericUpDown() {a4, a5}, New NumericUpDown() {b4, b5}, New NumericUpDown() {c4, c5}, New NumericUpDown() {d4, d5}, New NumericUpDown() {h1, h2}}
        ' Output 2's limits (h5, h6) stay raw, as output 1's (g4, g5) are.
        For Each b As NumericUpDown In unitControl.SelectMany(Function(u) u).Concat({h5, h6})
            b.DecimalPlaces = 0
        Next
        ComboBox8.Items.AddRange(New ArrayList(ComboBox4.Items).ToArray)
        ComboBox7.Items.AddRange(New ArrayList(ComboBox5.Items).ToArray)
        Dim rows() As String = {"Channel", "Name", "Board", "Sn", "Interval", "Unit", "Unit text", "poi", "Upper", "Lower"}
        For i As Integer = 0 To 9
            DataGrid.Rows.Add(i + 1, rows(i))
            For Each c As Control In New Control() {headControl(i + 1), headControl(i + 11)}
                If TypeOf c Is NumericUpDown Then CType(c, NumericUpDown).Minimum = Int16.MinValue : CType(c, NumericUpDown).Maximum = Int16.MaxValue
            Next
        Next
        ' Under Mono this runs after newChanPara's Language call, so the rows get their names from the language file here.
        Language()
        CmbDevs.Items.Clear()
        If Sys.App_Devs IsNot Nothing Then
            For Each d As Device In Sys.App_Devs
                CmbDevs.Items.Add(d.Model.ToString + "-" + d.ID.ToString)
            Next
        End If
        NameChannel.Text = ""
        AddHandler Me.Resize, AddressOf ChanPara3200Frm_Resize
        AddHandler DataGrid.Paint, AddressOf DataGrid_Paint
        AddHandler DataGrid.ClientSizeChanged, AddressOf DataGrid_ClientSizeChanged
    End Sub

    ''' <summary>
    ''' The list is in the same order as newChanPara's, so an old model (below 9) hands the same index
    ''' back to its first page.
    ''' </summary>
    Private Sub CmbDevs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbDevs.SelectedIndexChanged
        m_DevLU = Nothing
        CmbChanList.Items.Clear()
        If CmbDevs.SelectedItem Is Nothing Then Exit Sub
        With Sys.App_Devs(CmbDevs.SelectedIndex)
            If .Model < 9 Then
                m_otherFrm.TabControl1.SelectTab(0)
                m_otherFrm.CmbDevs.SelectedIndex = CmbDevs.SelectedIndex
                Exit Sub
            End If
            If .m_IP = "" Then
                m_DevLU = New DevLU(.GetCom(), .ID)
                isNetComm = False
            Else
                isNetComm = True
                Sys.App_netComm.DisConnetcion()
                Sys.App_netComm.Port = .m_Port
                Sys.App_netComm.IPAddr = .m_IP
                m_DevLU = New DevLU(Sys.App_netComm, .ID)
            End If
            m_DevLU.IsNetComm = isNetComm
            m_DevLU.SubAddr = .ID
            Dim n As Integer = 16
            Select Case .Model
                Case DevLU.EnumDev.LU1300
                    n = 32
                Case DevLU.EnumDev.LU5200, DevLU.EnumDev.LU5000V2
                    n = 64
            End Select
            For i As Integer = 1 To n - 1 Step 2
                CmbChanList.Items.Add("CHAN" & i.ToString("00") & "+CHAN" & (i + 1).ToString("00"))
            Next
        End With
    End Sub

    Private Sub CmbChanList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbChanList.SelectedIndexChanged
        NameChannel.Text = CmbChanList.Text
        For Each c As Control In headControl.Concat(groupControl)
            If TypeOf c Is NumericUpDown Then
                CType(c, NumericUpDown).Value = 0
            ElseIf c IsNot Nothing Then
                If TypeOf c Is ComboBox Then CType(c, ComboBox).SelectedIndex = -1
                c.Text = ""
            End If
        Next
    End Sub

    ''' <summary>
    ''' A list holds its value as the item index, a number box as raw / 10^DecimalPlaces (kept within
    ''' its limits), anything else as text.
    ''' </summary>
    Private Sub ShowValue(ByVal c As Control, ByVal v As Int16)
        If TypeOf c Is NumericUpDown Then
            With CType(c, NumericUpDown)
                .Value = Math.Min(.Maximum, Math.Max(.Minimum, CDec(v / 10 ^ .DecimalPlaces)))
            End With
        ElseIf TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList Then
            CType(c, ComboBox).SelectedIndex = IIf(v >= 0 And v < CType(c, ComboBox).Items.Count, v, -1)
        Else
            c.Text = v.ToString
        End If
    End Sub

    ''' <summary>
    ''' A channel's decimal places as polling's i2f scales its range with them: its poi code (head row 8) 1 to 3;
    ''' code 0 is one place on a signal type (its Sn in the block) below 15 and none above; any other code none.
    ''' </summary>
    Private Function Places(ByVal poi As Integer, ByVal sn As Integer) As Integer
        If poi = 0 And sn < 15 Then Return 1
        Return IIf(poi >= 1 And poi <= 3, poi, 0)
    End Function

    Private Function GetValue(ByVal c As Control) As Int16
        If TypeOf c Is NumericUpDown Then Return CShort(CType(c, NumericUpDown).Value * 10 ^ CType(c, NumericUpDown).DecimalPlaces)
        If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList Then Return CType(c, ComboBox).SelectedIndex
        Return CShort(Val(c.Text))
    End Function

    Private Sub BtnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRead.Click
        If CmbChanList.SelectedIndex < 0 Or m_DevLU Is Nothing Then Exit Sub
        If isNetComm AndAlso Not App_netComm.Connection Then Exit Sub
        Dim pair As Integer = CmbChanList.SelectedIndex
        Dim head() As Int16 = Nothing, val() As Int16 = Nothing
        Dim names() As String = Nothing, units() As String = Nothing

        ProgressForm.ProgressBar1.Maximum = 12
        ProgressForm.ProgressBar1.Value = 0
        ProgressForm.Show()
        ProgressForm.Timer1.Enabled = True
        Dim ok As Boolean = m_DevLU.Read3200ChansParam(pair, head, names, units)
        If ok Then
            If App_Devs(CmbDevs.SelectedIndex).Model = DevLU.EnumDev.LU5200 Or App_Devs(CmbDevs.SelectedIndex).Model = DevLU.EnumDev.LU5000V2 Then
                ok = m_DevLU.Read5200ChansParam(pair, val)
            Else
                ok = m_DevLU.Read3200ChansParam(pair, val)
            End If
        End If
        ProgressForm.Close()
        If Not ok Then MsgBox(m_strErr) : Exit Sub

        ' Each value in a channel's units shows with that channel's places, its limits with them; an AC or OPv
        ' naming PV2 (1, 2) picks the second channel, any other the first.
        Dim dp() As Integer = {Places(head(7), val(21)), Places(head(17), val(29))}
        Dim src() As Integer = {0, 1, val(1), val(6), val(11), val(16), val(44) - 1}
        For i As Integer = 0 To unitControl.Length - 1
            Dim d As Integer = dp(IIf(src(i) = 1, 1, 0))
            For Each b As NumericUpDown In unitControl(i)
                Dim k As Decimal = CDec(10 ^ (b.DecimalPlaces - d))
                b.Minimum *= k : b.Maximum *= k : b.DecimalPlaces = d
            Next
        Next
        For i As Integer = 1 To 20
            ShowValue(headControl(i), head(i - 1))
        Next
        headControl(2).Text = names(0) : headControl(7).Text = units(0)
        headControl(12).Text = names(1) : headControl(17).Text = units(1)
        For i As Integer = 1 To 47
            ShowValue(groupControl(i), val(i))
        Next
    End Sub

    ''' <summary>
    ''' Sends the block and the two 24-register heads back as Read3200ChansParam takes them apart:
    ''' rows 0, 2, 3, 5 and 7 in a register's high byte, rows 4, 8 and 9 as whole registers, name and
    ''' unit as big-endian UTF-16 padded with NULs.
    ''' </summary>
    Private Sub Btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn2.Click
        If loginPower <> userPower.super Then MsgBox(m_ErrPower) : Exit Sub
        If CmbChanList.SelectedIndex < 0 Or m_DevLU Is Nothing Then Exit Sub
        If isNetComm AndAlso Not App_netComm.Connection Then Exit Sub
        Dim pair As Integer = CmbChanList.SelectedIndex
        Dim blk(93) As Byte, heads(95) As Byte, v As Int16
        For i As Integer = 1 To 47
            v = GetValue(groupControl(i))
            blk(2 * i - 2) = (v >> 8) And &HFF : blk(2 * i - 1) = v And &HFF
        Next
        Dim reg() As Integer = {0, 1, 11, 12, 13, 14, 15, 20, 21, 22}
        For i As Integer = 0 To 19
            Dim c As Control = headControl(i + 1)
            Dim p As Integer = (i \ 10) * 48 + reg(i Mod 10) * 2
            If TypeOf c Is TextBox Then
                Encoding.BigEndianUnicode.GetBytes(c.Text.PadRight(CType(c, TextBox).MaxLength, Chr(0))).CopyTo(heads, p)
            ElseIf "02357".Contains((i Mod 10).ToString) Then
                heads(p) = GetValue(c) And &HFF
            Else
                v = GetValue(c)
                heads(p) = (v >> 8) And &HFF : heads(p + 1) = v And &HFF
            End If
        Next

        ProgressForm.ProgressBar1.Maximum = 10
        ProgressForm.ProgressBar1.Value = 0
        ProgressForm.Show()
        ProgressForm.Timer1.Enabled = True
        Dim start As Integer = 1155
        If App_Devs(CmbDevs.SelectedIndex).Model = DevLU.EnumDev.LU5200 Or App_Devs(CmbDevs.SelectedIndex).Model = DevLU.EnumDev.LU5000V2 Then start = 2307
        Dim ok As Boolean = m_DevLU.Set3200ChanParam(start + 78 * pair, blk, 47) AndAlso m_DevLU.Set3200ChanParam(768 + 48 * pair, heads, 48)
        ProgressForm.Close()
        MsgBox(IIf(ok, m_strOK, m_strErr))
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
        ' Turns "CHAN5" into the zero-based index 4. CInt throws if anything other than digits is
        ' left after "CHAN" is removed.
        Dim srcChan As Integer = CInt(NameChannel.Text.Replace("CHAN", "")) - 1
        Dim destChan As Integer = CInt(CmbDec.Text.Replace("CHAN", "")) - 1
        If Not m_DevLU.Copy3200ChansParam(srcChan, destChan) Then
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

Imports System.Text

Partial Public Class ChanPara3200Frm
    Inherits System.Windows.Forms.Form

    Private WithEvents DataGrid As System.Windows.Forms.DataGridView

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

' Offers a bitmap for printing, print preview or saving as a BMP file. The bitmap must be handed
' in through SetPrintBitmap before the form loads, because Load reads its size to set up landscape
' pages with centering margins. The PrintPage handler then draws the same bitmap for every print,
' preview or dialog-driven print. The captions are read from the shared language resource, and
' missing entries are written back with default text.
Imports System.Drawing
Imports System.Drawing.Imaging
Public Class PrintForm
    ''' <summary>
    ''' Shared by the Load margin setup, the PrintPage drawing and the BMP save, so it must be set
    ''' before any of them run.
    ''' </summary>
    Dim memoryImage As Bitmap
    Public Sub SetPrintBitmap(ByVal map As Bitmap)
        '设置打印位图对象
        memoryImage = map
    End Sub

    Private Sub PrintForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '初始设置为横向
        Me.PrintDocument1.OriginAtMargins = True

        ' With OriginAtMargins on, PrintPage's draw at 0,0 lands at these margins, which centres
        ' the image. For example, a paper height of 1100 and an image width of 800 give a left
        ' margin of 150.
        With PrintDocument1.DefaultPageSettings()
            .Landscape = True
            ' In landscape the paper's height runs across the page, so it is compared with the
            ' image width and the paper width with the image height.
            If .PaperSize.Height > Me.memoryImage.Width Then
                ' The halved difference is converted to the integer margin; if the image is larger
                ' than the page, the margin stays 0.
                .Margins.Left = (.PaperSize.Height - Me.memoryImage.Width) / 2
            Else
                .Margins.Left = 0
            End If
            If .PaperSize.Width > Me.memoryImage.Height Then
                .Margins.Top = (.PaperSize.Width - Me.memoryImage.Height) / 2
            Else
                .Margins.Top = 0
            End If
        End With
        Language()
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        '拼接打印位图     
        e.Graphics.DrawImage(Me.memoryImage, 0, 0)
    End Sub

    Private Sub btnPrintSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintSet.Click
        '页面设置
        PrintDialog1.AllowCurrentPage = True
        If PrintDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        Else
            With PrintDocument1.DefaultPageSettings
                ' In portrait, the fixed 15 margins replace the centering values computed for
                ' landscape in Load.
                If Not .Landscape Then
                    .Margins.Left = 15
                    .Margins.Top = 15
                End If
            End With
            Try
                Me.PrintDocument1.Print()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click
        '打印预览
        ' Mono's preview leaves its own controller on the document, so Print would only preview again; it is put back.
        Dim Controller As System.Drawing.Printing.PrintController = PrintDocument1.PrintController
        PrintPreviewDialog1.ShowDialog()
        ' Restored even if the dialog was cancelled, so the Print buttons send output to the
        ' printer again.
        PrintDocument1.PrintController = Controller
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        '打印
        Try
            PrintDocument1.Print()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnSaveBmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveBmp.Click
        Dim sFile As String
        Dim Ti As Date
        Ti = Now()
        With Ti
            ' Builds a name from the year and the zero-padded two-digit month, day, hour, minute
            ' and second, so names sort by time.
            sFile = CStr(.Year) & CStr(.Month).PadLeft(2, "0") + CStr(.Day).PadLeft(2, "0") + _
               CStr(.Hour).PadLeft(2, "0") + CStr(.Minute).PadLeft(2, "0") + CStr(.Second).PadLeft(2, "0") + ".bmp"
        End With

        SaveFileDialog1.FileName = sFile
        If Me.SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Saves the bitmap at its own pixel size; the page margins are not applied.
            Me.memoryImage.Save(Me.SaveFileDialog1.FileName, ImageFormat.Bmp)
        End If
    End Sub

    Private Sub Language()
        '窗体语言设置
        Dim SSS As String = ""
        With SysLanguage.App_LngRes
            ' Each caption falls back to a built-in default when its entry is empty, and that
            ' default is appended and saved so later loads find it.
            SSS = .GetNodeValue("PrintForm", "Print")
            If SSS = "" Then
                SSS = "打印"
                .AppendNode("PrintForm", "Print", SSS)
                .Save()
            End If
            ' The window title and the Print button share the same entry.
            Me.Text = SSS
            btnPrint.Text = SSS

            SSS = .GetNodeValue("PrintForm", "PrintSet")
            If SSS = "" Then
                SSS = "页面设置"
                .AppendNode("PrintForm", "PrintSet", SSS)
                .Save()
            End If
            btnPrintSet.Text = SSS

            SSS = .GetNodeValue("PrintForm", "SaveBmp")
            If SSS = "" Then
                SSS = "另存为图片"
                .AppendNode("PrintForm", "SaveBmp", SSS)
                .Save()
            End If
            btnSaveBmp.Text = SSS

            SSS = .GetNodeValue("PrintForm", "PrintPreview")
            If SSS = "" Then
                SSS = "打印预览"
                .AppendNode("PrintForm", "PrintPreview", SSS)
                .Save()
            End If
            btnPrintPreview.Text = SSS

        End With
    End Sub
End Class

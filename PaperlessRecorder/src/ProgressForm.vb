''' <summary>
''' Shows a wait window whose bar loops while an operation runs, with a wait cursor set on this form
''' and MainWindow. Closing the form puts both cursors back to the default.
''' </summary>
Public Class ProgressForm
    Private Sub Language()
        '窗体语言设置
        Dim SSS As String = ""
        With SysLanguage.App_LngRes
            ' The title is looked up by form name alone, not by a form and item pair.
            SSS = .GetNodeValue("ProgressForm")
            If SSS = "" Then SSS = "操作进度" : .AppendNode("ProgressForm", SSS) : .Save()
            Me.Text = SSS
            SSS = .GetNodeValue("ProgressForm", "Label1")
            If SSS = "" Then SSS = "操作进行中......." : .AppendNode("ProgressForm", "Label1", SSS) : .Save()
            Me.Label1.Text = SSS
        End With
    End Sub

    Private Sub ProgressForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Resets the main window cursor that Load changed, so it does not stay busy after closing.
        Me.Cursor = Cursors.Default
        MainWindow.Cursor = Cursors.Default
    End Sub

    Private Sub ProgressForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor
        MainWindow.Cursor = Cursors.WaitCursor
        Language()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        With ProgressBar1
            ' Wraps to 0 at the maximum, so the bar cycles for as long as the timer runs and shows
            ' activity rather than real progress.
            If .Value >= .Maximum Then
                .Value = 0
            Else
                .Value += 1
            End If
        End With
    End Sub
End Class

''' <summary>
''' Lists the database files in the Data folder under the program's start-up path, lets the user
''' delete one, and stores a data-file limit in the program's resource file. Load calls Language
''' first, so captions and the success message are set before the list and the limit box are filled.
''' Names are shown without their ".mdb" extension, and the delete button adds it back to build the
''' path.
''' </summary>
Public Class ClearFileForm

    Private cSet As String = ""

    Private Sub ClearFileForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Language()
        Dim s As String = ""
        ListBox1.Items.Clear()
        ' Dir with the Directory attribute returns folders as well as files; each later Dir() call
        ' without arguments continues this search, and an empty string ends it.
        s = Dir(Application.StartupPath + "\Data\", FileAttribute.Directory)
        While Not s = ""
            ' Each "?" matches one character, so only names of 14 characters, a dash, 14
            ' characters and ".mdb" are listed; cutting 4 characters removes ".mdb".
            If s Like "??????????????-??????????????.mdb" Then
                ListBox1.Items.Add(s.Substring(0, s.Length - 4))
            End If
            s = Dir()
        End While
        FileLens.Text = cFileLen.ToString

    End Sub


#Region "------ LANGUAGE ------"

    Private Sub Language()
        Dim t As String = ""
        With App_LngRes

            t = .GetNodeValue("ClearFileForm")
            ' When the language file has no text for a key, the Chinese default is written into it
            ' and saved, so the next load finds it there.
            If t = "" Then t = "文件清理" : .AppendNode("ClearFileForm", t) : .Save()
            Me.Text = t
            t = .GetNodeValue("ClearFileForm", "GroupBox1")
            If t = "" Then t = "文件列表" : .AppendNode("ClearFileForm", "GroupBox1", t) : .Save()
            GroupBox1.Text = t
            t = .GetNodeValue("ClearFileForm", "Btn1")
            If t = "" Then t = "删除" : .AppendNode("ClearFileForm", "Btn1", t) : .Save()
            Btn1.Text = t
            t = .GetNodeValue("ClearFileForm", "Btn2")
            If t = "" Then t = "退出" : .AppendNode("ClearFileForm", "Btn2", t) : .Save()
            Btn2.Text = t
            t = .GetNodeValue("ClearFileForm", "Label1")
            If t = "" Then t = "限制数据文件" : .AppendNode("ClearFileForm", "Label1", t) : .Save()
            Label1.Text = t
            t = .GetNodeValue("ClearFileForm", "Btn3")
            If t = "" Then t = "设置" : .AppendNode("ClearFileForm", "Btn3", t) : .Save()
            Btn3.Text = t

            t = .GetNodeValue("ClearFileForm", "SetSuccess")
            If t = "" Then t = "设置成功" : .AppendNode("ClearFileForm", "SetSuccess", t) : .Save()
            cSet = t

        End With

    End Sub

#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn1.Click
        Dim s As String = ""
        If ListBox1.SelectedItem Is Nothing Then Exit Sub

        s = ListBox1.SelectedItem.ToString
        Try
            ' If the file cannot be deleted, for example because it is in use, the error text is
            ' shown and the entry stays in the list.
            Kill(Application.StartupPath + "\Data\" + s + ".mdb")
            ListBox1.Items.Remove(s)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn2.Click
        Me.Close()
    End Sub

    Private Sub Btn3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn3.Click
        ' Val reads only the leading number, so text like "12abc" gives 12 and text without a
        ' number gives 0; a value outside Integer range makes CInt throw.
        cFileLen = CInt(Val(FileLens.Text))
        App_Res.AppendNode("SysPart", "LimitDataFileLens", cFileLen.ToString)
        App_Res.Save()

        MsgBox(cSet, MsgBoxStyle.Information)
    End Sub

End Class

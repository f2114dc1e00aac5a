''' <summary>
''' Shows an about dialog whose caption and six labels take their text from the language resource,
''' and which closes when the form is clicked. Each text is looked up under the "AboutForm" node. An
''' empty lookup result is replaced by a built-in Chinese default, which is appended to the resource
''' and saved at once so the next load finds it. When Sys.AppMidVersion is set, three of the labels
''' are blanked after all texts are loaded.
''' </summary>
Public Class About
    ''' <summary>
    ''' Only clicks on the form's own surface raise this event; clicks landing on a child label do
    ''' not close the dialog.
    ''' </summary>
    Private Sub About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click
        Me.Close()
    End Sub

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strText As String = ""
        With SysLanguage.App_LngRes
            strText = .GetNodeValue("AboutForm")
            ' An empty string counts as a missing entry, so any blank value in the resource is
            ' overwritten by the default and saved; each missing key causes its own Save call.
            If strText = "" Then
                strText = "关于"
                .AppendNode("AboutForm", strText)
                .Save()
            End If
            Me.Text = strText
            strText = .GetNodeValue("AboutForm", "Label1")
            If strText = "" Then
                strText = "示例仪表有限公司"
                .AppendNode("AboutForm", "Label1", strText)
                .Save()
            End If
            label1.Text = strText
            strText = .GetNodeValue("AboutForm", "Label2")
            If strText = "" Then
                strText = "联系电话：000-5550100"
                .AppendNode("AboutForm", "Label2", strText)
                .Save()
            End If
            label2.text = strText
            strText = .GetNodeValue("AboutForm", "Label3")
            If strText = "" Then
                strText = "本计算机程序受版权法和国际条约的保护。如未经授权而擅自复制或传播程序[或其中任何部分]，将受到严厉的刑事及民事制裁，并将在法律许可的范围内受到最大可能的起诉。"
                .AppendNode("AboutForm", "Label3", strText)
                .Save()
            End If
            label3.text = strText
            strText = .GetNodeValue("AboutForm", "Label4")
            If strText = "" Then
                strText = "网址:http://www.instruments.example"
                .AppendNode("AboutForm", "Label4", strText)
                .Save()
            End If
            label4.text = strText
            strText = .GetNodeValue("AboutForm", "Label5")
            If strText = "" Then
                strText = "警告:"
                .AppendNode("AboutForm", "Label5", strText)
                .Save()
            End If
            label5.text = strText
            strText = .GetNodeValue("AboutForm", "Label6")
            If strText = "" Then
                strText = "无纸记录仪管理软件"
                .AppendNode("AboutForm", "Label6", strText)
                .Save()
            End If
            label6.text = strText
        End With

        ' This runs after the resource lookups, so it overrides whatever the resource supplied for
        ' Label1, Label2 and Label4; Label3, Label5 and Label6 keep their text.
        If (Sys.AppMidVersion) Then
            Label1.Text = ""
            Label2.Text = ""
            Label4.Text = ""
        End If

    End Sub
End Class

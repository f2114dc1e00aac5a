''' <summary>
''' Dialog for picking a device address from 1 to 255 and one of the IP addresses held in m_s2eDevs,
''' with captions taken from the language resource. init fills both lists and should run before the
''' form is shown, since Load fills only the address list. Add returns OK to the caller, which reads
''' the selections, while Cancel just closes.
''' </summary>
Public Class AddS2eFrm

    Public Sub init()
        Dim i As Integer = 0
        For i = 1 To 255
            CmbID.Items.Add(i.ToString)
        Next i
        ' Entries are numbered from 1, so m_s2eDevs(0) appears as "1: " followed by its IpAddr.
        For i = 0 To m_s2eDevs.Length - 1
            cmbIPs.Items.Add((i + 1).ToString + ": " + m_s2eDevs(i).IpAddr)
        Next
    End Sub

    Private Sub AddS2eFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer = 0
        ' The count check stops Load from adding a second 1–255 run when init has already filled
        ' the list.
        If CmbID.Items.Count = 0 Then
            For i = 1 To 255
                CmbID.Items.Add(i.ToString)
            Next i
        End If
        Call Language()
    End Sub

    Private Sub Btnaddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnaddress.Click
        ' Setting DialogResult closes a modal form and hands OK to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click

        Me.Close()

    End Sub

    Private Sub Language()
        Dim str As String = ""
        With SysLanguage.App_LngRes
            str = .GetNodeValue("DevicesForm", "GroupBox1")
            ' An empty lookup counts as a missing key, so the built-in default is appended and
            ' saved for later runs.
            If str = "" Then
                str = "设备参数"
                .AppendNode("DevicesForm", "GroupBox1", str)
                .Save()
            End If
            Me.GroupBox1.Text = str
            Me.Text = str
            str = .GetNodeValue("DevicesForm", "Label3")
            If str = "" Then
                str = "设备地址:"
                .AppendNode("DevicesForm", "Label3", str)
                .Save()
            End If
            Me.Label3.Text = str
            str = .GetNodeValue("DevicesForm", "BtnCancel")
            If str = "" Then
                str = "取消"
                .AppendNode("DevicesForm", "BtnCancel", str)
                .Save()
            End If
            Me.BtnCancel.Text = str
            str = .GetNodeValue("DevicesForm", "DataGrid2")
            If str = "" Then
                str = "设备类型:"
                .AppendNode("DevicesForm", "DataGrid2", str)
                .Save()
            End If
            Me.Label2.Text = str
            str = .GetNodeValue("DevicesForm", "BtnAddress")
            If str = "" Then
                str = "添加"
                .AppendNode("DevicesForm", "BtnAddress", str)
                .Save()
            End If
            Me.Btnaddress.Text = str
            ' The IP label reuses the NetSetForm entry, so editing it changes that form's caption
            ' too.
            str = .GetNodeValue("NetSetForm", "Label1")
            If str = "" Then
                str = "IP地址:"
                .AppendNode("NetSetForm", "Label1", str)
                .Save()
            End If
            Me.Label1.Text = str
        End With

    End Sub

End Class

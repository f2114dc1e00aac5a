''' <summary>
''' Test window behind RealForm's hidden Button1: reads one block (group 1) of a channel's history
''' from the chosen device through DevLU.ReadHisData and lists the block time, count, interval and
''' values.
''' </summary>
Public Class HisReadTestFrm

    Private Sub HisReadTestFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If App_Devs Is Nothing Then Exit Sub
        For i As Integer = 0 To App_Devs.Length - 1
            CmbDev.Items.Add(App_Devs(i).Model.ToString + "-" + App_Devs(i).ID.ToString)
        Next
        If CmbDev.Items.Count > 0 Then CmbDev.SelectedIndex = 0
    End Sub

    Private Sub BtnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRead.Click
        If CmbDev.SelectedIndex < 0 Then Exit Sub
        Dim Dev As Device = App_Devs(CmbDev.SelectedIndex)
        Dim m_DevLU As DevLU
        ' Same link choice as UpLoadForm: an IP address means the shared network connection.
        If Dev.m_IP <> "" Then
            App_netComm.DisConnetcion()
            App_netComm.Port = Dev.m_Port
            App_netComm.IPAddr = Dev.m_IP
            App_netComm.Connection()
            m_DevLU = New DevLU(App_netComm, Dev.ID)
            m_DevLU.IsNetComm = True
        Else
            If Dev.GetCom.IsOpen = False Then Dev.GetCom.Open()
            m_DevLU = New DevLU(Dev.GetCom, Dev.ID)
            m_DevLU.IsNetComm = False
        End If
        m_DevLU.SubAddr = Dev.ID

        Dim tm As DateTime = DT.Value
        Dim data() As Single = Nothing
        Dim cnt, intl As Byte
        LstData.Items.Clear()
        If m_DevLU.ReadHisData(1, CInt(NumChan.Value) - 1, tm, data, cnt, intl) Then
            LstData.Items.Add(tm.ToString & "  " & cnt.ToString & "  " & intl.ToString)
            For i As Integer = 0 To data.Length - 1
                LstData.Items.Add((i + 1).ToString & ": " & data(i).ToString)
            Next
        Else
            LstData.Items.Add("读取失败")
        End If
    End Sub
End Class

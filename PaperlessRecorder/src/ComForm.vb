''' <summary>
''' Lets the user view, open, close and save the settings of two serial ports held in the shared
''' m_serDevs array, with element 0 driving the "1" controls and element 1 the "2" controls. On load
''' it sets localized captions, fills both port lists and copies each device's current settings into
''' the controls. Each port button toggles its device: opening first copies the control values into
''' the device, and BtnEnCom1/BtnEnCom2 lock the fields and relabel the button while the port is
''' open. Confirming writes both devices' settings to App_Res and closes the form.
''' </summary>
Public Class ComForm
    '打开与关闭
    Dim m_strClose As String
    ''' <summary>
    ''' Button captions for the open and closed states, filled by Language and read by
    ''' BtnEnCom1/BtnEnCom2; they are empty until Language has run.
    ''' </summary>
    Dim m_strOpen As String

    Private Sub ComForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must run before ShowComState, which calls BtnEnCom1/BtnEnCom2 and so needs m_strOpen and
        ' m_strClose already set.
        Language()

        Com1.Items.Clear()
        Com2.Items.Clear()
        ' With TopComNum = 8 both lists hold COM1 to COM8; a value below 1 leaves them empty.
        For i As Integer = 1 To TopComNum
            Com1.Items.Add("COM" + i.ToString)
            Com2.Items.Add("COM" + i.ToString)
        Next

        ShowComState()
    End Sub

    Private Sub ShowComState()
        Try
            ' Acts only when exactly two devices exist; otherwise the controls keep their designer
            ' values. Exceptions are swallowed, so a failure on port 2 leaves port 1 shown and
            ' port 2 unchanged.
            If (m_serDevs.Length = 2) Then
                Dim dev As ComDev = m_serDevs(0).appCom
                Com1.Text = dev.PortName
                ComBaudRate1.Text = dev.BaudRate
                ' The numeric parity value is used as the list index, so the list items must
                ' follow that value order.
                ComParity1.SelectedIndex = dev.Parity
                ComDataBit1.Text = dev.DataBits
                ' Stop bit value 1 selects the first item and 2 the second, so the list must begin
                ' at one stop bit.
                ComStopBit1.SelectedIndex = dev.StopBits - 1
                ' An open port disables its fields and shows the close caption.
                BtnEnCom1(Not dev.IsOpen)
                dev = Nothing

                dev = m_serDevs(1).appCom
                Com2.Text = dev.PortName
                ComBaudRate2.Text = dev.BaudRate
                ComParity2.SelectedIndex = dev.Parity
                ComDataBit2.Text = dev.DataBits
                ComStopBit2.SelectedIndex = dev.StopBits - 1
                BtnEnCom2(Not dev.IsOpen)
                dev = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub
    '语言切换
    Private Sub Language()
        Dim strNodeValue As String = ""
        With App_LngRes
            '窗体标题
            strNodeValue = .GetNodeValue("ComForm")
            ' Each key follows the same pattern: if the resource holds no text, the built-in
            ' default is appended and the file saved at once, so later runs find the entry.
            If strNodeValue = "" Then
                strNodeValue = "串口设置"
                .AppendNode("ComForm", strNodeValue)
                .Save()
            End If
            Text = strNodeValue
            '分组
            strNodeValue = .GetNodeValue("ComForm", "GroupBox1")
            If strNodeValue = "" Then
                strNodeValue = "通讯端口 1"
                .AppendNode("ComForm", "GroupBox1", strNodeValue)
                .Save()
            End If

            GroupBox1.Text = strNodeValue
            ' The port heading above the fields reuses the group box caption.
            Label1.Text = strNodeValue '修改通讯端口1

            strNodeValue = .GetNodeValue("ComForm", "GroupBox2")
            If strNodeValue = "" Then
                strNodeValue = "通讯端口 2"
                .AppendNode("ComForm", "GroupBox2", strNodeValue)
                .Save()
            End If
            GroupBox2.Text = strNodeValue
            Label10.Text = strNodeValue '修改通讯端口2


            '波特率
            strNodeValue = .GetNodeValue("ComForm", "BaundRate")
            If strNodeValue = "" Then
                strNodeValue = "波特率"
                .AppendNode("ComForm", "BaundRate", strNodeValue)
                .Save()
            End If
            '修改波特率1
            Label2.Text = strNodeValue + " 1"
            '修改波特率2
            Label9.Text = strNodeValue + " 2"

            '校验位
            strNodeValue = .GetNodeValue("ComForm", "Parity")
            If strNodeValue = "" Then
                strNodeValue = "校验位"
                .AppendNode("ComForm", "Parity", strNodeValue)
                .Save()
            End If
            '修改校验位1
            Label3.Text = strNodeValue + " 1"
            '修改校验位2
            Label8.Text = strNodeValue + " 2"

            '数据位
            strNodeValue = .GetNodeValue("ComForm", "DataBit")
            If strNodeValue = "" Then
                strNodeValue = "数据位"
                .AppendNode("ComForm", "DataBit", strNodeValue)
                .Save()
            End If
            '修改数据位1
            Label4.Text = strNodeValue + " 1"
            '修改数据位2
            Label7.Text = strNodeValue + " 2"

            '停止位
            strNodeValue = .GetNodeValue("ComForm", "StopBit")
            If strNodeValue = "" Then
                strNodeValue = "停止位"
                .AppendNode("ComForm", "StopBit", strNodeValue)
                .Save()
            End If
            '修改停止位1
            Label5.Text = strNodeValue + " 1"
            '修改停止位2
            Label6.Text = strNodeValue + " 2"

            '确定
            strNodeValue = .GetNodeValue("ComForm", "BtnExit")
            If strNodeValue = "" Then
                strNodeValue = "<<确定>>"
                .AppendNode("ComForm", "BtnExit", strNodeValue)
                .Save()
            End If
            BtnExit.Text = strNodeValue

            '打开
            strNodeValue = .GetNodeValue("ComForm", "Open")
            If strNodeValue = "" Then
                strNodeValue = "打开端口"
                .AppendNode("ComForm", "Open", strNodeValue)
                .Save()
            End If
            ' Kept for the button captions rather than applied to a control here.
            m_strOpen = strNodeValue

            '关闭
            strNodeValue = .GetNodeValue("ComForm", "Close")
            If strNodeValue = "" Then
                strNodeValue = "关闭端口"
                .AppendNode("ComForm", "Close", strNodeValue)
                .Save()
            End If
            m_strClose = strNodeValue

        End With
    End Sub
    ''' <summary>
    ''' True means the port is closed: fields become editable and the button offers to open port 1
    ''' in blue; False locks the fields and shows the close caption in red.
    ''' </summary>
    Private Sub BtnEnCom1(ByVal value As Boolean)
        Com1.Enabled = value
        ComBaudRate1.Enabled = value
        ComParity1.Enabled = value
        ComDataBit1.Enabled = value
        ComStopBit1.Enabled = value
        '修改按钮文本
        If Not value Then
            BtnCom1.Text = m_strClose + "1"  'Open Com.1->Close Com.1
            BtnCom1.ForeColor = Color.Red
        Else
            BtnCom1.Text = m_strOpen + "1"
            BtnCom1.ForeColor = Color.Blue
        End If
    End Sub
    Private Sub BtnEnCom2(ByVal value As Boolean)
        Com2.Enabled = value
        ComBaudRate2.Enabled = value
        ComParity2.Enabled = value
        ComDataBit2.Enabled = value
        ComStopBit2.Enabled = value
        '修改按钮文本
        If Not value Then
            BtnCom2.Text = m_strClose + "2"   'Open Com.2->Close Com.2
            BtnCom2.ForeColor = Color.Red
        Else
            BtnCom2.Text = m_strOpen + "2"
            ' The open caption for port 2 uses Indigo, unlike the Blue used for port 1.
            BtnCom2.ForeColor = Color.Indigo
        End If
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Saves what the devices currently hold, not the controls, so a field edited without
        ' reopening the port is not saved.
        SavePara()
        Me.Close()
    End Sub
    Private Sub BtnCom1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCom1.Click
        ' Closing re-enables the fields so new settings can be chosen before the next open.
        If m_serDevs(0).appCom.IsOpen Then
            m_serDevs(0).appCom.Close()
            BtnEnCom1(True)
        Else
            Try
                With m_serDevs(0).appCom
                    .PortName = Com1.Text
                    ' Text is converted implicitly; non-numeric text throws, the message is shown
                    ' and the fields stay editable, though settings assigned before the failing
                    ' line remain on the device.
                    .BaudRate = ComBaudRate1.Text
                    .Parity = ComParity1.SelectedIndex
                    .DataBits = ComDataBit1.Text
                    ' Stop bits are read from the item text, e.g. "1" converts to 1, while
                    ' ShowComState selects the item by index.
                    .StopBits = ComStopBit1.Text
                    .Open()
                    ' Set only after Open succeeds, and only for port 1.
                    .DebugMode = True
                End With
                BtnEnCom1(False)
            Catch ex As Exception
                MsgBox(ex.Message)
                BtnEnCom1(True)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same toggle as BtnCom1_Click for the second device, without setting DebugMode.
    ''' </summary>
    Private Sub BtnCom2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCom2.Click
        If m_serDevs(1).appCom.IsOpen Then
            m_serDevs(1).appCom.Close()
            BtnEnCom2(True)
        Else
            Try
                With m_serDevs(1).appCom
                    .PortName = Com2.Text
                    .BaudRate = ComBaudRate2.Text
                    .Parity = ComParity2.SelectedIndex
                    .DataBits = ComDataBit2.Text
                    .StopBits = ComStopBit2.Text
                    .Open()
                End With
                BtnEnCom2(False)
            Catch ex As Exception
                MsgBox(ex.Message)
                BtnEnCom2(True)
            End Try
        End If
    End Sub
    Private Sub SavePara()
        ' Records the port count under SerComm before the two Ser entries.
        App_Res.AppendNode("SerComm", "2")
        For i As Integer = 1 To 2
            With m_serDevs(i - 1).appCom

                ' The port number is stored without its prefix, e.g. "COM3" is saved as "3".
                App_Res.AppendNode("SerComm", "Ser" + i.ToString, "COM", .PortName.Replace("COM", ""))
                App_Res.AppendNode("SerComm", "Ser" + i.ToString, "BaudRate", .BaudRate.ToString)
                ' Only the first character of the parity's string form is stored, e.g. a name of
                ' None would be saved as "N".
                App_Res.AppendNode("SerComm", "Ser" + i.ToString, "Parity", .Parity.ToString.Substring(0, 1))
                App_Res.AppendNode("SerComm", "Ser" + i.ToString, "DataBit", .DataBits)
                App_Res.AppendNode("SerComm", "Ser" + i.ToString, "StopBit", .StopBits)
            End With
        Next
        ' One save after all nodes for both ports have been appended.
        App_Res.Save()
    End Sub
End Class

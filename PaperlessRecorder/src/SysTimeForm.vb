''' <summary>
''' Implements a settings dialog that shows the computer clock, can count down to closing the
''' application, and can read or set the clocks of configured devices. Timer1 refreshes the clock
''' label on each tick. Once CheckBox1 arms the countdown, the same tick also redraws the remaining
''' time and exits the application when it reaches zero. Language fills every caption and message
''' from the shared language resource before anything else runs. Device reads and clock setting each
''' build a DevLU over either the shared network link or the device's serial port.
''' </summary>
Public Class SysTimeForm
    ''' <summary>
    ''' Armed and disarmed only by CheckBox1; Timer1_Tick counts down only while this is True.
    ''' </summary>
    Private m_StartCountTime As Boolean = False '开始计数
    Private m_CloseTime As DateTime '关机时间
    '定时时钟对时功能控制
    Private m_DevLU As DevLU

    ''' <summary>
    ''' These three messages are filled by Language and shown by ReadTime and BtnReadTime_Click.
    ''' </summary>
    Private m_strNeedDev As String '"请选择连接设备!"
    Private m_strTimeSuccess As String '"设备时间读取成功!"
    Private m_strTimeFaile As String ' "读取设备时间失败!"

    ''' <summary>
    ''' Language runs first so the combo items are relabelled before index 0 (minutes) is chosen as
    ''' the default unit.
    ''' </summary>
    Private Sub SysTimeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Language()
        If Cmb1.SelectedIndex = -1 Then
            Cmb1.SelectedIndex = 0
        End If
        Timer1.Enabled = True
        Call GetModel()
    End Sub

    '获取经配置的设备信息
    Private Sub GetModel()
        ' Entries are added in array order, so list index i names App_Devs(i); BtnReadTime_Click
        ' relies on this to map SelectedIndex back to a device.
        cmbModel.Items.Clear()
        If (App_Devs Is Nothing) Then Exit Sub
        If (App_Devs.Length = 0) Then Exit Sub

        Dim i As Integer = 0
        For i = 0 To UBound(App_Devs)
            cmbModel.Items.Add(App_Devs(i).Model.ToString() + "-" + App_Devs(i).ID.ToString())
        Next
        If (cmbModel.Items.Count > 0) Then
            cmbModel.SelectedIndex = 0
        End If

    End Sub

    '将所有控件title置为当前关联语言
    Private Sub Language()
        Dim strTXT As String = ""
        ' Each key follows the same pattern: an empty lookup means the key is absent, so the
        ' Chinese default is appended and saved, and the resource file gains the entry for later
        ' translation.
        With (SysLanguage.App_LngRes)
            strTXT = .GetNodeValue("SysTimeForm")
            If strTXT = "" Then
                strTXT = "系统定时"
                .AppendNode("SysTimeForm", strTXT)
                .Save()
            End If
            Me.Text = strTXT

            strTXT = .GetNodeValue("SysTimeForm", "GroupBox1")
            If strTXT = "" Then
                strTXT = "计算机时间"
                .AppendNode("SysTimeForm", "GroupBox1", strTXT)
                .Save()
            End If
            Me.GroupBox1.Text = strTXT

            strTXT = .GetNodeValue("SysTimeForm", "CheckBox1")
            If strTXT = "" Then
                strTXT = "关闭软件"
                .AppendNode("SysTimeForm", "CheckBox1", strTXT)
                .Save()
            End If
            Me.CheckBox1.Text = strTXT

            strTXT = .GetNodeValue("SysTimeForm", "Label4")
            If strTXT = "" Then
                strTXT = "后"
                .AppendNode("SysTimeForm", "Label4", strTXT)
                .Save()
            End If
            Me.Label4.Text = strTXT

            strTXT = .GetNodeValue("SysTimeForm", "ItemLimite1")
            If strTXT = "" Then
                strTXT = "分钟"
                .AppendNode("SysTimeForm", "ItemLimite1", strTXT)
                .Save()
            End If
            ' Items are overwritten in place rather than re-added, keeping index 0 as minutes and
            ' index 1 as hours, which CheckBox1_CheckedChanged depends on.
            Me.Cmb1.Items(0) = strTXT

            strTXT = .GetNodeValue("SysTimeForm", "ItemLimite2")
            If strTXT = "" Then
                strTXT = "小时"
                .AppendNode("SysTimeForm", "ItemLimite2", strTXT)
                .Save()
            End If
            Me.Cmb1.Items(1) = strTXT

            strTXT = .GetNodeValue("SysTimeForm", "GroupBox3")
            If strTXT = "" Then
                strTXT = "设备时钟对时"
                .AppendNode("SysTimeForm", "GroupBox3", strTXT)
                .Save()
            End If
            Me.GroupBox3.Text = strTXT

            strTXT = .GetNodeValue("SysTimeForm", "Label5")
            If strTXT = "" Then
                strTXT = "连接设备"
                .AppendNode("SysTimeForm", "Label5", strTXT)
                .Save()
            End If
            Me.Label5.Text = strTXT

            strTXT = .GetNodeValue("SysTimeForm", "BtnClock")
            If strTXT = "" Then
                strTXT = "设备对时"
                .AppendNode("SysTimeForm", "BtnClock", strTXT)
                .Save()
            End If
            Me.BtnClock.Text = strTXT

            strTXT = .GetNodeValue("SysTimeForm", "BtnOk")
            If strTXT = "" Then
                strTXT = "确定"
                .AppendNode("SysTimeForm", "BtnOk", strTXT)
                .Save()
            End If
            Me.BtnOk.Text = strTXT

            strTXT = .GetNodeValue("SysTimeForm", "BtnRead")
            If strTXT = "" Then
                strTXT = "读取时钟"
                .AppendNode("SysTimeForm", "BtnRead", strTXT)
                .Save()
            End If
            Me.BtnRead.Text = strTXT

            strTXT = .GetNodeValue("SysTimeForm", "BtnCancel")
            If strTXT = "" Then
                strTXT = "取消"
                .AppendNode("SysTimeForm", "BtnCancel", strTXT)
                .Save()
            End If
            Me.BtnCancel.Text = strTXT

            strTXT = .GetNodeValue("SysTimeForm", "Label2")
            If strTXT = "" Then
                strTXT = "设备当前时间"
                .AppendNode("SysTimeForm", "Label2", strTXT)
                .Save()
            End If
            Me.Label2.Text = strTXT

            strTXT = .GetNodeValue("SysTimeForm", "NeedSelectDevice")
            If strTXT = "" Then
                strTXT = "请选择连接设备!"
                .AppendNode("SysTimeForm", "NeedSelectDevice", strTXT)
                .Save()
            End If
            m_strNeedDev = strTXT

            strTXT = .GetNodeValue("SysTimeForm", "TimeReadSuccess")
            If strTXT = "" Then
                strTXT = "设备时间读取成功!"
                .AppendNode("SysTimeForm", "TimeReadSuccess", strTXT)
                .Save()
            End If
            m_strTimeSuccess = strTXT

            strTXT = .GetNodeValue("SysTimeForm", "TimeReadFail")
            If strTXT = "" Then
                strTXT = "读取设备时间失败!"
                .AppendNode("SysTimeForm", "TimeReadFail", strTXT)
                .Save()
            End If
            m_strTimeFaile = strTXT
        End With
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Lets pending UI messages run before the labels are redrawn.
        Application.DoEvents()
        Label1.Text = Now().ToString
        If m_StartCountTime = True Then
            ' The countdown ends by comparing the displayed text, so the exit happens on the tick
            ' after the one that drew "00:00:00".
            If Label3.Text = "00:00:00" Then
                Timer1.Enabled = False
                '自动定时关闭
                IsAutoCloseForm = True
                Application.Exit()
                Exit Sub
            End If
            Label3.Text = CountTime(Now, m_CloseTime)
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            m_StartCountTime = True
            TxtLimite.Enabled = False
            Cmb1.Enabled = False
            Select Case Me.Cmb1.SelectedIndex
                Case 0
                    ' The limit is converted to seconds and added to the current time; for
                    ' example, "1.5" in minutes gives 90 s, and in hours gives 5400 s. CDbl throws
                    ' if the box is not numeric.
                    m_CloseTime = DateAdd(DateInterval.Second, CDbl(TxtLimite.Text) * 60, Now)
                Case 1
                    m_CloseTime = DateAdd(DateInterval.Second, CDbl(TxtLimite.Text) * 3600, Now)
            End Select
            ' The remaining time is drawn at once rather than waiting for the next tick.
            Label3.Text = CountTime(Now, m_CloseTime)
        Else
            ' Unchecking stops the countdown and unlocks the inputs; checking again recomputes
            ' m_CloseTime from the current time.
            m_StartCountTime = False
            TxtLimite.Enabled = True
            Cmb1.Enabled = True
        End If
    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Returns the span from ST to DT as hh:mm:ss by peeling off whole hours, then whole minutes.
    ''' For example, 3725 s gives 1 hour with 125 s left, then 2 minutes with 5 s left, producing
    ''' "01:02:05". More than 99 hours prints more than two hour digits.
    ''' </summary>
    Private Function CountTime(ByVal ST As DateTime, ByVal DT As DateTime) As String
        Dim CountTimeS As Int64
        Dim varValue As String = ""
        CountTimeS = DateDiff(DateInterval.Second, ST, DT)
        If CountTimeS \ 3600 > 0 Then
            varValue &= Format(CountTimeS \ 3600, "00") & ":"
            CountTimeS = CountTimeS Mod 3600
        Else
            varValue &= "00:"
        End If
        If CountTimeS \ 60 > 0 Then
            varValue &= Format(CountTimeS \ 60, "00") & ":"
            CountTimeS = CountTimeS Mod 60
        Else
            varValue &= "00:"
        End If
        varValue &= Format(CountTimeS Mod 60, "00")
        Return varValue
    End Function

    Private Sub BtnReadTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRead.Click
        ' Empty text means no configured device is available to choose.
        If (cmbModel.Text = "") Then
            MsgBox(m_strNeedDev)
            Exit Sub
        End If

        Call ReadTime(App_Devs(Me.cmbModel.SelectedIndex))

    End Sub
    ''' <summary>
    ''' A non-empty IP selects the network path: the shared App_netComm is disconnected, repointed
    ''' at this device and reconnected. Otherwise the device's serial port is used. In both paths
    ''' the device ID becomes the sub-address. DT is updated only when the read succeeds; tm starts
    ''' as today's date at midnight.
    ''' </summary>
    Private Sub ReadTime(ByRef Dev As Device)
        Dim tm As Date = Now.Date
        If (Dev.m_IP <> "") Then
            App_netComm.DisConnetcion()
            App_netComm.Port = Dev.m_Port
            App_netComm.IPAddr = Dev.m_IP
            App_netComm.Connection()
            m_DevLU = New DevLU(App_netComm, 1)
            m_DevLU.IsNetComm = True
        Else
            m_DevLU = New DevLU(Dev.GetCom, 1)
            m_DevLU.IsNetComm = False
        End If
        m_DevLU.SubAddr = Dev.ID
        If (m_DevLU.ReadTime(tm)) Then
            MsgBox(m_strTimeSuccess)
            Me.DT.Value = tm
        Else
            MsgBox(m_strTimeFaile)
        End If
        ' The DevLU is dropped so nothing else touches the link through this field.
        m_DevLU = Nothing
    End Sub

    Private Sub BtnClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClock.Click
        ' Always uses the first configured device's connection settings, whichever entry cmbModel
        ' shows.
        If (Me.cmbModel.Items.Count = 0) Then Exit Sub
        If (App_Devs(0).m_IP <> "") Then
            App_netComm.DisConnetcion()
            App_netComm.Port = App_Devs(0).m_Port
            App_netComm.IPAddr = App_Devs(0).m_IP
            App_netComm.Connection()
            m_DevLU = New DevLU(App_netComm, 1)
            m_DevLU.IsNetComm = True
            m_DevLU.SubAddr = App_Devs(0).ID
        Else
            ' The serial path passes both the port and the network link to DevLU.
            m_DevLU = New DevLU(App_Devs(0).GetCom, App_netComm, 1)
            m_DevLU.IsNetComm = False
            m_DevLU.SubAddr = 0
        End If

        ' This overrides the sub-address set in either branch, so SetTime_BC is always sent with
        ' sub-address 0 and the computer's current time.
        m_DevLU.SubAddr = 0
        m_DevLU.SetTime_BC(Now)
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Clicking the clock label copies the displayed computer time into the DT picker.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Me.DT.Text = Me.Label1.Text
    End Sub

End Class

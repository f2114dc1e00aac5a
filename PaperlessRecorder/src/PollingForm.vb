''' <summary>
''' A WinForms dialog that reads every channel's parameters from recorder devices, over serial ports
''' and over network gateways, and stores them in the database. BtnRead_Click (or the one-shot auto
''' timer) runs DevicesSeri and then DevicesNet. Each of these picks a channel count per device
''' model, clears that device's Para table, then calls ChannelsNet once per channel. The current
''' device and driver are kept in m_Dev and m_DevLU, which ChannelsNet reads, so they must be set
''' before it runs. Texts come from Language at load, with built-in defaults written back to the
''' resource file when missing.
''' </summary>
Public Class PollingForm
    Private m_Dev As Device
    Private m_DevLU As DevLU

    Private m_totChannels As Integer = 0 '通道总数
    Private m_strAddress As String = ""  '设备地址
    Private m_strFinish As String    '轮询结束
    ''' <summary>
    ''' Index of a single network gateway to poll; -1 means poll all gateways.
    ''' </summary>
    Public m_s2eIndex As Integer = -1
    ''' <summary>
    ''' Index of a single device on the chosen gateway; -1 means poll all its devices. It is only
    ''' used when m_s2eIndex is not -1.
    ''' </summary>
    Public m_devIndex As Integer = -1
    Public isNetComm As Boolean = False

    ''' <summary>
    ''' Set only by the timer tick; it makes BtnRead_Click close the form once polling ends.
    ''' </summary>
    Private m_isAutoPolling As Boolean = False

    Private Sub BtnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRead.Click
        ' Serial buses are always polled in full first, and network gateways after that.
        DevicesSeri(0, m_serDevs.Length - 1, 0, True)
        If m_s2eIndex > -1 Then
            If m_devIndex > -1 Then
                DevicesNet(m_s2eIndex, m_s2eIndex, m_devIndex, False)
            Else
                DevicesNet(m_s2eIndex, m_s2eIndex, 0, True)
            End If
        Else
            DevicesNet(0, m_s2eDevs.Length - 1, 0, True)
        End If
        ' An automatic run closes the dialog when it finishes, while a manual run leaves it open.
        If m_isAutoPolling Then
            BtnExit_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Each text is looked up in the language resource. An empty result means it is missing, so the
    ''' Chinese default is used, appended and saved at once; the next load then finds it.
    ''' </summary>
    Private Sub Language()
        Dim tStr As String = ""
        With SysLanguage.App_LngRes
            tStr = .GetNodeValue("PollingForm")
            If tStr = "" Then
                tStr = "设备参数轮询"
                .AppendNode("PollingForm", tStr)
                .Save()
            End If
            Me.Text = tStr

            tStr = .GetNodeValue("PollingForm", "BtnRead")
            If tStr = "" Then
                tStr = "轮询"
                .AppendNode("PollingForm", "BtnRead", tStr)
                .Save()
            End If
            Me.BtnRead.Text = tStr

            tStr = .GetNodeValue("PollingForm", "BtnExit")
            If tStr = "" Then
                tStr = "退出"
                .AppendNode("PollingForm", "BtnExit", tStr)
                .Save()
            End If
            Me.BtnExit.Text = tStr

            '轮询结束
            tStr = .GetNodeValue("PollingForm", "Finish")
            If tStr = "" Then
                tStr = "各设备通道参数读取结束!"
                .AppendNode("PollingForm", "Finish", tStr)
                .Save()
            End If
            m_strFinish = tStr

            '设备地址
            tStr = .GetNodeValue("PollingForm", "StrID")
            If tStr = "" Then
                tStr = "地址:"
                .AppendNode("PollingForm", "StrID", tStr)
                .Save()
            End If
            m_strAddress = tStr

        End With
    End Sub

    ''' <summary>
    ''' Polls devices behind gateways s2eStart to s2eEnd, reconnecting the shared App_netComm for
    ''' each gateway. If s2eEnd is beyond the array, nothing is polled and the buttons stay
    ''' untouched.
    ''' </summary>
    Private Sub DevicesNet(ByVal s2eStart As Integer, ByVal s2eEnd As Integer, ByVal devStart As Integer, ByVal isDevAll As Boolean)
        Dim i, ii, p, q As Integer
        If m_s2eDevs Is Nothing Then
            Exit Sub
        End If
        If s2eEnd > m_s2eDevs.Length - 1 Then
            Exit Sub
        End If
        ' Buttons stay disabled for the whole run, because sysDoEvents below keeps processing UI
        ' events and would otherwise allow a second click to start polling again.
        BtnEn(False)
        For i = s2eStart To s2eEnd
            ' The shared connection is dropped and retargeted, so after this loop it points at the
            ' last gateway tried.
            App_netComm.DisConnetcion()
            App_netComm.IPAddr = m_s2eDevs(i).IpAddr
            App_netComm.Port = CInt(m_s2eDevs(i).Port)
            If App_netComm.Connection Then
                ' With isDevAll, every device from devStart to the last one is read. Otherwise
                ' only devStart is read. If devStart is past the end, p becomes 0, so for devStart
                ' 3 on a gateway with 2 devices, For 3 To 0 runs no iterations.
                If isDevAll Then   '所有设备
                    p = m_s2eDevs(i).App_Devs.Length - 1
                Else
                    If m_s2eDevs(i).App_Devs.Length - 1 < devStart Then
                        p = 0
                    Else
                        p = devStart
                    End If
                End If
                For ii = devStart To p
                    m_Dev = m_s2eDevs(i).App_Devs(ii)
                    ' The channel count depends on the model; for example an LU5000 without
                    ' 64-channel support is read as 32 channels. Models not listed skip to the
                    ' next device, with no table cleared.
                    Select Case m_Dev.Model
                        Case DevLU.EnumDev.LU1000
                            m_totChannels = TotChannels1000
                        Case DevLU.EnumDev.LU1300
                            m_totChannels = TotChannels1000 * 8
                        Case DevLU.EnumDev.LU2100, DevLU.EnumDev.LU3000, DevLU.EnumDev.LU3200, _
                                DevLU.EnumDev.LU2200, DevLU.EnumDev.LU2100V2, DevLU.EnumDev.LU3000V2, DevLU.EnumDev.LU1200
                            m_totChannels = TotChannels3000
                        Case DevLU.EnumDev.LU5200, DevLU.EnumDev.LU5000V2
                            m_totChannels = TotChannels5200
                        Case DevLU.EnumDev.LU5000
                            m_totChannels = TotChannels5000
                            If m_Dev.m_Is64CH = False Then
                                m_totChannels = 32
                            End If
                        Case Else
                            Continue For
                    End Select
                    ' A new driver object addresses this device by its ID over the network link;
                    ' ChannelsNet uses it through m_DevLU.
                    m_DevLU = New DevLU(App_netComm, CInt(m_Dev.ID))
                    m_DevLU.SubAddr = m_Dev.ID
                    m_DevLU.IsNetComm = True
                    LblInfo.Text = App_netComm.IPAddr & " " & m_strAddress & m_Dev.ID.ToString
                    LblInfo.Refresh()
                    Dim tstr As String = ""
                    Dim IsFind As Boolean
                    ' The device's stored parameters are deleted before reading, so rows from an
                    ' earlier poll are not kept alongside the new ones. The table name is built
                    ' from model and ID, for example Para-LU3000-5.
                    tstr = "delete * from [Para-" & m_Dev.Model.ToString & "-" & m_Dev.ID.ToString & "]"
                    App_DB.SQL(tstr, IsFind)
                    ' The progress bar is reset per device, so it shows channel progress of the
                    ' current device only.
                    ProgressBar1.Maximum = m_totChannels
                    ProgressBar1.Value = 0
                    For q = 0 To m_totChannels - 1
                        ChannelsNet(q)
                        If ProgressBar1.Value < ProgressBar1.Maximum Then
                            ProgressBar1.Value += 1
                        End If
                        ' A 500 ms pause between channels that also keeps the form responsive.
                        sysDoEvents(500)
                    Next
                Next
            Else
                ' A failed gateway is reported and skipped, and the loop continues with the next
                ' gateway.
                MsgBox("conn error" & App_netComm.IPAddr & " " & App_netComm.Port.ToString)
            End If
        Next
        LblInfo.Text = m_strFinish
        ' Runs once after all gateways, even when none connected.
        App_DB.ReduceDBS("")
        BtnEn(True)
        m_DevLU = Nothing
    End Sub

    ''' <summary>
    ''' The serial counterpart of DevicesNet: it walks the serial buses in m_serDevs, and buses
    ''' whose port is not open are skipped silently. Device selection and channel counts follow the
    ''' same rules as the network version.
    ''' </summary>
    Private Sub DevicesSeri(ByVal s2eStart As Integer, ByVal s2eEnd As Integer, ByVal devStart As Integer, ByVal isDevAll As Boolean)
        Dim i, ii, p, q As Integer
        If m_serDevs Is Nothing Then
            Exit Sub
        End If
        If s2eEnd > m_serDevs.Length - 1 Then
            Exit Sub
        End If
        BtnEn(False)
        For i = s2eStart To s2eEnd
            If m_serDevs(i).appCom.IsOpen Then
                If isDevAll Then   '所有设备
                    p = m_serDevs(i).App_Devs.Length - 1
                Else
                    If m_serDevs(i).App_Devs.Length - 1 < devStart Then
                        p = 0
                    Else
                        p = devStart
                    End If
                End If
                For ii = devStart To p
                    m_Dev = m_serDevs(i).App_Devs(ii)
                    Select Case m_Dev.Model
                        Case DevLU.EnumDev.LU1000
                            m_totChannels = TotChannels1000
                        Case DevLU.EnumDev.LU1300
                            m_totChannels = TotChannels1000 * 8
                        Case DevLU.EnumDev.LU2100, DevLU.EnumDev.LU3000, DevLU.EnumDev.LU3200, _
                                DevLU.EnumDev.LU2200, DevLU.EnumDev.LU2100V2, DevLU.EnumDev.LU3000V2, DevLU.EnumDev.LU1200
                            m_totChannels = TotChannels3000
                        Case DevLU.EnumDev.LU5200, DevLU.EnumDev.LU5000V2
                            m_totChannels = TotChannels5200
                        Case DevLU.EnumDev.LU5000
                            m_totChannels = TotChannels5000
                            If m_Dev.m_Is64CH = False Then
                                m_totChannels = 32
                            End If
                        Case Else
                            Continue For
                    End Select
                    m_DevLU = New DevLU(m_serDevs(i).appCom, CInt(m_Dev.ID))
                    m_DevLU.SubAddr = m_Dev.ID
                    m_DevLU.IsNetComm = False
                    ' Slower baud rates get a longer driver wait: 1200 gives 2000, 2400 gives
                    ' 1500, 4800 gives 1000, and any other rate gives 800. An LU5000 doubles it,
                    ' so 2400 baud gives 3000.
                    Select Case m_serDevs(i).appCom.BaudRate
                        Case 1200
                            m_DevLU.Sleep_Time = 2000
                        Case 2400
                            m_DevLU.Sleep_Time = 1500
                        Case 4800
                            m_DevLU.Sleep_Time = 1000
                        Case Else
                            m_DevLU.Sleep_Time = 800
                    End Select
                    If m_Dev.Model = DevLU.EnumDev.LU5000 Then
                        m_DevLU.Sleep_Time = m_DevLU.Sleep_Time * 2
                    End If

                    LblInfo.Text = m_serDevs(i).appCom.PortName & " " & m_strAddress & m_Dev.ID.ToString
                    LblInfo.Refresh()
                    Dim tstr As String = ""
                    Dim IsFind As Boolean
                    tstr = "delete * from [Para-" & m_Dev.Model.ToString & "-" & m_Dev.ID.ToString & "]"
                    App_DB.SQL(tstr, IsFind)
                    ProgressBar1.Maximum = m_totChannels
                    ProgressBar1.Value = 0
                    For q = 0 To m_totChannels - 1
                        ' The same per-channel reader is used for serial devices; the link type
                        ' only differs in the m_DevLU that was just built.
                        ChannelsNet(q)
                        If ProgressBar1.Value < ProgressBar1.Maximum Then
                            ProgressBar1.Value += 1
                        End If
                        sysDoEvents(500)
                    Next
                Next
            End If
        Next
        LblInfo.Text = m_strFinish
        App_DB.ReduceDBS("")
        BtnEn(True)
        m_DevLU = Nothing
    End Sub

    ''' <summary>
    ''' 轮询指定通道参数
    ''' </summary>
    Private Sub ChannelsNet(ByVal IndexChannel As Integer)
        Dim NParam As DevLU.StructParam
        Dim mvOut() As Integer = {0}, chanNames() As String = {""}
        Dim runTime() As Integer = {0, 0}, lu50Values() As Single = {0, 0, 0, 0}
        Dim RunNum As Integer
        Dim paras(47) As Short
        Dim i As Integer

        ' Every field is set first, so that fields a model does not report are saved as zero or
        ' empty rather than left unset.
        NParam.P0_CHANID = IndexChannel
        NParam.P1_ControlBoard = DevLU.EnumBoard.LU901
        NParam.P2_SignalType = ""
        NParam.P3_RecordInterval = 0
        NParam.P4_ProjUnit = ""
        NParam.P5_LowRang = 0
        NParam.p6_UpRang = 0
        NParam.p7_SettingValue = 0
        NParam.P8_ModifyValue = 0
        NParam.P9_PID1 = 0
        NParam.Pa_PID2 = 0
        NParam.Pb_RT = 0
        NParam.Pc_ComeAndGoValue = 0
        NParam.Pd_EleOutLowRang = 0
        NParam.Pe_EleOutUpRang = 0
        NParam.Pf_DAO = 0
        NParam.Pg_LowAlarm = 0
        NParam.Ph_UpAlarm = 0
        NParam.Pi_ConstModulusUint = 0
        NParam.Pj_ConstModulusOutPoint = 0
        NParam.Pk_ConstModulusAlarmPoint = 0
        NParam.Pm_ConstFlux = 0
        NParam.Pn_CutSmallInfo = 0
        NParam.Po_ShowUpRang = 0
        NParam.Pp_ShowDownRang = 0
        NParam.Pq_CompensateMode = 0
        NParam.Pr_AlarmType = 0
        NParam.Ps_InputMode = 0
        NParam.Pt_PositAndNeg = 0
        NParam.Pu_FilterModulus = 0
        NParam.Pv_ControlMode = 0
        NParam.R2_RationFilling = 0
        NParam.Pw_SettingAlarm = 0
        NParam.Px_ControlCyc = 0
        NParam.Py_ColdRedeem = 0
        NParam.Pz_OvershootControl = 0
        NParam.R1_50MOutMode = 0

        RunNum = 0
        Do
            ' This relies on the enum order: LU5200 and any model declared after it take the
            ' block-read path.
            If m_Dev.Model >= DevLU.EnumDev.LU5200 Then
                If m_DevLU.ReadN3200ChansParam(IndexChannel, NParam, chanNames(0)) Then
                    If m_Dev.Model = DevLU.EnumDev.LU5000V2 Or m_Dev.Model = DevLU.EnumDev.LU5200 Then
                        ' A pair block holds channels 2k and 2k+1, so channels 0, 1, 2, 3, 4, 5
                        ' map to blocks 0, 0, 1, 1, 2, 2.
                        m_DevLU.Read5200ChansParam(IndexChannel \ 2, paras)
                    Else
                        m_DevLU.Read3200ChansParam(IndexChannel \ 2, paras)
                    End If
                    ' Even channels use the scale code at paras(21) and odd channels the one at
                    ' paras(29). Range values are then scaled through i2f using the decimal-point
                    ' setting.
                    If IndexChannel Mod 2 = 0 Then
                        NParam.Po_ShowUpRang = i2f(CInt(NParam.Po_ShowUpRang), NParam.Pt_PositAndNeg, paras(21))
                        NParam.Pp_ShowDownRang = i2f(CInt(NParam.Pp_ShowDownRang), NParam.Pt_PositAndNeg, paras(21))
                    Else
                        NParam.Po_ShowUpRang = i2f(CInt(NParam.Po_ShowUpRang), NParam.Pt_PositAndNeg, paras(29))
                        NParam.Pp_ShowDownRang = i2f(CInt(NParam.Pp_ShowDownRang), NParam.Pt_PositAndNeg, paras(29))
                    End If
                    ' Block values 14 or above are ignored, and the value from the channel read is
                    ' kept.
                    If paras(2) < 14 Then
                        NParam.P9_PID1 = paras(2)
                    End If
                    If paras(7) < 14 Then
                        NParam.Pa_PID2 = paras(7)
                    End If
                    If paras(12) < 14 Then
                        NParam.Pb_RT = paras(12)
                    End If
                    If paras(17) < 14 Then
                        NParam.Pc_ComeAndGoValue = paras(17)
                    End If
                    SaveParaToDbFile(m_Dev, NParam, mvOut(0), runTime(0), runTime(1), lu50Values(0), lu50Values(1), lu50Values(2), lu50Values(3), chanNames(0))
                    Exit Do

                Else
                    sysDoEvents(1000)
                End If
            Else
                ' This is the path for older models: the basic read, followed by extra reads
                ' chosen by control board.
                If m_DevLU.ReadChansParam(IndexChannel, NParam) Then
                    If m_Dev.Model = DevLU.EnumDev.LU5000 Then
                        ' For LU5000 the display range is multiplied by ten to the power of the
                        ' point setting; for example 25 with setting 2 becomes 2500.
                        NParam.Po_ShowUpRang = NParam.Po_ShowUpRang * 10 ^ NParam.Pt_PositAndNeg
                        NParam.Pp_ShowDownRang = NParam.Pp_ShowDownRang * 10 ^ NParam.Pt_PositAndNeg
                    End If
                    i = 0
                    ' Each auxiliary read is tried once plus up to three retries: the counter
                    ' reaches 3 after three failures, and the fourth failure ends the loop. The
                    ' data is saved even if it still failed, keeping the defaults.
                    Do While Not (m_DevLU.ReadChansName(IndexChannel, 1, chanNames)) And i < 3
                        i = i + 1
                    Loop
                    i = 0
                    Select Case NParam.P1_ControlBoard
                        Case DevLU.EnumBoard.LU906
                            Do While Not (m_DevLU.Read960_906MV(IndexChannel, 1, mvOut)) And i < 3
                                i = i + 1
                            Loop
                            i = 0
                        Case DevLU.EnumBoard.LU50
                            ' LU50 values are read per channel pair, so channels 4 and 5 both
                            ' request pair 2.
                            Do While Not (m_DevLU.Read50TPFD(IndexChannel \ 2, 1, lu50Values)) And i < 3
                                i = i + 1
                            Loop
                            i = 0
                        Case DevLU.EnumBoard.LU960
                            Do While Not (m_DevLU.Read960_906MV(IndexChannel, 1, mvOut)) And i < 3
                                i = i + 1
                            Loop
                            i = 0
                            Do While Not (m_DevLU.Read960RunTime(IndexChannel, 1, runTime)) And i < 3
                                i = i + 1
                            Loop
                            i = 0

                    End Select
                    SaveParaToDbFile(m_Dev, NParam, mvOut(0), runTime(0), runTime(1), lu50Values(0), lu50Values(1), lu50Values(2), lu50Values(3), chanNames(0))
                    Exit Do
                Else
                    sysDoEvents(1000)
                End If
            End If
            RunNum = RunNum + 1
        Loop While RunNum <= 2

    End Sub

    ''' <summary>
    ''' Converts a raw integer by its decimal-point setting: 1 gives tenths, 2 hundredths and 3
    ''' thousandths, so 1234 with point 2 gives 12.34. With point 0, the value is read as tenths
    ''' only when sn is below 15; otherwise it stays raw. Any other point value returns the integer
    ''' unchanged.
    ''' </summary>
    Private Function i2f(ByVal i As Integer, ByVal point As Short, ByVal sn As Short) As Single
        Dim tsng As Single
        tsng = i
        Select Case point
            Case 0
                If sn < &HF Then
                    tsng = i * 0.1F
                Else
                    tsng = i
                End If
            Case 1
                tsng = i * 0.1F
            Case 2
                tsng = i * 0.01F
            Case 3
                tsng = i * 0.001F
        End Select
        Return tsng
    End Function


    ''' <summary>
    ''' Read and Exit are switched together, so the form cannot be closed in the middle of a poll.
    ''' </summary>
    Private Sub BtnEn(ByVal value As Boolean)
        BtnRead.Enabled = value
        BtnExit.Enabled = value
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub PollingForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Language()

    End Sub

    ''' <summary>
    ''' The timer is disabled first so the tick fires only once, even though polling pumps events
    ''' and may run past the next interval.
    ''' </summary>
    Private Sub TimerAuto_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAuto.Tick
        TimerAuto.Enabled = False
        m_isAutoPolling = True
        BtnRead_Click(sender, e)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChannelsNet(20)
    End Sub
End Class

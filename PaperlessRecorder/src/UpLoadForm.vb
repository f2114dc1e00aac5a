' Uploads stored history from a recorder device into a local database table named after the device
' model and address. The user picks a device and a time range. btn1_Click opens the device's
' network or serial link through a DevLU reader, can empty the table first, and then takes one of
' two paths. LU5000 devices are read in one blocking loop over all channels per time window, and
' each sample time is saved as one row. Other models are read one channel at a time through
' one-shot Timer1 and Timer2 ticks: ChannelNumber picks the next channel, ReadValue reads its
' successive blocks, and StorValue inserts or updates single channel columns. Static locals in
' ChannelNumber and ReadValue carry progress between ticks, and WriteBtnEn disables the inputs
' while an upload runs.
Imports Paperless_Recorder.DevLU

Public Class UpLoadForm
    ''' <summary>
    ''' Database file now.mdb under the upload path. It is connected in Load and disconnected in
    ''' FormClosing, so every SQL call below needs the form to be open.
    ''' </summary>
    Private m_DB As New NS_DBEngine.DBEngine(Paperless_Recorder.Sys.UpLoadFilePath, "now.mdb")

    ''' <summary>
    ''' Reader built fresh in btn1_Click for each upload and used by every read method.
    ''' ChannelNumber sets it to Nothing once the last channel is done.
    ''' </summary>
    Private m_DevLU As DevLU
    ''' <summary>
    ''' Localized message texts filled by Language. btn1_Click shows them when validation fails.
    ''' </summary>
    Private m_strNeedID As String
    Private m_strNeedResetTime As String

#Region "Language"
    Private Sub UpLoadForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        m_DB.Disconnect()
    End Sub

    ''' <summary>
    ''' The two combo boxes are filled in parallel, so index i in either list means App_Devs(i). The
    ''' handlers below rely on this to map a selection back to a device. With no devices the method
    ''' returns early, and the start time keeps its designer value.
    ''' </summary>
    Private Sub UpLoadForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Language()

        Me.CmbID.Items.Clear()
        Me.CmbDev.Items.Clear()
        m_DB.Connect("")

        If App_Devs Is Nothing Then return
        If App_Devs.Length = 0 Then return
        Dim i As Integer
        For i = 0 To App_Devs.Length - 1
            CmbID.Items.Add(App_Devs(i).ID.ToString)
            CmbDev.Items.Add(App_Devs(i).Model.ToString)
        Next

        StartDT.Value = Now.AddMinutes(-10)
    End Sub

#End Region

#Region "上传历史数据"
    ''' <summary>
    ''' Keeps the model list on the same index as the address list. ReadValue reads the model
    ''' through CmbDev.SelectedIndex, and StorValue builds the table name from both texts.
    ''' </summary>
    Private Sub CmbID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbID.SelectedIndexChanged
        Me.CmbDev.SelectedIndex = CmbID.SelectedIndex
        btn1.Enabled = True
    End Sub

    ''' <summary>
    ''' Each caption is looked up under the UpLoadForm node of the language resource. An empty entry
    ''' is appended with the built-in default and saved at once, so after one run the resource holds
    ''' every key and its text can be edited there.
    ''' </summary>
    Private Sub Language()
        Dim sValue As String = ""
        With App_LngRes
            sValue = .GetNodeValue("UpLoadForm")
            If sValue = "" Then
                sValue = "数据上传"
                .AppendNode("UpLoadForm", sValue)
                .Save()
            End If
            Me.Text = sValue

            sValue = .GetNodeValue("UpLoadForm", "TabControl")
            If sValue = "" Then
                sValue = "上传历史数据"
                .AppendNode("UpLoadForm", "TabControl", sValue)
                .Save()
            End If
            TabControl.TabPages.Item(0).Text = sValue

            sValue = .GetNodeValue("UpLoadForm", "Lbl2")
            If sValue = "" Then
                sValue = "设备地址"
                .AppendNode("UpLoadForm", "Lbl2", sValue)
                .Save()
            End If
            Lbl2.Text = sValue

            sValue = .GetNodeValue("UpLoadForm", "Lbl1")
            If sValue = "" Then
                sValue = "设备类型"
                .AppendNode("UpLoadForm", "Lbl1", sValue)
                .Save()
            End If
            Lbl1.Text = sValue

            sValue = .GetNodeValue("UpLoadForm", "Lbl3")
            If sValue = "" Then
                sValue = "起始时间"
                .AppendNode("UpLoadForm", "Lbl3", sValue)
                .Save()
            End If
            Me.Lbl3.Text = sValue

            sValue = .GetNodeValue("UpLoadForm", "Label1")
            If sValue = "" Then
                sValue = "结束时间"
                .AppendNode("UpLoadForm", "Label1", sValue)
                .Save()
            End If
            Me.Label1.Text = sValue

            sValue = .GetNodeValue("UpLoadForm", "Label7")
            If sValue = "" Then
                sValue = "建议:每次上传数据时间长度控制在一小时之内!"
                .AppendNode("UpLoadForm", "Label7", sValue)
                .Save()
            End If
            Me.Label7.Text = sValue

            sValue = .GetNodeValue("UpLoadForm", "Label5")
            If sValue = "" Then
                sValue = "通道序号:"
                .AppendNode("UpLoadForm", "Label5", sValue)
                .Save()
            End If
            Me.Label5.Text = sValue

            sValue = .GetNodeValue("UpLoadForm", "Label4")
            If sValue = "" Then
                sValue = "数据上传结束:"
                .AppendNode("UpLoadForm", "Label4", sValue)
                .Save()
            End If
            Me.Label4.Text = sValue

            sValue = .GetNodeValue("UpLoadForm", "Label3")
            If sValue = "" Then
                sValue = "正在读取......"
                .AppendNode("UpLoadForm", "Label3", sValue)
                .Save()
            End If
            Me.Label3.Text = sValue

            sValue = .GetNodeValue("UpLoadForm", "Label2")
            If sValue = "" Then
                sValue = "提示:根据历史数据传输量大小,这可能需要较多时间,在提示结束之前请勿关闭系统或本窗体!"
                .AppendNode("UpLoadForm", "Label2", sValue)
                .Save()
            End If
            Me.Label2.Text = sValue

            sValue = .GetNodeValue("UpLoadForm", "Btn1")
            If sValue = "" Then
                sValue = "上传"
                .AppendNode("UpLoadForm", "Btn1", sValue)
                .Save()
            End If
            Me.btn1.Text = sValue

            sValue = .GetNodeValue("UpLoadForm", "Btn2")
            If sValue = "" Then
                sValue = "退出"
                .AppendNode("UpLoadForm", "Btn2", sValue)
                .Save()
            End If
            Me.btn2.Text = sValue


            ' These last two texts go to fields rather than controls. They are the validation
            ' messages used by btn1_Click.
            sValue = .GetNodeValue("UpLoadForm", "NeedID")
            If sValue = "" Then
                sValue = "请选择设备地址"
                .AppendNode("UpLoadForm", "NeedID", sValue)
                .Save()
            End If
            m_strNeedID = sValue

            sValue = .GetNodeValue("UpLoadForm", "NeedResetTime")
            If sValue = "" Then
                sValue = "起始时间必须先于结束时间"
                .AppendNode("UpLoadForm", "NeedResetTime", sValue)
                .Save()
            End If
            m_strNeedResetTime = sValue
        End With
    End Sub

    ''' <summary>
    ''' Validates the input, connects to the device and starts the upload. For LU5000 the whole
    ''' upload runs inside this call. For other models only the first block of the first channel is
    ''' read here; the timers carry on after this handler returns.
    ''' </summary>
    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click


        If CmbID.Text = "" Then
            MsgBox(m_strNeedID)
            Exit Sub
        End If

        ' Only an end before the start is rejected; equal times pass.
        If Me.EndDT.Value.CompareTo(StartDT.Value) < 0 Then
            MsgBox(m_strNeedResetTime)
            Exit Sub
        End If

        PrgressChan.Value = 0
        PrgressChan.Maximum = App_Devs(CmbID.SelectedIndex).ChannelLength
        ProgressTime.Value = 0

        ' Inputs are disabled before connecting, so a second upload cannot start while the static
        ' state of ChannelNumber and ReadValue is in use.
        WriteBtnEn(False)
        Dim deleteOk As Boolean
        ' A device with an IP address is read through the shared network connection, which is
        ' dropped and reconnected to this device's port and address. Otherwise the device's serial
        ' port is used, and it is opened if closed.
        If App_Devs(CmbID.SelectedIndex).m_IP <> "" Then
            App_netComm.DisConnetcion()
            App_netComm.Port = App_Devs(CmbID.SelectedIndex).m_Port
            App_netComm.IPAddr = App_Devs(CmbID.SelectedIndex).m_IP
            App_netComm.Connection()
            m_DevLU = New DevLU(App_netComm)
            m_DevLU.IsNetComm = True
        Else
            m_DevLU = New DevLU(App_Devs(CmbID.SelectedIndex).GetCom, App_netComm)
            m_DevLU.IsNetComm = False
            If App_Devs(CmbID.SelectedIndex).GetCom.IsOpen = False Then
                App_Devs(CmbID.SelectedIndex).GetCom.Open()
            End If
        End If

        m_DevLU.SubAddr = App_Devs(CmbID.SelectedIndex).ID

        ' With IsCoverData set, the device table is emptied first, so the upload replaces the
        ' stored rows instead of merging with them. A device of model LU5000 with ID 3 uses table
        ' [LU5000-3].
        If Me.IsCoverData Then
            Dim str As String = "delete * from [" & App_Devs(CmbID.SelectedIndex).Model.ToString & "-" & _
                                            App_Devs(CmbID.SelectedIndex).ID.ToString & "]"
            m_DB.SQL(str, deleteOk)
        End If
        If App_Devs(CmbID.SelectedIndex).Model = EnumDev.LU5000 Then
            m_DevLU.Sleep_Time = 950
            upload5kData(StartDT.Value, EndDT.Value, CmbID.SelectedIndex)
        Else
            m_DevLU.Sleep_Time = 800
            ChannelNumber(True)
        End If
    End Sub

    Public Structure Stru2Array
        Dim chan As Integer
        Dim dt As DateTime
        Dim data() As Single
    End Structure

    ''' <summary>
    ''' Reads every LU5000 channel window by window from starttime until endTime. In each window
    ''' every channel is read at the same HisTime, with up to three attempts each, and one channel
    ''' failing all three ends the whole upload. The window then moves on by RecordInterval times
    ''' time_long, as both stand after the reads. For example, 60 at 10 s moves starttime by 600 s.
    ''' </summary>
    Private Sub upload5kData(ByVal starttime As DateTime, ByVal endTime As DateTime, ByVal index As Integer)
        Dim time_long As Integer, RecordInterval As Integer
        Dim ChanLength As Integer, j As Integer, i As Integer

        Dim b As Boolean = False
        Dim str As String = ""

        ChanLength = App_Devs(index).ChannelLength
        Dim chan_array(ChanLength - 1) As Stru2Array
        j = App_Devs(index).GetChannel(0).RecordInterval
        Dim HisTime As DateTime
        'Modify 2009.9.23
        For j = 0 To ChanLength - 1
            chan_array(j).chan = App_Devs(index).GetChannel(j).ch
        Next
        ' The time bar counts the seconds of the whole range. Each window adds its step only while
        ' the sum stays under the maximum, so the bar fills completely only at the end.
        ProgressTime.Maximum = CInt(DateDiff(DateInterval.Second, starttime, endTime))
        ProgressTime.Value = 0
        PrgressChan.Maximum = ChanLength
        'End Modify
        Try
            b = False
            While starttime < endTime
                For j = 0 To ChanLength - 1
                    HisTime = starttime
                    Label6.Text = chan_array(j).chan.ToString
                    Label8.Text = starttime.ToString
                    PrgressChan.Value = j + 1

                    ' Lets the labels repaint and the form respond during this blocking loop.
                    Application.DoEvents()

                    b = False
                    For i = 0 To 2
                        If m_DevLU.ReadHisData(1, chan_array(j).chan - 1, HisTime, chan_array(j).data, time_long, RecordInterval) Then
                            b = True
                            Exit For
                        End If
                    Next

                    If b = False Then
                        MessageBox.Show("读取失败，结束上传！")
                        ' Leaves both loops with b False, so the bars keep their partial values
                        ' and only the controls are re-enabled.
                        GoTo L
                    End If
                Next

                ' As in ReadValue, an unset interval (0 or 255) is replaced by the channel's record
                ' interval, or the window would never advance.
                If RecordInterval = 255 Or RecordInterval <= 0 Then RecordInterval = App_Devs(index).GetChannel(0).RecordInterval
                ' Saved once per window after all channels are read, so each row holds every
                ' channel's value for the same sample time.
                Call save5Kdata(chan_array, starttime, index, RecordInterval)
                Dim stepSeconds As Integer = RecordInterval * time_long
                starttime = starttime.AddSeconds(stepSeconds)
                If ProgressTime.Value + stepSeconds < ProgressTime.Maximum Then
                    ProgressTime.Value += stepSeconds
                End If
            End While
        Catch ex As Exception
            ' Shows the message with the channel loop index appended. b keeps the result of the
            ' last read, so the bars may still be filled below.
            MessageBox.Show(ex.Message & j.ToString)
        End Try
L:
        'Modify 2009.9.23
        If b = True Then
            PrgressChan.Value = PrgressChan.Maximum
            ProgressTime.Value = ProgressTime.Maximum
        End If
        'End Modify
        WriteBtnEn(True)
    End Sub

    ''' <summary>
    ''' Builds one INSERT per sample index of the first channel. RecordTime starts at starttime and
    ''' rises by interval seconds, and each channel has one PVnn column, so channel 3 becomes PV03.
    ''' Every channel's array is indexed up to the first channel's length, and the statements go to
    ''' the database as one array call.
    ''' </summary>
    Private Sub save5Kdata(ByVal chans() As Stru2Array, ByVal starttime As Date, ByVal index As Integer, ByVal interval As Integer)
        Dim i As Integer, j As Integer
        Dim str() As String = New String() {}
        ' Uses the LU5000 enum text, which matches the table emptied in btn1_Click for that model.
        Dim TableName As String = EnumDev.LU5000.ToString & "-" & _
                                 App_Devs(index).ID.ToString
        Dim sfield As String = "Insert into [" & TableName & "](RecordTime"

        For i = 0 To chans.Length - 1
            sfield &= ",PV" & chans(i).chan.ToString.PadLeft(2, "0"c)
        Next
        ReDim str(chans(0).data.Length)
        For i = 0 To chans(0).data.Length - 1
            ' Time and values are written as quoted text in the current culture's format.
            str(i) = sfield & ") values('" & starttime.ToString & "'"
            For j = 0 To chans.Length - 1
                str(i) = str(i) & ",'" & chans(j).data(i).ToString & "'"
            Next j
            str(i) = str(i) & ")"

            starttime = starttime.AddSeconds(interval)

        Next
        m_DB.SQL(str, 0, chans(0).data.Length)


    End Sub

    ''' <summary>
    ''' Drives the per-channel upload for models other than LU5000. chanIndex is static: True
    ''' resets it to channel 0, and each later call from Timer2 moves to the next channel. Reaching
    ''' ChannelLength ends the upload and re-enables the controls.
    ''' </summary>
    Private Sub ChannelNumber(Optional ByVal StartRead As Boolean = False)
        Static chanIndex As Integer = -1
        If StartRead Then
            chanIndex = 0
        Else
            chanIndex = chanIndex + 1
        End If
        ' The channel bar moves on every call, including the final one that ends the upload, and
        ' stops at its maximum.
        If PrgressChan.Value < PrgressChan.Maximum Then
            PrgressChan.Value += 1
        End If
        If chanIndex >= App_Devs(CmbID.SelectedIndex).ChannelLength Then
            WriteBtnEn(True)
            m_DevLU = Nothing
            Exit Sub
        End If
        Dim chan As Device.ChannelType
        chan = App_Devs(CmbID.SelectedIndex).GetChannel(chanIndex)
        Dim PointPlace As Byte
        ' RecordInterval and PointPlace come back by reference. If the parameter read fails, the
        ' interval passed in is left as it was and PointPlace stays 0, so values are stored
        ' unscaled.
        ReadPara(chan.ch, chan.RecordInterval, PointPlace)
        Label6.Text = chan.ch
        ' For LU50 boards, ReadValue uses 126-sample reads, keeps every second value and steps 1.5
        ' minutes.
        If chan.Board = EnumBoard.LU50 Then
            ReadValue(chan.RecordInterval, chan.ch, PointPlace, True)
        Else
            ReadValue(chan.RecordInterval, chan.ch, PointPlace)
        End If
    End Sub

    ''' <summary>
    ''' Fills a parameter record for channel index Channel - 1, assuming an LU901 board, and asks
    ''' the device for the channel's settings. On success the record interval comes from P3, and the
    ''' decimal places come from a field that depends on the board the device reports.
    ''' </summary>
    Private Sub ReadPara(ByVal Channel As Integer, ByRef RecordInterval As Byte, ByRef PointPlace As Byte)
        Dim para As StructParam
        para.P0_CHANID = Channel - 1
        para.P1_ControlBoard = EnumBoard.LU901
        para.P2_SignalType = ""
        para.P3_RecordInterval = 0
        para.P4_ProjUnit = ""
        para.P5_LowRang = Nothing
        para.p6_UpRang = Nothing
        para.p7_SettingValue = Nothing
        para.P8_ModifyValue = Nothing
        para.P9_PID1 = Nothing
        para.Pa_PID2 = Nothing
        para.Pb_RT = Nothing
        para.Pc_ComeAndGoValue = Nothing
        para.Pd_EleOutLowRang = Nothing
        para.Pe_EleOutUpRang = Nothing
        para.Pf_DAO = Nothing
        para.Pg_LowAlarm = Nothing
        para.Ph_UpAlarm = Nothing
        para.Pi_ConstModulusUint = Nothing
        para.Pj_ConstModulusOutPoint = Nothing
        para.Pk_ConstModulusAlarmPoint = Nothing
        para.Pm_ConstFlux = Nothing
        para.Pn_CutSmallInfo = Nothing
        para.Po_ShowUpRang = Nothing
        para.Pp_ShowDownRang = Nothing
        para.Pq_CompensateMode = Nothing
        para.Pr_AlarmType = Nothing
        para.Ps_InputMode = Nothing
        para.Pt_PositAndNeg = Nothing
        para.Pu_FilterModulus = Nothing
        para.Pv_ControlMode = Nothing
        para.R2_RationFilling = Nothing
        para.Pw_SettingAlarm = Nothing
        para.Px_ControlCyc = Nothing
        para.Py_ColdRedeem = Nothing
        para.Pz_OvershootControl = Nothing
        para.R1_50MOutMode = Nothing
        PointPlace = 0
        ' Models from LU5200 on have the new channel heads, read as polling reads them.
        If If(App_Devs(CmbID.SelectedIndex).Model >= EnumDev.LU5200, m_DevLU.ReadN3200ChansParam(Channel - 1, para, ""), m_DevLU.ReadChansParam(Channel - 1, para)) Then
            RecordInterval = para.P3_RecordInterval
            If para.P1_ControlBoard = EnumBoard.LU50 Then
                ' The decimal places are the thousands digit of the input mode. For example, 2105
                ' \ 1000 = 2, and for 12105 the result 12 is cut by Right to "2".
                PointPlace = CByte(Microsoft.VisualBasic.Right((para.Ps_InputMode \ 1000).ToString, 1))
            Else
                PointPlace = para.Pt_PositAndNeg
            End If

        End If
    End Sub

    ''' <summary>
    ''' Reads one channel's history block by block and stores it, then hands control to a timer.
    ''' Timer1 re-enters with NumberChannel -1 for the next block, and Timer2 moves to the next
    ''' channel once the read position passes the end time. A call with a channel number restarts at
    ''' StartDT and saves its arguments in the statics, and continuation calls reuse them.
    ''' </summary>
    Private Sub ReadValue(Optional ByVal RecordInterval As Byte = 0, _
                      Optional ByVal NumberChannel As Integer = -1, _
                      Optional ByVal PointPlace As Byte = 0, Optional ByVal IsBoard50 As Boolean = False)
        ' Static initializers run only on the first call. The branch below resets them each time a
        ' channel starts.
        Static StartTime As DateTime = StartDT.Value
        Static Interval As Byte = RecordInterval
        Static NumChannel As Integer = NumberChannel
        ' Start of the last stored block. A block whose start equals it is skipped, so the same
        ' data is not stored twice.
        Static startTime_bak As DateTime = StartTime
        Static pntplace As Byte = PointPlace
        Static status50 As Boolean = IsBoard50
        If NumberChannel <> -1 Then
            StartTime = StartDT.Value
            Interval = RecordInterval
            NumChannel = NumberChannel
            startTime_bak = StartTime
            pntplace = PointPlace
            status50 = IsBoard50
        Else
            ' Each continuation moves the read position 1.5 minutes for an LU50 board and 3
            ' minutes otherwise, whether or not the previous read succeeded. A failed read
            ' therefore skips ahead instead of retrying the same time. A step from before the end
            ' time to past it reads once more at the end time, whose block may not have been read.
            Dim beforeEnd As Boolean = StartTime.CompareTo(EndDT.Value) < 0
            If status50 Then
                StartTime = StartTime.AddMinutes(1.5)
            Else
                StartTime = StartTime.AddMinutes(3)
            End If
            If beforeEnd AndAlso StartTime.CompareTo(EndDT.Value) > 0 Then StartTime = EndDT.Value
        End If
        If StartTime.CompareTo(EndDT.Value) > 0 Then
            Timer2.Enabled = True
            Exit Sub
        End If
        Dim i As Integer

        Dim HisTime As DateTime
        Dim datalen As Integer = 0
        Dim sampleSeconds As Byte = 0
        HisTime = StartTime

        ' Samples asked for per read. LU50 data holds two values per sample, and only the
        ' even-indexed ones are kept below.
        Dim Length As Integer = 252
        If status50 Then Length = 126

        Dim Data() As Single = New Single() {}
        Dim value() As Single = New Single() {}

        ' After this call, HisTime and sampleSeconds are used as the block's start time and
        ' seconds per sample.
        If m_DevLU.ReadHisData(1, NumChannel - 1, HisTime, Data, Length, sampleSeconds) = False Then
            Timer1.Enabled = True
            Exit Sub
        End If
        ' sampleSeconds is a Byte, so this catches 0 and 255, and the channel's record interval is
        ' used as the seconds per sample instead.
        If sampleSeconds = 255 Or sampleSeconds <= 0 Then
            sampleSeconds = Interval
        End If
        ' A block ending before the chosen start holds nothing wanted. For example, 252 samples at
        ' 1 s from 09:50:00 end at 09:54:12, before a 10:00 start, so the block is skipped and the
        ' next tick reads further on.
        If HisTime.AddSeconds(sampleSeconds * Length).CompareTo(StartDT.Value) < 0 Then
            Timer1.Enabled = True
            Exit Sub
        End If
        ' A block starting after the end time finishes this channel, and Timer2 moves to the next
        ' one.
        If HisTime.CompareTo(EndDT.Value) > 0 Then
            Timer2.Enabled = True
            Exit Sub
        End If
        If HisTime.CompareTo(startTime_bak) = 0 Then
            Timer1.Enabled = True
            Exit Sub
        End If
        startTime_bak = HisTime

        datalen = 0
        Dim tt As Date = HisTime
        ' When the block starts before the chosen start time, the samples before it are dropped and
        ' the first kept one is stamped with its own time. Example: block at 10:00:00, start
        ' 10:01:01 and 2 s per sample give 61 / 2 rounded up = 31 samples skipped, with storage
        ' starting at 10:01:02.
        If HisTime.CompareTo(StartDT.Value) < 0 Then
            Dim ts As TimeSpan = StartDT.Value.Subtract(HisTime)
            datalen = CInt(Math.Ceiling(ts.TotalSeconds / sampleSeconds))
            tt = HisTime.AddSeconds(datalen * sampleSeconds)
        End If

        ' For the rest of the block the time bar counts the four part reads instead of seconds.
        ProgressTime.Maximum = 4
        ProgressTime.Value = 1

        ' value starts empty with UBound -1, so this ReDim gives it exactly the kept count. For
        ' example, 252 returned values keep 126, from indices 0, 2, ..., 250.
        If status50 Then
            ReDim value(UBound(value) + Data.Length \ 2)
            For i = 0 To UBound(Data) - 1 Step 2
                value(i \ 2) = Data(i)
            Next
        Else
            ReDim value(UBound(value) + Data.Length)
            Array.Copy(Data, 0, value, 0, value.Length)
        End If

        ' Models other than LU5000 read parts 2 to 4 at the same HisTime and append them. Data is
        ' emptied before each part, so an unchanged buffer adds no samples.
        If App_Devs(CmbDev.SelectedIndex).Model <> EnumDev.LU5000 Then
            For i = 2 To 4
                ProgressTime.Value = i

                Application.DoEvents()

                ReDim Data(-1)
                m_DevLU.ReadHisData(i, NumChannel - 1, HisTime, Data, Length, sampleSeconds)

                If status50 Then
                    ReDim Preserve value(UBound(value) + Data.Length \ 2)
                    For j As Integer = 0 To UBound(Data) - 1 Step 2
                        ' The new part's kept values fill the last slots. For example, with 126
                        ' held and 252 new, UBound becomes 251 and j = 0 writes index 251 + 1 -
                        ' 126 + 0 = 126.
                        value(UBound(value) + 1 - (UBound(Data) + 1) \ 2 + j \ 2) = Data(j)
                    Next
                Else
                    ReDim Preserve value(UBound(value) + Data.Length)
                    Array.Copy(Data, 0, value, value.Length - Data.Length, Data.Length)
                End If

            Next

        End If

        ProgressTime.Value = 0
        ' Samples before datalen are dropped. For example, 1008 collected with datalen 31 store
        ' 977 values, starting at index 31 and stamped tt.
        If UBound(value) - datalen > 0 Then
            ReDim Data(UBound(value) - datalen)
            Array.Copy(value, datalen, Data, 0, Data.Length)
            Call StorValue(Data, tt, NumChannel, sampleSeconds, pntplace)
        End If
        ' Schedules the next block of the same channel.
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes one channel's samples into its PVnn column, one row per time from StartTime, rising
    ''' by Interval and stopping after the end time. For each time it first selects the row: an
    ''' existing row has this column updated, and otherwise a row with only RecordTime and this
    ''' column is inserted. Raw values are divided by 10 to the power PointPlace, so 12345 with 2
    ''' places stores 123.45, written in invariant culture so the decimal mark is a dot.
    ''' </summary>
    Private Sub StorValue(ByRef value() As Single, ByVal StartTime As DateTime, ByRef NumberChannel As Integer, ByRef Interval As Byte, ByRef PointPlace As Byte)
        If value Is Nothing Then Exit Sub
        If value.Length = 0 Then Exit Sub

        Dim num As Integer = 0
        Dim b As Boolean = False
        Dim str As String = ""
        Dim ds As DataSet = Nothing
        For num = 0 To UBound(value)

            If StartTime.CompareTo(EndDT.Value) > 0 Then Exit For

            str = "select PV" & NumberChannel.ToString.PadLeft(2, "0"c) & " from [" & CmbDev.Text & "-" & CmbID.Text _
              & "] where RecordTime=#" & StartTime.ToString & "#"
            ds = m_DB.SQL(str, b)
            If b = False Then
                str = "Insert into "
            Else
                str = "Insert into [" & CmbDev.Text & "-" & CmbID.Text & "](RecordTime,PV" & NumberChannel.ToString.PadLeft(2, "0"c) & ") values(" & "'" & StartTime.ToString & "'," & (value(num) / (10 ^ PointPlace)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"

                If ds Is Nothing Then Exit Sub
                If ds.Tables(0) Is Nothing Then GoTo L
                If ds.Tables(0).Rows.Count = 0 Then
                Else
                    str = "Update [" & CmbDev.Text & "-" & CmbID.Text & "] set PV" & NumberChannel.ToString.PadLeft(2, "0"c) & "=" & (value(num) / (10 ^ PointPlace)).ToString(System.Globalization.CultureInfo.InvariantCulture)
                    str &= " where RecordTime=#" & StartTime.ToString & "#"
                End If
L:              m_DB.SQL(str, b)

            End If
            StartTime = StartTime.AddSeconds(Interval)
        Next
    End Sub

    ''' <summary>
    ''' Switches the form between idle and uploading. Inputs and the exit button follow En, the
    ''' finish label shows only when idle, and the progress labels show only while busy. The upload
    ''' button is disabled at the start but not re-enabled here; changing the device or a time
    ''' enables it again.
    ''' </summary>
    Private Sub WriteBtnEn(ByVal En As Boolean)
        CmbID.Enabled = En
        StartDT.Enabled = En
        EndDT.Enabled = En
        If En = False Then
            btn1.Enabled = En
        End If

        btn2.Enabled = En
        Label4.Visible = En
        Label3.Visible = Not En
        Label5.Visible = Not En
        Label6.Visible = Not En
        Label8.Visible = Not En

        Label6.Text = ""
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Both timers work one-shot: each tick disables its timer first, and the method it calls
        ' enables a timer again to schedule the next step.
        Timer1.Enabled = False
        ' NumberChannel -1 makes ReadValue continue from its static state.
        ReadValue(0, -1, 0)

    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        ' Without StartRead, ChannelNumber advances to the next channel.
        ChannelNumber()
    End Sub

    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click
        Me.Close()
    End Sub

    Private Sub StartDT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartDT.ValueChanged
        btn1.Enabled = True

    End Sub

    Private Sub EndDT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndDT.ValueChanged
        btn1.Enabled = True
    End Sub

    ''' <summary>
    ''' Public and not assigned in this form. When True, btn1_Click empties the device table before
    ''' uploading.
    ''' </summary>
    Public IsCoverData As Boolean
    Private Sub CmbDev_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbDev.SelectedIndexChanged
        btn1.Enabled = True
    End Sub
#End Region

End Class

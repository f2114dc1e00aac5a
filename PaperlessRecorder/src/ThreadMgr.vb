' Polls recorder devices in the background, with one endless thread per network link and one per
' serial port. ThreadMgrCls.ThreadStart creates a TcpThreadCls for each entry of Sys.m_s2eDevs and
' Sys.m_serDevs, sets its index, and runs GetTcpData or GetSerialData on it. Each pass reads
' values, alarms and, less often, channel states for every device on that link, and writes the
' results back into the shared Device objects through SetChannel. The value and alarm reads share
' one error counter per device, CommuErrTimes. When an outage ends, ReadValue backfills the missed
' span from device history into the database.
Option Explicit On
Imports NS_NetComm
Imports myDevs = Paperless_Recorder

Public Class TcpThreadCls
    ''' <summary>
    ''' Index into Sys.m_s2eDevs read by GetTcpData; it must be set before the thread starts.
    ''' </summary>
    Public s2eIndex As Integer = 0
    ''' <summary>
    ''' Index into Sys.m_serDevs read by GetSerialData; it must be set before the thread starts.
    ''' </summary>
    Public comIndex As Integer = 0
    Public Sub GetTcpData()
        Dim j As Integer
        Dim cnt As Integer = 0

        Dim dev As DevLU
        ' One connection and one DevLU serve every device behind this link; devices are told apart
        ' by the SubAddr that ReadValue and ReadAlarm set.
        Dim tcp As NS_NetComm.NetComm = New NS_NetComm.NetComm(Sys.m_s2eDevs(s2eIndex).IpAddr, CInt(Sys.m_s2eDevs(s2eIndex).Port))
        dev = New DevLU(tcp, 0)
        dev.IsNetComm = True
        Dim bb As Boolean = tcp.Connection
        tcp.DebugLog = True
        ' Polling does not begin until a connect succeeds; failed attempts are retried every 15 s.
        While bb = False
            bb = tcp.Connection
            Threading.Thread.Sleep(15000)
        End While
        ' cnt runs 1 to 11 and then wraps to 0, so the cnt = 1 branch runs on passes 1, 12, 23 and
        ' so on.
        Do
            cnt += 1
            For j = 0 To Sys.m_s2eDevs(s2eIndex).App_Devs.Length - 1
                ReadValue(dev, Sys.m_s2eDevs(s2eIndex).App_Devs(j))
                '读出通道报警状态
                ReadAlarm(dev, Sys.m_s2eDevs(s2eIndex).App_Devs(j))
                ' Every eleventh pass reconnects a dropped link and refreshes the slower state
                ' readings.
                If (cnt = 1) Then
                    If (Not tcp.isConnected) Then
                        tcp.Connection()
                    End If
                    If (Sys.m_s2eDevs(s2eIndex).App_Devs(j).Model <= DevLU.EnumDev.LU5000) Then
                        '读出通道状态
                        ReadState(dev, Sys.m_s2eDevs(s2eIndex).App_Devs(j))
                    End If
                End If
                Threading.Thread.Sleep(100)
            Next

            Threading.Thread.Sleep(1000)

            ' Resetting at 11 rather than counting forever keeps cnt from overflowing.
            If (cnt > 10) Then
                cnt = 0
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Reads the device's stored history for channels startChan to startChan+count-1 over the time
    ''' since CommuErrDate, and inserts one database row per time step.
    ''' </summary>
    Private Sub ReadHisData(Dev As DevLU, Devs As Device, startChan As Integer, count As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim index As Integer = 0
        Dim endIndex As Integer = 0
        Dim bErr As Boolean
        ' Finds the first channel whose zero-based number (ch - 1) is at least startChan.
        For i = 0 To Devs.ChannelLength - 1
            Dim ch As Device.ChannelType = Devs.GetChannel(i)
            If (ch.ch - 1 >= startChan) Then
                index = i
                Exit For
            End If
        Next
        If (index + 1 < startChan) Then
            Return
        End If
        endIndex = Devs.ChannelLength - 1
        Dim ch1 As Device.ChannelType = Devs.GetChannel(endIndex)
        ' If channels extend past the requested block, endIndex is pulled back to the last channel
        ' below startChan + count.
        If (ch1.ch - 1 > (startChan + count)) Then
            For i = index To Devs.ChannelLength - 1
                Dim ch2 As Device.ChannelType = Devs.GetChannel(i)
                If (ch2.ch - 1 >= startChan + count) Then
                    endIndex = i - 1
                    Exit For
                End If
            Next
        End If
        ' Outage length in seconds, split into at most 128 equal steps of at least 1 s (rounded up,
        ' so that they cover the whole outage), and at most the 129 values a channel holds. For
        ' example, 1280 s gives stime = 10 s and timecnt = 128 rows, 156 s gives 2 s and 78 rows,
        ' and 40 s gives 1 s and 40 rows.
        Dim errtime As Object = DateDiff(DateInterval.Second, Devs.CommuErrDate, DateTime.Now)
        Dim stime As Integer = Math.Max(1, CInt(Math.Ceiling(errtime / 128)))
        Dim timecnt As Object = Math.Min(129, CDbl(errtime / stime))
        Dim cn As Integer = count
        ' The device sends raw words: each channel's values are divided by 10^its decimal places.
        Dim places(cn) As Integer
        For i = index To endIndex
            With Devs.GetChannel(i)
                ' The guard keeps channel numbers outside the block from writing past places.
                If .ch - 1 - startChan < cn Then places(.ch - 1 - startChan) = .PointPlace
            End With
        Next
        Dim strdata(cn) As DevLU.StrHisData
        For i = 0 To cn - 1
            ReDim strdata(i).data(128)
            ' Each of the cn channels gets its own history request with the same start, step and
            ' row count. After a successful request, GetHisData fills that channel's record in
            ' three calls, with j from 0 to 2.
            If (Dev.SetHisParam(i, Devs.CommuErrDate, stime, CInt(timecnt))) Then
                For j = 0 To 2
                    Dev.GetHisData(strdata(i), j)
                Next
            End If

        Next
        Dim strField As String = ""
        Dim strValues As String = ""
        ' For example, with model LU3000, ID 5 and count 3, this builds "insert into
        ' [LU3000-5](RecordTime,PV01,PV02,PV03".
        strField = "insert into [" & Devs.Model.ToString & "-" & Devs.ID.ToString & "](RecordTime"
        For j = 1 To count
            strField = strField & ",PV" & j.ToString.PadLeft(2, "0"c)
        Next

        ' Each row is stamped with channel 0's start time plus i steps. With stime = 10, row 3 is
        ' 30 s after strdata(0).dt.
        For i = 0 To timecnt - 1
            strValues = "'" & strdata(0).dt.AddSeconds(i * stime).ToString & "'"
            For j = 0 To count - 1
                ' Readings whose text contains 99999 are stored as SQL null instead of a number.
                If (strdata(j).data(i).ToString.Contains("99999")) Then
                    strValues = strValues & ",null"
                Else
                    ' A raw 1234 with 1 decimal place is written as 123.4. The invariant culture
                    ' keeps the decimal point a dot whatever the machine's locale.
                    strValues = strValues & "," & (strdata(j).data(i) / 10 ^ places(j)).ToString(System.Globalization.CultureInfo.InvariantCulture)
                End If
            Next
            Sys.App_DB.SQL(strField & ") values(" & strValues & ")", bErr)
        Next
    End Sub

    ''' <summary>
    ''' Reads live values for channels startChan to startChan+count-1 in one request and stores them
    ''' in the matching channels of Devs. It also counts failures toward marking the device offline.
    ''' </summary>
    Private Sub ReadRTData(Dev As DevLU, Devs As Device, startChan As Integer, count As Integer)
        Dim i As Integer
        Dim index As Integer = 0
        Dim endIndex As Integer = 0
        'Devs.ChannelLength: Devs通道数
        For i = 0 To Devs.ChannelLength - 1
            Dim ch As Device.ChannelType = Devs.GetChannel(i)
            If (ch.ch - 1 >= startChan) Then
                index = i
                Exit For
            End If
        Next
        '确保通道编号没有错误
        If (Devs.GetChannel(index).ch - 1 < startChan) Then
            Return
        End If

        endIndex = Devs.ChannelLength - 1
        Dim ch1 As Device.ChannelType = Devs.GetChannel(endIndex)
        If (ch1.ch - 1 >= (startChan + count)) Then
            For i = index To Devs.ChannelLength - 1
                Dim ch2 As Device.ChannelType = Devs.GetChannel(i)
                If (ch2.ch - 1 >= startChan + count) Then
                    endIndex = i - 1
                    Exit For
                End If
            Next
        End If
        Dim val As Single() = New Single() {}
        ' val is indexed by channel number relative to startChan. With startChan 32, channel 33
        ' reads val(0).
        If (Dev.ReadRealTimeData(startChan, count, val)) Then
            For i = index To endIndex
                Dim ch As Device.ChannelType = Devs.GetChannel(i)
                Select Case ch.Board
                    ' LU50 channels take their value from their own slot and the Pile value from
                    ' the next slot.
                    Case DevLU.EnumBoard.LU50
                        ch.Data = val(ch.ch - 1 - startChan)
                        ch.Pile = val(ch.ch - startChan)
                        Exit Select


                    Case DevLU.EnumBoard.LU921, DevLU.EnumBoard.LU926, DevLU.EnumBoard.LU962, DevLU.EnumBoard.LU901, DevLU.EnumBoard.LU906, DevLU.EnumBoard.LU960

                        ch.Data = val(ch.ch - 1 - startChan)
                        ch.Pile = 0
                        Exit Select

                End Select
                Devs.SetChannel(i, ch)
            Next
            ' A successful read clears the failure count, which ReadValue then uses to detect a
            ' recovered link.
            Devs.CommuErrTimes = 0
        Else
            Devs.CommuErrTimes += 1 '设备通讯错误
            ' Only after Sys.ErrTimes failures in a row are the values set to NaN, so a single
            ' failed read leaves the last values on show.
            If (Devs.CommuErrTimes >= Sys.ErrTimes) Then
                For i = index To endIndex
                    Dim ch As Device.ChannelType = Devs.GetChannel(i)
                    ch.Data = Single.NaN
                    ch.Pile = Single.NaN
                    Devs.SetChannel(i, ch)
                Next
                ' CommuErrDate is set only when an outage starts, so later failures do not move
                ' the start of the span that ReadHisData backfills.
                If (Not Devs.CommuErr) Then
                    Devs.CommuErrDate = DateTime.Now
                    Devs.CommuErr = True
                End If

                ' Setting the counter to 1 rather than 0 keeps it nonzero, so ReadValue does not
                ' treat the device as recovered.
                Devs.CommuErrTimes = 1
            End If

        End If
    End Sub
    ''' <summary>
    ''' Picks the channel count for the model, reads live values in blocks of at most 32 channels,
    ''' and starts the history backfill once the link recovers.
    ''' </summary>
    Private Sub ReadValue(Dev As DevLU, Devs As Device)
        Dim num As Integer
        num = 0

        Select Case Devs.Model
            Case DevLU.EnumDev.LU1000
                num = TotChannels1000
                Exit Select


            Case DevLU.EnumDev.LU1300
                num = TotChannels1000 * 8
                Exit Select

            Case DevLU.EnumDev.LU2100, DevLU.EnumDev.LU3000, DevLU.EnumDev.LU3200, DevLU.EnumDev.LU2200, DevLU.EnumDev.LU2100V2, DevLU.EnumDev.LU3000V2, myDevs.DevLU.EnumDev.LU1200
                num = TotChannels3000
                Exit Select

            Case DevLU.EnumDev.LU5200, myDevs.DevLU.EnumDev.LU5000V2
                num = TotChannels5200
                Exit Select

            Case DevLU.EnumDev.LU5000
                If (Devs.m_Is64CH) Then
                    num = TotChannels5000
                Else
                    num = 32
                End If

                Exit Select

            ' Models listed here and every unlisted model return before anything is read.
            Case 2, 4, 6, 8, 12, 14, 16, 18, 20
                Return
            Case Else
                Return
        End Select


        ' SubAddr selects which device on the shared link the following requests address.
        Dev.SubAddr = Devs.ID
        ' For example, num = 40 reads channels 0–31 and then 32–39. The second call's result is
        ' what the recovery check below sees.
        If (num > 32) Then
            ReadRTData(Dev, Devs, 0, 32)
            ReadRTData(Dev, Devs, 32, num - 32)
        Else
            ReadRTData(Dev, Devs, 0, num)
        End If
        ' A device still flagged CommuErr whose last value read succeeded has just come back, so
        ' the flag is cleared and the gap is filled from history. Any exception from the backfill
        ' is caught so that polling continues.
        If (Devs.CommuErr And Devs.CommuErrTimes = 0) Then
            Devs.CommuErr = False
            Try
                ReadHisData(Dev, Devs, 0, num)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Reads one alarm byte per channel and turns bits 0–3 into alarm names on each channel.
    ''' Failures are counted the same way as in ReadRTData.
    ''' </summary>
    Private Sub ReadAlarm(Dev As DevLU, Devs As Device)
        Dim num As Integer
        num = 0
        Dim val As Byte() = New Byte() {}

        Select Case Devs.Model
            Case DevLU.EnumDev.LU1000
                val = New Byte(3) {}
                num = TotChannels1000
                Exit Select


            Case DevLU.EnumDev.LU1300
                val = New Byte(31) {}
                num = TotChannels1000 * 8
                Exit Select

            Case DevLU.EnumDev.LU2100, DevLU.EnumDev.LU3000, DevLU.EnumDev.LU3200, DevLU.EnumDev.LU2200, DevLU.EnumDev.LU2100V2, DevLU.EnumDev.LU3000V2, myDevs.DevLU.EnumDev.LU1200
                val = New Byte(15) {}
                num = TotChannels3000
                Exit Select

            Case DevLU.EnumDev.LU5200, myDevs.DevLU.EnumDev.LU5000V2
                val = New Byte(63) {}
                num = TotChannels5200
                Exit Select

            Case DevLU.EnumDev.LU5000
                If (Devs.m_Is64CH) Then
                    num = TotChannels5000
                Else
                    num = 32
                End If

                val = New Byte(num - 1) {}
                Exit Select

            Case 2, 4, 6, 8, 12, 14, 16, 18, 20
                Return
            Case Else
                Return
        End Select


        Dev.SubAddr = Devs.ID
        If (Dev.Read3200ChansAlarm(0, num, val)) Then
            Dim i As Integer
            Dim astr As String
            For i = 0 To Devs.ChannelLength - 1
                Dim ch As Device.ChannelType = Devs.GetChannel(i)
                ' Alarm bytes are taken by channel position i in Devs, not by channel number.
                If (val(i) <> 0) Then
                    astr = ""
                    ' For example, a byte of 5 (bits 0 and 2) gives "A1A3", and a byte of 0 gives
                    ' "No".
                    If (((val(i) >> 0) And &H1) <> 0) Then astr = "A1"
                    If (((val(i) >> 1) And &H1) <> 0) Then astr = astr & "A2"
                    If (((val(i) >> 2) And &H1) <> 0) Then astr = astr & "A3"
                    If (((val(i) >> 3) And &H1) <> 0) Then astr = astr & "A4"
                    ch.Alarm = astr
                Else
                    ch.Alarm = "No"
                End If


                Devs.SetChannel(i, ch)
            Next
            Devs.CommuErrTimes = 0
        Else
            Devs.CommuErrTimes += 1
            ' After Sys.ErrTimes failures in a row, every channel shows "OffLine". The counter is
            ' left at 1, as in ReadRTData.
            If (Devs.CommuErrTimes >= Sys.ErrTimes) Then
                For i As Integer = 0 To Devs.ChannelLength - 1
                    Dim ch As Device.ChannelType = Devs.GetChannel(i)
                    ch.Alarm = "OffLine"
                    Devs.SetChannel(i, ch)
                Next
                Devs.CommuErrTimes = 1
            End If

        End If
    End Sub
    ''' <summary>
    ''' Refreshes extra readings for odd-numbered LU960 and LU50 channels. Every channel is written
    ''' back, changed or not.
    ''' </summary>
    Private Sub ReadState(Dev As DevLU, Devs As Device)
        Dim i As Integer

        Dim ch As Device.ChannelType
        Dim chsta(3) As Single
        chsta(0) = 0
        chsta(1) = 0
        chsta(2) = 0
        chsta(3) = 0
        Dim val As Integer() = New Integer() {}
        For i = 0 To Devs.ChannelLength - 1
            ch = Devs.GetChannel(i)
            ' LU960 channels get Seg and Min from the run-time read and Out from a second read. A
            ' failed read leaves the old text in place.
            If (ch.Board = DevLU.EnumBoard.LU960 And ch.ch Mod 2 <> 0) Then
                If (Dev.Read960RunTime(ch.ch - 1, 1, val)) Then
                    ch.Seg = val(0).ToString()
                    ch.Min = val(1).ToString()
                End If
                If (Dev.Read960_906MV(ch.ch - 1, 1, val)) Then
                    ch.Out = val(0).ToString()
                End If
            ElseIf (ch.Board = DevLU.EnumBoard.LU50 And ch.ch Mod 2 <> 0) Then
                ' This call is passed the channel number itself, while the LU960 reads above are
                ' passed ch - 1.
                If (Dev.Read50TPFD(ch.ch, 1, chsta)) Then
                    ch.Temp = chsta(0).ToString() & " ℃"
                    ch.Press = chsta(1).ToString() & " Kpa"
                    ch.Freq = chsta(2).ToString() & " Hz"
                    ' The density reading is scaled by 0.001 before kg/m3 is appended.
                    ch.Density = (chsta(3) * 0.001).ToString() & " Kg/m3"
                Else
                    ' Failure is shown as "-1" in all four fields rather than as the last values.
                    ch.Temp = CStr(-1)
                    ch.Press = CStr(-1)
                    ch.Freq = CStr(-1)
                    ch.Density = CStr(-1)
                End If
            End If
            Devs.SetChannel(i, ch)
        Next
    End Sub

    ''' <summary>
    ''' Polls every device on one serial port forever, in the same value, alarm and state order as
    ''' GetTcpData, with longer pauses.
    ''' </summary>
    Public Sub GetSerialData()
        Dim j As Integer
        Dim cnt As Integer = 0
        Dim m_baud As Integer = 0
        Dim Dev As DevLU = New DevLU(Sys.m_serDevs(comIndex).appCom, 0)
        Sys.m_serDevs(comIndex).appCom.DebugMode = True
        Dev.IsNetComm = False
        ' Each pass overwrites Sleep_Time, so the value that remains comes from the last device in
        ' the list. For example, a last device at 2400 baud of model LU5000 leaves 3000.
        For j = 0 To Sys.m_serDevs(comIndex).App_Devs.Length - 1
            Dim serDev As Device = Sys.m_serDevs(comIndex).App_Devs(j)
            m_baud = serDev.GetCom.BaudRate
            If (m_baud = 1200) Then
                Dev.Sleep_Time = 2000
            ElseIf (m_baud = 2400) Then
                Dev.Sleep_Time = 1500
            ElseIf (m_baud = 4800) Then
                Dev.Sleep_Time = 1000
            Else
                Dev.Sleep_Time = 1000
            End If
            If (serDev.Model = DevLU.EnumDev.LU5000) Then
                Dev.Sleep_Time *= 2
            End If
        Next

        Do
            cnt += 1
            For j = 0 To Sys.m_serDevs(comIndex).App_Devs.Length - 1
                Dim serDev As Device

                '读出通道的实时数据
                ReadValue(Dev, Sys.m_serDevs(comIndex).App_Devs(j))
                Threading.Thread.Sleep(500)

                '读出通道报警状态
                ReadAlarm(Dev, Sys.m_serDevs(comIndex).App_Devs(j))
                serDev = Sys.m_serDevs(comIndex).App_Devs(j)
                ' State is read only for models up to LU5000, and only on every eleventh pass.
                If serDev.Model <= DevLU.EnumDev.LU5000 Then
                    If (cnt = 1) Then
                        '读出通道状态
                        ReadState(Dev, Sys.m_serDevs(comIndex).App_Devs(j))

                    End If
                End If
                Threading.Thread.Sleep(500)
            Next
            Threading.Thread.Sleep(1000)

            If (cnt > 10) Then
                cnt = 0
            End If

        Loop
    End Sub
End Class
''' <summary>
''' Starts and stops the polling threads, one per network link and one per serial port.
''' </summary>
Public Class ThreadMgrCls
    '定义线程
    Private threads() As Threading.Thread
    Public Sub ThreadStart()
        Dim i As Integer
        Dim idx As Integer = 0
        ' The upper bound gives exactly one slot per network link plus one per serial port.
        ReDim threads(Sys.m_s2eDevs.Length - 1 + Sys.m_serDevs.Length)
        For i = 0 To Sys.m_s2eDevs.Length - 1
            Dim obj As TcpThreadCls = New TcpThreadCls
            obj.s2eIndex = i
            ' Each thread gets its own TcpThreadCls, so s2eIndex and comIndex are never shared
            ' between threads.
            Dim th As New Threading.Thread(New Threading.ThreadStart(AddressOf obj.GetTcpData))
            ' Background, so the program still ends where Mono raises no FormClosed for DeviceReal (ThreadClose).
            th.IsBackground = True
            th.Start()
            threads(idx) = th
            idx += 1
            ' Lets the UI process pending messages between thread starts.
            System.Windows.Forms.Application.DoEvents()
        Next
        For i = 0 To Sys.m_serDevs.Length - 1
            Dim obj As TcpThreadCls = New TcpThreadCls
            obj.comIndex = i
            Dim th As New Threading.Thread(New Threading.ThreadStart(AddressOf obj.GetSerialData))
            th.IsBackground = True
            th.Start()
            threads(idx) = th
            idx += 1
            System.Windows.Forms.Application.DoEvents()
        Next
    End Sub
    ''' <summary>
    ''' Aborts every started thread. An exception from any one is ignored so that the rest still get
    ''' aborted.
    ''' </summary>
    Public Sub ThreadClose()
        Dim i As Integer
        For i = 0 To threads.Length - 1
            Try
                threads(i).Abort()
            Catch ex As Exception
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Fills two network entries with the same endpoint and device list for testing.
    ''' </summary>
    Public Sub test()
        ReDim Sys.m_s2eDevs(1)
        Dim k As Integer
        For k = 0 To 1
            Sys.m_s2eDevs(k).IpAddr = "192.168.18.122"
            Sys.m_s2eDevs(k).Port = CStr(502)
            ReDim Sys.m_s2eDevs(k).App_Devs(Sys.App_Devs.Length - 1)

            ' This assignment replaces the array just allocated, so both entries refer to the same
            ' Sys.App_Devs array.
            Sys.m_s2eDevs(k).App_Devs = Sys.App_Devs
        Next
    End Sub
End Class

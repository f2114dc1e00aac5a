Imports Paperless_Recorder
Imports Xunit

' Real-time reading (DeviceReal, ThreadMgr, RealForm) against the device stand-in.
Public Class RealTimeTests
    Implements IDisposable

    Private Server As DeviceStandIn.Server
    Private Real As DeviceReal

    ''' <summary>
    ''' The stand-in's devices as the device dialog and polling leave them (TestFolders.SetUpDevices), a parameter row
    ''' a channel with alarm type 1 as A1's.
    ''' </summary>
    Private Sub SetUpDevices(ByVal ParamArray specs() As String)
        Server = TestFolders.SetUpDevices("English.xml", New DevLU.StructParam With {.P1_ControlBoard = DevLU.EnumBoard.LU901, .Po_ShowUpRang = 100, .P9_PID1 = 1, .Pt_PositAndNeg = 1}, specs)
    End Sub

    Private Sub Play()
        Real = Paperless_Recorder.My.MyProject.Forms.DeviceReal
        Real.Show()
        Real.BtnPlay.PerformClick()
    End Sub

    ''' <summary>
    ''' Pumps the form's timers until the table has a row that fits, and returns the newest such row.
    ''' </summary>
    Private Function NewestRow(ByVal table As String, ByVal where As String) As DataRow
        Dim ok As Boolean
        Dim untilTime As Date = Now.AddSeconds(40)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(50)
            Dim ds As DataSet = Sys.App_DB.SQL("select top 1 * from [" & table & "] where " & where & " order by RecordTime desc", ok)
            If ok AndAlso ds.Tables(0).Rows.Count > 0 Then Return ds.Tables(0).Rows(0)
        Loop While Now < untilTime
        Throw New TimeoutException("no row in " & table & " where " & where)
    End Function

    Private Function RowCount(ByVal table As String) As Integer
        Dim ok As Boolean
        Return CInt(Sys.App_DB.SQL("select count(*) from [" & table & "]", ok).Tables(0).Rows(0)(0))
    End Function

    Private Sub Pump(ByVal ms As Integer)
        Dim untilTime As Date = Now.AddMilliseconds(ms)
        While Now < untilTime
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Real IsNot Nothing Then
            If Real.IsThreadRun() Then Real.BtnPause.PerformClick()
            Paperless_Recorder.My.MyProject.Forms.MainWindow.ReadAlmTimer.Enabled = False
            Real.Close()
        End If
        If Server IsNot Nothing Then Server.Stop()
    End Sub

    <Fact>
    Public Sub Play_StoresEachDevicesValuesFromTheDevice_AndPauseStopsStoring()
        SetUpDevices("1:LU3000", "2:LU3200")
        Play()

        For Each d As DeviceStandIn.Device In Server.Devices
            Dim table As String = d.Model & "-" & d.Unit.ToString
            Dim row As DataRow = NewestRow(table, "PV01 is not null")
            ' Read at most one reading cycle before the row's (whole-second) time.
            Dim t As Date = CDate(row("RecordTime"))
            For ch As Integer = 0 To d.Channels - 1
                Dim dev As DeviceStandIn.Device = d, c As Integer = ch
                Dim seen = Enumerable.Range(0, 91).Select(Function(k) dev.Value(c, t.AddSeconds(-8 + k * 0.1))).ToArray()
                Assert.InRange(CDbl(row("PV" & (ch + 1).ToString("00"))), seen.Min() - 0.01, seen.Max() + 0.01)
            Next
        Next

        ' Under a culture that writes a decimal comma, the readings are still stored.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim before As Integer = RowCount("LU3000-1")
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Pump(7000)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Assert.InRange(RowCount("LU3000-1"), before + 1, Integer.MaxValue)

        Real.BtnPause.PerformClick()
        Dim stored As Integer = RowCount("LU3000-1")
        Pump(4000)
        Assert.Equal(stored, RowCount("LU3000-1"))
    End Sub

    <Fact>
    Public Sub AValueAboveTheDevicesHighLimit_ReachesTheChannelsAlarm_AndTheAlarmTable()
        SetUpDevices("2:LU3200")
        ' Channel 1's A1 (high) limit down to 10.0: its value (20 to 80) is always above.
        Dim d As DeviceStandIn.Device = Server.Device(2)
        d.Write(d.AlarmDef(0) + 3, 100US)
        Play()

        Dim row As DataRow = NewestRow("Alm-LU3200-2", "PV01 <> ""No""")
        Assert.Equal("A1", Sys.App_Devs(0).GetChannel(0).Alarm)
        Assert.Equal("No", Sys.App_Devs(0).GetChannel(1).Alarm)
        ' A1's alarm type (1) names the text: AmList13's entry 1, "1" by default.
        Assert.Equal("1" & Environment.NewLine, row("PV01").ToString())
        Assert.Equal("No", row("PV02").ToString())
    End Sub

    <Fact>
    Public Sub AfterAnOutage_ItsRowsAreFetchedFromTheDevice_InStepsThatReachItsEnd_InTheChannelsUnits()
        SetUpDevices("1:LU1000")
        ' The device went silent 156 s ago and answers again: more than 128 steps of 1 s, so the steps are 2 s.
        Dim since As Date = Now.AddSeconds(-156)
        since = since.AddTicks(-since.Ticks Mod TimeSpan.TicksPerSecond)
        Dim dev As Device = Sys.m_s2eDevs(0).App_Devs(0)
        dev.CommuErr = True
        dev.CommuErrTimes = 0
        dev.CommuErrDate = since
        Play()

        Dim until As String = "#" & since.AddSeconds(150).ToString("yyyy/MM/dd HH:mm:ss") & "#"
        NewestRow("LU1000-1", "RecordTime >= #" & since.AddSeconds(148).ToString("yyyy/MM/dd HH:mm:ss") & "# and RecordTime < " & until)
        Dim ok As Boolean
        Dim rows As DataRowCollection = Sys.App_DB.SQL("select RecordTime,PV01 from [LU1000-1] where RecordTime < " & until & " order by RecordTime", ok).Tables(0).Rows
        ' A row every 2 s, each the device's value (one decimal place), not its raw word.
        Assert.Equal(75, rows.Count)
        For i As Integer = 0 To 74
            Assert.Equal(since.AddSeconds(2 * i), CDate(rows(i)(0)))
            Assert.InRange(CDbl(rows(i)(1)) - Server.Device(1).Value(0, since.AddSeconds(2 * i)), -0.06, 0.06)
        Next
    End Sub

    <Fact>
    Public Sub AutoPaging_OnADeviceWithFewerThanEightChannels_StaysOnItsChannels()
        Dim dev As New Device With {.Model = DevLU.EnumDev.LU1000, .ID = 1}
        dev.AddChannels(4)
        For ch As Integer = 0 To 3
            dev.SetChannel(ch, New Device.ChannelType With {.ch = ch + 1, .UpRang = 100, .Unit = "", .Tag = "", .Alarm = "No", .Data = Single.NaN})
        Next
        Dim form As New RealForm
        form.Create(dev)
        form.Show()
        Try
            form.TurnPageTimer.Interval = 100
            form.OptAutoPage.Checked = True
            Pump(500)
            Assert.Equal({"CH01", "CH02", "CH03", "CH04"}, form.PanelInfo.Controls.Cast(Of Control).Select(Function(c) c.Name).ToArray())
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DataView_ShowsEachCardInItsBoardsLayout_AlignedToItsWidth_AndNewParametersDisposeTheOldCards()
        Dim dev As New Device With {.Model = DevLU.EnumDev.LU1000, .ID = 1}
        dev.AddChannels(2)
        dev.SetChannel(0, New Device.ChannelType With {.ch = 1, .Board = DevLU.EnumBoard.LU901, .UpRang = 100, .Unit = "", .Tag = "", .Alarm = "No", .Data = Single.NaN})
        dev.SetChannel(1, New Device.ChannelType With {.ch = 2, .Board = DevLU.EnumBoard.LU50, .UpRang = 100, .Unit = "", .Tag = "", .Alarm = "No", .Data = Single.NaN})
        Dim form As New RealForm
        form.Create(dev)
        form.Show()
        Try
            form.BtnData.PerformClick()
            Dim cards() As Control = form.DataPanel.Controls.Cast(Of Control).Concat(form.PanelInfo.Controls.Cast(Of Control)).ToArray()
            Dim part As Func(Of Integer, String, Control) = Function(card, name) cards(card).Controls.Find(name, True)(0)
            ' The LU901 card has the bottom strip and no LU50 reading strip.
            Assert.Equal({True, False}, {part(0, "Panel2").Visible, part(0, "Panel3").Visible})
            ' The LU50 card's readings stay right-aligned in their strip when the card gets wider.
            Assert.True(part(1, "Panel3").Visible)
            cards(1).Width += 40
            Assert.Equal(part(1, "Panel3").Width - 5, part(1, "Press").Right)

            form.UpDatePara()
            Assert.True(cards.All(Function(c) c.IsDisposed))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Play_OnA64ChannelDevice_StoresItsChannelsOnBothSidesOfThe32ChannelBlocks()
        SetUpDevices("1:LU5200")
        ' Channels 1 to 3 and 33, the first channel of the second block.
        Dim ok As Boolean
        Sys.App_DB.SQL("delete * from [Para-LU5200-1] where CHAN not in (""CHAN01"",""CHAN02"",""CHAN03"",""CHAN33"")", ok)
        Assert.True(ok)
        Sys.GetPara()
        Play()

        NewestRow("LU5200-1", "PV01 is not null and PV33 is not null")
    End Sub
End Class

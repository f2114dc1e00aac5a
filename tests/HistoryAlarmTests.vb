Imports System.IO
Imports System.Reflection
Imports NPOI.HSSF.UserModel
Imports Paperless_Recorder
Imports Xunit

' The history and alarm views on rows stored as real-time reading stores them (DeviceReal.StoreValue's SQL).
Public Class HistoryAlarmTests

    Private Shared ReadOnly T0 As New Date(2024, 3, 5, 10, 0, 0)

    ''' <summary>
    ''' A program folder whose now.mdb holds LU3000-1's tables (Sys.CreateDev*Table), two channels on an LU901 board
    ''' (unit 0, ℃; tags TagA0 and none) saved as PollingForm saves them, and a row a minute from T0-5 to T0+15 (stored
    ''' newest first): PV01 = 10*m, PV02 = 0 but null (a NaN reading) at m = 3, alarms "H" on PV01 from m = 8, "No"
    ''' elsewhere.
    ''' Returns the data file's path.
    ''' </summary>
    Private Function StoredDevice() As String
        Dim folder As String = NewDataFolder()
        Dim ok As Boolean
        Sys.CreateDevValueTable(Sys.App_DB, 1, DevLU.EnumDev.LU3000, ok, False)
        Sys.CreateDevParaTable(Sys.App_DB, 1, DevLU.EnumDev.LU3000, ok)
        Sys.CreateDevAlmTable(Sys.App_DB, 1, DevLU.EnumDev.LU3000, ok)
        Dim dev As New Device With {.Model = DevLU.EnumDev.LU3000, .ID = 1}
        For ch As Integer = 0 To 1
            Dim para As New DevLU.StructParam With {.P0_CHANID = ch, .P1_ControlBoard = DevLU.EnumBoard.LU901, .P4_ProjUnit = "0", .Po_ShowUpRang = 200, .Pp_ShowDownRang = -100}
            Sys.SaveParaToDbFile(dev, para, 0, 0, 0, 0, 0, 0, 0, If(ch = 0, "TagA0", ""))
        Next
        For m As Integer = 15 To -5 Step -1
            Dim t As String = "'" & T0.AddMinutes(m).ToString & "'"
            Sys.App_DB.SQL("insert into [LU3000-1](RecordTime,PV01,PV02) values(" & t & "," & (10 * m).ToString & "," & If(m = 3, "null", "0") & ")", ok)
            Assert.True(ok, Sys.App_DB.GetLastError)
            Sys.App_DB.SQL("insert into [Alm-LU3000-1](RecordTime,PV01,PV02) values(" & t & ",""" & If(m >= 8, "H" & Environment.NewLine, "No") & """,""No"")", ok)
        Next
        Return Path.Combine(folder, "Data", "now.mdb")
    End Function

    Private Function Minutes(ByVal Rows As DataRowCollection) As Integer()
        Return Rows.Cast(Of DataRow).Select(Function(r) CInt(CDate(r(0)).Subtract(T0).TotalMinutes)).ToArray()
    End Function

    ''' <summary>The history view on LU3000 address 1 from T0 to T0+10 min (TestFolders.OpenHistory).</summary>
    Private Function OpenHistory() As DeviceHistory
        Return TestFolders.OpenHistory("LU3000", T0, T0.AddMinutes(10))
    End Function

    <Fact>
    Public Sub HistoryQuery_ReturnsStoredRowsInTimeOrderWithinRange_AndTheCurveGetsTheSamePoints()
        Using answer As New DialogAnswers(FileName:=StoredDevice()), his As DeviceHistory = OpenHistory()
            Assert.Equal({"CHAN01", "CHAN02"}, his.ChannelsPanel.Controls.Cast(Of Control).Select(Function(c) c.Name).ToArray())
            ' The earliest record time, for "set start time".
            Assert.Equal(T0.AddMinutes(-5), CDate(his.TxtST.Text))

            his.BtnQuery.PerformClick()
            Dim grid As DataTable = CType(his.DataGrid.DataSource, DataTable)
            Assert.Equal(Enumerable.Range(0, 11).ToArray(), Minutes(grid.Rows))
            ' A channel without a tag is named by its key.
            Assert.Equal({"RecordTime", "TagA0", "CH_02"}, grid.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
            Assert.Equal(70.0F, CSng(grid.Rows(7)(1)))

            ' The curve over the same 10 minutes from the same start.
            his.BtnCurve.PerformClick()
            his.DateTimeCurST.Value = T0
            his.CmbTimeLens.SelectedIndex = 0
            his.btnCurveQ.PerformClick()
            Dim times() As Date = CType(GetType(NS_HisCurve.HisCurve).GetField("m_Time", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(his.HisCurve1), Date())
            Dim points As ArrayList = CType(GetType(NS_HisCurve.HisCurve).GetField("PrePoint", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(his.HisCurve1), ArrayList)
            Assert.Equal(grid.Rows.Cast(Of DataRow).Select(Function(r) CDate(r(0))).ToArray(), times)
            Assert.Equal(2, points.Count)
            Assert.Equal(grid.Rows.Cast(Of DataRow).Select(Function(r) CSng(r(1))).ToArray(), CType(points(0), Single()))
            ' A null reading is a gap (NaN) in the curve.
            Assert.True(Single.IsNaN(CType(points(1), Single())(3)))
            Assert.Empty(answer.Messages)

            ' Choosing the program's own data file, then another, leaves the program's connection open.
            Dim file As String = answer.FileName
            answer.FileName = Sys.App_DB.GetPath & "\" & Sys.App_DB.GetFileName
            his.BtnSelFile.PerformClick()
            answer.FileName = file
            his.BtnSelFile.PerformClick()
            Dim ok As Boolean
            Sys.App_DB.SQL("select count(*) from [LU3000-1]", ok)
            Assert.True(ok, Sys.App_DB.GetLastError)
        End Using
    End Sub

    <Fact>
    Public Sub Interval_ThinsTheQueriedRows_AndScrollMovesTheCurveByTheChosenShareOfItsLength()
        Using answer As New DialogAnswers(FileName:=StoredDevice()), his As DeviceHistory = OpenHistory()
            his.TxtInterval.Value = 120
            his.BtnQuery.PerformClick()
            Assert.Equal({0, 2, 4, 6, 8, 10}, Minutes(CType(his.DataGrid.DataSource, DataTable).Rows))
            his.StartDT.Value = T0
            his.TxtInterval.Value = 3
            his.CmbIntervalUnit.SelectedIndex = 1
            his.BtnQuery.PerformClick()
            Assert.Equal({0, 3, 6, 9}, Minutes(CType(his.DataGrid.DataSource, DataTable).Rows))

            ' A 10-minute window: "1/300" moves it 2 s a tick, "1/5" 120 s.
            his.BtnCurve.PerformClick()
            his.CmbTimeLens.SelectedIndex = 0
            For Each move As KeyValuePair(Of Integer, Button) In {New KeyValuePair(Of Integer, Button)(0, his.LeftRun), New KeyValuePair(Of Integer, Button)(5, his.RightRun)}
                his.DateTimeCurST.Value = T0
                his.btnCurveQ.PerformClick()
                his.CmbMoveScreen.SelectedIndex = move.Key
                move.Value.PerformClick()
                Dim until As Date = Now.AddSeconds(10)
                While his.DateTimeCurST.Value = T0 AndAlso Now < until
                    Application.DoEvents()
                End While
                his.Pause.PerformClick()
                Assert.Equal(If(move.Key = 0, 2, -120), CInt(his.DateTimeCurST.Value.Subtract(T0).TotalSeconds))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Search_OnAllChannels_KeepsTheTimeRangeForEveryChannel()
        Using answer As New DialogAnswers(FileName:=StoredDevice()), his As DeviceHistory = OpenHistory()
            ' PV01 > 75 holds from m = 8 to 15; only 8, 9 and 10 lie in the range.
            his.SupperSearch.SelectedIndex = 0
            his.SearchCondition.SelectedIndex = 2
            his.Value1.Text = "75"
            his.BtnSearch.PerformClick()
            Assert.Equal({8, 9, 10}, Minutes(CType(his.DataGrid.DataSource, DataTable).Rows))
        End Using
    End Sub

    <Fact>
    Public Sub SaveAs_WritesAnXlsWithTheGridsRows()
        Dim data As String = StoredDevice()
        Using answer As New DialogAnswers(FileName:=data), his As DeviceHistory = OpenHistory()
            his.BtnQuery.PerformClick()
            Dim grid As DataTable = CType(his.DataGrid.DataSource, DataTable)
            ' The save dialog is answered with a path as it is picked here, with "/".
            answer.FileName = Path.Combine(Path.GetDirectoryName(data), "HisData.xls")
            his.BtnSaveAs.PerformClick()
            Assert.Equal({"导出成功"}, answer.Messages.ToArray())

            Using fs As Stream = File.OpenRead(answer.FileName)
                Dim sheet = New HSSFWorkbook(fs).GetSheet("HisData")
                Assert.Equal(grid.Rows.Count, sheet.LastRowNum)
                Assert.Equal("TagA0", sheet.GetRow(0).GetCell(1).StringCellValue)
                For r As Integer = 0 To grid.Rows.Count - 1
                    For c As Integer = 0 To grid.Columns.Count - 1
                        Assert.Equal(If(grid.Rows(r)(c) Is DBNull.Value, " ", grid.Rows(r)(c).ToString), sheet.GetRow(r + 1).GetCell(c).StringCellValue)
                    Next
                Next
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AlarmQuery_ReturnsTheStoredAlarmRowsInTheRange()
        Using answer As New DialogAnswers(FileName:=StoredDevice()), alm As New AlarmForm
            alm.Show()
            alm.BtnDataFile.PerformClick()
            alm.CmbDev.SelectedItem = "LU3000"
            alm.CmbID.SelectedIndex = 0
            alm.ChkSelectAll.Checked = True
            alm.StartDT.Value = T0
            alm.EndDT.Value = T0.AddMinutes(10)
            alm.BtnQuery.PerformClick()

            Assert.Empty(answer.Messages)
            Dim grid As DataTable = CType(alm.DataGrid.DataSource, DataTable)
            Assert.Equal(Enumerable.Range(0, 11).ToArray(), Minutes(grid.Rows))
            Assert.Equal({"RecordTime", "CHAN01", "CHAN02"}, grid.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
            Assert.Equal("No", grid.Rows(7)(1))
            Assert.Equal("H" & Environment.NewLine, grid.Rows(8)(1))
            Assert.Equal("No", grid.Rows(8)(2))
            ' The channel cards show the unit, not its number.
            Assert.Equal("℃", alm.PanelInfo.Controls(0).Controls.Find("LblUnit", True)(0).Text)
        End Using
    End Sub
End Class

Imports Paperless_Recorder
Imports Xunit

' NS_DBEngine.DBEngine through the Jet stand-in, with the program's own statements. Queries of stored rows (TOP 5000
' ... between #..#, Min) and the .xls of DtToXls are in HistoryAlarmTests.
Public Class DBEngineTests

    <Fact>
    Public Sub CreatingAnExistingDeviceTable_FailsWithItsError_AndDeleteStarEmptiesIt()
        NewProgramFolder()
        Sys.App_DB.CreateDB()
        Assert.Equal(NS_DBEngine.DBEngine.ErrType.ErrSuccess, Sys.App_DB.Connect(""))
        Dim ok As Boolean
        Sys.CreateDevValueTable(Sys.App_DB, 2, DevLU.EnumDev.LU3200, ok, False)
        Assert.True(ok)
        Sys.App_DB.SQL("insert into [LU3200-2](RecordTime,PV01,PV16) values('" & Now.ToString & "',1.5,null)", ok)
        Assert.True(ok)

        ' A second create fails as Jet's does: no DataSet, ok False, the reason kept. The rows stay.
        Sys.CreateDevValueTable(Sys.App_DB, 2, DevLU.EnumDev.LU3200, ok, False)
        Assert.False(ok)
        Assert.Contains("already exists", Sys.App_DB.GetLastError)
        Assert.Null(Sys.App_DB.SQL("Create table [LU3200-2]([RecordTime]datetime)", ok))
        Assert.Equal(1, Sys.App_DB.SQL("select * from [LU3200-2]", ok).Tables(0).Rows.Count)

        ' With NeedClearValue the "delete * from" that follows empties the table.
        Sys.CreateDevValueTable(Sys.App_DB, 2, DevLU.EnumDev.LU3200, ok, True)
        Assert.True(ok)
        Assert.Equal(0, Sys.App_DB.SQL("select * from [LU3200-2]", ok).Tables(0).Rows.Count)
    End Sub
End Class

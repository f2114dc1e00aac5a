Imports System.IO
Imports NS_ProcResolver
Imports Paperless_Recorder
Imports Xunit

Public Class StartTests

    <Fact>
    Public Sub InitPara_OnAnEmptyFolder_WritesSysFileDefaults_AndCreatesNowMdb()
        ' NewProgramFolder points the settings file and the data file at a new, empty folder
        ' without creating either, so InitPara starts from nothing.
        Dim folder As String = NewProgramFolder()

        Sys.InitPara()

        Assert.True(File.Exists(Path.Combine(folder, "Data", "now.mdb")))
        ' A separate resolver on the same path reads back what InitPara wrote to disk.
        Dim written As New ProcResolver(Path.Combine(folder, "SysFile.xml"))
        Assert.Equal("350", written.GetNodeValue(Sys.SysPart, Sys.SysSleepTime))
        Assert.Equal(Paperless_Recorder.My.MyProject.Forms.ClearFileForm.FileLens.Minimum.ToString(), written.GetNodeValue(Sys.SysPart, Sys.SysLimitFileLens))
        ' The new data file is open and empty.
        Dim ok As Boolean
        ' ok tells whether the statement ran, which needs the data file to be open.
        Sys.App_DB.SQL("create table probe (a integer)", ok)
        Assert.True(ok)
    End Sub
End Class

Imports System.IO
Imports NS_ProcResolver
Imports Paperless_Recorder

' The program keeps its state in module globals (Sys, SysLanguage), so the tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh, empty folder for one test, with the program's settings file (Sys.App_Res) and data file
''' (Sys.App_DB: folder\Data\now.mdb) pointed at it, as they are beside the exe.
''' </summary>
Module TestFolders
    Function NewProgramFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "plr-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Sys.App_Res = New ProcResolver(Path.Combine(folder, "SysFile.xml"))
        Sys.App_DB.Disconnect()
        Sys.App_DB.SetPath(folder & "\Data")
        Sys.App_DB.SetFileName("now.mdb")
        Return folder
    End Function
End Module

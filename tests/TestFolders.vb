Imports System.IO
Imports System.Reflection
Imports NS_ProcResolver
Imports Paperless_Recorder

' The program keeps its state in module globals (Sys, SysLanguage), so the tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh, empty folder for one test, with the program's settings file (Sys.App_Res) and data file
''' (Sys.App_DB: folder\Data\now.mdb) pointed at it, as they are beside the exe.
''' </summary>
Module TestFolders
    ''' <summary>The folder of the tests' build output, which holds the program's shipped files (SysData.mdb, Language\).</summary>
    Function ShippedFolder() As String
        Return Path.GetDirectoryName(New Uri(GetType(TestFolders).Assembly.CodeBase).LocalPath)
    End Function

    ''' <summary>Pumps the message loop until Done holds, for at most Seconds; the test fails if it does not.</summary>
    Sub PumpUntil(ByVal Done As Func(Of Boolean), ByVal Seconds As Integer)
        Dim limit As Date = Now.AddSeconds(Seconds)
        While Not Done() AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Xunit.Assert.True(Done(), "timed out")
    End Sub

    Function NewProgramFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "plr-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Sys.App_Res = New ProcResolver(Path.Combine(folder, "SysFile.xml"))
        Sys.App_DB.Disconnect()
        Sys.App_DB.SetPath(folder & "\Data")
        Sys.App_DB.SetFileName("now.mdb")
        Return folder
    End Function

    ''' <summary>A program folder (NewProgramFolder) with its own language file and an empty now.mdb, open.</summary>
    Function NewDataFolder(Optional ByVal Language As String = "English.xml") As String
        Dim folder As String = NewProgramFolder()
        SysLanguage.App_LngRes.Disconnect()
        SysLanguage.App_LngRes.XmlFile = Path.Combine(folder, Language)
        SysLanguage.App_LngRes.Connction()
        Sys.App_DB.CreateDB()
        Sys.App_DB.Connect("")
        Return folder
    End Function

    ''' <summary>
    ''' A device stand-in serving Specs, started, and its devices as the device dialog and polling leave them in a new
    ''' data folder (NewDataFolder(Language)): SysFile.xml's NetComm section (sysSetNetDevs), their tables in now.mdb
    ''' with one parameter row a channel (Para, for channel P0_CHANID), then loaded as WelcomeForm and MainWindow load them.
    ''' </summary>
    Function SetUpDevices(ByVal Language As String, ByVal Para As DevLU.StructParam, ByVal ParamArray Specs() As String) As DeviceStandIn.Server
        Dim server As New DeviceStandIn.Server(0, Specs)
        server.Start()
        NewDataFolder(Language)
        Dim ok As Boolean
        Dim s2e As New Sys.StructS2eDev With {.IpAddr = "127.0.0.1", .Port = server.Port.ToString}
        s2e.App_Devs = server.Devices.Select(Function(d) New Device With {.ID = d.Unit, .Model = CType([Enum].Parse(GetType(DevLU.EnumDev), d.Model), DevLU.EnumDev)}).ToArray()
        For Each dev As Device In s2e.App_Devs
            Sys.CreateDevParaTable(Sys.App_DB, dev.ID, dev.Model, ok)
            Sys.CreateDevValueTable(Sys.App_DB, dev.ID, dev.Model, ok, True)
            Sys.CreateDevAlmTable(Sys.App_DB, dev.ID, dev.Model, ok)
            For ch As Integer = 0 To server.Device(dev.ID).Channels - 1
                Dim row As DevLU.StructParam = Para
                row.P0_CHANID = ch
                Sys.SaveParaToDbFile(dev, row, 0, 0, 0, 0, 0, 0, 0, "")
            Next
        Next
        Sys.sysSetNetDevs(New Sys.StructS2eDev() {s2e})
        Sys.sysGetNetDevs(Sys.m_s2eDevs, True)
        Sys.sysGetComDevs(Sys.m_serDevs, True)
        Sys.GetPara()
        Return server
    End Function

    ''' <summary>
    ''' The history view with the data file chosen through its file dialog (a DialogAnswers gives its name), the first
    ''' address of Model, all channels checked and the time range Start to Finish.
    ''' </summary>
    Function OpenHistory(ByVal Model As String, ByVal Start As Date, ByVal Finish As Date) As DeviceHistory
        Dim his As New DeviceHistory
        his.Show()
        his.BtnSelFile.PerformClick()
        his.CmbDev.SelectedItem = Model
        his.CmbID.SelectedIndex = 0
        his.ChkSelectAll.Checked = True
        his.StartDT.Value = Start
        his.EndDT.Value = Finish
        Return his
    End Function
End Module

''' <summary>
''' While it lives, answers the modal boxes the program opens (Mono draws them as its own forms): a message box gets
''' Reply, as its button of that result gives it, and its text is kept; a file dialog gets FileName typed into its name
''' box and accepted; another modal dialog is unexpected: its form's name is kept and it is closed, so that the test
''' fails instead of waiting.
''' </summary>
Class DialogAnswers
    Implements IDisposable
    Private ReadOnly m_Timer As New Timer With {.Interval = 50}
    Public Reply As DialogResult
    Public FileName As String
    Public ReadOnly Messages As New List(Of String)

    Public Sub New(Optional ByVal Reply As DialogResult = DialogResult.OK, Optional ByVal FileName As String = "")
        Me.Reply = Reply
        Me.FileName = FileName
        AddHandler m_Timer.Tick, AddressOf Answer
        m_Timer.Start()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible Then Continue For
            Select Case f.GetType.Name
                Case "MessageBoxForm"
                    Messages.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                    f.DialogResult = Reply
                Case "DialogForm"
                    All(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                    f.AcceptButton.PerformClick()
                Case Else
                    If f.Modal Then Messages.Add(f.GetType.Name) : f.Close()
            End Select
        Next
    End Sub

    Private Shared Function All(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(k) {k}.Concat(All(k)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Timer.Dispose()
    End Sub
End Class

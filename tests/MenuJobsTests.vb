Imports System.IO
Imports System.Text
Imports NS_DBEngine
Imports NS_ProcResolver
Imports Paperless_Recorder
Imports Xunit

' The main window's other menu jobs, each through its form: users, data files, language, device clock, upload, USB import.
Public Class MenuJobsTests

    ''' <summary>
    ''' A program folder (TestFolders) with the shipped SysData.mdb open as AppSysDB and the shipped language files,
    ''' Zhcn.xml in use.
    ''' </summary>
    Private Function ProgramFolder() As String
        ' Tests change only copies: the shipped SysData.mdb and both language files go into a new
        ' folder, and the language resource and AppSysDB are then pointed there.
        Dim folder As String = NewProgramFolder()
        Dim shipped As String = ShippedFolder()
        File.Copy(Path.Combine(shipped, "SysData.mdb"), Path.Combine(folder, "SysData.mdb"))
        Directory.CreateDirectory(Path.Combine(folder, "Language"))
        For Each f As String In {"Zhcn.xml", "English.xml"}
            File.Copy(Path.Combine(shipped, "Language", f), Path.Combine(folder, "Language", f))
        Next
        ' The folder path ends with a separator because the file name is appended to it directly
        ' on the next lines.
        SysLanguage.LngFile = Path.Combine(folder, "Language") & Path.DirectorySeparatorChar
        ' Disconnect first, then set XmlFile, then reconnect, so the resource reloads from the
        ' copied Zhcn.xml.
        SysLanguage.App_LngRes.Disconnect()
        SysLanguage.App_LngRes.XmlFile = SysLanguage.LngFile & "Zhcn.xml"
        SysLanguage.App_LngRes.Connction()
        ' AppSysDB gets the same order: disconnect, set path and file name, reconnect. Without the
        ' disconnect it could stay on the database it had open.
        Sys.AppSysDB.Disconnect()
        Sys.AppSysDB.SetPath(folder)
        Sys.AppSysDB.SetFileName("SysData.mdb")
        Sys.AppSysDB.Connect("")
        Return folder
    End Function

    ''' <summary>
    ''' Joins the first matching row with "|" in the order name, ps, power0, power1, power2, so an
    ''' administrator with password "admin" reads "Admin|admin|True|False|False". With no match it
    ''' returns "", which the delete checks rely on.
    ''' </summary>
    Private Shared Function User(ByVal Name As String) As String
        Dim ok As Boolean
        Dim rows As DataRowCollection = Sys.AppSysDB.SQL("select name,ps,power0,power1,power2 from userinfo where name='" & Name & "'", ok).Tables(0).Rows
        Return If(rows.Count = 0, "", String.Join("|", rows(0).ItemArray))
    End Function

    ''' <summary>
    ''' Reads the first row of SystemData, so that table must hold at least one row or Rows(0)
    ''' throws.
    ''' </summary>
    Private Shared Function UserOfRecord() As String
        Dim ok As Boolean
        Return Sys.AppSysDB.SQL("select UserName from SystemData", ok).Tables(0).Rows(0)(0).ToString
    End Function

    Private Shared Function NetDevice(ByVal Server As DeviceStandIn.Server, ByVal ID As Byte, ByVal Model As DevLU.EnumDev) As Device
        Return New Device With {.ID = ID, .Model = Model, .m_IP = "127.0.0.1", .m_Port = Server.Port}
    End Function

    ' The device clock keeps whole seconds, and each read waits out the code's own delays, so a few seconds pass.
    Private Shared Sub Near(ByVal Expected As Date, ByVal Actual As Date)
        ' Gives five seconds either way, enough for the clock's whole-second rounding and the
        ' waits in each read.
        Assert.InRange((Actual - Expected).TotalSeconds, -5, 5)
    End Sub

    <Fact>
    Public Sub ChangeUser_RefusesAWrongPassword_LogsInWithTheRightOneAndRecordsTheUser_ModifyChangesThePassword()
        ProgramFolder()
        ' Clearing the login name makes the login form start with no user logged in.
        Sys.loginName = ""
        Using ans As New DialogAnswers, form As New LoginForm
            form.Show()
            form.ComboBox1.Text = "Admin"
            form.PasswordTextBox.Text = "wrong"
            ' A wrong password gives one message, keeps the General power, records no user and
            ' leaves the form open.
            form.OK.PerformClick()
            Assert.Equal({"密码错误！"}, ans.Messages)
            Assert.Equal(userPower.General, Sys.loginPower)
            Assert.Equal("", UserOfRecord())
            Assert.True(form.Visible)

            form.PasswordTextBox.Text = "admin"
            form.OK.PerformClick()
            Assert.Equal(userPower.super, Sys.loginPower)
            Assert.Equal("Admin", UserOfRecord())
            Assert.False(form.Visible)
        End Using

        ' Both login name and power are reset, so the asserts after the second login show only
        ' what that login did.
        Sys.loginName = ""
        Sys.loginPower = userPower.General
        Using ans As New DialogAnswers, form As New LoginForm
            form.Show()
            ' btnSet shows the old and new password boxes that btnModify reads.
            form.btnSet.PerformClick()
            form.oldPassword.Text = "admin"
            form.modPassword1.Text = "new"
            form.modPassword2.Text = "other"
            ' The two new passwords differ, so the stored password stays "admin".
            form.btnModify.PerformClick()
            Assert.Equal("Admin|admin|True|False|False", User("Admin"))
            form.modPassword2.Text = "new"
            ' With matching boxes the new password is stored and the power flags are untouched.
            form.btnModify.PerformClick()
            Assert.Equal("Admin|new|True|False|False", User("Admin"))
            ' Modify leaves the new password in the login box.
            form.OK.PerformClick()
            Assert.Equal("Admin", Sys.loginName)
            Assert.Equal(userPower.super, Sys.loginPower)
        End Using
    End Sub

    <Fact>
    Public Sub UserManage_AddsUpdatesAndDeletesAUserWithItsPower_AndIsForTheSuperUserOnly()
        ProgramFolder()
        Using ans As New DialogAnswers, form As New UserForm
            form.Show()
            ' The first click comes before the boxes are filled. The second, with a name and
            ' matching passwords, stores the user, whose default power is power2 alone.
            form.btnAdd.PerformClick()
            form.txtUserName.Text = "op1"
            form.txtPwd.Text = "op"
            form.txtPwd2.Text = "op"
            form.btnAdd.PerformClick()
            Assert.Equal("op1|op|False|False|True", User("op1"))
            ' The grid lists the user with an empty ps column, so the password is not shown there.
            Assert.Equal({"op1|"}, CType(form.DataGrid.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("name") & "|" & r("ps")))

            ' An update with the password boxes left blank keeps the password.
            form.txtPwd.Text = ""
            form.txtPwd2.Text = ""
            ' Opt2 maps to power1: after the update only power1 is True.
            form.Opt2.Checked = True
            form.btnUpdate.PerformClick()
            Assert.Equal("op1|op|False|True|False", User("op1"))

            ' Reply answers the delete confirmation; No keeps the user, Yes removes it and empties
            ' the grid.
            ans.Reply = DialogResult.No
            form.btnDel.PerformClick()
            Assert.NotEqual("", User("op1"))
            ans.Reply = DialogResult.Yes
            form.btnDel.PerformClick()
            Assert.Equal("", User("op1"))
            Assert.Equal(0, CType(form.DataGrid.DataSource, DataTable).Rows.Count)
        End Using

        ' With advanced power, the user-management menu shows only Sys.m_ErrPower.
        Sys.loginPower = userPower.advanced
        Using ans As New DialogAnswers, main As New MainWindow
            main.tsmUserManage.PerformClick()
            Assert.Equal({Sys.m_ErrPower}, ans.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub DataFileOverTheLimit_IsArchived_TheNewOneKeepsTheConfiguredDevicesParameters_FileCleanupListsDeletesAndSetsTheLimit()
        ' The archive pattern is fourteen characters, a dash, fourteen characters and .mdb. Old
        ' archives and now.mdb are removed first, so the counts below see only this run's files.
        Dim folder As String = ProgramFolder()
        ' CheckDataFileLen and ClearFileForm work on Data beside the program (under the test runner, the test host's
        ' folder); the test removes what it makes there.
        Dim data As String = Path.Combine(Application.StartupPath, "Data")
        Dim archives As Func(Of String()) = Function() Directory.GetFiles(data, "??????????????-??????????????.mdb")
        Directory.CreateDirectory(data)
        Array.ForEach(archives(), AddressOf File.Delete)
        File.Delete(Path.Combine(data, "now.mdb"))
        ' App_DB is repointed at the startup Data folder and a new now.mdb is created there for
        ' the checks.
        Sys.App_DB.Disconnect()
        Sys.App_DB.SetPath(Application.StartupPath & "\Data")
        Sys.App_DB.CreateDB()
        Sys.App_DB.Connect("")
        Try
            Dim ok As Boolean
            ' Each of two devices gets parameter, value and alarm tables and one row in each, so
            ' the archive can be checked for both.
            For Each dev As Device In {New Device With {.Model = DevLU.EnumDev.LU3000, .ID = 1}, New Device With {.Model = DevLU.EnumDev.LU3200, .ID = 2}}
                Dim name As String = dev.Model.ToString & "-" & dev.ID.ToString
                Sys.CreateDevParaTable(Sys.App_DB, dev.ID, dev.Model, ok)
                Sys.CreateDevValueTable(Sys.App_DB, dev.ID, dev.Model, ok, False)
                Sys.CreateDevAlmTable(Sys.App_DB, dev.ID, dev.Model, ok)
                Sys.SaveParaToDbFile(dev, New DevLU.StructParam, 0, 0, 0, 0, 0, 0, 0, "T")
                Sys.App_DB.SQL("insert into [" & name & "](RecordTime,PV01) values('" & Now.ToString & "',1)", ok)
                Sys.App_DB.SQL("insert into [Alm-" & name & "](RecordTime,PV01) values('" & Now.ToString & "','H')", ok)
                Assert.True(ok)
            Next
            ' Only LU3000-1 is configured, so only its tables should carry over into the new data
            ' file.
            Sys.App_Devs = {New Device With {.Model = DevLU.EnumDev.LU3000, .ID = 1}}
            ' A limit of 1 with the small file below leaves nothing archived. The later
            ' 1,100,000-character alarm value pushes the file past the limit, and the new file is
            ' then under 1024*1024 bytes.
            Sys.cFileLen = 1

            Sys.CheckDataFileLen()
            Assert.Empty(archives())

            Sys.App_DB.SQL("insert into [Alm-LU3200-2](RecordTime,PV02) values('" & Now.ToString & "','" & New String("x"c, 1100000) & "')", ok)
            Sys.CheckDataFileLen()
            Dim archive As String = Assert.Single(archives())
            ' The archive keeps every table and row of the old file, including both LU3200-2 alarm
            ' rows.
            Dim old As New DBEngine(data, Path.GetFileName(archive))
            old.Connect("")
            Assert.Equal(2, old.SQL("select * from [Alm-LU3200-2]", ok).Tables(0).Rows.Count)
            Assert.Equal(1, old.SQL("select * from [LU3000-1]", ok).Tables(0).Rows.Count)
            old.Disconnect()
            ' The new now.mdb holds only the configured device's three tables, with its parameter
            ' row carried over and its values and alarms left empty.
            Assert.Equal({"Alm-LU3000-1", "LU3000-1", "Para-LU3000-1"}, CType(Sys.OptDBS(Path.Combine(data, "now.mdb")), String()).OrderBy(Function(s) s).ToArray())
            Assert.Equal(1, Sys.App_DB.SQL("select * from [Para-LU3000-1]", ok).Tables(0).Rows.Count)
            Assert.Equal(0, Sys.App_DB.SQL("select * from [LU3000-1]", ok).Tables(0).Rows.Count)
            Assert.Equal(0, Sys.App_DB.SQL("select * from [Alm-LU3000-1]", ok).Tables(0).Rows.Count)
            Assert.True(Sys.App_DB.DBSize < 1024 * 1024)

            ' The list shows archive names without extension. Btn1 deletes the selected archive,
            ' and Btn3 stores FileLens both in Sys.cFileLen and in SysFile.xml.
            Using ans As New DialogAnswers, form As New ClearFileForm
                form.Show()
                Assert.Equal({Path.GetFileNameWithoutExtension(archive)}, form.ListBox1.Items.Cast(Of String).ToArray())
                form.ListBox1.SelectedIndex = 0
                form.Btn1.PerformClick()
                Assert.Empty(archives())
                Assert.Empty(form.ListBox1.Items)

                form.FileLens.Value = 50
                form.Btn3.PerformClick()
                Assert.Equal(50, Sys.cFileLen)
                Assert.Equal("50", New ProcResolver(Path.Combine(folder, "SysFile.xml")).GetNodeValue(Sys.SysPart, Sys.SysLimitFileLens))
            End Using
        Finally
            ' The finally step runs even on failure, because these files lie beside the test host,
            ' outside the test folder.
            Sys.App_DB.Disconnect()
            Array.ForEach(archives(), AddressOf File.Delete)
            File.Delete(Path.Combine(data, "now.mdb"))
        End Try
    End Sub

    <Fact>
    Public Sub EnglishMenu_RelabelsTheOpenFormsFromEnglishXml_WhichHoldsEveryKeyTheyRead_AndChineseRelabelsThemBack()
        Dim folder As String = ProgramFolder()
        Dim english As String = Path.Combine(folder, "Language", "English.xml")
        ' The file's bytes are kept so the test can show later that showing the dialogs appended
        ' no keys.
        Dim shipped() As Byte = File.ReadAllBytes(english)
        Sys.UpLoadFilePath = Path.Combine(folder, "UpLoadDataFile")
        Using main As New MainWindow
            main.tsmEnglish.PerformClick()
            Assert.Equal("File", main.tsmFile.Text)
            Assert.Equal("Change User", main.tsmChangUser.Text)
            Assert.Equal("Alarm History", Paperless_Recorder.My.MyProject.Forms.AlarmForm.LblTitle.Text)
            Assert.Equal("English", New ProcResolver(Path.Combine(folder, "SysFile.xml")).GetNodeValue(Sys.SysPart, Sys.SysLng))
            ' The dialogs of these jobs read their captions when they open.
            Dim usb As New USBForm
            ' The USB form's database path is set inside the test folder before the form is shown.
            usb.usb_DB.SetPath(Path.Combine(folder, "USB"))
            ' Each dialog is shown, so it reads its captions from English.xml, then disposed at
            ' once.
            For Each f As Form In {New LoginForm, New UserForm, New ClearFileForm, New SysTimeForm, New UpLoadForm, usb, New About}
                f.Show()
                f.Dispose()
            Next
            ' Nothing was missing from English.xml, so nothing was appended to it.
            Assert.Equal(shipped, File.ReadAllBytes(english))

            ' The Chinese menu relabels the same open forms back from Zhcn.xml.
            main.tsmZhcn.PerformClick()
            Assert.Equal("文件", main.tsmFile.Text)
            Assert.Equal("历史报警", Paperless_Recorder.My.MyProject.Forms.AlarmForm.LblTitle.Text)
        End Using
    End Sub

    <Fact>
    Public Sub EditMenu_CutsPastesCopiesDeletesAndUndoesInTheFocusedTextBoxOfTheHistoryView_AndOnlyCopiesFromAReadOnlyBox()
        ProgramFolder()
        ' Both device lists are emptied, so the main window opens with no devices to talk to.
        Sys.m_serDevs = {}
        Sys.m_s2eDevs = {}
        ' No user is stored, so the window opens the login dialog, which DialogAnswers closes.
        Using ans As New DialogAnswers, main As New MainWindow
            main.Show()
            main.tsbHis.PerformClick()
            Dim box As TextBox = Paperless_Recorder.My.MyProject.Forms.DeviceHistory.Value1
            box.Focus()
            box.Text = "12.5"
            ' Select(2, 2) selects ".5", so Delete leaves "12".
            box.Select(2, 2)
            main.tsmDel.PerformClick()
            Assert.Equal("12", box.Text)
            main.tsmUndo.PerformClick()
            Assert.Equal("12.5", box.Text)
            ' Cut of the whole text empties the box and puts "12.5" on the clipboard, which Paste
            ' restores.
            box.SelectAll()
            main.tsmCut.PerformClick()
            Assert.Equal("", box.Text)
            main.tsmCopyto.PerformClick()
            Assert.Equal("12.5", box.Text)
            ' "12" is copied, the caret is placed at the end (index 4) and Paste appends it,
            ' giving "12.512".
            box.Select(0, 2)
            main.tsmCopy.PerformClick()
            box.Select(4, 0)
            main.tsmCopyto.PerformClick()
            Assert.Equal("12.512", box.Text)
            ' The read-only start-time box is only copied from.
            Dim start As TextBox = Paperless_Recorder.My.MyProject.Forms.DeviceHistory.TxtST
            ' In the read-only box, Cut, Delete and Paste leave the text unchanged. Copy still
            ' works, shown by pasting into the editable box.
            start.Text = "2026-12-15 20:00:00"
            start.Focus()
            start.SelectAll()
            main.tsmCut.PerformClick()
            main.tsmDel.PerformClick()
            main.tsmCopyto.PerformClick()
            Assert.Equal("2026-12-15 20:00:00", start.Text)
            main.tsmCopy.PerformClick()
            box.Focus()
            box.SelectAll()
            main.tsmCopyto.PerformClick()
            Assert.Equal(start.Text, box.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DeviceClock_ReadShowsTheChosenDevicesClock_ClockSetsEveryDeviceToThePcTime_TheCountdownRuns_AndClosingGivesTheMainWindowBack()
        ProgramFolder()
        Using server As New DeviceStandIn.Server(0, "1:LU3000", "2:LU3200"), ans As New DialogAnswers, form As New SysTimeForm
            server.Start()
            server.Device(1).ClockOffset = TimeSpan.FromDays(-3)
            server.Device(2).ClockOffset = TimeSpan.FromHours(5)
            Sys.App_Devs = {NetDevice(server, 1, DevLU.EnumDev.LU3000), NetDevice(server, 2, DevLU.EnumDev.LU3200)}
            form.Show()
            ' The device list names each device as model-ID in App_Devs order.
            Assert.Equal({"LU3000-1", "LU3200-2"}, form.cmbModel.Items.Cast(Of String).ToArray())

            ' Read uses the selected device, the first by default, so DT shows a clock three days
            ' behind.
            form.BtnRead.PerformClick()
            Assert.Equal({"设备时间读取成功!"}, ans.Messages)
            Near(Now.AddDays(-3), form.DT.Value)

            ' Clock sets both devices. Reading the second one afterwards shows its five-hour
            ' offset is gone.
            form.BtnClock.PerformClick()
            Near(Now, server.Device(1).Now)
            Near(Now, server.Device(2).Now)
            form.cmbModel.SelectedIndex = 1
            form.BtnRead.PerformClick()
            Near(Now, form.DT.Value)

            ' With the server stopped, Read adds the failure message as the last one.
            server.Stop()
            form.BtnRead.PerformClick()
            Assert.Equal("读取设备时间失败!", ans.Messages.Last)

            ' The PC clock and the countdown to closing the program.
            PumpUntil(Function() form.Label1.Text <> "", 3)
            Near(Now, CDate(form.Label1.Text))
            ' A limit of 2 starts the countdown at 00:02:00, or 00:01:59 if a tick has already
            ' passed.
            form.TxtLimite.Value = 2
            form.CheckBox1.Checked = True
            Assert.Contains(form.Label3.Text, {"00:02:00", "00:01:59"})
            ' Comparing as strings works because the text is a fixed-width hh:mm:ss.
            PumpUntil(Function() form.Label3.Text < "00:01:59", 3)
            ' Unchecking stops the countdown before it can close the program.
            form.CheckBox1.Checked = False

            ' Opened from the menu and closed by OK, then by Cancel, the dialog gives the main window back.
            Sys.m_serDevs = {}
            Sys.m_s2eDevs = {}
            Using main As New MainWindow
                main.Show()
                Dim dialog As SysTimeForm = Paperless_Recorder.My.MyProject.Forms.SysTimeForm
                For Each close As Button In {dialog.BtnOk, dialog.BtnCancel}
                    ' The menu click shows the dialog modally and does not return until it closes.
                    ' So OK or Cancel is queued with BeginInvoke once the dialog is visible, and
                    ' the handler is removed before the next pass.
                    Dim clickOnShow As EventHandler = Sub() If dialog.Visible Then dialog.BeginInvoke(New Action(AddressOf close.PerformClick))
                    AddHandler dialog.VisibleChanged, clickOnShow
                    main.tsmSetSysTime.PerformClick()
                    RemoveHandler dialog.VisibleChanged, clickOnShow
                    Assert.True(main.Enabled)
                Next
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Upload_StoresTheDevicesHistoryOfTheChosenSpanInUpLoadDataFileNowMdb_AtItsOwnTimes_ToTheEnd_ScaledByTheChannelsDecimalPlaces()
        Dim folder As String = ProgramFolder()
        Using server As New DeviceStandIn.Server(0, "1:LU3000", "2:LU3200")
            server.Start()
            ' An old-model and a new-model device, each with one channel.
            Sys.App_Devs = {NetDevice(server, 1, DevLU.EnumDev.LU3000), NetDevice(server, 2, DevLU.EnumDev.LU3200)}
            ' The upload file as MainWindow.CreateDirAndFile makes it before it opens the form.
            Sys.UpLoadFilePath = Path.Combine(folder, "UpLoadDataFile")
            Dim ok As Boolean
            ' The upload database and its value tables are created, then disconnected, so the form
            ' can open the file itself.
            Dim up As New DBEngine(Sys.UpLoadFilePath, "now.mdb")
            up.CreateDB()
            up.Connect("")
            For Each dev As Device In Sys.App_Devs
                ' Each device gets one channel on an LU901 board with a record interval of 2.
                dev.AddChannels(1)
                dev.SetChannel(0, New Device.ChannelType With {.ch = 1, .Board = DevLU.EnumBoard.LU901, .RecordInterval = 2})
                Sys.CreateDevValueTable(up, dev.ID, dev.Model, ok, False)
            Next
            up.Disconnect()

            ' From an odd second of one of the device's blocks of 252 records, 2 s apart, twenty minutes back, into the
            ' next block, past the last 3-minute step.
            Dim epoch As New Date(2000, 1, 1)
            ' Rounds down to a multiple of 504 s (252 records, 2 s apart) since the epoch. For
            ' example, 1,000,000 s gives 1984 blocks, so the block starts at 999,936 s.
            Dim block As Date = epoch.AddSeconds(Math.Floor((Now.AddMinutes(-20) - epoch).TotalSeconds / 504) * 504)
            For Each dev As Device In Sys.App_Devs
                Using form As New UpLoadForm
                    form.IsCoverData = True
                    form.Show()
                    form.CmbID.SelectedIndex = dev.ID - 1
                    ' The span runs from 21 s (an odd second) to 544 s, which is 40 s into the
                    ' next block.
                    form.StartDT.Value = block.AddSeconds(21)
                    form.EndDT.Value = block.AddSeconds(544)
                    form.btn1.PerformClick()
                    ' The form enables btn2 again when the upload ends; the wait is at most 60 s.
                    PumpUntil(Function() form.btn2.Enabled, 60)
                End Using

                up.Connect("")
                Dim rows As DataRowCollection = up.SQL("select RecordTime,PV01 from [" & dev.Model.ToString & "-" & dev.ID.ToString & "] order by RecordTime", ok).Tables(0).Rows
                up.Disconnect()
                ' Stored times are the even seconds 22 to 544, so (544 - 22) / 2 + 1 = 262 rows.
                Assert.Equal(262, rows.Count)
                For i As Integer = 0 To 261
                    Dim t As Date = block.AddSeconds(22 + 2 * i)
                    Assert.Equal(t, CDate(rows(i)(0)))
                    ' Allowing 0.06 covers rounding the value to the channel's decimal places.
                    Assert.InRange(CDbl(rows(i)(1)) - server.Device(dev.ID).Value(0, t), -0.06, 0.06)
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub UsbImport_OfAnLU5000DataFileAndAlarmFile_FillsTheirTablesInUsbNowMdb()
        Dim folder As String = ProgramFolder()
        ' Data file: 32 channel records (28 bytes from 4: upper, lower, decimals, unit, type), "#End", address 007 and
        ' 32 channels at 900, then from 32*40+13 records of a byte, seconds since 1970 and 32 singles.
        Dim t0 As New Date(2024, 1, 5, 12, 0, 0)
        ' The file is a 1294-byte header plus three 133-byte records: one byte, a four-byte time
        ' and 32 four-byte singles.
        Dim dataFile(1293 + 133 * 3 - 1) As Byte
        For ch As Integer = 0 To 31
            ' Each channel has upper 1000, lower -50, one decimal place and type PT100.
            BitConverter.GetBytes(1000).CopyTo(dataFile, 4 + 28 * ch)
            BitConverter.GetBytes(-50).CopyTo(dataFile, 8 + 28 * ch)
            dataFile(12 + 28 * ch) = 1
            Encoding.ASCII.GetBytes("PT100").CopyTo(dataFile, 24 + 28 * ch)
        Next
        ' "#End" is followed by address 007 and a channel count of 32.
        Encoding.ASCII.GetBytes("#End00732").CopyTo(dataFile, 900)
        For k As Integer = 0 To 2
            ' Record k is stamped k minutes after t0, as a 32-bit count of seconds since 1970.
            BitConverter.GetBytes(CUInt((t0.AddMinutes(k) - New Date(1970, 1, 1)).TotalSeconds)).CopyTo(dataFile, 1294 + 133 * k)
            For ch As Integer = 0 To 31
                ' The value is k*100 + ch + 0.5, so the last record's channel 31 reads 231.5.
                BitConverter.GetBytes(CSng(k * 100 + ch + 0.5)).CopyTo(dataFile, 1298 + 133 * k + 4 * ch)
            Next
        Next
        ' Alarm file: the address at 1, then 52-byte records from 4: channel, start and end time, value.
        Dim almFile(4 + 52 * 2 - 1) As Byte
        ' Address byte 7 makes the tables LU5000-7.
        almFile(1) = 7
        For k As Integer = 0 To 1
            ' Each alarm record has the channel at 0, the start time at 4, the end time at 24 and
            ' the value at 43, all as ASCII.
            For Each part As KeyValuePair(Of Integer, String) In {New KeyValuePair(Of Integer, String)(0, {"03", "11"}(k)),
                    New KeyValuePair(Of Integer, String)(4, {"20240105 12:30:45", "20240105 13:00:00"}(k)),
                    New KeyValuePair(Of Integer, String)(24, "20240105 14:00:00"),
                    New KeyValuePair(Of Integer, String)(43, {"12.5", "99.0"}(k))}
                Encoding.ASCII.GetBytes(part.Value).CopyTo(almFile, 4 + 52 * k + part.Key)
            Next
        Next
        File.WriteAllBytes(Path.Combine(folder, "LU5000.his"), dataFile)
        File.WriteAllBytes(Path.Combine(folder, "LU5000.alm"), almFile)

        Using ans As New DialogAnswers, form As New USBForm
            form.usb_DB.SetPath(Path.Combine(folder, "USB"))
            form.cmbYBType.SelectedIndex = 0
            form.Show()
            ' The first download click comes before any file is chosen; the file is then picked
            ' through the dialog answer.
            form.btnDown.PerformClick()
            ans.FileName = Path.Combine(folder, "LU5000.his")
            form.btnBrower.PerformClick()
            form.btnDown.PerformClick()
            ' The import is done when the file name box is cleared and Close is enabled again; the
            ' wait is at most 30 s.
            PumpUntil(Function() form.txtFileName.Text = "" AndAlso form.BtnClose.Enabled, 30)

            ' The same form then takes the alarm file, with a different read type selected.
            form.btnUp.PerformClick()
            form.btnUp.PerformClick()
            form.cmbReadType.SelectedIndex = 0
            form.btnDown.PerformClick()
            ans.FileName = Path.Combine(folder, "LU5000.alm")
            form.btnBrower.PerformClick()
            form.btnDown.PerformClick()
            PumpUntil(Function() form.txtFileName.Text = "" AndAlso form.BtnClose.Enabled, 30)

            ' The imported file in the history view's data table.
            ans.FileName = Path.Combine(folder, "USB", "now.mdb")
            ' The history view over t0 to t0+2 min finds the three imported records with no
            ' messages.
            Using his As DeviceHistory = OpenHistory("LU5000", t0, t0.AddMinutes(2))
                his.BtnQuery.PerformClick()
                Assert.Empty(ans.Messages)
                Assert.Equal(3, CType(his.DataGrid.DataSource, DataTable).Rows.Count)
            End Using
        End Using

        Dim ok As Boolean
        ' The USB database is opened directly to check its tables.
        Dim usb As New DBEngine(Path.Combine(folder, "USB"), "now.mdb")
        usb.Connect("")
        Try
            Dim values As DataRowCollection = usb.SQL("select * from [LU5000-7] order by RecordTime", ok).Tables(0).Rows
            Assert.Equal(3, values.Count)
            Assert.Equal(t0.AddMinutes(2), CDate(values(2)("RecordTime")))
            Assert.Equal(231.5F, CSng(values(2)("PV32")))
            ' PV33, a column past the 32 channels in the file, holds -19999.
            Assert.Equal(-19999.0F, CSng(values(2)("PV33")))
            Dim para As DataRowCollection = usb.SQL("select CHAN,Board,DisUp,DisLow,PointPlace,TagStr from [Para-LU5000-7] order by CHAN", ok).Tables(0).Rows
            Assert.Equal(32, para.Count)
            ' The tag is the history view's column alias for the channel.
            Assert.Equal("CHAN01|LU901|1000|-50|1|CH01", String.Join("|", para(0).ItemArray))
            ' Each alarm lands in the column of its channel text, 03 or 11, at its start time.
            Dim alarms As DataRowCollection = usb.SQL("select RecordTime,PV03,PV11 from [Alm-LU5000-7] order by RecordTime", ok).Tables(0).Rows
            Assert.Equal(2, alarms.Count)
            Assert.Equal(New Date(2024, 1, 5, 12, 30, 45), CDate(alarms(0)(0)))
            Assert.Equal("12.5", alarms(0)(1))
            Assert.Equal("99.0", alarms(1)(2))
        Finally
            ' The finally step closes the connection even if an assert fails.
            usb.Disconnect()
        End Try
    End Sub
End Class

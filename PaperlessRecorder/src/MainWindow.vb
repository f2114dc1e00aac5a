' Drives the application's main window. On load it reads parameters, checks the stored login,
' fills menu and toolbar captions from the language resource, and registers five forms in the
' central view. Toolbar and menu handlers raise one of those forms or open modal dialogs; the ones
' that touch devices, communication, polling or upload first refuse while DeviceReal reports its
' reading thread running. A timer steps through App_Devs one device per tick and shows that
' device's channel alarms in the status bar. Upload copies each device's parameter table from
' App_DB into a separate now.mdb file.
Imports CentralView_ZALSAREL
Imports NS_DBEngine

Public Class MainWindow

#Region "define Resources String"
    ''' <summary>
    ''' Exit confirmation text. Language fills it in, so it stays empty until the form has loaded.
    ''' </summary>
    Private m_strSureExit As String = ""
    Private m_strQuestUpLoad As String = ""
    ''' <summary>
    ''' Replaced in Language by the language resource's HelpFileName entry. tsmManual_Click looks
    ''' for this name under the startup folder.
    ''' </summary>
    Private m_helpFileName As String = "help.chm"
    ''' <summary>
    ''' Shown whenever a blocked action is tried while DeviceReal's reading thread runs. Language
    ''' overwrites it with the resource text, and the built-in default is the same string.
    ''' </summary>
    Private m_strStartReaded As String = "实时数据已开始读取，请先暂停读取！"
#End Region

    ''' <summary>
    ''' Remembers which communication dialog was last opened: True after the network dialog, False
    ''' after the serial one. tsbCom_Click uses it to reopen the same kind.
    ''' </summary>
    Private isNetClick As Boolean = False

    ''' <summary>
    ''' Blanks the text and image of every status bar item from index 1 up; item 0 is left as it is.
    ''' ReadAlmTimer_Tick calls this before showing a device with fewer channels than there are
    ''' labels.
    ''' </summary>
    Friend Sub ClearAlarmInfo()
        Dim i As Integer = 0
        For i = 1 To Me.StautBar.Items.Count - 1
            StautBar.Items(i).Text = "               "
            StautBar.Items(i).Image = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Reads UserName from the first row of SystemData, so the query must return at least one row.
    ''' An empty name, or one for which LoginForm.getPassWord_Power returns False, opens the login
    ''' dialog through tsmChangeUser_Click.
    ''' </summary>
    Private Sub sys_init()
        Dim dt As New DataSet
        Dim blexist As Boolean = False
        dt = AppSysDB.SQL("select curLang,UserName from SystemData", blexist)
        loginName = dt.Tables(0).Rows(0).Item("UserName").ToString
        Dim e As New System.EventArgs
        If loginName = "" Then
            ' The handler is called directly with an empty string as sender. It ignores both of
            ' its arguments.
            tsmChangeUser_Click("", e)
        Else
            Dim bl As Boolean
            bl = LoginForm.getPassWord_Power(loginName)
            If bl = False Then
                tsmChangeUser_Click("", e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each caption is looked up under a key in the MainWindow section. When the lookup gives empty
    ''' text, the built-in Chinese default is used, appended to the resource and saved at once, so
    ''' the file gains any missing keys. Calling this again after a language switch rebuilds every
    ''' caption and message field.
    ''' </summary>
    Private Sub Language()
        Dim msg As String = ""
        With App_LngRes
            msg = .GetNodeValue("MainWindow")
            If msg = "" Then
                msg = "无纸记录仪管理软件"
                .AppendNode("MainWindow", msg)
                .Save()
            End If
            ' The title is set from the resource here, and the user name is appended only further
            ' down. Because of that, repeated calls do not stack "-[user]" suffixes.
            Me.Text = msg
            msg = .GetNodeValue("MainWindow", "tsmFile")
            If msg = "" Then
                msg = "文件"
                .AppendNode("MainWindow", "tsmFile", msg)
                .Save()
            End If
            tsmFile.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmEdite")
            If msg = "" Then
                msg = "编辑"
                .AppendNode("MainWindow", "tsmEdite", msg)
                .Save()
            End If
            tsmEdit.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmView")
            If msg = "" Then
                msg = "视图"
                .AppendNode("MainWindow", "tsmView", msg)
                .Save()
            End If
            tsmView.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmAlarm")
            If msg = "" Then
                msg = "报警"
                .AppendNode("MainWindow", "tsmAlarm", msg)
                .Save()
            End If
            tsmAlarm.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmConfig")
            If msg = "" Then
                msg = "组态"
                .AppendNode("MainWindow", "tsmConfig", msg)
                .Save()
            End If
            tsmConfig.Text = msg


            msg = .GetNodeValue("MainWindow", "tsmLanguage")
            If msg = "" Then
                msg = "语言"
                .AppendNode("MainWindow", "tsmLanguage", msg)
                .Save()
            End If
            tsmLanguage.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmHelp")
            If msg = "" Then
                msg = "帮助"
                .AppendNode("MainWindow", "tsmHelp", msg)
                .Save()
            End If
            tsmHelp.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmComm")
            If msg = "" Then
                msg = "通讯模式"
                .AppendNode("MainWindow", "tsmComm", msg)
                .Save()
            End If
            tsmComm.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmNet")
            If msg = "" Then
                msg = "网络"
                .AppendNode("MainWindow", "tsmNet", msg)
                .Save()
            End If
            tsmi_net.Text = msg


            msg = .GetNodeValue("MainWindow", "tsmU")
            If msg = "" Then
                msg = "U盘"
                .AppendNode("MainWindow", "tsmU", msg)
                .Save()
            End If
            tsmU.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmS")
            If msg = "" Then
                msg = "串口"
                .AppendNode("MainWindow", "tsmS", msg)
                .Save()
            End If
            ' The serial menu item and the communication toolbar button share this one caption.
            tsmS.Text = msg
            tsbCom.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmPrint")
            If msg = "" Then
                msg = "打印......"
                .AppendNode("MainWindow", "tsmPrint", msg)
                .Save()
            End If
            tsmPrint.Text = msg


            msg = .GetNodeValue("MainWindow", "tsmUserManage")
            If msg = "" Then
                msg = "用户管理"
                .AppendNode("MainWindow", "tsmUserManage", msg)
                .Save()
            End If
            tsmUserManage.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmChangUser")
            If msg = "" Then
                msg = "切换用户"
                .AppendNode("MainWindow", "tsmChangUser", msg)
                .Save()
            End If
            tsmChangUser.Text = msg


            msg = .GetNodeValue("MainWindow", "tsmHide")
            If msg = "" Then
                msg = "隐藏"
                .AppendNode("MainWindow", "tsmHide", msg)
                .Save()
            End If
            tsmHide.Text = msg

            msg = .GetNodeValue("MainWindow", "HideOrShow")
            If msg = "" Then
                msg = "隐藏/显示"
                .AppendNode("MainWindow", "HideOrShow", msg)
                .Save()
            End If
            tsmHideShow.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmExit")
            If msg = "" Then
                msg = "退出"
                .AppendNode("MainWindow", "tsmExit", msg)
                .Save()
            End If
            ' The File menu's Exit item and the tray menu's Exit item share this caption.
            tsmExit.Text = msg
            ExitTsm.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmUnDo")
            If msg = "" Then
                msg = "撤消"
                .AppendNode("MainWindow", "tsmUnDo", msg)
                .Save()
            End If
            tsmUndo.Text = msg

            msg = .GetNodeValue("MainWindow", "Cut")
            If msg = "" Then
                msg = "剪切"
                .AppendNode("MainWindow", "Cut", msg)
                .Save()
            End If
            tsmCut.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmCopy")
            If msg = "" Then
                msg = "复制"
                .AppendNode("MainWindow", "tsmCopy", msg)
                .Save()
            End If
            tsmCopy.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmCopyTo")
            If msg = "" Then
                msg = "粘贴"
                .AppendNode("MainWindow", "tsmCopyTo", msg)
                .Save()
            End If
            tsmCopyto.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmDel")
            If msg = "" Then
                msg = "删除"
                .AppendNode("MainWindow", "tsmDel", msg)
                .Save()
            End If
            tsmDel.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmRealData")
            If msg = "" Then
                msg = "实时数据"
                .AppendNode("MainWindow", "tsmRealData", msg)
                .Save()
            End If
            tsmRealdata.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmHisData")
            If msg = "" Then
                msg = "历史数据"
                .AppendNode("MainWindow", "tsmHisData", msg)
                .Save()
            End If
            tsmHisData.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmWeb")
            If msg = "" Then
                msg = "网页"
                .AppendNode("MainWindow", "tsmWeb", msg)
                .Save()
            End If
            tsmWeb.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmUAlarm")
            If msg = "" Then
                msg = "报警查询"
                .AppendNode("MainWindow", "tsmUAlarm", msg)
                .Save()
            End If
            tsmUAlarm.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmDeviceCfg")
            If msg = "" Then
                msg = "设备组态"
                .AppendNode("MainWindow", "tsmDeviceCfg", msg)
                .Save()
            End If
            tsmDeviceCfg.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmSystemCfg")
            If msg = "" Then
                msg = "系统组态"
                .AppendNode("MainWindow", "tsmSystemCfg", msg)
                .Save()
            End If
            tsmSystemCfg.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmOptSys")
            If msg = "" Then
                msg = "系统维护"
                .AppendNode("MainWindow", "tsmOptSys", msg)
                .Save()
            End If
            tsmOptSys.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmOptModel")
            If msg = "" Then
                msg = "设备管理"
                .AppendNode("MainWindow", "tsmOptModel", msg)
                .Save()
            End If
            tsmOptModel.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmPollings")
            If msg = "" Then
                msg = "轮询参数"
                .AppendNode("MainWindow", "tsmPollings", msg)
                .Save()
            End If
            tsmPollings.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmClearFile")
            If msg = "" Then
                msg = "文件清理"
                .AppendNode("MainWindow", "tsmClearFile", msg)
                .Save()
            End If
            tsmClearFile.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmSetSysTime")
            If msg = "" Then
                msg = "系统定时"
                .AppendNode("MainWindow", "tsmSetSysTime", msg)
                .Save()
            End If
            tsmSetSysTime.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmZhcn")
            If msg = "" Then
                msg = "简体中文"
                .AppendNode("MainWindow", "tsmZhcn", msg)
                .Save()
            End If
            tsmZhcn.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmEnglish")
            If msg = "" Then
                msg = "English"
                .AppendNode("MainWindow", "tsmEnglish", msg)
                .Save()
            End If
            tsmEnglish.Text = msg

            msg = .GetNodeValue("MainWindow", "tsmManual")
            If msg = "" Then
                msg = "用户手册"
                .AppendNode("MainWindow", "tsmManual", msg)
                .Save()
            End If
            tsmManual.Text = msg

            msg = .GetNodeValue("MainWindow", "HelpFileName")
            If msg = "" Then
                msg = "help_zhcn.chm"
                .AppendNode("MainWindow", "HelpFileName", msg)
                .Save()
            End If
            ' The help file name is language-dependent. Switching language therefore changes which
            ' .chm file the manual item opens.
            m_helpFileName = msg

            msg = .GetNodeValue("MainWindow", "tsmAbout")
            If msg = "" Then
                msg = "关于"
                .AppendNode("MainWindow", "tsmAbout", msg)
                .Save()
            End If
            ' The Help menu item and the tray menu's About item share this caption.
            tsmAbout.Text = msg
            AboutTsm.Text = msg

            msg = .GetNodeValue("MainWindow", "tsbCom")
            If msg = "" Then
                msg = "通讯设置"
                .AppendNode("MainWindow", "tsbCom", msg)
                .Save()
            End If

            msg = .GetNodeValue("MainWindow", "tsbReal")
            If msg = "" Then
                msg = "实时数据"
                .AppendNode("MainWindow", "tsbReal", msg)
                .Save()
            End If
            tsbReal.Text = msg

            msg = .GetNodeValue("MainWindow", "tsbHis")
            If msg = "" Then
                msg = "历史数据"
                .AppendNode("MainWindow", "tsbHis", msg)
                .Save()
            End If
            tsbHis.Text = msg

            msg = .GetNodeValue("MainWindow", "tsbAlarm")
            If msg = "" Then
                msg = "报警查询"
                .AppendNode("MainWindow", "tsbAlarm", msg)
                .Save()
            End If
            tsbAlarm.Text = msg

            msg = .GetNodeValue("MainWindow", "tsbDevice")
            If msg = "" Then
                msg = "设备组态"
                .AppendNode("MainWindow", "tsbDevice", msg)
                .Save()
            End If
            tsbDevice.Text = msg

            msg = .GetNodeValue("MainWindow", "tsbWeb")
            If msg = "" Then
                msg = "网页"
                .AppendNode("MainWindow", "tsbWeb", msg)
                .Save()
            End If
            tsbWeb.Text = msg

            msg = .GetNodeValue("MainWindow", "tsbUpLoad")
            If msg = "" Then
                msg = "数据上传"
                .AppendNode("MainWindow", "tsbUpLoad", msg)
                .Save()
            End If
            tsbUpLoad.Text = msg

            msg = .GetNodeValue("MainWindow", "tsbPrint")
            If msg = "" Then
                msg = "打印"
                .AppendNode("MainWindow", "tsbPrint", msg)
                .Save()
            End If
            tsbPrint.Text = msg

            ' These two entries use App_LngRes by name, which is the same object as the With
            ' target.
            msg = App_LngRes.GetNodeValue("MainWindow", "QuestUpLoad")
            If msg = "" Then
                msg = "数据追加或覆盖，选择""是""追加数据，选择""否""覆盖数据?"
                App_LngRes.AppendNode("MainWindow", "QuestUpLoad", msg)
                App_LngRes.Save()
            End If
            m_strQuestUpLoad = msg

            msg = App_LngRes.GetNodeValue("MainWindow", "SureExit")
            If msg = "" Then
                msg = "确定要退出吗?"
                App_LngRes.AppendNode("MainWindow", "SureExit", msg)
                App_LngRes.Save()
            End If
            m_strSureExit = msg

            ' The tray tooltip is given the plain title before the user name is appended to the
            ' window title.
            Me.NotifyIcon1.Text = Me.Text
            ' Depends on loginName, so it needs sys_init (and any login dialog it opened) to have
            ' run first.
            Me.Text = Me.Text & "-[" & loginName & "]"

            msg = .GetNodeValue("MainWindow", "StartRead")
            If msg = "" Then
                msg = "实时数据已开始读取，请先暂停读取！"
                .AppendNode("MainWindow", "StartRead", msg)
                .Save()
            End If
            m_strStartReaded = msg


            ' This message is read from the UserForm section, not MainWindow. The module-level
            ' m_ErrPower is what tsmUserManage_Click shows.
            msg = .GetNodeValue("UserForm", "ErrPower")
            If msg = "" Then
                msg = "您的权限不是超级权限！"
                .AppendNode("UserForm", "ErrPower", msg)
                .Save()
            End If
            m_ErrPower = msg
        End With
    End Sub

    ''' <summary>
    ''' Registers five forms under their ID constants so the handlers can raise them by ID. The web
    ''' form is raised first and the real-time form last, which leaves the real-time form as the
    ''' last one raised at start-up.
    ''' </summary>
    Private Sub AddForms()
        Dim cv As CentralView = Me.CentralView1
        With cv
            .Add(My.Forms.DeviceReal, IDRealForm)
            .Add(My.Forms.DeviceHistory, IDHisForm)
            .Add(My.Forms.AlarmForm, IDAlmForm)
            .Add(My.Forms.newChanPara, IDChannelForm)
            .Add(My.Forms.myBrowser, IDWebForm)
            .Raise(IDWebForm)
            .Raise(IDRealForm)
        End With
    End Sub

    ''' <summary>
    ''' Ends the whole application, including any other open forms, once this window has closed.
    ''' </summary>
    Private Sub MainWindow_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Application.Exit()
    End Sub

    ''' <summary>
    ''' When nobody is logged in, the method returns at once. That skips both the confirmation and
    ''' the disconnects below. IsAutoCloseForm also skips the question. Answering No cancels the
    ''' close and leaves every connection open.
    ''' </summary>
    Private Sub MainWindow_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If loginName = "" Then Exit Sub
        If IsAutoCloseForm = False Then
            Dim result As DialogResult = MessageBox.Show(m_strSureExit, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.No Then
                e.Cancel = True : Exit Sub
            End If
        End If
        ' The resource and network connections are released only when the close goes ahead.
        App_LngRes.Disconnect()
        App_Res.Disconnect()
        App_netComm.DisConnetcion()
    End Sub

    ''' <summary>
    ''' Order matters here. sys_init must set loginName before Language builds the title. Language
    ''' must fill the captions and messages before the forms are registered and the tray icon is
    ''' shown.
    ''' </summary>
    Private Sub MainWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        GetPara()
        My.Forms.DevicesNetForm.Tag = ""
        sys_init()
        Language()
        AddForms()
        Me.NotifyIcon1.Visible = True
    End Sub

    ''' <summary>
    ''' Each navigation handler unchecks the other toolbar buttons so only one looks active.
    ''' Real-time, history and alarm also call newChanPara.ParaChanged before raising their form;
    ''' device and web do not.
    ''' </summary>
    Private Sub tsbReal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRealdata.Click, tsbReal.Click
        Me.tsbHis.Checked = False
        Me.tsbAlarm.Checked = False
        Me.tsbDevice.Checked = False
        Me.tsbWeb.Checked = False
        My.Forms.newChanPara.ParaChanged()
        CentralView1.Raise(IDRealForm)
    End Sub

    Private Sub tsbHis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHis.Click, tsmHisData.Click
        Me.tsbReal.Checked = False
        Me.tsbAlarm.Checked = False
        Me.tsbDevice.Checked = False
        Me.tsbWeb.Checked = False
        My.Forms.newChanPara.ParaChanged()
        CentralView1.Raise(IDHisForm)

    End Sub

    Private Sub tsbAlarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAlarm.Click, tsmUAlarm.Click
        Me.tsbHis.Checked = False
        Me.tsbReal.Checked = False
        Me.tsbDevice.Checked = False
        Me.tsbWeb.Checked = False
        My.Forms.newChanPara.ParaChanged()
        CentralView1.Raise(IDAlmForm)

    End Sub


    ''' <summary>
    ''' Channel configuration cannot be opened while the reading thread runs. In that case the
    ''' message box is the only effect, and the button states stay as they were.
    ''' </summary>
    Private Sub tsbDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDevice.Click, tsmDeviceCfg.Click
        If My.Forms.DeviceReal.IsThreadRun() Then
            MessageBox.Show(m_strStartReaded, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        End If
        Me.tsbHis.Checked = False
        Me.tsbAlarm.Checked = False
        Me.tsbReal.Checked = False
        Me.tsbWeb.Checked = False

        CentralView1.Raise(IDChannelForm)


    End Sub

    Private Sub tsbWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbWeb.Click, tsmWeb.Click
        Me.tsbHis.Checked = False
        Me.tsbAlarm.Checked = False
        Me.tsbDevice.Checked = False
        Me.tsbReal.Checked = False
        CentralView1.Raise(IDWebForm)

    End Sub

    ''' <summary>
    ''' Opens a new DevicesNetForm as a modal dialog, but only while reading is stopped.
    ''' </summary>
    Private Sub tsmOptModel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOptModel.Click
        If My.Forms.DeviceReal.IsThreadRun() Then
            MessageBox.Show(m_strStartReaded, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        End If
        Dim form As New DevicesNetForm
        form.ShowDialog()

    End Sub

    ''' <summary>
    ''' Reopens whichever communication dialog was used last. Before either has been used,
    ''' isNetClick is False, so the serial dialog opens.
    ''' </summary>
    Private Sub tsbCom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCom.Click
        If isNetClick Then
            tsmi_net_Click(sender, e)
        Else
            tsmS_Click(sender, e)
        End If
    End Sub

    Private Sub tsmS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmS.Click
        My.Forms.ComForm.ShowDialog()
        ' The flag is set only after the modal dialog closes.
        Me.isNetClick = False
    End Sub

    ''' <summary>
    ''' Blocked while reading runs. In that case the method returns before isNetClick changes, so
    ''' the toolbar button keeps its previous mode.
    ''' </summary>
    Private Sub tsmi_net_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmi_net.Click
        If My.Forms.DeviceReal.IsThreadRun() Then
            MessageBox.Show(m_strStartReaded, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        End If

        My.Forms.NetSetFrm.ShowDialog()
        Me.isNetClick = True
    End Sub


    ''' <summary>
    ''' Both combo boxes are preset to their first entry before showing, so each must already hold
    ''' at least one item.
    ''' </summary>
    Private Sub tsmU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmU.Click
        Dim form As New USBForm
        form.cmbYBType.SelectedIndex = 0
        form.cmbReadType.SelectedIndex = 0
        form.ShowDialog()
    End Sub

    ''' <summary>
    ''' lngSN is Static, so the device index survives between ticks, and each tick shows the next
    ''' device. Example with three devices (UBound 2): the index goes -1→0, 0→1, 1→2, then 2≥2
    ''' resets it to 0. If App_Devs shrinks, any index at or above the new upper bound also restarts
    ''' at 0.
    ''' </summary>
    Private Sub ReadAlmTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadAlmTimer.Tick
        Static lngSN As Integer = -1

        ' With no devices the timer stops itself and does not restart here; DeviceReal's EnPlay
        ' re-enables it when reading starts.
        If App_Devs Is Nothing Then Me.ReadAlmTimer.Enabled = False : Exit Sub
        If App_Devs.Length = 0 Then Me.ReadAlmTimer.Enabled = False : Exit Sub
        ' While reading is stopped, the timer keeps running but each tick does nothing.
        If My.Forms.DeviceReal.IsThreadRun() = False Then Exit Sub

        Application.DoEvents()
        If lngSN >= UBound(App_Devs) Then
            lngSN = 0
        Else
            lngSN += 1
        End If

        ' The label shows the device as Model-ID, for example "X-5" for a device whose Model
        ' prints as X and ID as 5.
        Me.FormName.Text = App_Devs(lngSN).Model.ToString & "-" & App_Devs(lngSN).ID.ToString
        Dim i As Integer = 0
        With App_Devs(lngSN)
            ' The label count minus one is the number of channel labels, because item 0 is
            ' skipped. A device with fewer channels uses the keyed labels; otherwise every label
            ' from index 1 gets the channel at index-1.
            If .ChannelLength < Me.StautBar.Items.Count - 1 Then
                ' Labels past the device's channels would keep the previous device's alarms.
                ClearAlarmInfo()
                For i = 0 To .ChannelLength - 1
                    ' The key pads the 1-based position and the text pads the channel's own
                    ' number. Position 0 with ch 3 and alarm "No" gives key "CH01" and text
                    ' "ch03No"; position 9 gives key "CH10".
                    StautBar.Items("CH" & (i + 1).ToString.PadLeft(2, "0"c)).Text = "ch" & .GetChannel(i).ch.ToString.PadLeft(2, "0"c) & .GetChannel(i).Alarm

                    ' "No" gets the safe image and "OffLine" the Del image. Every other alarm
                    ' string, including an empty one, gets the Alm image.
                    Select Case .GetChannel(i).Alarm
                        Case "No"
                            StautBar.Items("CH" & (i + 1).ToString.PadLeft(2, "0"c)).Image = My.Resources.Resources.safe
                        Case "OffLine"
                            StautBar.Items("CH" & (i + 1).ToString.PadLeft(2, "0"c)).Image = My.Resources.Resources.Del
                        Case Else
                            StautBar.Items("CH" & (i + 1).ToString.PadLeft(2, "0"c)).Image = My.Resources.Resources.Alm
                    End Select
                Next
            Else
                ' In this branch the device has at least as many channels as there are labels.
                ' Extra channels beyond the label count are not shown.
                For i = 1 To Me.StautBar.Items.Count - 1

                    StautBar.Items(i).Text = "ch" & .GetChannel(i - 1).ch.ToString.PadLeft(2, "0"c) & .GetChannel(i - 1).Alarm
                    Select Case .GetChannel(i - 1).Alarm
                        Case "No"
                            StautBar.Items(i).Image = My.Resources.Resources.safe
                        Case "OffLine"
                            StautBar.Items(i).Image = My.Resources.Resources.Del
                        Case Else
                            StautBar.Items(i).Image = My.Resources.Resources.Alm
                    End Select

                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Yes (append) sets IsCoverData to False, and No (overwrite) sets it to True. The file
    ''' preparation below is always called with False, whatever the answer; the choice reaches the
    ''' upload only through the form.
    ''' </summary>
    Private Sub tsbUpLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUpLoad.Click
        If My.Forms.DeviceReal.IsThreadRun() Then
            MessageBox.Show(m_strStartReaded, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        End If
        Dim form As New UpLoadForm
        If MsgBox(m_strQuestUpLoad, vbYesNo) = vbYes Then

            form.IsCoverData = False
        Else
            form.IsCoverData = True
        End If
        ' The export file must be prepared before the upload dialog opens.
        CreateDirAndFile(False)
        form.ShowDialog()
        form.Dispose()
    End Sub

    ''' <summary>
    ''' Ensures now.mdb exists in UpLoadFilePath. Then, for each device, it creates that device's
    ''' tables there and copies its "[Para-model-id]" rows from App_DB into the table of the same
    ''' name. For a device printing as Model X and ID 5, that table is [Para-X-5]. With no devices,
    ''' only the file is created.
    ''' </summary>
    Private Sub CreateDirAndFile(ByVal IsCover As Boolean)
        Dim lngSN As Integer = 0
        Dim bl As Boolean
        Dim dt As DataSet
        Dim SQLStr As String = ""

        Dim decDB As New DBEngine
        decDB.SetPath(UpLoadFilePath)
        decDB.SetFileName("now.mdb")
        Try

            If decDB.IsDBExist() = False Then
                decDB.CreateDB()
            End If

            If App_Devs Is Nothing Then Exit Sub
            If App_Devs.Length = 0 Then Exit Sub

            lngSN = 0
            SQLStr = ""
            ' The connection is opened only after the device check. When the array is empty or
            ' Nothing, the method returns before connecting.
            decDB.Connect("")
            For lngSN = 0 To App_Devs.Length - 1
                With App_Devs(lngSN)
                    ' bl is passed to both table calls and then overwritten by the App_DB query.
                    ' IsCover is handed only to the value-table call.
                    CreateDevParaTable(decDB, .ID, .Model, bl)
                    CreateDevValueTable(decDB, .ID, .Model, bl, IsCover)
                    SQLStr = "select * from [Para-" & .Model.ToString & "-" & .ID.ToString & "]"
                    dt = App_DB.SQL(SQLStr, bl)
                    CopyTable(decDB, dt, "[Para-" & .Model.ToString & "-" & .ID.ToString & "]")
                End With
            Next
            ' Any exception skips the remaining devices and is shown. Tables already copied stay in
            ' the file.
            decDB.ReduceDBS("")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        decDB.Disconnect()
    End Sub

    ''' <summary>
    ''' Inserts every row of the first table in Tb into TableName, sending all values as quoted text
    ''' in column order. The destination table's column order must match the source's. A Nothing
    ''' dataset, a missing first table or zero rows inserts nothing.
    ''' </summary>
    Private Sub CopyTable(ByRef DecDB As DBEngine, ByVal Tb As DataSet, ByVal TableName As String)
        If Tb Is Nothing Then Exit Sub
        If Tb.Tables(0) Is Nothing Then Exit Sub
        If Tb.Tables(0).Rows.Count = 0 Then Exit Sub
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim blexist As Boolean
        Dim sqlstr As String

        For i = 0 To Tb.Tables(0).Rows.Count - 1
            sqlstr = "insert into " & TableName & " values("
            For j = 0 To Tb.Tables(0).Columns.Count - 1
                ' Single quotes inside a value are doubled. A row (1, O'Neil) becomes insert into
                ' T values('1','O''Neil').
                sqlstr &= "'" & Tb.Tables(0).Rows(i).Item(j).ToString.Replace("'", "''") & "',"
            Next
            ' Removes the comma left after the last value before the list is closed.
            sqlstr = sqlstr.Substring(0, sqlstr.Length - 1)
            sqlstr &= ")"
            DecDB.SQL(sqlstr, blexist)
        Next

    End Sub

    ''' <summary>
    ''' After the polling dialog closes, GetPara reloads the parameters before DeviceReal.UpDateDev
    ''' runs. Device data is therefore rebuilt from the new settings.
    ''' </summary>
    Private Sub SysTurnEquip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPollings.Click
        If My.Forms.DeviceReal.IsThreadRun() Then
            MessageBox.Show(m_strStartReaded, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        End If
        Dim form As New PollingForm
        form.ShowDialog()
        form.Dispose()
        GetPara()
        My.Forms.DeviceReal.UpDateDev()
    End Sub

    ''' <summary>
    ''' The login dialog is expected to set the shared loginName. If it leaves the name empty, for
    ''' example when cancelled, the previous user is restored. The window title is not rebuilt here.
    ''' </summary>
    Private Sub tsmChangeUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmChangUser.Click
        Dim form As LoginForm
        Dim previousUser As String = loginName
        form = New LoginForm
        form.ShowDialog()
        If loginName = "" Then
            loginName = previousUser

        End If

    End Sub

    Private Sub tsmUserManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmUserManage.Click
        ' Only a login with super power may open user management; anyone else sees m_ErrPower.
        If loginPower = userPower.super Then
            Dim form As New UserForm
            form.ShowDialog()
            form.Dispose()
        Else
            MsgBox(m_ErrPower)
        End If
    End Sub

    Private Sub tsmHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmHide.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The text box that holds the focus, found down the ActiveControl chain (this window, the
    ''' central view, the view form). Nothing when the focus is not in a text box.
    ''' </summary>
    Private Function FocusedTextBox() As TextBoxBase
        Dim ctl As Control = Me.ActiveControl
        While TypeOf ctl Is ContainerControl
            ctl = CType(ctl, ContainerControl).ActiveControl
        End While
        Return TryCast(ctl, TextBoxBase)
    End Function

    Private Sub tsmUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmUndo.Click
        ' The Edit menu's items act on the focused text box itself, as its keys do (Mono's SendKeys
        ' does not reach it).
        Dim box As TextBoxBase = FocusedTextBox()
        If box IsNot Nothing Then box.Undo()
    End Sub

    ''' <summary>
    ''' Cut, paste and delete are skipped for read-only boxes because they change the text. Undo and
    ''' copy run on any focused box.
    ''' </summary>
    Private Sub tsmCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCut.Click
        Dim box As TextBoxBase = FocusedTextBox()
        If box IsNot Nothing AndAlso Not box.ReadOnly Then box.Cut()
    End Sub

    Private Sub tsmCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCopy.Click
        Dim box As TextBoxBase = FocusedTextBox()
        If box IsNot Nothing Then box.Copy()
    End Sub

    Private Sub tsmCopyto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCopyto.Click
        Dim box As TextBoxBase = FocusedTextBox()
        If box IsNot Nothing AndAlso Not box.ReadOnly Then box.Paste()
    End Sub

    Private Sub tsmDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDel.Click
        Dim box As TextBoxBase = FocusedTextBox()
        ' Replacing the selection with an empty string deletes it. With nothing selected, the text
        ' stays as it is.
        If box IsNot Nothing AndAlso Not box.ReadOnly Then box.SelectedText = ""
    End Sub

    Private Sub tsmAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAbout.Click
        My.Forms.About.ShowDialog()
    End Sub

    Private Sub tsmClearFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClearFile.Click
        My.Forms.ClearFileForm.ShowDialog()
    End Sub

    Private Sub tsmSetSysTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSetSysTime.Click
        My.Forms.SysTimeForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The language file is disconnected, switched and reconnected before the choice is saved to
    ''' App_Res under SysPart/sysLanguage. Every form then re-reads its captions. myBrowser receives
    ''' True for Chinese and False for English.
    ''' </summary>
    Private Sub tsmZhcn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmZhcn.Click
        App_LngRes.Disconnect()
        App_LngRes.XmlFile = LngFile & "Zhcn.xml"
        App_LngRes.Connction()
        App_Res.AppendNode("SysPart", "sysLanguage", "Zhcn")
        App_Res.Save()
        Language()
        My.Forms.DeviceReal.Language()
        My.Forms.DeviceHistory.Language()
        My.Forms.AlarmForm.Language()
        My.Forms.newChanPara.Language()
        My.Forms.ChanPara3200Frm.Language()
        My.Forms.myBrowser.Language(True)

    End Sub

    ''' <summary>
    ''' Mirrors tsmZhcn_Click with the English file and passes False to myBrowser.
    ''' </summary>
    Private Sub tsmEnglish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEnglish.Click
        App_LngRes.Disconnect()
        App_LngRes.XmlFile = LngFile & "English.xml"
        App_LngRes.Connction()
        App_Res.AppendNode("SysPart", "sysLanguage", "English")
        App_Res.Save()
        Language()
        My.Forms.DeviceReal.Language()
        My.Forms.DeviceHistory.Language()
        My.Forms.AlarmForm.Language()
        My.Forms.newChanPara.Language()
        My.Forms.ChanPara3200Frm.Language()
        My.Forms.myBrowser.Language(False)
    End Sub

    ''' <summary>
    ''' Toggles the window. The tray icon's left click below does the same, so a hidden window can
    ''' be brought back from the tray.
    ''' </summary>
    Private Sub tsmHideShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmHideShow.Click
        Me.Visible = Not Me.Visible
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutTsm.Click
        My.Forms.About.ShowDialog()
    End Sub

    Private Sub NotifyIcon1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Visible = Not Me.Visible
        End If

    End Sub

    Private Sub tsbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrint.Click
        ' Printing only applies to the real-time, history and alarm forms. When the channel or web
        ' form is showing, nothing is printed.
        Select Case CentralView1.VisibleFormID()
            Case IDRealForm
                My.Forms.DeviceReal.Print_Form()
            Case IDHisForm
                My.Forms.DeviceHistory.Print_Form()
            Case IDAlmForm
                My.Forms.AlarmForm.Print_Form()
        End Select
    End Sub

    ''' <summary>
    ''' The menu item reuses the toolbar handler so both follow the same visible-form rule.
    ''' </summary>
    Private Sub tsmPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrint.Click
        tsbPrint_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Closing here goes through FormClosing, so the exit confirmation and the disconnects still
    ''' apply.
    ''' </summary>
    Private Sub tsmExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmExit.Click, ExitTsm.Click
        Me.Close()
    End Sub

    Private Sub tsmManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmManual.Click
        ' The help file is looked for in the program's startup folder under the language-dependent
        ' name. If it is missing, a fixed English message is shown instead of opening help.
        Dim fileName As String = Application.StartupPath & "\" & m_helpFileName
        Dim bl As Boolean = IO.File.Exists(fileName)
        If bl = False Then
            MsgBox("Can not find the help File!")
            Exit Sub
        End If
        Help.ShowHelp(Me, fileName)
    End Sub
End Class

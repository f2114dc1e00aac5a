<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainWindow
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainWindow))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmU = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmComm = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmS = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmi_net = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmUserManage = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmChangUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCopyto = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmView = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRealdata = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmHisData = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmWeb = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAlarm = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUAlarm = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDeviceCfg = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSystemCfg = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptModel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPollings = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptSys = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClearFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSetSysTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmZhcn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmEnglish = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbCom = New System.Windows.Forms.ToolStripButton()
        Me.tsbReal = New System.Windows.Forms.ToolStripButton()
        Me.tsbHis = New System.Windows.Forms.ToolStripButton()
        Me.tsbAlarm = New System.Windows.Forms.ToolStripButton()
        Me.tsbDevice = New System.Windows.Forms.ToolStripButton()
        Me.tsbWeb = New System.Windows.Forms.ToolStripButton()
        Me.tsbUpLoad = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.StautBar = New System.Windows.Forms.StatusStrip()
        Me.FormName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CH01 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CH02 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CH03 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CH04 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CH05 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CH06 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CH07 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CH08 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CentralView1 = New CentralView_ZALSAREL.CentralView()
        Me.ReadAlmTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmHideShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutTsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitTsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StautBar.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Lavender
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmEdit, Me.tsmView, Me.tsmAlarm, Me.tsmConfig, Me.tsmLanguage, Me.tsmHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1016, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tsmFile
        '
        Me.tsmFile.BackColor = System.Drawing.Color.Transparent
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmU, Me.tsmComm, Me.tsmPrint, Me.ToolStripSeparator1, Me.tsmUserManage, Me.tsmChangUser, Me.ToolStripSeparator9, Me.tsmHide, Me.tsmExit})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(41, 20)
        Me.tsmFile.Text = "File"
        '
        'tsmU
        '
        Me.tsmU.Enabled = False
        Me.tsmU.Name = "tsmU"
        Me.tsmU.Size = New System.Drawing.Size(160, 22)
        Me.tsmU.Text = "U-Tool Disk"
        Me.tsmU.Visible = False
        '
        'tsmComm
        '
        Me.tsmComm.BackColor = System.Drawing.Color.Transparent
        Me.tsmComm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmS, Me.tsmi_net})
        Me.tsmComm.Image = My.Resources.Resources.Run
        Me.tsmComm.Name = "tsmComm"
        Me.tsmComm.Size = New System.Drawing.Size(160, 22)
        Me.tsmComm.Text = "Communication"
        '
        'tsmS
        '
        Me.tsmS.Name = "tsmS"
        Me.tsmS.Size = New System.Drawing.Size(94, 22)
        Me.tsmS.Text = "Com."
        '
        'tsmi_net
        '
        Me.tsmi_net.Enabled = False
        Me.tsmi_net.Name = "tsmi_net"
        Me.tsmi_net.Size = New System.Drawing.Size(94, 22)
        Me.tsmi_net.Text = "Net"
        '
        'tsmPrint
        '
        Me.tsmPrint.Image = My.Resources.Resources.Print_32
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.Size = New System.Drawing.Size(160, 22)
        Me.tsmPrint.Text = "Print..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(157, 6)
        '
        'tsmUserManage
        '
        Me.tsmUserManage.Image = My.Resources.Resources.User
        Me.tsmUserManage.Name = "tsmUserManage"
        Me.tsmUserManage.Size = New System.Drawing.Size(160, 22)
        Me.tsmUserManage.Text = "User Management"
        '
        'tsmChangUser
        '
        Me.tsmChangUser.Image = My.Resources.Resources.Users
        Me.tsmChangUser.Name = "tsmChangUser"
        Me.tsmChangUser.Size = New System.Drawing.Size(160, 22)
        Me.tsmChangUser.Text = "Chang User"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(157, 6)
        '
        'tsmHide
        '
        Me.tsmHide.Image = My.Resources.Resources.Hide_32
        Me.tsmHide.Name = "tsmHide"
        Me.tsmHide.Size = New System.Drawing.Size(160, 22)
        Me.tsmHide.Text = "Hide"
        '
        'tsmExit
        '
        Me.tsmExit.Image = My.Resources.Resources.ICO_Exit
        Me.tsmExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsmExit.Name = "tsmExit"
        Me.tsmExit.Size = New System.Drawing.Size(160, 22)
        Me.tsmExit.Text = "Exit"
        '
        'tsmEdit
        '
        Me.tsmEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmUndo, Me.tsmCut, Me.tsmCopy, Me.ToolStripSeparator2, Me.tsmCopyto, Me.tsmDel})
        Me.tsmEdit.Name = "tsmEdit"
        Me.tsmEdit.Size = New System.Drawing.Size(41, 20)
        Me.tsmEdit.Text = "Edit"
        '
        'tsmUndo
        '
        Me.tsmUndo.Image = My.Resources.Resources.Return_32
        Me.tsmUndo.Name = "tsmUndo"
        Me.tsmUndo.Size = New System.Drawing.Size(106, 22)
        Me.tsmUndo.Text = "UnDo"
        '
        'tsmCut
        '
        Me.tsmCut.Image = My.Resources.Resources.Cut
        Me.tsmCut.Name = "tsmCut"
        Me.tsmCut.Size = New System.Drawing.Size(106, 22)
        Me.tsmCut.Text = "Cut"
        '
        'tsmCopy
        '
        Me.tsmCopy.Image = My.Resources.Resources.Copy_32_1
        Me.tsmCopy.Name = "tsmCopy"
        Me.tsmCopy.Size = New System.Drawing.Size(106, 22)
        Me.tsmCopy.Text = "Copy"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(103, 6)
        '
        'tsmCopyto
        '
        Me.tsmCopyto.Image = My.Resources.Resources.Paste
        Me.tsmCopyto.Name = "tsmCopyto"
        Me.tsmCopyto.Size = New System.Drawing.Size(106, 22)
        Me.tsmCopyto.Text = "Paste"
        '
        'tsmDel
        '
        Me.tsmDel.Image = My.Resources.Resources.DeleteFile_32
        Me.tsmDel.Name = "tsmDel"
        Me.tsmDel.Size = New System.Drawing.Size(106, 22)
        Me.tsmDel.Text = "Delete"
        '
        'tsmView
        '
        Me.tsmView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRealdata, Me.ToolStripSeparator3, Me.tsmHisData, Me.ToolStripMenuItem2, Me.tsmWeb})
        Me.tsmView.Name = "tsmView"
        Me.tsmView.Size = New System.Drawing.Size(41, 20)
        Me.tsmView.Text = "View"
        '
        'tsmRealdata
        '
        Me.tsmRealdata.Image = My.Resources.Resources.Donate
        Me.tsmRealdata.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsmRealdata.Name = "tsmRealdata"
        Me.tsmRealdata.Size = New System.Drawing.Size(154, 22)
        Me.tsmRealdata.Text = "Real-Time Data"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(151, 6)
        '
        'tsmHisData
        '
        Me.tsmHisData.Image = My.Resources.Resources.PatientHTI
        Me.tsmHisData.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsmHisData.Name = "tsmHisData"
        Me.tsmHisData.Size = New System.Drawing.Size(154, 22)
        Me.tsmHisData.Text = "History Data"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(151, 6)
        '
        'tsmWeb
        '
        Me.tsmWeb.Image = My.Resources.Resources.Web_Browser
        Me.tsmWeb.Name = "tsmWeb"
        Me.tsmWeb.Size = New System.Drawing.Size(154, 22)
        Me.tsmWeb.Text = "HomePage"
        '
        'tsmAlarm
        '
        Me.tsmAlarm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmUAlarm})
        Me.tsmAlarm.Name = "tsmAlarm"
        Me.tsmAlarm.Size = New System.Drawing.Size(47, 20)
        Me.tsmAlarm.Text = "Alarm"
        '
        'tsmUAlarm
        '
        Me.tsmUAlarm.Image = My.Resources.Resources.Alarm_32
        Me.tsmUAlarm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsmUAlarm.Name = "tsmUAlarm"
        Me.tsmUAlarm.Size = New System.Drawing.Size(136, 22)
        Me.tsmUAlarm.Text = "Alarm Query"
        '
        'tsmConfig
        '
        Me.tsmConfig.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmDeviceCfg, Me.ToolStripSeparator6, Me.tsmSystemCfg, Me.tsmOptSys})
        Me.tsmConfig.Name = "tsmConfig"
        Me.tsmConfig.Size = New System.Drawing.Size(95, 20)
        Me.tsmConfig.Text = "Configuration"
        '
        'tsmDeviceCfg
        '
        Me.tsmDeviceCfg.Image = My.Resources.Resources.CHAN_32
        Me.tsmDeviceCfg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsmDeviceCfg.Name = "tsmDeviceCfg"
        Me.tsmDeviceCfg.Size = New System.Drawing.Size(190, 22)
        Me.tsmDeviceCfg.Text = "Device Configuration"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(187, 6)
        '
        'tsmSystemCfg
        '
        Me.tsmSystemCfg.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmOptModel, Me.tsmPollings})
        Me.tsmSystemCfg.Image = My.Resources.Resources.SysConf
        Me.tsmSystemCfg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsmSystemCfg.Name = "tsmSystemCfg"
        Me.tsmSystemCfg.Size = New System.Drawing.Size(190, 22)
        Me.tsmSystemCfg.Text = "System Configuration"
        '
        'tsmOptModel
        '
        Me.tsmOptModel.Image = My.Resources.Resources.Terminal
        Me.tsmOptModel.Name = "tsmOptModel"
        Me.tsmOptModel.Size = New System.Drawing.Size(172, 22)
        Me.tsmOptModel.Text = "Device Management"
        '
        'tsmPollings
        '
        Me.tsmPollings.Image = My.Resources.Resources.Discussion
        Me.tsmPollings.Name = "tsmPollings"
        Me.tsmPollings.Size = New System.Drawing.Size(172, 22)
        Me.tsmPollings.Text = "Polling Paraters"
        '
        'tsmOptSys
        '
        Me.tsmOptSys.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmClearFile, Me.tsmSetSysTime})
        Me.tsmOptSys.Image = My.Resources.Resources.Set_32_2
        Me.tsmOptSys.Name = "tsmOptSys"
        Me.tsmOptSys.Size = New System.Drawing.Size(190, 22)
        Me.tsmOptSys.Text = "System Maintenance"
        '
        'tsmClearFile
        '
        Me.tsmClearFile.Image = My.Resources.Resources.DeleteFile_32
        Me.tsmClearFile.Name = "tsmClearFile"
        Me.tsmClearFile.Size = New System.Drawing.Size(136, 22)
        Me.tsmClearFile.Text = "File Clear"
        '
        'tsmSetSysTime
        '
        Me.tsmSetSysTime.Image = My.Resources.Resources.History
        Me.tsmSetSysTime.Name = "tsmSetSysTime"
        Me.tsmSetSysTime.Size = New System.Drawing.Size(136, 22)
        Me.tsmSetSysTime.Text = "System Time"
        '
        'tsmLanguage
        '
        Me.tsmLanguage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmZhcn, Me.ToolStripSeparator7, Me.tsmEnglish})
        Me.tsmLanguage.Name = "tsmLanguage"
        Me.tsmLanguage.Size = New System.Drawing.Size(65, 20)
        Me.tsmLanguage.Text = "Language"
        '
        'tsmZhcn
        '
        Me.tsmZhcn.Checked = True
        Me.tsmZhcn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmZhcn.Image = My.Resources.Resources.Zhcn
        Me.tsmZhcn.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.tsmZhcn.Name = "tsmZhcn"
        Me.tsmZhcn.Size = New System.Drawing.Size(118, 22)
        Me.tsmZhcn.Text = "简体中文"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(115, 6)
        '
        'tsmEnglish
        '
        Me.tsmEnglish.Image = My.Resources.Resources.En_32
        Me.tsmEnglish.Name = "tsmEnglish"
        Me.tsmEnglish.Size = New System.Drawing.Size(118, 22)
        Me.tsmEnglish.Text = "English"
        '
        'tsmHelp
        '
        Me.tsmHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmManual, Me.tsmAbout})
        Me.tsmHelp.Name = "tsmHelp"
        Me.tsmHelp.Size = New System.Drawing.Size(41, 20)
        Me.tsmHelp.Text = "Help"
        '
        'tsmManual
        '
        Me.tsmManual.Image = My.Resources.Resources.Manual_32
        Me.tsmManual.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsmManual.Name = "tsmManual"
        Me.tsmManual.Size = New System.Drawing.Size(136, 22)
        Me.tsmManual.Text = "User Manual"
        '
        'tsmAbout
        '
        Me.tsmAbout.Image = My.Resources.Resources.About_32
        Me.tsmAbout.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsmAbout.Name = "tsmAbout"
        Me.tsmAbout.Size = New System.Drawing.Size(136, 22)
        Me.tsmAbout.Text = "About"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(21, 21)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbCom, Me.tsbReal, Me.tsbHis, Me.tsbAlarm, Me.tsbDevice, Me.tsbWeb, Me.tsbUpLoad, Me.tsbPrint})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1016, 28)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbCom
        '
        Me.tsbCom.Image = My.Resources.Resources.Conection
        Me.tsbCom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCom.Name = "tsbCom"
        Me.tsbCom.Size = New System.Drawing.Size(102, 25)
        Me.tsbCom.Text = "Com. Setting"
        '
        'tsbReal
        '
        Me.tsbReal.Checked = True
        Me.tsbReal.CheckOnClick = True
        Me.tsbReal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbReal.Image = My.Resources.Resources.Donate
        Me.tsbReal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReal.Name = "tsbReal"
        Me.tsbReal.Size = New System.Drawing.Size(114, 25)
        Me.tsbReal.Text = "Real-Time Data"
        '
        'tsbHis
        '
        Me.tsbHis.CheckOnClick = True
        Me.tsbHis.Image = My.Resources.Resources.PatientHTI
        Me.tsbHis.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHis.Name = "tsbHis"
        Me.tsbHis.Size = New System.Drawing.Size(102, 25)
        Me.tsbHis.Text = "History Data"
        '
        'tsbAlarm
        '
        Me.tsbAlarm.CheckOnClick = True
        Me.tsbAlarm.Image = My.Resources.Resources.Alarm_32
        Me.tsbAlarm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAlarm.Name = "tsbAlarm"
        Me.tsbAlarm.Size = New System.Drawing.Size(96, 25)
        Me.tsbAlarm.Text = "Alarm Query"
        '
        'tsbDevice
        '
        Me.tsbDevice.CheckOnClick = True
        Me.tsbDevice.Image = My.Resources.Resources.CHAN_32
        Me.tsbDevice.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDevice.Name = "tsbDevice"
        Me.tsbDevice.Size = New System.Drawing.Size(150, 25)
        Me.tsbDevice.Text = "Device Configuration"
        '
        'tsbWeb
        '
        Me.tsbWeb.CheckOnClick = True
        Me.tsbWeb.Image = My.Resources.Resources.Web_Browser
        Me.tsbWeb.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbWeb.Name = "tsbWeb"
        Me.tsbWeb.Size = New System.Drawing.Size(78, 25)
        Me.tsbWeb.Text = "HomePage"
        '
        'tsbUpLoad
        '
        Me.tsbUpLoad.Image = My.Resources.Resources.Transfer
        Me.tsbUpLoad.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUpLoad.Name = "tsbUpLoad"
        Me.tsbUpLoad.Size = New System.Drawing.Size(96, 25)
        Me.tsbUpLoad.Text = "Upload Data"
        Me.tsbUpLoad.Visible = False
        '
        'tsbPrint
        '
        Me.tsbPrint.Image = My.Resources.Resources.Print_32
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(60, 25)
        Me.tsbPrint.Text = "Print"
        '
        'StautBar
        '
        Me.StautBar.BackColor = System.Drawing.SystemColors.Control
        Me.StautBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StautBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FormName, Me.CH01, Me.CH02, Me.CH03, Me.CH04, Me.CH05, Me.CH06, Me.CH07, Me.CH08})
        Me.StautBar.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.StautBar.Location = New System.Drawing.Point(0, 709)
        Me.StautBar.Name = "StautBar"
        Me.StautBar.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StautBar.Size = New System.Drawing.Size(1016, 25)
        Me.StautBar.TabIndex = 18
        Me.StautBar.Text = "StatusStrip1"
        '
        'FormName
        '
        Me.FormName.BackColor = System.Drawing.SystemColors.Control
        Me.FormName.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.FormName.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.FormName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormName.ForeColor = System.Drawing.Color.Red
        Me.FormName.Name = "FormName"
        Me.FormName.Size = New System.Drawing.Size(83, 19)
        Me.FormName.Text = "                  "
        '
        'CH01
        '
        Me.CH01.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CH01.BorderSides = CType(((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.CH01.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.CH01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CH01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CH01.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CH01.Name = "CH01"
        Me.CH01.Size = New System.Drawing.Size(57, 20)
        Me.CH01.Text = "               "
        Me.CH01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CH02
        '
        Me.CH02.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CH02.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Top Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.CH02.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.CH02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CH02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CH02.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CH02.Name = "CH02"
        Me.CH02.Size = New System.Drawing.Size(57, 20)
        Me.CH02.Text = "               "
        Me.CH02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CH03
        '
        Me.CH03.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CH03.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Top Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.CH03.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.CH03.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CH03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CH03.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CH03.Name = "CH03"
        Me.CH03.Size = New System.Drawing.Size(57, 20)
        Me.CH03.Text = "               "
        Me.CH03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CH04
        '
        Me.CH04.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CH04.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Top Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.CH04.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.CH04.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CH04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CH04.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CH04.Name = "CH04"
        Me.CH04.Size = New System.Drawing.Size(57, 20)
        Me.CH04.Text = "               "
        Me.CH04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CH05
        '
        Me.CH05.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CH05.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Top Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.CH05.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.CH05.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CH05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CH05.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CH05.Name = "CH05"
        Me.CH05.Size = New System.Drawing.Size(57, 20)
        Me.CH05.Text = "               "
        Me.CH05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CH06
        '
        Me.CH06.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CH06.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Top Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.CH06.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.CH06.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CH06.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CH06.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CH06.Name = "CH06"
        Me.CH06.Size = New System.Drawing.Size(57, 20)
        Me.CH06.Text = "               "
        Me.CH06.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CH07
        '
        Me.CH07.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CH07.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Top Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.CH07.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.CH07.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CH07.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CH07.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CH07.Name = "CH07"
        Me.CH07.Size = New System.Drawing.Size(57, 20)
        Me.CH07.Text = "               "
        Me.CH07.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CH08
        '
        Me.CH08.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CH08.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Top Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.CH08.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.CH08.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CH08.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CH08.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CH08.Name = "CH08"
        Me.CH08.Size = New System.Drawing.Size(57, 20)
        Me.CH08.Text = "               "
        Me.CH08.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CentralView1
        '
        Me.CentralView1.BackColor = System.Drawing.Color.SteelBlue
        Me.CentralView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CentralView1.Location = New System.Drawing.Point(0, 52)
        Me.CentralView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CentralView1.Name = "CentralView1"
        Me.CentralView1.Size = New System.Drawing.Size(1016, 657)
        Me.CentralView1.TabIndex = 19
        '
        'ReadAlmTimer
        '
        Me.ReadAlmTimer.Interval = 500
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmHideShow, Me.AboutTsm, Me.ExitTsm})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(125, 70)
        '
        'tsmHideShow
        '
        Me.tsmHideShow.Image = My.Resources.Resources.Hide_32
        Me.tsmHideShow.Name = "tsmHideShow"
        Me.tsmHideShow.Size = New System.Drawing.Size(124, 22)
        Me.tsmHideShow.Text = "Hide/Show"
        '
        'AboutTsm
        '
        Me.AboutTsm.Image = My.Resources.Resources.About_32
        Me.AboutTsm.Name = "AboutTsm"
        Me.AboutTsm.Size = New System.Drawing.Size(124, 22)
        Me.AboutTsm.Text = "About"
        '
        'ExitTsm
        '
        Me.ExitTsm.Image = My.Resources.Resources.ICO_Exit
        Me.ExitTsm.Name = "ExitTsm"
        Me.ExitTsm.Size = New System.Drawing.Size(124, 22)
        Me.ExitTsm.Text = "Exit"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Visible = True
        '
        'MainWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.CentralView1)
        Me.Controls.Add(Me.StautBar)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "MainWindow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MainWindow"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StautBar.ResumeLayout(False)
        Me.StautBar.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmComm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmUserManage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmChangUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCopyto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRealdata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmHisData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmWeb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAlarm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmUAlarm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDeviceCfg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSystemCfg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOptModel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPollings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOptSys As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClearFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSetSysTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmZhcn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmEnglish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbCom As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbReal As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbHis As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAlarm As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDevice As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUpLoad As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbWeb As System.Windows.Forms.ToolStripButton
    Friend WithEvents StautBar As System.Windows.Forms.StatusStrip
    Friend WithEvents FormName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CH01 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CH02 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CH03 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CH04 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CentralView1 As CentralView_ZALSAREL.CentralView
    Friend WithEvents ReadAlmTimer As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmHideShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitTsm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutTsm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents tsmU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmi_net As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CH05 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CH06 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CH07 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CH08 As System.Windows.Forms.ToolStripStatusLabel

End Class

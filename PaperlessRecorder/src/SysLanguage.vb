''' <summary>
''' Holds the string keys for the program's screens, plus the language folder path and a resolver
''' built over one XML file in that folder. The constants come in runs: a c-prefixed constant whose
''' value is a name such as "AboutForm", followed by keys for that screen's controls, list items and
''' message texts. Members of a Module are shared and visible without qualification, so any code in
''' the project can use these names directly. Each Const is fixed at compile time and copied into
''' the code that reads it. LngFile and App_LngRes are the members that run code, and they run when
''' the module is first touched.
''' </summary>
Module SysLanguage
    ' Message keys shared by the forms; only the interface strings are here
    Public Const cNoData = "NoData" ' No data
    ''' <summary>
    ''' The value "OverRecord" differs from the constant's name. Renaming the constant leaves the
    ''' key string as it is, while editing the value changes the string that code using this
    ''' constant passes on.
    ''' </summary>
    Public Const cOverMostRecord = "OverRecord" ' More than the most records
    Public Const cExptSuccess = "ExptSuccess" ' Export succeeded
    Public Const cExptFail = "ExptFail" ' Export failed

    ''' <summary>
    ''' Opens the first screen section. The keys that follow, up to the next c-prefixed constant,
    ''' reuse generic values like "Label1" that other sections also use, so a value alone does not
    ''' show which screen it belongs to.
    ''' </summary>
    Public Const cAbout = "AboutForm" '鍏充簬
    ''' <summary>
    ''' The order of these constants is free (Label1, Label6, Label5 and so on). Constants are
    ''' independent of one another, so reordering or inserting lines here changes no value.
    ''' </summary>
    Public Const About_Label1 = "Label1"
    Public Const About_Label6 = "Label6"
    Public Const About_Label5 = "Label5"
    Public Const About_Label3 = "Label3"
    Public Const About_Label2 = "Label2"
    Public Const About_Label4 = "Label4"

    ''' <summary>
    ''' Section header whose value matches its constant name without the leading c. The section
    ''' mixes control keys with message keys.
    ''' </summary>
    Public Const cAbsForm = "AbsForm" 'CAbsForm
    Public Const AbsForm_GroupBox1 = "GroupBox1"
    Public Const AbsForm_Label1 = "Label1"
    Public Const AbsForm_Label2 = "Label2"
    Public Const AbsForm_Btn1 = "Btn1"
    Public Const AbsForm_Btn2 = "Btn2"
    ''' <summary>
    ''' Message keys sit among the control keys. Their values, "StrResetUpRang" and
    ''' "StrResetLowRang", do not echo the constant names, so trace them by value.
    ''' </summary>
    Public Const AbsForm_MsgUpRang = "StrResetUpRang"
    Public Const AbsForm_MsgLowRang = "StrResetLowRang"


    ''' <summary>
    ''' Alarm screen section. Its six ItemAlm keys carry no screen prefix in their names and belong
    ''' here only by position.
    ''' </summary>
    Public Const cAlarmForm = "AlarmForm"
    Public Const AlarmForm_Msg = "MsgString" ' Error message
    Public Const AlarmForm_BtnDataFile = "BtnDataFile"
    Public Const AlarmForm_Label1 = "Label1"
    Public Const AlarmForm_Label10 = "Label10"
    Public Const AlarmForm_BtnSetTime = "BtnSetTime"
    Public Const AlarmForm_Label6 = "Label6"
    ''' <summary>
    ''' Numbered item keys running from "Alarm1" to "Alarm6". The number appears in both name and
    ''' value, so a new entry needs a new constant and a matching value.
    ''' </summary>
    Public Const ItemAlm1 = "Alarm1"
    Public Const ItemAlm2 = "Alarm2"
    Public Const ItemAlm3 = "Alarm3"
    Public Const ItemAlm4 = "Alarm4"
    Public Const ItemAlm5 = "Alarm5"
    Public Const ItemAlm6 = "Alarm6"
    Public Const AlarmForm_Label4 = "Label4"
    Public Const AlarmForm_BtnQuery = "BtnQuery"
    Public Const AlarmForm_BtnSaveAs = "BtnSaveAs"
    Public Const AlarmForm_LblTitle = "LblTitle"

    ''' <summary>
    ''' Largest section, covering channel settings. Its Item constants, such as ItemCpMode1 or
    ''' ItemFluxKp1, have no ChannelForm prefix and are grouped with it only by where they sit.
    ''' </summary>
    Public Const cChannelForm = "ChannelForm" 'CChannelForm
    Public Const ChannelForm_Lbl1 = "Lbl1" 'CChannelForm
    Public Const ChannelForm_Btn1 = "Btn1"
    Public Const ChannelForm_Btn2 = "Btn2"
    Public Const ChannelForm_GroupBox1 = "GroupBox1"
    Public Const ChannelForm_Label34 = "Label34"
    Public Const ChannelForm_Label63 = "Label63"
    Public Const ChannelForm_BtnCopyChannel = "BtnCopyChannel"
    Public Const ChannelForm_LblUpFlux = "LblUpFlux"
    Public Const ChannelForm_LblLowFlux = "LblLowFlux"
    Public Const ChannelForm_LblUpPress = "LblUpPress"
    Public Const ChannelForm_LblLowPress = "LblLowPress"
    Public Const ChannelForm_LblCpMode = "LblCpMode"
    ''' <summary>
    ''' Six mode items, "CpMode1" to "CpMode6". A constant holds no index, so any link between these
    ''' and list positions must come from the code that uses them.
    ''' </summary>
    Public Const ItemCpMode1 = "CpMode1"
    Public Const ItemCpMode2 = "CpMode2"
    Public Const ItemCpMode3 = "CpMode3"
    Public Const ItemCpMode4 = "CpMode4"
    Public Const ItemCpMode5 = "CpMode5"
    Public Const ItemCpMode6 = "CpMode6"
    Public Const ChannelForm_LblFluxK = "LblFluxK"
    Public Const ChannelForm_LblPressUnit = "LblPressUnit"
    Public Const ChannelForm_LblSignF = "LblSignF"
    ''' <summary>
    ''' A single item whose value ends in "1" although its name has no number. Use the value as
    ''' written.
    ''' </summary>
    Public Const ItemSignF = "SignF1"

    Public Const ChannelForm_LblSignT = "LblSignT"
    Public Const ChannelForm_LblSignP = "LblSignP"
    Public Const ChannelForm_LblUnitF = "LblUnitF"
    Public Const ChannelForm_LblOutMode50 = "LblOutMode50"
    Public Const ChannelForm_LblOutMode = "LblOutMode"
    Public Const ItemOutMode1 = "OutMode1"
    Public Const ItemOutMode2 = "OutMode2"
    Public Const ChannelForm_LblSetValue = "LblSetValue"
    Public Const ChannelForm_LblOutIHigh50 = "LblOutIHigh50"
    Public Const ChannelForm_LblOutILow50 = "LblOutILow50"
    Public Const ChannelForm_LblQuota = "LblQuota"
    Public Const ChannelForm_LblOutIHigh = "LblOutIHigh"
    Public Const ChannelForm_LblOutILow = "LblOutILow"
    Public Const ChannelForm_LblAlmType = "LblAlmType"
    Public Const ChannelForm_LblTypeAlm1 = "LblTypeAlm1"
    Public Const ChannelForm_LblTypeAlm2 = "LblTypeAlm2"
    Public Const ChannelForm_LblTypeAlm3 = "LblTypeAlm3"
    'new
    Public Const ItemTypeAlmOff = "AlmOff"
    Public Const ItemTypeAlmHigh = "AlmHigh"
    Public Const ItemTypeAlmLow = "AlmLow"
    Public Const ItemTypeAlmDAL = "AlmDAL"
    ''' <summary>
    ''' Values keep the spelling "Limite" exactly as declared. Any comparison against these strings
    ''' must match that spelling.
    ''' </summary>
    Public Const ChannelForm_LblUpILimite = "LblUpILimite"
    Public Const ChannelForm_LblLowILimite = "LblLowILimite"
    Public Const ChannelForm_LblP0 = "LblP0"
    Public Const ChannelForm_LblT0 = "LblT0"
    Public Const ChannelForm_LblInterval = "LblInterval"
    Public Const ChannelForm_LblBoard = "LblBoard"
    Public Const ChannelForm_LblSN = "LblSN"
    Public Const ChannelForm_LblUnit = "LblUnit"
    Public Const ChannelForm_LblDFilter = "LblDFilter"
    Public Const ChannelForm_LblPoint = "LblPoint"
    Public Const ChannelForm_LblUpDisp = "LblUpDisp"
    Public Const ChannelForm_LblLowDisp = "LblLowDisp"
    Public Const ChannelForm_LblCp = "LblCp"
    Public Const ItemCp1 = "Cp1"
    Public Const ItemCp2 = "Cp2"
    Public Const ChannelForm_LblCtrModel = "LblCtrModel"
    Public Const ItemCtrModel1 = "CtrModel1"
    Public Const ItemCtrModel2 = "CtrModel2"
    Public Const ItemCtrModel3 = "CtrModel3"
    Public Const ItemCtrModel4 = "CtrModel4"
    Public Const ChannelForm_LblPosNeg = "LblPosNeg"
    Public Const ItemPosNeg1 = "PosNeg1"
    Public Const ItemPosNeg2 = "PosNeg2"
    Public Const ChannelForm_LblCut = "LblCut"
    Public Const ChannelForm_LblFluxKp = "LblFluxKp"
    Public Const ItemFluxKp1 = "FluxKp1"
    Public Const ItemFluxKp2 = "FluxKp2"
    Public Const ItemFluxKp3 = "FluxKp3"
    Public Const ItemFluxKp4 = "FluxKp4"
    Public Const ItemFluxKp5 = "FluxKp5"
    Public Const ItemFluxKp6 = "FluxKp6"
    Public Const ChannelForm_LblDLP = "LblDLP"
    Public Const ChannelForm_LblPointF = "LblPointF"
    Public Const ChannelForm_LblPointO = "LblPointO"
    Public Const ChannelForm_LblPointAlm = "LblPointAlm"
    Public Const ChannelForm_LblCtrlCyc = "LblCtrlCyc"
    Public Const ChannelForm_LblAlm1 = "LblAlm1"
    Public Const ChannelForm_LblAlm2 = "LblAlm2"
    Public Const ChannelForm_LblAlm3 = "LblAlm3"
    Public Const ChannelForm_LblUpMV = "LblUpMV"
    Public Const ChannelForm_LblLowMV = "LblLowMV"
    Public Const ChannelForm_LblDalPV = "LblDalPV"
    Public Const ChannelForm_LblHy = "LblHy"
    Public Const ItemPALM1 = "PALM1"
    Public Const ItemPALM2 = "PALM2"
    Public Const ItemPALM3 = "PALM3"
    ''' <summary>
    ''' The constant name ends in Msg1 but the value is "ReadParaSuccess". Changing either one
    ''' leaves the other as it is.
    ''' </summary>
    Public Const ChannelForm_Msg1 = "ReadParaSuccess" ' Shared variable suffix
    Public Const ChannelForm_SegPro = "SegProg"
    Public Const ChannelForm_MinSet = "MinSet"

    ''' <summary>
    ''' These four keys have neither a section header nor a screen prefix. ChannelSecond's value
    ''' "Second" is the same string as DeviceHistory_Second, so the two cannot be told apart by
    ''' value.
    ''' </summary>
    Public Const ChannelGroup = "Group"
    Public Const ChannelFirst = "First"
    Public Const ChannelSecond = "Second"
    Public Const ChannelOther = "Other" ' Undefined

    ''' <summary>
    ''' Header whose constant is named cPara3200Frm while its value, and the prefix of its members,
    ''' is ChanPara3200Frm.
    ''' </summary>
    Public Const cPara3200Frm = "ChanPara3200Frm"
    ''' <summary>
    ''' Forty-seven numbered keys follow, "param1" through "param47". The number in each constant
    ''' name equals the number in its value, so keep the two in step when adding or removing
    ''' entries.
    ''' </summary>
    Public Const ChanPara3200FrmP1 = "param1"
    Public Const ChanPara3200FrmP2 = "param2"
    Public Const ChanPara3200FrmP3 = "param3"
    Public Const ChanPara3200FrmP4 = "param4"
    Public Const ChanPara3200FrmP5 = "param5"
    Public Const ChanPara3200FrmP6 = "param6"
    Public Const ChanPara3200FrmP7 = "param7"
    Public Const ChanPara3200FrmP8 = "param8"
    Public Const ChanPara3200FrmP9 = "param9"
    Public Const ChanPara3200FrmP10 = "param10"
    Public Const ChanPara3200FrmP11 = "param11"
    Public Const ChanPara3200FrmP12 = "param12"
    Public Const ChanPara3200FrmP13 = "param13"
    Public Const ChanPara3200FrmP14 = "param14"
    Public Const ChanPara3200FrmP15 = "param15"
    Public Const ChanPara3200FrmP16 = "param16"
    Public Const ChanPara3200FrmP17 = "param17"
    Public Const ChanPara3200FrmP18 = "param18"
    Public Const ChanPara3200FrmP19 = "param19"
    Public Const ChanPara3200FrmP20 = "param20"
    Public Const ChanPara3200FrmP21 = "param21"
    Public Const ChanPara3200FrmP22 = "param22"
    Public Const ChanPara3200FrmP23 = "param23"
    Public Const ChanPara3200FrmP24 = "param24"
    Public Const ChanPara3200FrmP25 = "param25"
    Public Const ChanPara3200FrmP26 = "param26"
    Public Const ChanPara3200FrmP27 = "param27"
    Public Const ChanPara3200FrmP28 = "param28"
    Public Const ChanPara3200FrmP29 = "param29"
    Public Const ChanPara3200FrmP30 = "param30"
    Public Const ChanPara3200FrmP31 = "param31"
    Public Const ChanPara3200FrmP32 = "param32"
    Public Const ChanPara3200FrmP33 = "param33"
    Public Const ChanPara3200FrmP34 = "param34"
    Public Const ChanPara3200FrmP35 = "param35"
    Public Const ChanPara3200FrmP36 = "param36"
    Public Const ChanPara3200FrmP37 = "param37"
    Public Const ChanPara3200FrmP38 = "param38"
    Public Const ChanPara3200FrmP39 = "param39"
    Public Const ChanPara3200FrmP40 = "param40"
    Public Const ChanPara3200FrmP41 = "param41"
    Public Const ChanPara3200FrmP42 = "param42"
    Public Const ChanPara3200FrmP43 = "param43"
    Public Const ChanPara3200FrmP44 = "param44"
    Public Const ChanPara3200FrmP45 = "param45"
    Public Const ChanPara3200FrmP46 = "param46"
    Public Const ChanPara3200FrmP47 = "param47"
    ''' <summary>
    ''' From here on the keys have their own values. "paramname" starts with "param" like the
    ''' numbered keys but is not one of them, so a check on that prefix alone would catch it too.
    ''' </summary>
    Public Const ChanPara3200FrmXuhao = "XuHao"
    Public Const ChanPara3200FrmPara = "paramname"
    Public Const ChanPara3200FrmVal = "Val"
    Public Const ChanPara3200FrmRemark = "Remark"
    Public Const ChanPara3200FrmRange = "Range"
    Public Const ChanPara3200FrmUnModify = "UnModify"
    Public Const ChanPara3200FrmGroup1 = "Group1"
    Public Const ChanPara3200FrmGroup2 = "Group2"
    Public Const ChanPara3200FrmGroup3 = "Group3"
    Public Const ChanPara3200FrmGroup4 = "Group4"
    ''' <summary>
    ''' Action keys "Read" and "Write", followed by "Channel", which is the same value as
    ''' DeviceHistory_Channel.
    ''' </summary>
    Public Const ChanPara3200FrmRead = "Read"
    Public Const ChanPara3200FrmWrite = "Write"
    Public Const ChanPara3200FrmChannel = "Channel"

    ''' <summary>
    ''' Result pair for the parameter screen, "Success" and "Failure". These values are separate
    ''' from the message keys of other sections.
    ''' </summary>
    Public Const ChanPara3200FrmOK = "Success"
    Public Const ChanPara3200FrmErr = "Failure"

    Public Const ChanPara3200FrmNeg1 = "Neg1"
    Public Const ChanPara3200FrmNeg2 = "Neg2"
    ''' <summary>
    ''' "AmList" and "AmList13" differ only by the trailing digits. A test that looks only at the
    ''' start of the string would match both.
    ''' </summary>
    Public Const ChanPara3200FrmAM = "AmList"
    Public Const ChanPara3200FrmAM13 = "AmList13"
    Public Const ChanPara3200FrmAS = "AsList"
    Public Const ChanPara3200FrmPOI = "Point"

    ''' <summary>
    ''' Section for the file clearing screen, with three button keys and a result pair.
    ''' </summary>
    Public Const cClearFileForm = "ClearFileForm"
    Public Const ClearFileForm_GroupBox1 = "GroupBox1"
    Public Const ClearFileForm_Label1 = "Label1"
    Public Const ClearFileForm_Btn1 = "Btn1"
    Public Const ClearFileForm_Btn2 = "Btn2"
    Public Const ClearFileForm_Btn3 = "Btn3"
    ''' <summary>
    ''' The value "SetSuccess" and the next value "SetErr" form a success and failure pair. Neither
    ''' value follows its constant name.
    ''' </summary>
    Public Const ClearFileForm_cSet = "SetSuccess" 'changed 20150111
    Public Const ClearFileForm_cErr = "SetErr" 'new add 20150111


    ''' <summary>
    ''' Communication settings section. Its keys name the serial parameters and two state words.
    ''' </summary>
    Public Const cComForm = "ComForm"
    Public Const ComForm_GroupBox1 = "GroupBox1"
    Public Const ComForm_GroupBox2 = "GroupBox2"
    ''' <summary>
    ''' The spelling "BaundRate" is the same in name and value. Keep the value as written.
    ''' </summary>
    Public Const ComForm_BaundRate = "BaundRate"
    Public Const ComForm_Parity = "Parity"
    Public Const ComForm_DataBit = "DataBit"
    Public Const ComForm_StopBit = "StopBit"
    Public Const ComForm_BtnExit = "BtnExit"
    ''' <summary>
    ''' "Open" and "Close" are plain words rather than control names. They are distinct from
    ''' NetSetFrm_ButOpen's "ButOpen".
    ''' </summary>
    Public Const ComForm_StrOpen = "Open"
    Public Const ComForm_StrClose = "Close"

    ''' <summary>
    ''' History screen section. Besides control keys it holds direction, time unit, channel and
    ''' message keys.
    ''' </summary>
    Public Const cDeviceHistory = "DeviceHistory"
    ''' <summary>
    ''' Name and value differ here: strCurve holds "LblTitleCurve" and strData holds "LblTitleData".
    ''' </summary>
    Public Const DeviceHistory_strCurve = "LblTitleCurve"
    Public Const DeviceHistory_strData = "LblTitleData"
    Public Const DeviceHistory_OptHisFile = "OptHisFile"
    Public Const DeviceHistory_OptUpLoadFile = "OptUpLoadFile"
    Public Const DeviceHistory_BtnSelFile = "BtnSelFile"
    Public Const DeviceHistory_Label1 = "Label1"
    Public Const DeviceHistory_Label2 = "Label2"
    Public Const DeviceHistory_BtnData = "BtnData"
    Public Const DeviceHistory_BtnCurve = "BtnCurve"
    Public Const DeviceHistory_BtnQuery = "BtnQuery"
    Public Const DeviceHistory_BtnSaveAs = "BtnSaveAs"
    Public Const DeviceHistory_GroupBox1 = "GroupBox1"
    Public Const DeviceHistory_GroupBox2 = "GroupBox2"
    ''' <summary>
    ''' VB identifiers ignore case, so DeviceHistory_GroupBox3 names this same constant. The value
    ''' "GroupBox3", however, is compared as written.
    ''' </summary>
    Public Const DeviceHistory_Groupbox3 = "GroupBox3"
    Public Const DeviceHistory_Label3 = "Label3"
    Public Const DeviceHistory_Label5 = "Label5"
    Public Const DeviceHistory_Label6 = "Label6"
    Public Const DeviceHistory_Label4 = "Label4"
    Public Const DeviceHistory_Label19 = "Label19"
    Public Const DeviceHistory_OptRelCoord = "OptRelCoord"
    Public Const DeviceHistory_OptAbsCoord = "OptAbsCoord"
    Public Const DeviceHistory_DispTime = "DispTime"
    Public Const DeviceHistory_DispValue = "DispValue"
    Public Const DeviceHistory_Label7 = "Label7"
    Public Const DeviceHistory_Label8 = "Label8"
    Public Const DeviceHistory_Label9 = "Label9"
    Public Const DeviceHistory_BtnSearch = "BtnSearch"
    Public Const DeviceHistory_BtnSetTime = "BtnSetTime"
    Public Const DeviceHistory_LeftRun = "LeftRun"
    Public Const DeviceHistory_Pause = "Pause"
    ''' <summary>
    ''' This name begins with DeviceHisotry_, so a search on the DeviceHistory_ prefix skips it.
    ''' Callers must use the name as it stands.
    ''' </summary>
    Public Const DeviceHisotry_RightRun = "RightRun"
    Public Const ItemContain = "Contain"
    ''' <summary>
    ''' Time unit keys. "Minite" is the value as declared.
    ''' </summary>
    Public Const DeviceHistory_Second = "Second"
    Public Const DeviceHistory_Minite = "Minite"
    Public Const DeviceHistory_Hour = "Hour"
    Public Const DeviceHistory_Day = "Day"
    Public Const DeviceHistory_AllChannel = "AllChannel"
    Public Const DeviceHistory_SelAllChannel = "SelAllChannel"
    Public Const DeviceHistory_Channel = "Channel"
    ''' <summary>
    ''' "TipText" is also the value of RealForm_TipTxt. Both constants give the same string.
    ''' </summary>
    Public Const DeviceHistory_TipTxt = "TipText"
    Public Const DeviceHistory_MsgStr = "MsgStr"

    ''' <summary>
    ''' A section with a single label key.
    ''' </summary>
    Public Const cDeviceReal = "DeviceReal"
    Public Const DeviceReal_Lbl1 = "Lbl1"

    ''' <summary>
    ''' Device list section. It holds button keys, three DataGrid items and the scan and address
    ''' message keys that follow.
    ''' </summary>
    Public Const cDevicesForm = "DevicesForm"
    Public Const DevicesForm_Label6 = "Label6"
    Public Const DevicesForm_GroupBox1 = "GroupBox1"
    Public Const DevicesForm_GroupBox2 = "GroupBox2"
    Public Const DevicesForm_Label3 = "Label3"
    Public Const DevicesForm_Label4 = "Label4"
    Public Const DevicesForm_BtnAdd = "BtnAdd"
    Public Const DevicesForm_BtnChang = "BtnChang"
    Public Const DevicesForm_BtnDel = "BtnDel"
    Public Const DevicesForm_BtnAddress = "BtnAddress"
    Public Const DevicesForm_BtnSave = "BtnSave"
    Public Const DevicesForm_BtnCancel = "BtnCancel"
    Public Const DevicesForm_BtnScan = "BtnScan"
    Public Const DevicesForm_Label2 = "Label2"
    Public Const DevicesForm_Label5 = "Label5"
    Public Const ItemDataGrid1 = "DataGrid1"
    Public Const ItemDataGrid2 = "DataGrid2"
    Public Const ItemDataGrid3 = "DataGrid3"
    ''' <summary>
    ''' Message keys whose values start with "Need". They sit in this section beside the control
    ''' keys.
    ''' </summary>
    Public Const DevicesForm_StrRestart = "NeedRestart"
    Public Const DevicesForm_StrScan = "NeedScan"
    Public Const DevicesForm_StrPolling = "NeedPolling" '闇€瑕佽疆璇?
    Public Const DevicesForm_StrSelectID = "NeedSelectID"
    Public Const DevicesForm_StrCheckID = "NeedCheckID"
    Public Const DevicesForm_SerUnkown = "SerUnkown"
    Public Const DevicesForm_AddrReply = "AddrReply"

    ''' <summary>
    ''' Login section. Its keys cover the sign-in and password change controls and two error texts.
    ''' </summary>
    Public Const cLoginForm = "LoginForm"
    Public Const LoginForm_UserNameLabel = "UserNameLabel"
    Public Const LoginForm_PasswordLabel = "PasswordLabel"
    Public Const LoginForm_Ok = "Ok"
    Public Const LoginForm_BtnSet = "BtnSet"
    Public Const LoginForm_Cancel = "Cancel"
    ''' <summary>
    ''' The value "Groupbox1" has a lower-case b, unlike "GroupBox1" in other sections. Changing its
    ''' casing changes the string any comparison sees.
    ''' </summary>
    Public Const LoginForm_GroupBox1 = "Groupbox1"
    Public Const LoginForm_Label3 = "Label3"
    Public Const LoginForm_Label1 = "Label1"
    Public Const LoginForm_Label2 = "Label2"
    Public Const LoginForm_BtnReturn = "BtnReturn"
    Public Const LoginForm_BtnModify = "BtnModify"
    Public Const LoginForm_ErrPwd = "ErrPwd"
    Public Const LoginForm_ErrModify = "ErrModify"

    ''' <summary>
    ''' Main window section. Menu keys start with tsm, toolbar keys with tsb, and a few message keys
    ''' close it.
    ''' </summary>
    Public Const cMainWindow = "MainWindow"
    Public Const MainWindow_tsmFile = "tsmFile"
    Public Const MainWindow_tsmEdite = "tsmEdite"
    Public Const MainWindow_tsmView = "tsmView"
    Public Const MainWindow_tsmAlarm = "tsmAlarm"
    Public Const MainWindow_tsmConfig = "tsmConfig"
    Public Const MainWindow_tsmLanguage = "tsmLanguage"
    Public Const MainWindow_tsmHelp = "tsmHelp"
    Public Const MainWindow_tsmComm = "tsmComm"
    Public Const MainWindow_tsmU = "tsmU"
    Public Const MainWindow_tsmS = "tsmS"
    Public Const MainWindow_tsmNet = "tsmNet"
    Public Const MainWindow_tsmPrint = "tsmPrint"
    Public Const MainWindow_tsmUserManage = "tsmUserManage"
    Public Const MainWindow_tsmChangUser = "tsmChangUser"
    Public Const MainWindow_tsmHide = "tsmHide"
    Public Const MainWindow_tsmExit = "tsmExit"
    Public Const MainWindow_tsmUnDo = "tsmUnDo"
    ''' <summary>
    ''' Unlike its neighbours, this value is "Cut" without the "tsm" start, although the constant
    ''' name has it.
    ''' </summary>
    Public Const MainWindow_tsmCut = "Cut"
    Public Const MainWindow_tsmCopy = "tsmCopy"
    Public Const MainWindow_tsmCopyTo = "tsmCopyTo"
    Public Const MainWindow_tsmDel = "tsmDel"
    Public Const MainWindow_tsmRealData = "tsmRealData"
    Public Const MainWindow_tsmHisData = "tsmHisData"
    Public Const MainWindow_tsmWeb = "tsmWeb"
    Public Const MainWindow_tsmUAlarm = "tsmUAlarm"
    Public Const MainWindow_tsmDeviceCfg = "tsmDeviceCfg"
    Public Const MainWindow_tsmSystemCfg = "tsmSystemCfg"
    Public Const MainWindow_tsmOptModel = "tsmOptModel"
    Public Const MainWindow_tsmPollings = "tsmPollings"
    Public Const MainWindow_tsmOptSys = "tsmOptSys"
    Public Const MainWindow_tsmClearFile = "tsmClearFile"
    Public Const MainWindow_tsmSetSysTime = "tsmSetSysTime"
    Public Const MainWindow_tsmZhcn = "tsmZhcn"
    Public Const MainWindow_tsmEnglish = "tsmEnglish"
    Public Const MainWindow_tsmManual = "tsmManual"
    Public Const MainWindow_tsmAbout = "tsmAbout"
    ''' <summary>
    ''' Toolbar keys. Several repeat a menu key's ending, such as Real, Alarm and Web, but their
    ''' values differ through the tsb start.
    ''' </summary>
    Public Const MainWindow_tsbCom = "tsbCom"
    Public Const MainWindow_tsbReal = "tsbReal"
    Public Const MainWindow_tsbHis = "tsbHis"
    Public Const MainWindow_tsbAlarm = "tsbAlarm"
    Public Const MainWindow_tsbDevice = "tsbDevice"
    Public Const MainWindow_tsbWeb = "tsbWeb"
    Public Const MainWindow_tsbUpLoad = "tsbUpLoad"
    Public Const MainWindow_tsbPrint = "tsbPrint"
    ''' <summary>
    ''' Message keys for this window. "SureExit" and "QuestUpLoad" do not echo their constant names.
    ''' </summary>
    Public Const MainWindow_StrExit = "SureExit"
    Public Const MainWindow_StrQuestUpLoad = "QuestUpLoad"
    Public Const MainWindow_strTsmHideShow = "HideOrShow"
    ''' <summary>
    ''' The value "HelpFileName" is a key like the others. No file name or path is held in this
    ''' module.
    ''' </summary>
    Public Const MainWindow_HelpFile = "HelpFileName" '甯姪鏂囦欢鍚?
    Public Const MainWindow_strStartRead = "StartRead"

    ''' <summary>
    ''' Polling section with two buttons, a finish message and an ID string key.
    ''' </summary>
    Public Const cPollingForm = "PollingForm"
    Public Const PollingForm_BtnRead = "BtnRead"
    Public Const PollingForm_BtnExit = "BtnExit"
    Public Const PollingForm_StrFinish = "Finish"
    Public Const PollingForm_StrID = "StrID"

    Public Const cProgressForm = "ProgressForm"
    Public Const ProgressForm_Label1 = "Label1"

    ''' <summary>
    ''' Real-time screen section. After the control keys it lists column or field keys with a str
    ''' prefix.
    ''' </summary>
    Public Const cRealForm = "RealForm"
    Public Const RealForm_TitleCurve = "TitleCurve"
    Public Const RealForm_TitleData = "TitleData"
    Public Const RealForm_BtnCurve = "BtnCurve"
    Public Const RealForm_BtnData = "BtnData"
    Public Const RealForm_LblZoom = "LblZoom"
    Public Const RealForm_DispTime = "DispTime"
    Public Const RealForm_DispValue = "DispValue"
    Public Const RealForm_OptRelCoord = "OptRelCoord"
    Public Const RealForm_OptAbsCoord = "OptAbsCoord"
    Public Const RealForm_OptAutoPage = "OptAutoPage"
    Public Const RealForm_OptManualPage = "OptManualPage"
    Public Const RealForm_BtnPrePage = "BtnPrePage"
    Public Const RealForm_BtnNxtPage = "BtnNxtPage"
    Public Const RealForm_TipTxt = "TipText"
    Public Const RealForm_strTag = "Tag"
    Public Const RealForm_strBoard = "Board"
    Public Const RealForm_strSetValue = "SetValue"
    Public Const RealForm_strSN = "SN"
    Public Const RealForm_strUnit = "Unit"
    Public Const RealForm_strCtrMode = "CtrMode"
    Public Const RealForm_strDensity = "Density"
    ''' <summary>
    ''' The values "Temprature" and, below, "Frequncy" are spelled as declared. Lookups must use
    ''' these exact strings.
    ''' </summary>
    Public Const RealForm_strTemp = "Temprature"
    Public Const RealForm_strPress = "Press"
    Public Const RealForm_strFreq = "Frequncy"
    Public Const RealForm_strRunState = "RunState"
    Public Const RealForm_strSeg = "Seg"
    Public Const RealForm_strMin = "Min"
    Public Const RealForm_strOut = "Out"
    Public Const RealForm_strRang = "Rang"

    ''' <summary>
    ''' System time section. Its items ItemLimite1 and ItemLimite2 have values equal to their names.
    ''' </summary>
    Public Const cSysTimeForm = "SysTimeForm"
    Public Const SysTimeForm_GroupBox1 = "GroupBox1"
    Public Const SysTimeForm_CheckBox1 = "CheckBox1"
    Public Const SysTimeForm_Label4 = "Label4"
    Public Const SysTimeForm_Label5 = "Label5"
    Public Const SysTimeForm_BtnRead = "BtnRead"
    Public Const SysTimeForm_Label2 = "Label2"
    Public Const ItemLimite1 = "ItemLimite1"
    Public Const ItemLimite2 = "ItemLimite2"
    Public Const SysTimeForm_GroupBox3 = "GroupBox3"
    Public Const SysTimeForm_BtnClock = "BtnClock"
    Public Const SysTimeForm_BtnOk = "BtnOk"
    Public Const SysTimeForm_BtnCancel = "BtnCancel"
    Public Const SysTimeForm_StrSelectDevice = "NeedSelectDevice"
    Public Const SysTimeForm_StrTimeReadSuccess = "TimeReadSuccess"
    Public Const SysTimeForm_StrTimeReadFail = "TimeReadFail"

    ''' <summary>
    ''' Upload section. It ends with two message keys whose values start with "Need".
    ''' </summary>
    Public Const cUpLoadForm = "UpLoadForm"
    Public Const UpLoadForm_TabControl = "TabControl" '閫夐」鍗?
    Public Const UpLoadForm_Lbl2 = "Lbl2"
    Public Const UpLoadForm_Lbl1 = "Lbl1"
    Public Const UpLoadForm_Lbl3 = "Lbl3"
    Public Const UpLoadForm_Label1 = "Label1"
    Public Const UpLoadForm_Label7 = "Label7"
    Public Const UpLoadForm_Label5 = "Label5"
    Public Const UpLoadForm_Label4 = "Label4"
    Public Const UpLoadForm_Label3 = "Label3"
    Public Const UpLoadForm_Label2 = "Label2"
    Public Const UpLoadForm_Btn1 = "Btn1"
    Public Const UpLoadForm_Btn2 = "Btn2"
    Public Const UpLoadForm_StrSelectID = "NeedID"
    Public Const UpLoadForm_StrReSetTime = "NeedResetTime"

    ''' <summary>
    ''' The header value is "UsbForm", with different casing from the constant name cUSBForm.
    ''' </summary>
    Public Const cUSBForm = "UsbForm"
    Public Const USBForm_GroupBox1 = "GroupBox1"
    Public Const USBForm_GroupBox2 = "GroupBox2"
    Public Const USBForm_GroupBox3 = "Groupbox3"
    Public Const USBForm_Label1 = "Label1"
    Public Const USBForm_Label3 = "Label3"
    Public Const USBForm_Label4 = "Label4"
    Public Const USBForm_Label2 = "Label2"
    ''' <summary>
    ''' The value "LabelInfo" is longer than the LblInfo in the name.
    ''' </summary>
    Public Const USBForm_LblInfo = "LabelInfo"
    Public Const USBForm_BtnUp = "BtnUp"
    Public Const USBForm_BtnDown = "BtnDown"
    Public Const USBForm_BtnClose = "BtnClose"
    Public Const USBForm_BtnBrower = "BtnBrower"
    ''' <summary>
    ''' Three numbered read type keys and two radio button keys. The number in each name matches its
    ''' value.
    ''' </summary>
    Public Const USBForm_CmbReadType0 = "CmbReadType0"
    Public Const USBForm_CmbReadType1 = "CmbReadType1"
    Public Const USBForm_CmbReadType2 = "CmbReadType2"
    Public Const USBForm_RadButBit1 = "RadButBit1"
    Public Const USBForm_RadButBit2 = "RadButBit2"

    ''' <summary>
    ''' User management section. It holds option keys, the error texts from ErrPassWord to ErrPower,
    ''' and the add, save and delete confirmation keys.
    ''' </summary>
    Public Const cUserForm = "UserForm"
    Public Const UserForm_BtnFresh = "BtnFresh"
    Public Const UserForm_BtnSet = "BtnSet"
    Public Const UserForm_BtnExit = "BtnExit"
    Public Const UserForm_Label3 = "Label3"
    Public Const UserForm_Opt1 = "Opt1"
    Public Const UserForm_Opt2 = "Opt2"
    Public Const UserForm_Opt3 = "Opt3"
    Public Const UserForm_Label1 = "Label1"
    Public Const UserForm_Label2 = "Label2"
    Public Const UserForm_BtnDel = "BtnDel"
    Public Const UserForm_BtnAdd = "BtnAdd"
    Public Const UserForm_BtnUpDate = "BtnUpDate"
    Public Const UserForm_ErrPwd = "ErrPassWord"
    Public Const UserForm_ErrPwd2 = "ErrPassWord2"
    Public Const UserForm_ErrName = "ErrName"
    Public Const UserForm_ErrReName = "ErrReName"
    Public Const UserForm_ErrPower = "ErrPower"
    Public Const UserForm_StrAdd = "Add"
    Public Const UserForm_StrSave = "Save"
    Public Const UserForm_SureDel = "SureDel"

    ''' <summary>
    ''' Welcome section with three label keys.
    ''' </summary>
    Public Const cWelcomeForm = "WelcomeForm"
    Public Const WelcomeForm_Label3 = "Label3"
    Public Const WelcomeForm_Label2 = "Label2"
    Public Const WelcomeForm_Label1 = "Label1"

    ''' <summary>
    ''' Header constant cNetSetFrm holds "NetSetForm". The members use the NetSetFrm prefix.
    ''' </summary>
    Public Const cNetSetFrm = "NetSetForm"
    Public Const NetSetFrm_GroupBox = "GroupBox"
    Public Const NetSetFrm_ButOpen = "ButOpen"
    Public Const NetSetFrm_errIP = "ErrIP"
    Public Const NetSetFrm_ReIP = "ReIP"
    Public Const NetSetFrm_errPort = "ErrPort"
    ''' <summary>
    ''' LabIP and LabPort hold the generic values "Label1" and "Label2", so their names, not their
    ''' values, carry the meaning.
    ''' </summary>
    Public Const NetSetFrm_LabIP = "Label1"
    Public Const NetSetFrm_LabPort = "Label2"
    Public Const NetSetFrm_Property = "Property"
    Public Const NetSetFrm_HandShake = "HandShake"
    ''' <summary>
    ''' The name NetSetFrm_JieruDian holds the value "AccessPoint". Name and value differ, so trace
    ''' it by value.
    ''' </summary>
    Public Const NetSetFrm_JieruDian = "AccessPoint"
    Public Const NetSetFrm_Protocol = "Protocol"
    Public Const NetSetFrm_Manual = "Manual"
    Public Const NetSetFrm_Auto = "Auto"
    Public Const NetSetFrm_AutoScan = "AutoScan"

    ''' <summary>
    ''' Print section. Its values drop the btn start that the constant names carry, such as
    ''' "PrintSet" for PrintForm_btnPrintSet.
    ''' </summary>
    Public Const cPrintForm = "PrintForm"
    Public Const PrintForm_btnPrintSet = "PrintSet"
    Public Const PrintForm_btnPrint = "Print"
    Public Const PrintForm_btnPrintPreview = "PrintPreview"
    Public Const PrintForm_btnSaveBmp = "SaveBmp"

    ''' <summary>
    ''' Application.StartupPath gives the folder of the running program without a trailing
    ''' separator, so the concatenation adds one on each side. For a program in C:\App this yields
    ''' C:\App\Language\. The trailing backslash lets file names be appended directly.
    ''' </summary>
    Public LngFile As String = Application.StartupPath & "\Language\"
    ''' <summary>
    ''' Built once, at module initialization, from LngFile plus "Zhcn.xml", which gives
    ''' C:\App\Language\Zhcn.xml in the example above. VB initializes shared fields in declaration
    ''' order, so LngFile must stay above this line. If the order were swapped, LngFile would still
    ''' be Nothing here, the concatenation would treat it as empty, and the path would shrink to a
    ''' bare relative "Zhcn.xml".
    ''' </summary>
    Public App_LngRes As NS_ProcResolver.ProcResolver = New NS_ProcResolver.ProcResolver(LngFile & "Zhcn.xml")
End Module

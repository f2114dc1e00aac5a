' Holds the recorder's global state and the helpers that act on it: the data database, the system
' database, the XML settings file, the serial and Ethernet device lists, and the login and
' language state. The device lists are read from the SerComm and NetComm trees of App_Res into
' StructSerDev and StructS2eDev arrays, and optionally into the flat App_Devs list, and the set
' methods write them back in the same format. Each device has three tables in the data database,
' named "Model-ID", "Para-Model-ID" and "Alm-Model-ID". GetPara rebuilds every device's channels
' from its Para table through SetPara. CheckDataFileLen archives the data file once it passes
' cFileLen megabytes, and keeps only the tables of devices still listed in App_Devs. Other helpers
' export a DataTable to an .xls file, store a bitmap as a blob, and wait while pumping UI
' messages.
Imports NS_DBEngine
Imports NS_ProcResolver
Imports NS_NetComm

Module Sys

    ''' <summary>
    ''' The numeric values run from super at 0 to General at 2, and loginPower starts at General.
    ''' </summary>
    Public Enum userPower
        super = 0
        advanced = 1
        General = 2
    End Enum
    Public loginPower As userPower = userPower.General

    ''' <summary>
    ''' These are node names looked up in App_Res. SysPart is the root for general settings,
    ''' SysSerComm and SysNetComm are the roots of the serial and Ethernet device trees, and the
    ''' rest name child nodes under them.
    ''' </summary>
    Public Const SysPart As String = "SysPart"
    Public Const SysLng As String = "sysLanguage"
    Public Const SysFstCom As String = "FstCOM"
    Public Const SysSndCom As String = "SndCOM"
    Public Const SysNetComm As String = "NetComm"
    Public Const SysSerComm As String = "SerComm"
    Public Const SysNetIP As String = "IPaddr"
    Public Const SysNetPort As String = "Port"
    Public Const SysSleepTime As String = "DeviceSleepTime"
    Public Const SysComNum As String = "COM"
    Public Const SysComBaudRate As String = "BaudRate"
    Public Const SysComParity As String = "Parity"
    Public Const SysComStopBit As String = "StopBit"
    Public Const SysComDataBit As String = "DataBit"
    Public Const SysLimitFileLens As String = "LimitDataFileLens"

    ''' <summary>
    ''' InitPara removes the DevPart node from the settings when it has to create a fresh data
    ''' database.
    ''' </summary>
    Public Const DevPart As String = "DevsPart"
    Public Const DevName As String = "DevName"
    Public Const DevID As String = "DevID"
    Public Const DevToComNum As String = "DevToCom"
    Public Const Dev As String = "Dev"
    ''' <summary>
    ''' PreChan is the prefix of the CHAN key in Para tables, and SetPara strips it to get the
    ''' channel number. FiledsCh prefixes the per-channel columns of value and alarm tables, giving
    ''' names such as PV01.
    ''' </summary>
    Public Const PreChan As String = "CHAN"
    Public Const FiledsCh As String = "PV"

    ''' <summary>
    ''' These prefixes form numbered port node names: DevSer with 2 gives "Ser2", and DevS2e with 1
    ''' gives "s2e1". Devices under them are named Dev &amp; j, such as "Dev1".
    ''' </summary>
    Public Const DevS2e As String = "s2e"
    Public Const DevSer As String = "Ser"

    '报警状态
    Public Const AlmDao As String = "D"
    Public Const AlmLow As String = "L"
    Public Const AlmLowDao As String = "L、D"
    Public Const AlmUpDao As String = "H、D"
    Public Const AlmUp As String = "H"
    ''' <summary>
    ''' SetPara gives each channel it loads this value as its starting alarm state.
    ''' </summary>
    Public Const AlmNo As String = "No"
    Public Const AlmUnLine As String = "OffLine"

    Public Const TopComNum As Integer = 50
    ''' <summary>
    ''' CreateDevValueTable and CreateDevAlmTable use these counts to decide how many PV columns a
    ''' model's tables get.
    ''' </summary>
    Public Const TotChannels3000 As Integer = 16
    Public Const TotChannels1000 As Integer = 4
    Public Const TotChannels5000 As Integer = 64
    Public Const TotChannels5200 As Integer = 64

    Public Const IDAlmForm As Integer = 2
    Public Const IDRealForm As Integer = 0
    Public Const IDHisForm As Integer = 1
    Public Const IDChannelForm As Integer = 3
    Public Const IDWebForm As Integer = 4

    ''' <summary>
    ''' InsertBmp disconnects this system database while it writes, then reconnects it with a
    ''' password.
    ''' </summary>
    Public AppSysDB As New DBEngine

    ''' <summary>
    ''' This is the live data file Data\now.mdb. CheckDataFileLen renames it into an archive and
    ''' puts a copy in its place.
    ''' </summary>
    Public App_DB As New DBEngine(Application.StartupPath & "\Data", "now.mdb")

    ''' <summary>
    ''' This is the XML settings store. Every device list, port setting and general option in this
    ''' module is read from and written to it.
    ''' </summary>
    Public App_Res As New ProcResolver(Application.StartupPath & "\SysFile.xml")
    Public App_PrintBmp As String = Application.StartupPath & "\BitMap.bmp"

    Public App_netComm As New NetComm("192.168.18.122", 502)
    ''' <summary>
    ''' GetPara iterates both arrays without a Nothing check, so they must be filled before it runs.
    ''' </summary>
    Public m_serDevs() As StructSerDev
    Public m_s2eDevs() As StructS2eDev

    ''' <summary>
    ''' The data-file size limit in megabytes. CheckDataFileLen multiplies it by 1024 * 1024, and
    ''' InitPara replaces it with the configured value.
    ''' </summary>
    Public cFileLen As Long = 100
    ''' <summary>
    ''' InitPara overwrites this with the configured value, and falls back to this default of 350
    ''' when the setting is outside 1 to 1000.
    ''' </summary>
    Public ReadSleepTime As Integer = 350

    '权限显示
    Public loginName As String = "Guest"
    Public loginPassWord As String = ""
    Public m_ErrPower As String = "您的权限不是超级权限！"
    Public Const ErrTimes As Integer = 10

    '创建
    Public UpLoadFilePath As String = Application.StartupPath & "\UpLoadDataFile"
    Public AppMidVersion As Boolean = False

    Public IsAutoCloseForm As Boolean = False

    ''' <summary>
    ''' This flat list holds every configured device. sysGetNetDevs resets it, sysGetComDevs appends
    ''' to it, and DeleteTable uses it to decide which tables survive a file rotation.
    ''' </summary>
    Public App_Devs() As Device
    Public App_Language As AppLanguage
    Public Enum AppLanguage
        Zhcn = 0
        English = 1
    End Enum

    ''' <summary>
    ''' This is one Ethernet gateway entry: its address, its port (stored as text) and the devices
    ''' reached through it. sysGetNetDevs copies the address and port onto each of those devices.
    ''' </summary>
    Public Structure StructS2eDev
        Public IpAddr As String
        Public Port As String
        Public App_Devs() As Device
    End Structure

    ''' <summary>
    ''' This is one serial port and the devices on it. sysGetComDevs builds every device in the
    ''' entry on this same ComDev object.
    ''' </summary>
    Public Structure StructSerDev
        Public appCom As ComDev
        Public App_Devs() As Device
    End Structure

    ''' <summary>
    ''' Creates a device's parameter table, with one row per channel keyed by CHAN. For ID 3 the
    ''' table is named "[Para-&lt;model&gt;-3]". SaveParaToDbFile inserts values by position without
    ''' a column list, so this column order must match the order of its values.
    ''' </summary>
    Sub CreateDevParaTable(ByRef DB As DBEngine, ByVal ID As Byte, ByVal Model As DevLU.EnumDev, ByRef OK As Boolean)
        Dim tableSql As String = ""
        tableSql = "Create table [Para-" & Model.ToString & "-" & ID.ToString & "]("

        ' GetPara reads these columns by name, but both SaveParaToDbFile overloads depend on this
        ' exact order. A column added, removed or moved here must change there too.
        tableSql &= "[CHAN]text(10)," & _
            "[Board]text(10)," & _
            "[SN]text(10)," & _
            "[RecordInterval]byte," & _
            "[Unit]text(50)," & _
            "[LowMV]single," & _
            "[UpMV]single," & _
            "[SetValue]single," & _
            "[DalPV]single," & _
            "[PID1]integer," & _
            "[PID2]integer," & _
            "[RT]integer," & _
            "[Hy]single," & _
            "[LowOutI]single," & _
            "[UpOutI]single," & _
            "[AlmDev]single," & _
            "[AlmLow]single," & _
            "[AlmUp]single," & _
            "[FluxKp]byte," & _
            "[FluxOutPoint]byte," & _
            "[FluxAlmPoint]byte," & _
            "[FluxK]integer," & _
            "[Cut]integer," & _
            "[DisUp]single," & _
            "[DisLow]single," & _
            "[CpMode]byte," & _
            "[AlmType]byte," & _
            "[InType]integer," & _
            "[PointPlace]byte," & _
            "[Filter]byte," & _
            "[CtrMode]byte," & _
            "[SetAlm]byte," & _
            "[CtrCyc]byte," & _
            "[PosNeg]byte," & _
            "[DLP]byte," & _
            "[OutMode]byte," & _
            "[Quota]single," & _
            "[TagStr]text(20)," & _
            "[OutValue]integer," & _
            "[SegValue]integer," & _
            "[MinValue]integer," & _
            "[TempValue]single," & _
            "[PressValue]single," & _
            "[DensityValue]single," & _
            "[FreqValue]single," & _
            "CONSTRAINT PK_user PRIMARY KEY([CHAN])"
        tableSql &= ")"

        DB.SQL(tableSql, OK)

    End Sub

    ''' <summary>
    ''' Creates the value table "Model-ID", with a RecordTime column and one single column per
    ''' channel. The channel count depends on the model; a model not listed in the Select keeps
    ''' totChan at 0 and gets only RecordTime. OK reports the create, or the delete when
    ''' NeedClearValue is set.
    ''' </summary>
    Sub CreateDevValueTable(ByRef DB As DBEngine, ByVal ID As Byte, ByVal Model As DevLU.EnumDev, ByRef OK As Boolean, ByVal NeedClearValue As Boolean)
        Dim tableSql As String = ""
        Dim totChan As Integer = 0
        Dim i As Integer = 0

        OK = False
        Select Case Model
            Case DevLU.EnumDev.LU1000
                totChan = TotChannels1000
            Case DevLU.EnumDev.LU1300
                ' This case gets 4 * 8 = 32 channels, so columns PV01 to PV32.
                totChan = TotChannels1000 * 8
            Case DevLU.EnumDev.LU2100, DevLU.EnumDev.LU3000, _
                DevLU.EnumDev.LU3200, DevLU.EnumDev.LU2200, DevLU.EnumDev.LU2100V2, DevLU.EnumDev.LU3000V2, _
                DevLU.EnumDev.LU1200

                totChan = TotChannels3000
            Case DevLU.EnumDev.LU5200, DevLU.EnumDev.LU5000V2
                totChan = TotChannels5200
            Case DevLU.EnumDev.LU5000
                totChan = TotChannels5000
        End Select

        tableSql = "Create table [" & Model.ToString & "-" & ID.ToString & "]("
        tableSql &= "[RecordTime]datetime"

        For i = 1 To totChan
            ' Padding to two digits gives PV01 to PV09, then PV10 up to PV64. No model here
            ' exceeds 64, so names never need three digits.
            tableSql &= ",[" & FiledsCh & i.ToString.PadLeft(2, "0") & "]single"
        Next
        tableSql &= ")"
        DB.SQL(tableSql, OK)

        ' The delete runs even when the create reported failure, so an existing table is emptied.
        ' OK then holds the delete's result.
        If NeedClearValue Then
            tableSql = "delete * from [" & Model.ToString & "-" & ID.ToString & "]"
            DB.SQL(tableSql, OK)
        End If

    End Sub

    ''' <summary>
    ''' Same layout as CreateDevValueTable, but each PV column is memo text, holding alarm text
    ''' instead of readings. The table is always emptied after the create.
    ''' </summary>
    Sub CreateDevAlmTable(ByRef DB As DBEngine, ByVal ID As Byte, ByVal Model As DevLU.EnumDev, ByRef Ok As Boolean)
        Dim tableSql As String = ""
        Dim totChan As Integer = 0
        Dim i As Integer = 0

        Ok = False
        Select Case Model
            Case DevLU.EnumDev.LU1000
                totChan = TotChannels1000
            Case DevLU.EnumDev.LU1300
                totChan = TotChannels1000 * 8
            Case DevLU.EnumDev.LU2100, DevLU.EnumDev.LU3000, _
                DevLU.EnumDev.LU3200, DevLU.EnumDev.LU2200, DevLU.EnumDev.LU2100V2, DevLU.EnumDev.LU3000V2, _
                DevLU.EnumDev.LU1200

                totChan = TotChannels3000
            Case DevLU.EnumDev.LU5200, DevLU.EnumDev.LU5000V2
                totChan = TotChannels5200
            Case DevLU.EnumDev.LU5000
                totChan = TotChannels5000
        End Select

        tableSql = "Create table [Alm-" & Model.ToString & "-" & ID.ToString & "]("
        tableSql &= "[RecordTime]datetime"

        For i = 1 To totChan
            tableSql &= ",[" & FiledsCh & i.ToString.PadLeft(2, "0") & "] memo"
        Next
        tableSql &= ")"
        DB.SQL(tableSql, Ok)

        '清空报警
        tableSql = "delete * from [Alm-" & Model.ToString & "-" & ID.ToString & "]"
        ' This clear runs even when the create reports failure, so each call leaves the alarm
        ' table empty and Ok shows the delete's result.
        DB.SQL(tableSql, Ok)

    End Sub

    ''' <summary>
    ''' Rnd returns a value in [0, 1), so Int(Rnd() * 256) gives each component in 0 to 255. Without
    ''' a Randomize call, VB's Rnd repeats the same sequence every run.
    ''' </summary>
    Public Function RndColor() As Color
        Dim R As Integer
        Dim G As Integer
        Dim B As Integer

        R = Int(Rnd() * 256)

        G = Int(Rnd() * 256)

        B = Int(Rnd() * 256)
        Return Color.FromArgb(R, G, B)

    End Function


    Public Sub sysOpenCloseCom(ByRef comDevs() As StructSerDev, ByVal bOpen As Boolean)

    End Sub

    ''' <summary>
    ''' Rebuilds comDevs from the SerComm tree, using at most two ports (Ser1, Ser2). For each port
    ''' it reads the COM number, baud rate, parity, data bits and stop bits, then the device
    ''' entries. With bApp_Devs it also appends every device to App_Devs and opens the ports.
    ''' App_Devs must already be an array, not Nothing, because UBound is taken on it; sysGetNetDevs
    ''' or the set methods empty it first.
    ''' </summary>
    Public Sub sysGetComDevs(ByRef comDevs() As StructSerDev, ByVal bApp_Devs As Boolean)
        Dim i, j As Integer
        Dim nTemp As String = ""
        Dim nCounts As Integer = 0
        Dim strTemp() As String = New String(1) {}
        Dim aDev As Device

        nTemp = App_Res.GetNodeValue(SysSerComm)
        ' Val of an empty or missing value is 0. That makes ReDim comDevs(-1) an empty array, and
        ' the fallback further down then supplies two empty ports.
        nCounts = Val(nTemp)
        ' A stored count of 5 is cut to 2. Only Ser1 and Ser2 are ever read.
        If nCounts > 2 Then nCounts = 2

        ReDim comDevs(nCounts - 1)

        '端口
        For i = 1 To comDevs.Length

            comDevs(i - 1).appCom = New ComDev

            With comDevs(i - 1).appCom

                nTemp = App_Res.GetNodeValue(SysSerComm, DevSer & i.ToString, SysComNum)
                ' A stored value of "3" gives PortName "COM3".
                .PortName = SysComNum & nTemp
                '波特率
                nTemp = App_Res.GetNodeValue(SysSerComm, DevSer & i.ToString, SysComBaudRate)
                nTemp = nTemp.Trim

                Try
                    ' An empty or non-numeric value makes this conversion throw, so the baud rate
                    ' falls back to 9600.
                    .BaudRate = Int(nTemp)
                Catch ex As Exception
                    .BaudRate = 9600
                End Try


                '调试模式
                .DebugMode = True
                '校验
                nTemp = App_Res.GetNodeValue(SysSerComm, DevSer & i.ToString, SysComParity)
                nTemp = nTemp.Trim
                Select Case nTemp
                    ' The stored text is compared with the first three items of the parity combo
                    ' on ComForm. A settings file written in another language, or with other text,
                    ' falls through to no parity.
                    Case ComForm.ComParity1.Items(0)
                        .Parity = IO.Ports.Parity.None
                    Case ComForm.ComParity1.Items(1)
                        .Parity = IO.Ports.Parity.Odd
                    Case ComForm.ComParity1.Items(2)
                        .Parity = IO.Ports.Parity.Even
                    Case Else
                        .Parity = IO.Ports.Parity.None
                End Select

                '数据位
                nTemp = App_Res.GetNodeValue(SysSerComm, DevSer & i.ToString, SysComDataBit)
                nTemp = nTemp.Trim
                ' Only 7 or 8 data bits are accepted; any other value becomes 8.
                If nTemp <> "7" And nTemp <> "8" Then
                    nTemp = "8"
                End If

                .DataBits = nTemp
                '停止位
                nTemp = App_Res.GetNodeValue(SysSerComm, DevSer & i.ToString, SysComStopBit)
                nTemp = nTemp.Trim

                ' Only "2" selects two stop bits; everything else, including empty, gives one.
                Select Case nTemp
                    Case "1"
                        .StopBits = IO.Ports.StopBits.One
                    Case "2"
                        .StopBits = IO.Ports.StopBits.Two
                    Case Else
                        .StopBits = IO.Ports.StopBits.One
                End Select

            End With

            '设备数量
            nCounts = Val(App_Res.GetNodeValue(SysSerComm, DevSer & i.ToString))

            ' The device count comes from the Ser node's own value. A count of 0 gives an empty
            ' array, so the inner loop does not run.
            ReDim comDevs(i - 1).App_Devs(nCounts - 1)

            For j = 1 To nCounts

                ' Every device on this port is built on the same ComDev, so they all share one
                ' serial connection.
                aDev = New Device(comDevs(i - 1).appCom)

                nTemp = App_Res.GetNodeValue(SysSerComm, DevSer & i.ToString, Dev & j.ToString)
                ' Each entry is "ID;Model", with an optional third field. "5;LU5000;64" gives ID 5
                ' and sets m_Is64CH, because any third field sets the flag. An entry without a
                ' semicolon has no strTemp(1), and that line throws.
                strTemp = nTemp.Split(";"c)

                aDev.ID = Val(strTemp(0))

                ' A model name not matched here leaves Model at the Device default.
                Select Case strTemp(1)
                    Case "LU1000"
                        aDev.Model = DevLU.EnumDev.LU1000
                    Case "LU2100"
                        aDev.Model = DevLU.EnumDev.LU2100
                    Case "LU3000"
                        aDev.Model = DevLU.EnumDev.LU3000
                    Case "LU5000"
                        aDev.Model = DevLU.EnumDev.LU5000
                        If strTemp.Length > 2 Then
                            aDev.m_Is64CH = True
                        Else
                            aDev.m_Is64CH = False
                        End If
                    Case "LU5000V2"
                        aDev.Model = DevLU.EnumDev.LU5000V2
                    Case "LU5200"
                        aDev.Model = DevLU.EnumDev.LU5200
                    Case "LU3200"
                        aDev.Model = DevLU.EnumDev.LU3200
                    Case "LU2100V2"
                        aDev.Model = DevLU.EnumDev.LU2100V2
                    Case "LU2200"
                        aDev.Model = DevLU.EnumDev.LU2200
                    Case "LU3000V2"
                        aDev.Model = DevLU.EnumDev.LU3000V2
                    Case "LU1200"
                        aDev.Model = DevLU.EnumDev.LU1200
                    Case "LU1300"
                        aDev.Model = DevLU.EnumDev.LU1300
                End Select

                If bApp_Devs Then
                    ' The array grows by one for each device, so App_Devs keeps the order in which
                    ' devices are read: port by port, then device by device.
                    ReDim Preserve App_Devs(UBound(App_Devs) + 1)
                    App_Devs(UBound(App_Devs)) = aDev
                End If

                comDevs(i - 1).App_Devs(j - 1) = aDev

            Next

        Next

        ' When no port is configured, two empty ports are created. Callers can then always index 0
        ' and 1.
        If comDevs.Length = 0 Then
            ReDim comDevs(1)
            comDevs(0).appCom = New ComDev
            comDevs(0).App_Devs = New Device() {}

            comDevs(1).appCom = New ComDev
            comDevs(1).App_Devs = New Device() {}
        End If

        ' Ports are opened only when loading for the application. A call with bApp_Devs False just
        ' fills the structures.
        If bApp_Devs Then
            For i = 0 To comDevs.Length - 1
                Try
                    ' An open port is closed first so Open applies the new settings. A port that
                    ' fails to open is skipped, and the remaining ports are still opened.
                    If comDevs(i).appCom.IsOpen Then
                        comDevs(i).appCom.Close()
                    End If

                    comDevs(i).appCom.Open()
                Catch ex As Exception

                End Try
            Next
        End If

    End Sub

    ''' <summary>
    ''' Writes the port count, each port's device count and each "ID;Model[;64]" entry back under
    ''' SerComm, in the format sysGetComDevs parses, then saves the file. Port settings such as baud
    ''' rate are not written here. App_Devs is emptied at the start, so a later sysGetComDevs with
    ''' bApp_Devs can append to it.
    ''' </summary>
    Public Sub sysSetComDevs(ByVal comDevs() As StructSerDev)
        ReDim App_Devs(-1)
        Dim i, j As Integer
        Dim nTemp As String = ""
        Dim nCounts As Integer = 0

        nTemp = App_Res.GetNodeValue(SysSerComm)

        App_Res.AppendNode(SysSerComm, comDevs.Length.ToString)
        '端口
        For i = 1 To comDevs.Length

            ' A port whose device array is Nothing is stored with a count of 0.
            If comDevs(i - 1).App_Devs Is Nothing Then
                App_Res.AppendNode(SysSerComm, DevSer & i.ToString, "0")
            Else
                App_Res.AppendNode(SysSerComm, DevSer & i.ToString, comDevs(i - 1).App_Devs.Length.ToString)
                For j = 1 To comDevs(i - 1).App_Devs.Length
                    ' An ID of 7 with the 64-channel flag set produces "7;LU5000;64". Only that
                    ' model writes the third field.
                    nTemp = comDevs(i - 1).App_Devs(j - 1).ID.ToString & ";"
                    Select Case comDevs(i - 1).App_Devs(j - 1).Model
                        Case DevLU.EnumDev.LU1000
                            nTemp &= "LU1000"
                        Case DevLU.EnumDev.LU2100
                            nTemp &= "LU2100"
                        Case DevLU.EnumDev.LU3000
                            nTemp &= "LU3000"
                        Case DevLU.EnumDev.LU3200
                            nTemp &= "LU3200"
                        Case DevLU.EnumDev.LU2200
                            nTemp &= "LU2200"
                        Case DevLU.EnumDev.LU2100V2
                            nTemp &= "LU2100V2"
                        Case DevLU.EnumDev.LU3000V2
                            nTemp &= "LU3000V2"
                        Case DevLU.EnumDev.LU1200
                            nTemp &= "LU1200"
                        Case DevLU.EnumDev.LU1300
                            nTemp &= "LU1300"
                        Case DevLU.EnumDev.LU5200
                            nTemp &= "LU5200"
                        Case DevLU.EnumDev.LU5000V2
                            nTemp &= "LU5000V2"
                        Case DevLU.EnumDev.LU5000
                            nTemp &= "LU5000"
                            If comDevs(i - 1).App_Devs(j - 1).m_Is64CH Then
                                nTemp &= ";64"
                            End If

                    End Select
                    App_Res.AppendNode(SysSerComm, DevSer & i.ToString, Dev & j.ToString, nTemp)
                Next
            End If

        Next

        App_Res.Save()
    End Sub

    ''' <summary>
    ''' Ethernet counterpart of sysGetComDevs. It has no cap on the number of gateways and no
    ''' fallback when there are none. Each device is built without a ComDev and gets its gateway's
    ''' IP and port copied onto it. With bApp_Devs, App_Devs is reset to empty first and then
    ''' rebuilt. Connections are not opened here.
    ''' </summary>
    Public Sub sysGetNetDevs(ByRef netDevs() As StructS2eDev, ByVal bApp_Devs As Boolean)
        Dim i, j As Integer
        Dim nTemp As String = ""
        Dim nCounts As Integer = 0
        Dim strTemp() As String = New String(1) {}
        Dim aDev As Device

        If bApp_Devs Then
            ReDim App_Devs(-1)
        End If

        nTemp = App_Res.GetNodeValue(SysNetComm)

        nCounts = Val(nTemp)

        ReDim netDevs(nCounts - 1)

        For i = 1 To netDevs.Length
            netDevs(i - 1).IpAddr = App_Res.GetNodeValue(SysNetComm, DevS2e & i.ToString, SysNetIP)
            ' Val returns a number, which is stored back as text in the String Port. A non-numeric
            ' value becomes "0".
            netDevs(i - 1).Port = Val(App_Res.GetNodeValue(SysNetComm, DevS2e & i.ToString, SysNetPort))

            nCounts = Val(App_Res.GetNodeValue(SysNetComm, DevS2e & i.ToString))

            ' A gateway device count of 0 gives an empty array.
            ReDim netDevs(i - 1).App_Devs(nCounts - 1)

            For j = 1 To nCounts
                aDev = New Device
                nTemp = App_Res.GetNodeValue(SysNetComm, DevS2e & i.ToString, Dev & j.ToString)
                strTemp = nTemp.Split(";"c)

                aDev.ID = Val(strTemp(0))
                aDev.m_IP = netDevs(i - 1).IpAddr
                aDev.m_Port = netDevs(i - 1).Port

                ' Entries use the same "ID;Model[;extra]" format as the serial list, with the same
                ' rule that any third field marks the 64-channel variant.
                Select Case strTemp(1)
                    Case "LU1000"
                        aDev.Model = DevLU.EnumDev.LU1000
                    Case "LU2100"
                        aDev.Model = DevLU.EnumDev.LU2100
                    Case "LU3000"
                        aDev.Model = DevLU.EnumDev.LU3000
                    Case "LU3200"
                        aDev.Model = DevLU.EnumDev.LU3200
                    Case "LU5200"
                        aDev.Model = DevLU.EnumDev.LU5200
                    Case "LU5000"
                        aDev.Model = DevLU.EnumDev.LU5000
                        If strTemp.Length > 2 Then
                            aDev.m_Is64CH = True
                        Else
                            aDev.m_Is64CH = False
                        End If
                    Case "LU5000V2"
                        aDev.Model = DevLU.EnumDev.LU5000V2
                    Case "LU2100V2"
                        aDev.Model = DevLU.EnumDev.LU2100V2
                    Case "LU2200"
                        aDev.Model = DevLU.EnumDev.LU2200
                    Case "LU3000V2"
                        aDev.Model = DevLU.EnumDev.LU3000V2
                    Case "LU1200"
                        aDev.Model = DevLU.EnumDev.LU1200
                    Case "LU1300"
                        aDev.Model = DevLU.EnumDev.LU1300
                End Select

                If bApp_Devs Then
                    ReDim Preserve App_Devs(UBound(App_Devs) + 1)
                    App_Devs(UBound(App_Devs)) = aDev
                End If

                netDevs(i - 1).App_Devs(j - 1) = aDev

            Next
        Next

    End Sub

    ''' <summary>
    ''' Mirrors sysSetComDevs for gateways. It writes the count, then each gateway's IP, port and
    ''' device entries under its s2e node, and saves. App_Devs is emptied first.
    ''' </summary>
    Public Sub sysSetNetDevs(ByVal netDevs() As StructS2eDev)
        ReDim App_Devs(-1)
        Dim i, j As Integer
        Dim nTemp As String = ""
        Dim nCounts As Integer = 0

        nTemp = App_Res.GetNodeValue(SysNetComm)

        App_Res.AppendNode(SysNetComm, netDevs.Length.ToString)

        For i = 1 To netDevs.Length

            App_Res.AppendNode(SysNetComm, DevS2e & i.ToString, SysNetIP, netDevs(i - 1).IpAddr)

            App_Res.AppendNode(SysNetComm, DevS2e & i.ToString, SysNetPort, netDevs(i - 1).Port.ToString)

            ' A gateway with no device array is written with a count of 0.
            If netDevs(i - 1).App_Devs Is Nothing Then
                App_Res.AppendNode(SysNetComm, DevS2e & i.ToString, "0")
            Else
                App_Res.AppendNode(SysNetComm, DevS2e & i.ToString, netDevs(i - 1).App_Devs.Length.ToString)
                For j = 1 To netDevs(i - 1).App_Devs.Length
                    nTemp = netDevs(i - 1).App_Devs(j - 1).ID.ToString & ";"

                    Select Case netDevs(i - 1).App_Devs(j - 1).Model
                        Case DevLU.EnumDev.LU1000
                            nTemp &= "LU1000"
                        Case DevLU.EnumDev.LU2100
                            nTemp &= "LU2100"
                        Case DevLU.EnumDev.LU3000
                            nTemp &= "LU3000"
                        Case DevLU.EnumDev.LU3200
                            nTemp &= "LU3200"
                        Case DevLU.EnumDev.LU2100V2
                            nTemp &= "LU2100V2"
                        Case DevLU.EnumDev.LU1200
                            nTemp &= "LU1200"
                        Case DevLU.EnumDev.LU1300
                            nTemp &= "LU1300"
                        Case DevLU.EnumDev.LU2200
                            nTemp &= "LU2200"
                        Case DevLU.EnumDev.LU3000V2
                            nTemp &= "LU3000V2"
                        Case DevLU.EnumDev.LU5000V2
                            nTemp &= "LU5000V2"
                        Case DevLU.EnumDev.LU5200
                            nTemp &= "LU5200"
                        Case DevLU.EnumDev.LU5000
                            nTemp &= "LU5000"
                            If netDevs(i - 1).App_Devs(j - 1).m_Is64CH Then
                                nTemp &= ";64"
                            End If
                    End Select

                    App_Res.AppendNode(SysNetComm, DevS2e & i.ToString, Dev & j.ToString, nTemp)
                Next
            End If

        Next

        App_Res.Save()

    End Sub

    ''' <summary>
    ''' For every serial device and then every gateway device, calls the device's Dispose and
    ''' queries its Para table. SetPara then appends one channel per accepted row. A device whose
    ''' query fails or returns no data set is skipped and keeps the state Dispose left it in.
    ''' Ordering by CHAN is textual, but the zero-padded keys (CHAN01, CHAN02 and so on) keep it
    ''' numeric up to 99.
    ''' </summary>
    Sub GetPara()
        Dim i, j As Integer
        '构造语句
        Dim sqlString As String = ""
        Dim Ok As Boolean
        Dim aDev As Device
        Dim tb As DataTable
        Dim di As DataSet

        '串口
        For i = 0 To m_serDevs.Length - 1
            For j = 0 To m_serDevs(i).App_Devs.Length - 1
                aDev = m_serDevs(i).App_Devs(j)
                With aDev
                    .Dispose()
                    ' This column order fixes the indexes SetPara reads: 0 CHAN, 1 SN, 2 Board, 3
                    ' Unit, 4 DisUp, 5 DisLow, 6 SetValue, 7 CtrMode, 8 TagStr, 9 to 15 Out to
                    ' Density, 16 RecordInterval, 17 InType, 18 to 21 PID1, PID2, RT, Hy, 22 PointPlace.
                    sqlString = "select " & PreChan & _
                    ",SN,Board,Unit,DisUp,DisLow,SetValue,CtrMode,TagStr,OutValue,SegValue,MinValue,TempValue,PressValue,FreqValue,DensityValue" & _
                    ",RecordInterval,InType,PID1,PID2,RT,Hy,PointPlace" & _
                    " from [Para-" & .Model.ToString & "-" & .ID.ToString & "]  order by " & PreChan
                    di = App_DB.SQL(sqlString, Ok)
                    If Ok Then
                        ' Continue For moves on to the next device in this port's list.
                        If di Is Nothing Then Continue For
                        tb = di.Tables(0)

                        SetPara(m_serDevs(i).App_Devs(j), tb)

                    End If
                End With
            Next
        Next
        '以太网
        For i = 0 To m_s2eDevs.Length - 1
            For j = 0 To m_s2eDevs(i).App_Devs.Length - 1
                aDev = m_s2eDevs(i).App_Devs(j)
                With aDev
                    .Dispose()

                    ' This must keep the same column order as the serial query, because SetPara
                    ' reads by index.
                    sqlString = "select " & PreChan & _
                    ",SN,Board,Unit,DisUp,DisLow,SetValue,CtrMode,TagStr,OutValue,SegValue,MinValue,TempValue,PressValue,FreqValue,DensityValue" & _
                    ",RecordInterval,InType,PID1,PID2,RT,Hy,PointPlace" & _
                    " from [Para-" & .Model.ToString & "-" & .ID.ToString & "]  order by " & PreChan
                    di = App_DB.SQL(sqlString, Ok)
                    If Ok Then
                        If di Is Nothing Then Continue For
                        tb = di.Tables(0)

                        SetPara(m_s2eDevs(i).App_Devs(j), tb)

                    End If
                End With
            Next
        Next

    End Sub


    ''' <summary>
    ''' Turns a stored signal index into a signal name. The list is chosen by model: models whose
    ''' enum value is at or above LU5000's use the first list. With the second list, index 8 gives
    ''' "Pt100". A value that cannot convert to Integer, or an index past the end of the list,
    ''' returns an empty string.
    ''' </summary>
    Private Function GetSingal(ByVal ind As Object, ByVal m As DevLU.EnumDev) As String
        Dim strTemp() As String = New String(2) {}
        Dim ind1 As Integer = 0
        Dim tempStr As String = ""
        Dim Signal As String

        Try
            ind1 = ind
        Catch ex As Exception
            Return tempStr
        End Try

        If m >= DevLU.EnumDev.LU5000 Then
            Signal = "WRe;S;R;B;K;N;E;J;T;Pt100;Cu50;Cu100;MVXXX;LESXXX;3PRES;0-10V;0-5V;1-5V;4-20MA;0-10MA;VXXX;MAXXX"
        Else
            Signal = "K;S;B;T;E;J;WRe;N;Pt100;Cu50;Cu100; ;0-75mV; ;0-5V/10V;1-5V;4-20mA;0-10mA;0-20mA;0-10mV"
        End If

        strTemp = Signal.Split(";"c)

        If ind1 < strTemp.Length Then
            tempStr = strTemp(ind1)
        End If

        Return tempStr

    End Function

    ''' <summary>
    ''' Turns a stored unit index into unit text from the ChanUnit setting. If that setting is
    ''' empty, a default list is written and saved, so every later call reads the stored list. With
    ''' the default list, index 0 gives "℃" and index 2 gives "m3/h". A non-convertible or
    ''' out-of-range index returns an empty string.
    ''' </summary>
    Public Function GetUnit(ByVal ind As Object) As String

        Dim strTemp() As String = New String(2) {}
        Dim ind1 As Integer = 0
        Dim tempStr As String = ""
        Dim Signal As String

        Try
            ind1 = ind
        Catch ex As Exception
            Return tempStr
        End Try

        Signal = App_Res.GetNodeValue(SysPart, "ChanUnit")

        If Signal = "" Then
            Signal = "℃;％;m3/h;Km3/h;Kg/h;t/h;r/min;Pa;KPa;MPa;mm;PH;Hz;KHz;mA;A;KA;mV;V;KV;W;KW;KWh;V*A;KV*A;mL;L;g;Kg;L/S;PPm"
            App_Res.AppendNode(SysPart, "ChanUnit", Signal)
            App_Res.Save()
        End If

        strTemp = Signal.Split(";"c)

        If ind1 < strTemp.Length Then
            tempStr = strTemp(ind1)
        End If

        Return tempStr

    End Function


    ''' <summary>
    ''' Turns each row of a Para query into a channel and appends it to Dev. Columns are read by
    ''' position, in GetPara's order. aChan is declared once, outside the loop. So if a conversion
    ''' inside the Try fails, the fields after it keep whatever the previous row left.
    ''' Dev.MostUpRang and MostLowRang only widen, to cover every channel's range.
    ''' </summary>
    Sub SetPara(ByRef Dev As Device, ByRef Tb As DataTable)
        Dim i As Integer = 0
        Dim aChan As Device.ChannelType

        If Tb Is Nothing Then Exit Sub
        If Tb.Rows.Count = 0 Then Exit Sub

        For i = 0 To Tb.Rows.Count - 1
            aChan.Alarm = ""
            aChan.chColor = RndColor()

            aChan.Pile = Single.NaN
            aChan.Data = Single.NaN

            '通道
            aChan.ch = Val(Tb.Rows(i)(0).ToString.Replace(PreChan, ""))
            '板卡型号
            Select Case Tb.Rows(i)(2).ToString
                Case "LU901"
                    aChan.Board = DevLU.EnumBoard.LU901
                Case "LU906"
                    aChan.Board = DevLU.EnumBoard.LU906
                    ' For these three boards, only odd-numbered rows become channels. CHAN03 is
                    ' kept and CHAN04 is skipped entirely, so the device gets one channel per
                    ' pair.
                    If aChan.ch Mod 2 = 0 Then 'One Chan
                        Continue For
                    End If
                Case "LU960"
                    aChan.Board = DevLU.EnumBoard.LU960
                    If aChan.ch Mod 2 = 0 Then 'One Chan
                        Continue For
                    End If
                Case "LU50"
                    aChan.Board = DevLU.EnumBoard.LU50
                    If aChan.ch Mod 2 = 0 Then 'One Chan
                        Continue For
                    End If

                Case "LU921"
                    aChan.Board = DevLU.EnumBoard.LU921
                Case "LU926"
                    aChan.Board = DevLU.EnumBoard.LU926

                Case "LU962"
                    aChan.Board = DevLU.EnumBoard.LU962

                Case Else
                    ' Any other board text, including empty, is treated as LU962.
                    aChan.Board = DevLU.EnumBoard.LU962 'Invalid
                    '还有LU955
            End Select

            aChan.SN = ""
            ' For non-LU50 boards the signal name comes from the SN column through GetSingal. For
            ' LU50 it comes from the last digit of InType, column 17: InType 12 ends in 2 and
            ' gives "4-20mA". A last digit outside 0 to 4 leaves SN empty.
            If aChan.Board <> DevLU.EnumBoard.LU50 Then
                If IsDBNull(Tb.Rows(i)(1)) = False Then
                    aChan.SN = GetSingal(Tb.Rows(i)(1), Dev.Model)
                End If
            ElseIf IsDBNull(Tb.Rows(i)(17)) = False Then
                Dim sn As Integer = 0
                sn = Tb.Rows(i)(17)
                Select Case Right(sn.ToString, 1)
                    Case "0"
                        aChan.SN = "Fr"
                    Case "1"
                        aChan.SN = "0-10mA"
                    Case "2"
                        aChan.SN = "4-20mA"
                    Case "3"
                        aChan.SN = "0-5V"
                    Case "4"
                        aChan.SN = "1-5V"
                End Select
            End If

            aChan.Unit = ""
            '单位等
            If IsDBNull(Tb.Rows(i)(3)) = False Then
                aChan.Unit = GetUnit(Tb.Rows(i)(3))
            End If

            aChan.UpRang = 0
            If IsDBNull(Tb.Rows(i)(4)) = False Then
                aChan.UpRang = Tb.Rows(i)(4)
            End If

            ' These running extremes make the device's range span all its channels. A channel
            ' whose DisUp is null counts as 0.
            If aChan.UpRang > Dev.MostUpRang Then
                Dev.MostUpRang = aChan.UpRang
            End If

            aChan.LowRang = 0
            If IsDBNull(Tb.Rows(i)(5)) = False Then
                aChan.LowRang = Tb.Rows(i)(5)
            End If

            If aChan.LowRang < Dev.MostLowRang Then
                Dev.MostLowRang = aChan.LowRang
            End If

            aChan.SetValue = ""
            If IsDBNull(Tb.Rows(i)(6)) = False Then
                aChan.SetValue = Tb.Rows(i)(6).ToString
            End If

            aChan.ctrMode = ""
            If IsDBNull(Tb.Rows(i)(7)) = False Then

                Select Case Tb.Rows(i)(7)
                    Case 0
                        aChan.ctrMode = "位式"
                    Case 1
                        aChan.ctrMode = "PID"
                    Case 2
                        aChan.ctrMode = "自整定"
                    Case 3
                        aChan.ctrMode = "手动"
                    Case Else
                        aChan.ctrMode = ""
                End Select

                aChan.ctrMode = Tb.Rows(i)(7).ToString
            End If

            aChan.Tag = ""
            ' Tag through PointPlace are read inside this Try, so a bad value there does not stop
            ' the channel from being added.
            Try
                If IsDBNull(Tb.Rows(i)(8)) = False Then
                    aChan.Tag = Tb.Rows(i)(8).ToString
                End If

                aChan.Out = ""
                If IsDBNull(Tb.Rows(i)(9)) = False Then
                    aChan.Out = Tb.Rows(i)(9).ToString
                End If

                aChan.Seg = ""
                If IsDBNull(Tb.Rows(i)(10)) = False Then
                    aChan.Seg = Tb.Rows(i)(10).ToString
                End If

                aChan.Min = ""
                If IsDBNull(Tb.Rows(i)(11)) = False Then
                    aChan.Min = Tb.Rows(i)(11).ToString
                End If

                aChan.Temp = ""
                If IsDBNull(Tb.Rows(i)(12)) = False Then
                    aChan.Temp = Tb.Rows(i)(12).ToString
                End If

                aChan.Press = ""
                If IsDBNull(Tb.Rows(i)(13)) = False Then
                    aChan.Press = Tb.Rows(i)(13).ToString
                End If

                aChan.Freq = ""
                If IsDBNull(Tb.Rows(i)(14)) = False Then
                    aChan.Freq = Tb.Rows(i)(14).ToString
                End If

                aChan.Density = ""
                If IsDBNull(Tb.Rows(i)(15)) = False Then
                    aChan.Density = Tb.Rows(i)(15).ToString
                End If

                aChan.RecordInterval = 0
                If IsDBNull(Tb.Rows(i)(16)) = False Then
                    aChan.RecordInterval = Tb.Rows(i)(16)
                End If

                aChan.AM1 = 0
                If IsDBNull(Tb.Rows(i)(18)) = False Then
                    aChan.AM1 = Tb.Rows(i)(18)
                End If

                aChan.AM2 = 0
                If IsDBNull(Tb.Rows(i)(19)) = False Then
                    aChan.AM2 = Tb.Rows(i)(19)
                End If

                aChan.AM3 = 0
                If IsDBNull(Tb.Rows(i)(20)) = False Then
                    aChan.AM3 = Tb.Rows(i)(20)
                End If

                aChan.AM4 = 0
                If IsDBNull(Tb.Rows(i)(21)) = False Then
                    aChan.AM4 = Tb.Rows(i)(21)
                End If

                aChan.PointPlace = 0
                If IsDBNull(Tb.Rows(i)(22)) = False Then
                    aChan.PointPlace = Tb.Rows(i)(22)
                End If
            Catch ex As Exception
            End Try

            aChan.Alarm = AlmNo

            ' Growing by one and then writing the last index appends channels in row order. The
            ' channel index is therefore not the CHAN number when rows are skipped.
            Dev.AddChannels(1)
            Dev.SetChannel(Dev.ChannelLength - 1, aChan)

        Next


    End Sub

    ''' <summary>
    ''' Replaces one channel's row in the device's Para table: it deletes the row with the matching
    ''' CHAN, then inserts the full row by position. P0_CHANID 0 maps to "CHAN01". Text fields are
    ''' wrapped in double quotes with embedded quotes doubled. The last four values follow the
    ''' table's column order: TempValue, PressValue, DensityValue, FreqValue.
    ''' </summary>
    Sub SaveParaToDbFile(ByRef Dev As Device, ByRef para As DevLU.StructParam, ByVal Out As Integer, ByVal Seg As Integer, ByVal Min As Integer, ByVal Temp As Single, ByVal Press As Single, ByVal Freq As Single, ByVal Density As Single, ByVal Tag As String)
        Dim Ok As Boolean
        '删除原有参数
        Dim sqlString As String = ""
        sqlString = "delete * from [Para-" & Dev.Model.ToString & "-" & Dev.ID.ToString & "] where CHAN=""CHAN" & (para.P0_CHANID + 1).ToString.PadLeft(2, "0"c) & """"
        App_DB.SQL(sqlString, Ok)

        '写入参数
        sqlString = "insert into [Para-" & Dev.Model.ToString & "-" & Dev.ID.ToString & "] values("

        sqlString &= """CHAN" & (para.P0_CHANID + 1).ToString.PadLeft(2, "0"c) & """"

        sqlString &= ",""" & para.P1_ControlBoard.ToString & """,""" & _
            Replace(para.P2_SignalType, """", """""") & """," & _
            para.P3_RecordInterval.ToString & "," & _
            """" & Replace(para.P4_ProjUnit, """", """""") & """," & _
            para.P5_LowRang.ToString & "," & _
            para.p6_UpRang.ToString & "," & _
            para.p7_SettingValue.ToString & "," & _
            para.P8_ModifyValue.ToString & "," & _
            para.P9_PID1.ToString & "," & _
            para.Pa_PID2.ToString & "," & _
            para.Pb_RT.ToString & "," & _
            para.Pc_ComeAndGoValue.ToString & "," & _
            para.Pd_EleOutLowRang.ToString & "," & _
            para.Pe_EleOutUpRang.ToString & "," & _
            para.Pf_DAO.ToString & "," & _
            para.Pg_LowAlarm.ToString & "," & _
            para.Ph_UpAlarm.ToString & "," & _
            para.Pi_ConstModulusUint.ToString & "," & _
            para.Pj_ConstModulusOutPoint.ToString & "," & _
            para.Pk_ConstModulusAlarmPoint.ToString & "," & _
            para.Pm_ConstFlux.ToString & "," & _
            para.Pn_CutSmallInfo.ToString & "," & _
            para.Po_ShowUpRang.ToString & "," & _
            para.Pp_ShowDownRang.ToString & "," & _
            para.Pq_CompensateMode.ToString & "," & _
            para.Pr_AlarmType.ToString & "," & _
            para.Ps_InputMode.ToString & "," & _
            para.Pt_PositAndNeg.ToString & "," & _
            para.Pu_FilterModulus.ToString & "," & _
            para.Pv_ControlMode.ToString & "," & _
            para.Pw_SettingAlarm.ToString & "," & _
            para.Px_ControlCyc.ToString & "," & _
            para.Py_ColdRedeem.ToString & "," & _
            para.Pz_OvershootControl.ToString & "," & _
            para.R1_50MOutMode.ToString & "," & _
            para.R2_RationFilling.ToString & ",""" & _
            Replace(Tag, """", """""") & """," & _
            Out.ToString & "," & _
            Seg.ToString & "," & _
            Min.ToString & ","

        ' In input mode 1 the pressure is stored divided by 100, so 250 is saved as 2.5.
        If para.Ps_InputMode = 1 Then
            Press = Press / 100
        End If

        sqlString &= Temp.ToString & "," & _
                Press.ToString & "," & _
                Density.ToString & "," & _
                Freq.ToString & ")"

        App_DB.SQL(sqlString, Ok)

        If Ok = False Then
            ' The failure message includes the data engine's last error text.
            MsgBox(App_DB.GetLastError() & "SaveParaToDbFile,保存通道参数失败！请联系系统开发人员！")
        End If

    End Sub

    ''' <summary>
    ''' Variant for an explicit database, used when a channel has no live readings. The delete and
    ''' insert match the other overload, but the eight columns from TagStr to FreqValue are filled
    ''' with 0. Ok reports the insert.
    ''' </summary>
    Sub SaveParaToDbFile(ByRef DB As DBEngine, ByVal ID As Byte, ByVal Model As DevLU.EnumDev, ByRef Ok As Boolean, ByRef para As DevLU.StructParam)
        Dim tableSql As String = ""

        '删除原有参数
        tableSql = "delete * from [Para-" & Model.ToString & "-" & ID.ToString & "] where CHAN=""CHAN" & (para.P0_CHANID + 1).ToString.PadLeft(2, "0"c) & """"
        DB.SQL(tableSql, Ok)

        '写入参数
        tableSql = "insert into [Para-" & Model.ToString & "-" & ID.ToString & "] values("

        tableSql &= """CHAN" & (para.P0_CHANID + 1).ToString.PadLeft(2, "0"c) & """"

        tableSql &= ",""" & para.P1_ControlBoard.ToString & """,""" & _
            Replace(para.P2_SignalType, """", """""") & """," & _
            para.P3_RecordInterval.ToString & "," & _
            """" & Replace(para.P4_ProjUnit, """", """""") & """," & _
            para.P5_LowRang.ToString & "," & _
            para.p6_UpRang.ToString & "," & _
            para.p7_SettingValue.ToString & "," & _
            para.P8_ModifyValue.ToString & "," & _
            para.P9_PID1.ToString & "," & _
            para.Pa_PID2.ToString & "," & _
            para.Pb_RT.ToString & "," & _
            para.Pc_ComeAndGoValue.ToString & "," & _
            para.Pd_EleOutLowRang.ToString & "," & _
            para.Pe_EleOutUpRang.ToString & "," & _
            para.Pf_DAO.ToString & "," & _
            para.Pg_LowAlarm.ToString & "," & _
            para.Ph_UpAlarm.ToString & "," & _
            para.Pi_ConstModulusUint.ToString & "," & _
            para.Pj_ConstModulusOutPoint.ToString & "," & _
            para.Pk_ConstModulusAlarmPoint.ToString & "," & _
            para.Pm_ConstFlux.ToString & "," & _
            para.Pn_CutSmallInfo.ToString & "," & _
            para.Po_ShowUpRang.ToString & "," & _
            para.Pp_ShowDownRang.ToString & "," & _
            para.Pq_CompensateMode.ToString & "," & _
            para.Pr_AlarmType.ToString & "," & _
            para.Ps_InputMode.ToString & "," & _
            para.Pt_PositAndNeg.ToString & "," & _
            para.Pu_FilterModulus.ToString & "," & _
            para.Pv_ControlMode.ToString & "," & _
            para.Pw_SettingAlarm.ToString & "," & _
            para.Px_ControlCyc.ToString & "," & _
            para.Py_ColdRedeem.ToString & "," & _
            para.Pz_OvershootControl.ToString & "," & _
            para.R1_50MOutMode.ToString & "," & _
            para.R2_RationFilling.ToString & ","

        tableSql &= "0,0,0,0,0,0,0,0)"

        DB.SQL(tableSql, Ok)

    End Sub

    ''' <summary>
    ''' When App_DB reaches cFileLen megabytes (100 gives 104857600 bytes), the data file is
    ''' compacted and disconnected, then copied to TmpNow.mdb. now.mdb is renamed to an archive
    ''' named "yyyyMMddHHmmss-yyyyMMddHHmmss.mdb", from SetTime to now. The copy is then renamed to
    ''' now.mdb and reconnected, and DeleteTable trims its tables.
    ''' </summary>
    Sub CheckDataFileLen()
        Dim strTemp() As String
        If App_DB.DBSize >= (cFileLen * 1024 * 1024) Then

            App_DB.ReduceDBS("")
            App_DB.Disconnect()

            ' A leftover temporary file is removed first, because CopyFile without overwrite
            ' throws when the target exists.
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Data\TmpNow.mdb") Then
                My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\Data\TmpNow.mdb")
            End If
            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\Data\now.mdb", Application.StartupPath & "\Data\TmpNow.mdb")

            ' The Static initializer runs only on the first rotation of a run, taking now.mdb's
            ' creation time. The reset at the end then makes each later archive begin where the
            ' previous one ended.
            Static SetTime As Date = My.Computer.FileSystem.GetFileInfo(Application.StartupPath & "\Data\now.mdb").CreationTime

            Dim tempTime As Date = Now()
            Dim newFileName As String

            newFileName = SetTime.Year.ToString & SetTime.Month.ToString.PadLeft(2, "0"c) & _
                SetTime.Day.ToString.PadLeft(2, "0"c) & SetTime.Hour.ToString.PadLeft(2, "0"c) & _
                SetTime.Minute.ToString.PadLeft(2, "0"c) & SetTime.Second.ToString.PadLeft(2, "0"c) & "-"

            newFileName &= tempTime.Year & tempTime.Month.ToString.PadLeft(2, "0"c) & _
                tempTime.Day.ToString.PadLeft(2, "0"c) & tempTime.Hour.ToString.PadLeft(2, "0"c) & _
                tempTime.Minute.ToString.PadLeft(2, "0"c) & tempTime.Second.ToString.PadLeft(2, "0"c) & ".mdb"

            My.Computer.FileSystem.RenameFile(Application.StartupPath & "\Data\now.mdb", newFileName)
            My.Computer.FileSystem.RenameFile(Application.StartupPath & "\Data\TmpNow.mdb", "now.mdb")

            ' The table names are read from the new now.mdb before App_DB reconnects. OptDBS
            ' returns Nothing on failure, and DeleteTable then does nothing.
            strTemp = OptDBS(Application.StartupPath & "\Data\now.mdb")

            App_DB.Connect("")

            DeleteTable(strTemp)

            SetTime = tempTime

        End If

    End Sub

    ''' <summary>
    ''' Lists the user tables of a Jet database. It opens its own connection and reads the Tables
    ''' schema rowset filtered to TABLE type, in which column 2 is the table name and column 3 the
    ''' type. It returns the names as a String array, an empty array when there are none, or Nothing
    ''' when the file is missing or anything throws.
    ''' </summary>
    Public Function OptDBS(ByVal FilePath As String, Optional ByVal Pwd As String = "") As Array
        If Not My.Computer.FileSystem.FileExists(FilePath) Then
            Return Nothing
        End If

        Dim I As Integer
        Dim MyDBSConn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FilePath & ";Jet OLEDB:Database Password=" & Pwd)
        Dim MyDBS_Table As DataTable

        Try
            MyDBSConn.Open()
            MyDBS_Table = MyDBSConn.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
            MyDBSConn.Close()

            I = 0

            Dim name(-1) As String
            For I = 0 To MyDBS_Table.Rows.Count - 1
                If MyDBS_Table.Rows(I)(3).ToString = "TABLE" Then
                    ReDim Preserve name(UBound(name) + 1)
                    name(UBound(name)) = MyDBS_Table.Rows(I)(2)

                End If
            Next
            Return name
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Builds the three expected table names for each device in App_Devs: "Model-ID",
    ''' "Para-Model-ID" and "Alm-Model-ID". Matching value and alarm tables are emptied, Para tables
    ''' (the names starting with "P") keep their rows, and any table not matched is dropped. The
    ''' file is compacted at the end. With no configured devices, every listed table is dropped.
    ''' </summary>
    Private Sub DeleteTable(ByVal UserTableName() As String)

        If UserTableName Is Nothing Then Exit Sub
        If UserTableName.Length = 0 Then Exit Sub

        Dim i, totC As Integer
        Dim sqlString As String = ""
        Dim name() As String
        Dim j As Integer
        Dim bflag As Boolean

        totC = App_Devs.Length
        ' Three slots per device: value table at i * 3, Para at i * 3 + 1, alarm at i * 3 + 2.
        ReDim name(totC * 3 - 1)

        For i = 0 To totC - 1
            name(i * 3) = App_Devs(i).Model.ToString & "-" & App_Devs(i).ID.ToString
            name(i * 3 + 1) = "Para-" & name(i * 3)
            name(i * 3 + 2) = "Alm-" & name(i * 3)
        Next


        For i = 0 To UBound(UserTableName)
            bflag = False
            For j = 0 To UBound(name)
                If UserTableName(i) = name(j) Then
                    bflag = True
                    Exit For
                End If
            Next

            If bflag Then
                If UserTableName(i).Substring(0, 1) <> "P" Then
                    sqlString = "delete * from [" & UserTableName(i) & "]"
                    App_DB.SQL(sqlString, bflag)
                End If
            Else
                sqlString = "drop table [" & UserTableName(i) & "]"
                App_DB.SQL(sqlString, bflag)
            End If

        Next

        App_DB.ReduceDBS("")

    End Sub

    ''' <summary>
    ''' Exports a DataTable to a new .xls file through the Jet Excel driver. The four messages come
    ''' from the language file, and defaults are seeded and saved when missing. Empty or oversized
    ''' tables are refused before the save dialog appears. The sheet takes the file's name, each
    ''' column is created as text, and rows are inserted one INSERT at a time with values passed
    ''' through ChangeChar.
    ''' </summary>
    Public Sub DtToXls(ByVal Table As DataTable, ByVal DefFileName As String)
        Dim objExecl As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection            '建立连接
        Dim objCmd As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand
        Dim objResult As DataTable = New DataTable                                                        '信息对象
        Dim iCount As Integer
        Dim strSQL As String

        Dim i, j As Integer
        Dim LinkStr As String = ""
        Dim f As Object = New Object
        Dim execlName As String
        Dim noDataMsg, tooManyRowsMsg, failMsg, okMsg As String
        Dim dlg1 As SaveFileDialog
        Dim tmpstr As String

        noDataMsg = "导出错误,数据为空"
        tooManyRowsMsg = "xls文档最多存储65535条数据,请重设查询时间段"
        okMsg = "导出成功"
        failMsg = "导出失败"


        tmpstr = ""
        tmpstr = SysLanguage.App_LngRes.GetNodeValue(SysPart, "NoData")
        tmpstr = tmpstr.Trim
        If tmpstr = "" Then
            tmpstr = noDataMsg
            SysLanguage.App_LngRes.AppendNode(SysPart, "NoData", tmpstr)
        End If
        noDataMsg = tmpstr

        tmpstr = SysLanguage.App_LngRes.GetNodeValue(SysPart, "OverRecord")
        tmpstr = tmpstr.Trim
        If tmpstr = "" Then
            tmpstr = tooManyRowsMsg
            SysLanguage.App_LngRes.AppendNode(SysPart, "OverRecord", tmpstr)
        End If
        tooManyRowsMsg = tmpstr

        tmpstr = SysLanguage.App_LngRes.GetNodeValue(SysPart, "ExptSuccess")
        tmpstr = tmpstr.Trim
        If tmpstr = "" Then
            tmpstr = okMsg
            SysLanguage.App_LngRes.AppendNode(SysPart, "ExptSuccess", tmpstr)
        End If
        okMsg = tmpstr

        tmpstr = SysLanguage.App_LngRes.GetNodeValue(SysPart, "ExptFail")
        tmpstr = tmpstr.Trim
        If tmpstr = "" Then
            tmpstr = failMsg
            SysLanguage.App_LngRes.AppendNode(SysPart, "ExptFail", tmpstr)
        End If
        failMsg = tmpstr
        SysLanguage.App_LngRes.Save()


        If Table Is Nothing Then
            MsgBox(noDataMsg, MsgBoxStyle.Critical)
            Exit Sub
        End If

        objResult = Table
        If objResult.Rows.Count = 0 Then
            MsgBox(noDataMsg, MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' One header row plus 65535 data rows fill the 65536-row sheet of the Excel 8.0 format.
        If Table.Rows.Count > 65535 Then
            MsgBox(tooManyRowsMsg)
            Exit Sub
        End If

        execlName = ""

        dlg1 = New SaveFileDialog
        dlg1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        dlg1.Filter = ".xls|*.xls"
        dlg1.FileName = DefFileName

        If dlg1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            execlName = dlg1.FileName
        End If

        If execlName = "" Then
            Exit Sub
        End If

        ' The loop leaves LinkStr as the text after the last backslash or slash, the file name with
        ' its extension.
        i = 0
        Do While i <> -1
            i = execlName.IndexOfAny("\/".ToCharArray(), i + 1)
            If i <> -1 Then LinkStr = execlName.Substring(i + 1, execlName.Length - i - 1)
        Loop

        ' The last four characters are cut off, so "report.xls" gives the sheet name "report".
        ' This relies on the four-character ".xls" extension that the dialog filter gives.
        LinkStr = LinkStr.Substring(0, LinkStr.Length - 4)

        ' An existing file is deleted first, so CREATE TABLE starts from an empty workbook instead
        ' of adding to an old sheet.
        If Dir(execlName) <> "" Then Kill(execlName)
        Try
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            objExecl.ConnectionString = "Provider=Microsoft.Jet.OleDb.4.0;Data Source=" & execlName & ";Extended ProPerties=""Excel 8.0;HDR=Yes;"""
            objExecl.Open()

            objCmd.Connection = objExecl
            objCmd.CommandType = CommandType.Text

            strSQL = "CREATE TABLE [" & LinkStr & "]("

            For iCount = 0 To (objResult.Columns.Count - 1)
                If iCount <> (objResult.Columns.Count - 1) Then

                    strSQL = strSQL + ChangeChar(objResult.Columns(iCount).Caption) & " text,"
                Else

                    strSQL = strSQL + ChangeChar(objResult.Columns(iCount).Caption) & " text)"
                End If
            Next                        '建立表

            objCmd.CommandText = strSQL
            objCmd.ExecuteNonQuery()
            For iCount = 0 To (objResult.Rows.Count - 1)
                strSQL = "INSERT INTO [" & LinkStr & "] VALUES('"
                For j = 0 To (objResult.Columns.Count - 1)
                    If j <> (objResult.Columns.Count - 1) Then

                        ' Every value goes in as quoted text. ChangeChar doubles single quotes and
                        ' turns DBNull into a single space.
                        strSQL = strSQL + ChangeChar(objResult.Rows(iCount).Item(j)) & "','"
                    Else

                        strSQL = strSQL + ChangeChar(objResult.Rows(iCount).Item(j)) & "')"
                    End If
                Next

                objCmd.CommandText = strSQL
                objCmd.ExecuteNonQuery()

            Next                              '导入数据

            MsgBox(okMsg)

        Catch ex As Exception

            ' Any exception reports failure. Rows inserted before it stay in the file, and the
            ' connection is still closed in Finally.
            MsgBox(failMsg)
        Finally
            objCmd.Dispose()
            objExecl.Close()
            objExecl.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal. DBNull becomes one space, and a single
    ''' quote becomes two.
    ''' </summary>
    Function ChangeChar(ByVal Sqlchar As Object) As String
        If Convert.IsDBNull(Sqlchar) Then
            ChangeChar = " "

        Else

            Dim StrReader As String = Replace(Sqlchar, "'", "''")
            StrReader = Replace(StrReader, " ¦", "_")
            ChangeChar = StrReader

        End If

    End Function

    ''' <summary>
    ''' Splits a 16-bit value into its high and low bytes: &amp;H1234 gives H_Byte &amp;H12 and
    ''' L_Byte &amp;H34. For a negative Int16 the shift brings in sign bits, but And &amp;HFF masks
    ''' them, so -2 gives &amp;HFF and &amp;HFE.
    ''' </summary>
    Sub Int16BitToBytes(ByRef value As Int16, ByRef H_Byte As Byte, ByRef L_Byte As Byte)
        H_Byte = (value >> 8) And &HFF
        L_Byte = (value) And &HFF
    End Sub

    Sub Int16BitToBytes(ByRef value As UInt16, ByRef H_Byte As Byte, ByRef L_Byte As Byte)
        H_Byte = (value >> 8) And &HFF
        L_Byte = (value) And &HFF
    End Sub

    ''' <summary>
    ''' Replaces the single image in BitMapInfo. It clears the table through AppSysDB, reads the
    ''' whole file into a buffer, and inserts the bytes as a VarBinary parameter over a separate
    ''' connection to SysData.mdb. AppSysDB is disconnected before that connection opens and
    ''' reconnected in Finally, whether or not the insert succeeds.
    ''' </summary>
    Sub InsertBmp(ByVal Image As String)
        Dim stream As System.IO.FileStream
        Dim buff() As Byte
        Dim Con As System.Data.OleDb.OleDbConnection
        Dim Com As System.Data.OleDb.OleDbCommand
        Dim SQLstr As String
        Dim tmpStr As String = ""
        Dim Ok As Boolean
        Dim tb As DataSet

        tmpStr = "delete * from BitMapInfo"
        tb = AppSysDB.SQL(tmpStr, Ok)

        stream = New System.IO.FileStream(Image, IO.FileMode.Open, IO.FileAccess.Read)
        ' The buffer is sized to the file's length, so a zero-length file gives an empty buffer.
        ReDim buff(stream.Length - 1)
        stream.Read(buff, 0, stream.Length)

        Con = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\SysData.mdb;Jet OLEDB:Database Password=<db-password>")
        SQLstr = "INSERT INTO BitMapInfo(InfoBitMap) VALUES (@InfoBitMap)"
        Com = New System.Data.OleDb.OleDbCommand(SQLstr, Con)
        Com.Parameters.Add("@InfoBitMap", OleDb.OleDbType.VarBinary)
        Com.Parameters("@InfoBitMap").Value = buff
        Try
            AppSysDB.Disconnect()

            Com.Connection.Open()
            Com.ExecuteNonQuery()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            Com.Connection.Close()
            Com.Dispose()
            Con.Dispose()

            AppSysDB.Connect("<db-password>")
        End Try

        stream.Close()
    End Sub

    ''' <summary>
    ''' Waits at least m_nSleepTime milliseconds. It sleeps 1 ms and pumps Windows messages on each
    ''' pass, so the UI keeps responding during the wait.
    ''' </summary>
    Public Sub sysDoEvents(ByVal m_nSleepTime As Integer)
        Dim nStartTime As Integer

        nStartTime = Environment.TickCount

        ' Masking the difference to 32 bits keeps elapsed time right across a TickCount wrap. A
        ' start of 2147483000 and a current -2147483000 differ by -4294966000, which masks to 1296
        ' ms.
        While (((CLng(Environment.TickCount) - nStartTime) And &HFFFFFFFFL) < m_nSleepTime)

            Threading.Thread.Sleep(1)
            Application.DoEvents()
        End While

    End Sub


    ''' <summary>
    ''' Reads a text from the language file. When the text is empty, the given default is written,
    ''' saved and returned, so later calls find it stored.
    ''' </summary>
    Public Function SysGetNodeValue(ByVal root As String, ByVal node As String, ByVal def As String) As String
        Dim tmpStr As String

        tmpStr = SysLanguage.App_LngRes.GetNodeValue(root, node)
        If tmpStr = "" Then
            tmpStr = def
            SysLanguage.App_LngRes.AppendNode(root, node, tmpStr)
            SysLanguage.App_LngRes.Save()
        End If

        Return tmpStr

    End Function


    ''' <summary>
    ''' Loads the language file and the sleep-time and file-size limits, then connects the data
    ''' database. Call it before anything that uses App_DB or ReadSleepTime.
    ''' </summary>
    Sub InitPara()
        Dim tmpStr As String = ""

        tmpStr = App_Res.GetNodeValue(Sys.SysPart, Sys.SysLng)
        tmpStr = tmpStr.ToLower
        ' Only "english" and "zhcn" are kept, in lower case. Anything else, including empty,
        ' selects the English file.
        If tmpStr <> "english" And tmpStr <> "zhcn" Then
            tmpStr = "English"
        End If

        SysLanguage.App_LngRes.Disconnect()
        SysLanguage.App_LngRes.XmlFile = SysLanguage.LngFile & tmpStr & ".xml"
        SysLanguage.App_LngRes.Connction()

        tmpStr = App_Res.GetNodeValue(SysPart, SysSleepTime)
        ' The sleep time must be 1 to 1000; otherwise the current default of 350 is written back.
        ' That change is only saved if the file-length check below also saves.
        If Val(tmpStr) < 1 Or Val(tmpStr) > 1000 Then    '设置小于1时设置默认值350
            tmpStr = ReadSleepTime.ToString
            App_Res.AppendNode(SysPart, SysSleepTime, tmpStr)
        End If
        ReadSleepTime = tmpStr

        tmpStr = App_Res.GetNodeValue(SysPart, SysLimitFileLens)
        ' The valid range is the Minimum and Maximum of the FileLens control on ClearFileForm.
        ' Values outside it are reset to Minimum and saved.
        If CInt(Val(tmpStr)) < ClearFileForm.FileLens.Minimum Or CInt(Val(tmpStr)) > ClearFileForm.FileLens.Maximum Then    '设置小于1时设置默认值
            tmpStr = ClearFileForm.FileLens.Minimum.ToString
            App_Res.AppendNode(SysPart, SysLimitFileLens, tmpStr)
            App_Res.Save()
        End If
        cFileLen = CInt(Val(tmpStr))

        ' When now.mdb is missing, a new file is created and connected. The DevPart node is also
        ' removed from the settings and the settings are saved.
        If App_DB.Connect("") = DBEngine.ErrType.FileNoExist Then
            App_DB.CreateDB()

            App_DB.Connect("")
            App_Res.RemoveNode(DevPart)
            App_Res.Save()
        End If

    End Sub

End Module

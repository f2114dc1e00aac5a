' Drives LU-series recorders over either a serial ComDev or a NetComm TCP link using Modbus RTU
' style frames: the slave address from SubAddr, a function code, a big-endian register address and
' count, and on serial a CRC16 trailer. Every request method follows the same path. It builds the
' frame in a local buffer, sends it on the link chosen by IsNetComm, and waits Sleep_Time
' milliseconds in sys_Sleep. It then receives the reply, checks its length and CRC with backCRC16,
' and decodes registers with ReInt or float byte swaps. Handshake fills Model and Boards.
' SetHisParam must run before GetHisData, which uses the channel, start time and fill position
' that SetHisParam stores.
Imports NS_NetComm
Public Class DevLU
    ''' <summary>
    ''' These values are not the model codes sent on the wire. Handshake maps reply byte 5 onto
    ''' them, so wire code 10 becomes LU3200 (11) and wire code 15 becomes LU5000V2 (10).
    ''' </summary>
    Public Enum EnumDev
        Unknown = 0
        LU1000 = 1
        LU2100 = 3
        LU3000 = 5
        LU5000 = 7
        LU5200 = 9
        LU5000V2 = 10
        LU3200 = 11
        LU2200 = 13
        LU2100V2 = 15
        LU3000V2 = 17
        LU1200 = 19
        LU1300 = 21
    End Enum
    ''' <summary>
    ''' ByteToParam casts a register byte straight to this type, so P1_ControlBoard can hold values
    ''' that have no name here.
    ''' </summary>
    Public Enum EnumBoard
        LU921 = 1
        LU926 = 2
        LU962 = 3
        LU901 = 4
        LU960 = 7
        LU50 = 5
        LU906 = 6
    End Enum
    ''' <summary>
    ''' The alarm readers produce these values from the flag bits of one status byte per channel.
    ''' Bit 3 selects the deviation group, and bit 1 (upper) is tested before bit 2 (lower).
    ''' </summary>
    Public Enum EnumAlarm
        none = 0
        Upperlimit = 1
        Lowerlimit = 2
        Deviation = 3
        UpperDeviation = 4
        LowerDeviation = 5
    End Enum
    ''' <summary>
    ''' TickCount is a signed 32-bit value; masking with &amp;HFFFFFFFF widens it to Long in 0 to
    ''' 4294967295. Because sys_Sleep masks the difference the same way, a start of 4294967290 and a
    ''' current value of 5 give an elapsed time of 11 across the wrap.
    ''' </summary>
    Public Shared Function timeGetTime() As Long
        Return Environment.TickCount And &HFFFFFFFFL
    End Function
    ''' <summary>
    ''' Set only by a successful Handshake or by the Model setter, so it stays Unknown until one of
    ''' them runs.
    ''' </summary>
    Private m_Model As EnumDev = EnumDev.Unknown
    ''' <summary>
    ''' Nothing until the first Handshake. Handshake resets it to an empty array before parsing, so
    ''' a failed handshake leaves Boards empty rather than keeping the previous list.
    ''' </summary>
    Private m_Board() As EnumBoard
    ''' <summary>
    ''' Milliseconds sys_Sleep waits between sending a request and reading its reply. No method
    ''' polls for the reply, so every exchange takes at least this long, and Set3200ChanParam on
    ''' serial waits twice.
    ''' </summary>
    Private sleepTime As Integer = 1000
    Dim m_comDev As ComDev
    Dim netDev As NS_NetComm.NetComm
    Dim m_nId As Byte = 0
    ''' <summary>
    ''' Slave address written to byte 0 of every request except SetTime_BC, which always sends
    ''' address 0.
    ''' </summary>
    Dim m_nSubAddr As Integer = 1
    ''' <summary>
    ''' Chooses the link for every request. It also makes backCRC16 accept any reply, since the TCP
    ''' path neither sends nor receives a CRC.
    ''' </summary>
    Dim m_bIsNetComm As Boolean = False
    ''' <summary>
    ''' Channel and start time last sent by SetHisParam, and the next free slot of the records
    ''' GetHisData gathers for them.
    ''' </summary>
    Dim m_hisChan As Integer
    Dim m_hisTime As DateTime
    Dim m_hisNext As Integer
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Serial-only setup: netDev stays Nothing, so IsNetComm must stay False for this object.
    ''' </summary>
    Public Sub New(ByRef com As ComDev, ByVal id As Integer)
        m_nId = id
        m_comDev = com
    End Sub
    ''' <summary>
    ''' Network setup that leaves m_comDev Nothing, so IsNetComm has to be set True before the first
    ''' request.
    ''' </summary>
    Public Sub New(ByRef net As NS_NetComm.NetComm, ByVal id As Integer)
        m_nId = id
        netDev = net
    End Sub
    Public Sub New(ByRef net As NS_NetComm.NetComm)
        Me.New(net, 0)
    End Sub
    Public Sub New(ByRef com As ComDev, ByRef net As NS_NetComm.NetComm)
        Me.New(com, net, 0)
    End Sub
    ''' <summary>
    ''' Holds both links, so switching IsNetComm moves later requests to the other link without
    ''' building a new object.
    ''' </summary>
    Public Sub New(ByRef com As ComDev, ByRef net As NS_NetComm.NetComm, ByVal id As Integer)
        m_nId = id
        m_comDev = com
        netDev = net
    End Sub
    ''' <summary>
    ''' Replaces the serial device and id but leaves netDev, SubAddr and IsNetComm unchanged.
    ''' </summary>
    Public Sub setID(ByRef com As ComDev, ByVal id As Integer)
        m_nId = id
        m_comDev = com
    End Sub
    Public Property Sleep_Time() As Integer
        Get
            Return sleepTime
        End Get
        Set(ByVal Value As Integer)
            sleepTime = Value
        End Set
    End Property

    ''' <summary>
    ''' No constructor sets this. A caller that passes a NetComm must set it True, otherwise every
    ''' request goes through m_comDev.
    ''' </summary>
    Public Property IsNetComm() As Boolean
        Get
            Return m_bIsNetComm
        End Get
        Set(ByVal Value As Boolean)
            m_bIsNetComm = Value
        End Set
    End Property
    ''' <summary>
    ''' Exposed as a Byte although the field is an Integer; since this setter is its only writer,
    ''' the address in byte 0 of each frame stays within 0 to 255.
    ''' </summary>
    Public Property SubAddr() As Byte
        Get
            Return m_nSubAddr
        End Get
        Set(ByVal Value As Byte)
            m_nSubAddr = Value
        End Set
    End Property
    ''' <summary>
    ''' Waits sleepTime milliseconds while pumping Windows messages with Application.DoEvents and
    ''' sleeping 1 ms per turn. The UI keeps responding, but other event handlers, including ones
    ''' that start another request on this object, can run before this request reads its reply.
    ''' </summary>
    Private Sub sys_Sleep()
        Dim a As Long = timeGetTime
        ' Masking the difference keeps the elapsed time correct across the tick counter's wrap, as
        ' traced at timeGetTime.
        While ((timeGetTime - a) And &HFFFFFFFFL) < sleepTime
            Application.DoEvents()
            System.Threading.Thread.Sleep(1)
        End While


    End Sub
    '握手
    Public Function Handshake(ByVal fun As Byte, ByRef companyCode As Integer, ByRef modelType As Integer, ByRef modelNumber As EnumDev) As Boolean
        ' Sends function fun for 8 registers from address 0 and reads identity from the reply:
        ' company code from byte 3, model type from byte 4, model code from byte 5, and a
        ' 2-bit-per-slot board map from bytes 7 to 18. Returns True only when the reply is longer
        ' than 20 bytes, echoes fun, has 3 in byte 4 and passes backCRC16.
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        Dim tempCount1 As Integer = 0

        Dim a As Integer = 0
        ' Cleared before the exchange so that Boards reflects only this call; it stays empty on
        ' every failure path.
        m_Board = New EnumBoard() {}
        Dim bret As Boolean = False
        Dim tmpId As Byte = 0

        Dim ser As Int32
        myPacket(0) = m_nSubAddr
        myPacket(1) = fun
        myPacket(2) = 0
        myPacket(3) = 0
        myPacket(4) = 0
        myPacket(5) = 8

        ' On TCP the 6-byte frame goes out without a CRC. If TcpSend fails, nothing is received
        ' and ser stays 0.
        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ' A TCP reply has no CRC bytes, so adding 2 makes ser comparable with a serial reply
            ' length and lets the same length tests serve both links. Every request method in this
            ' class repeats this step.
            ser += 2
        Else
            ' Modbus CRC-16 over the 6 header bytes, appended low byte first as bytes 6 and 7.
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)
            m_comDev.Send(myPacket, 8)

            sys_Sleep()
            ' The received buffer replaces myPacket and ser is read as its length, so the checks
            ' below look at the reply, not the request.
            myPacket = m_comDev.Recv(ser)
        End If
        If (ser > 20) Then
            ' Byte 4 must be 3 here, so on success modelType is 3 unless the LU5000 check below
            ' changes it to 64.
            If (myPacket(1) = fun) And (myPacket(4) = 3) Then

                ' The CRC is checked over the whole returned array, so its last two bytes are
                ' taken as the CRC; on TCP backCRC16 accepts without checking.
                If Me.backCRC16(myPacket, 0, myPacket.Length) = False Then Exit Function
                bret = True
                companyCode = CInt(myPacket(3))
                modelType = CInt(myPacket(4))
                ' The older models use pairs of wire codes (1 or 2 is LU1000, 7 or 8 is LU5000).
                ' Codes 0, 9 and anything above 17 give Unknown, and the call still returns True.
                Select Case myPacket(5)
                    Case 1, 2
                        m_Model = EnumDev.LU1000
                    Case 3, 4
                        m_Model = EnumDev.LU2100
                    Case 5, 6
                        m_Model = EnumDev.LU3000
                    Case 7, 8
                        m_Model = EnumDev.LU5000
                    Case 10
                        m_Model = EnumDev.LU3200
                    Case 11
                        m_Model = EnumDev.LU5200
                    Case 12
                        m_Model = EnumDev.LU2200
                    Case 13
                        m_Model = EnumDev.LU2100V2
                    Case 14
                        m_Model = EnumDev.LU3000V2
                    Case 15
                        m_Model = EnumDev.LU5000V2
                    Case 16
                        m_Model = EnumDev.LU1200
                    Case 17
                        m_Model = EnumDev.LU1300
                    Case Else
                        m_Model = EnumDev.Unknown
                End Select
                modelNumber = m_Model

                ' An LU5000 with any nonzero byte in positions 7 to 12 reports modelType 64
                ' instead of 3.
                If m_Model = EnumDev.LU5000 Then
                    For a = 7 To 12
                        If myPacket(a) > 0 Then
                            modelType = 64
                            Exit For
                        End If
                    Next
                End If

                ' Bytes 7 to 18 hold 96 bits, read most significant bit first and taken two at a
                ' time, giving up to 48 board slots in order. Code 3 appends LU960, code 1 appends
                ' LU901 and code 0 is an empty slot. For example, byte 7 = &HD0 (bits 11 01 00 00)
                ' makes Boards LU960, LU901.
                For a = 7 To 18
                    For j As Integer = 7 To 0 Step -1

                        ' tmpId collects the two bits of one slot; j And 7 equals j here because j
                        ' runs from 7 down to 0.
                        tmpId = tmpId * 2 + ((myPacket(a) >> (j And 7)) And &H1)
                        tempCount1 += 1
                        If tempCount1 >= 2 Then
                            Select Case (tmpId)
                                Case 3
                                    ' Grows the array by one and writes the new last element, so
                                    ' board order matches slot order.
                                    ReDim Preserve m_Board(0 To m_Board.Length)
                                    m_Board(m_Board.Length - 1) = EnumBoard.LU960

                                Case 0
                                Case 5
                                    ReDim Preserve m_Board(0 To m_Board.Length)
                                    m_Board(m_Board.Length - 1) = EnumBoard.LU50

                                Case 1
                                    ReDim Preserve m_Board(0 To m_Board.Length)
                                    m_Board(m_Board.Length - 1) = EnumBoard.LU901
                                Case 6
                                    ReDim Preserve m_Board(0 To m_Board.Length)
                                    m_Board(m_Board.Length - 1) = EnumBoard.LU906
                            End Select

                            ' Reset after every pair so each slot is decoded on its own.
                            tmpId = 0
                            tempCount1 = 0
                        End If
                    Next

                Next
            End If
        End If
        Return bret

    End Function
    Public Property Model() As EnumDev
        Get
            Return m_Model
        End Get
        Set(ByVal Value As EnumDev)
            m_Model = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns the array itself, not a copy, so a caller that changes an element changes this
    ''' object's list until the next Handshake.
    ''' </summary>
    Public ReadOnly Property Boards() As EnumBoard()
        Get
            Return m_Board
        End Get
    End Property
    '读取
    Public Function ReadChansAlarm(ByVal Startchan As Integer, ByVal ChanCounter As Integer, ByRef m_Alarm As EnumAlarm()) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        Dim tempCount1 As Integer = 0
        Dim retbool As Boolean = False
        Dim i, j As Integer


        ' Each register carries two channels with one status byte each, so the register count is
        ' the channel count halved and rounded up. For example, 5 channels become 3 registers, and
        ' the result then holds 6 entries.
        If ChanCounter Mod 2 = 0 Then
            ChanCounter = ChanCounter / 2
        Else
            ChanCounter = (ChanCounter + 1) / 2
        End If

        ' Alarm registers start at 96, with two channels per register. The product is a Double,
        ' and storing it back in an Integer rounds halves to even: 4 gives 98, 3 gives 97.5 and so
        ' 98, and 1 gives 96.5 and so 96.
        Startchan = 96 + (Startchan * 0.5)
        myPacket(0) = m_nSubAddr And &HFF
        ' Function 3 reads holding registers; Read3200ChansAlarm reads the same addresses with
        ' function 4.
        myPacket(1) = 3
        myPacket(2) = (Startchan >> 8) And &HFF
        myPacket(3) = Startchan And &HFF
        myPacket(4) = (ChanCounter) >> 8 And &HFF
        myPacket(5) = (ChanCounter) And &HFF

        Dim ser As Int32

        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)

            m_comDev.Send(myPacket, 8)
            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If

        ' A reply is address, function, byte count, 2 bytes per register and 2 CRC bytes, hence 2
        ' * registers + 5. For 3 registers that means at least 11 bytes.
        If ser >= ((2 * ChanCounter) + 5) Then
            If Backcrc16(myPacket, 0, myPacket.Length) = False Then Exit Function
            ' The byte count must match the request exactly before anything is decoded. m_Alarm is
            ' resized only on success, so after a failure the caller's array is left as it was.
            If myPacket(2) = (2 * ChanCounter) Then
                retbool = True
                ReDim m_Alarm(0 To (ChanCounter * 2 - 1))
                For j = 0 To (ChanCounter * 2 - 1)
                    ' An Integer used as an If condition is true when nonzero. Bit 3 picks the
                    ' deviation group, and bit 1 is tested before bit 2: &H0A gives
                    ' UpperDeviation, &H0C gives LowerDeviation, &H08 gives Deviation, &H06 gives
                    ' Upperlimit and &H04 gives Lowerlimit.
                    If (((myPacket(3 + j) >> 3) And 1)) Then
                        If (((myPacket(3 + j) >> 1) And 1)) Then
                            m_Alarm(j) = EnumAlarm.UpperDeviation
                        ElseIf (((myPacket(3 + j) >> 2) And 1)) Then
                            m_Alarm(j) = EnumAlarm.LowerDeviation
                        Else
                            m_Alarm(j) = EnumAlarm.Deviation
                        End If
                    ElseIf (((myPacket(3 + j) >> 1) And 1)) Then
                        m_Alarm(j) = EnumAlarm.Upperlimit
                    ElseIf (((myPacket(3 + j) >> 2) And 1)) Then
                        m_Alarm(j) = EnumAlarm.Lowerlimit

                    Else
                        m_Alarm(j) = EnumAlarm.none
                    End If
                Next


            End If


        End If
        Return retbool
    End Function
    '读取
    Public Function Read3200ChansAlarm(ByVal Startchan As Integer, ByVal ChanCounter As Integer, ByRef m_Alarm As EnumAlarm()) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        Dim tempCount1 As Integer = 0
        Dim retbool As Boolean = False
        Dim i, j As Integer


        If ChanCounter Mod 2 = 0 Then
            ChanCounter = ChanCounter / 2
        Else
            ChanCounter = (ChanCounter + 1) / 2
        End If

        Startchan = 96 + (Startchan * 0.5)
        myPacket(0) = m_nSubAddr And &HFF
        ' Apart from this function code 4, the request and decoding match ReadChansAlarm, so the
        ' start-address rounding and the even-sized result apply here too.
        myPacket(1) = 4
        myPacket(2) = (Startchan >> 8) And &HFF
        myPacket(3) = Startchan And &HFF
        myPacket(4) = (ChanCounter) >> 8 And &HFF
        myPacket(5) = (ChanCounter) And &HFF

        Dim ser As Int32

        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)

            m_comDev.Send(myPacket, 8)
            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If

        If ser >= ((2 * ChanCounter) + 5) Then
            If Backcrc16(myPacket, 0, myPacket.Length) = False Then Exit Function
            If myPacket(2) = (2 * ChanCounter) Then
                retbool = True
                ReDim m_Alarm(0 To (ChanCounter * 2 - 1))
                For j = 0 To (ChanCounter * 2 - 1)
                    If (((myPacket(3 + j) >> 3) And 1)) Then
                        If (((myPacket(3 + j) >> 1) And 1)) Then
                            m_Alarm(j) = EnumAlarm.UpperDeviation
                        ElseIf (((myPacket(3 + j) >> 2) And 1)) Then
                            m_Alarm(j) = EnumAlarm.LowerDeviation
                        Else
                            m_Alarm(j) = EnumAlarm.Deviation
                        End If
                    ElseIf (((myPacket(3 + j) >> 1) And 1)) Then
                        m_Alarm(j) = EnumAlarm.Upperlimit
                    ElseIf (((myPacket(3 + j) >> 2) And 1)) Then
                        m_Alarm(j) = EnumAlarm.Lowerlimit

                    Else
                        m_Alarm(j) = EnumAlarm.none
                    End If
                Next


            End If


        End If
        Return retbool
    End Function
    ''' <summary>
    ''' Filled by GetHisData: chan is set on every successful call, and dt, intl and count come from
    ''' block 0. data must already be allocated by the caller, because GetHisData never resizes it
    ''' and stops at its upper bound.
    ''' </summary>
    Public Structure StrHisData
        Dim chan As Integer
        Dim dt As DateTime
        Dim intl As Integer
        Dim count As Integer
        Dim data() As Single
    End Structure
    ''' <summary>
    ''' Holds decoded channel parameters. ByteToParam fills every field, while the 3200 readers fill
    ''' only P1 to P4, Pt_PositAndNeg and the two display ranges. P2_SignalType and P4_ProjUnit hold
    ''' a numeric code as text.
    ''' </summary>
    Public Structure StructParam
        Dim P0_CHANID As Integer
        Dim P1_ControlBoard As EnumBoard
        Dim P2_SignalType As String
        Dim P3_RecordInterval As Short
        Dim P4_ProjUnit As String
        Dim P5_LowRang As Single
        Dim p6_UpRang As Single
        Dim p7_SettingValue As Single
        Dim P8_ModifyValue As Single
        Dim P9_PID1 As Integer
        Dim Pa_PID2 As Integer
        Dim Pb_RT As Integer
        Dim Pc_ComeAndGoValue As Single
        Dim Pd_EleOutLowRang As Single
        Dim Pe_EleOutUpRang As Single
        Dim Pf_DAO As Single
        Dim Pg_LowAlarm As Single
        Dim Ph_UpAlarm As Single
        Dim Pi_ConstModulusUint As Byte
        Dim Pj_ConstModulusOutPoint As Byte
        Dim Pk_ConstModulusAlarmPoint As Byte
        Dim Pm_ConstFlux As Integer
        Dim Pn_CutSmallInfo As Integer
        Dim Po_ShowUpRang As Single
        Dim Pp_ShowDownRang As Single
        Dim Pq_CompensateMode As Byte
        Dim Pr_AlarmType As Byte
        Dim Ps_InputMode As Integer
        Dim Pt_PositAndNeg As Byte
        Dim Pu_FilterModulus As Byte
        Dim Pv_ControlMode As Byte
        Dim Pw_SettingAlarm As Byte
        Dim Px_ControlCyc As Byte
        Dim Py_ColdRedeem As Byte
        Dim Pz_OvershootControl As Byte
        Dim R1_50MOutMode As Byte
        Dim R2_RationFilling As Single
    End Structure
    Public Function SetHisParam(ByVal chan As Integer, ByVal dt As DateTime, ByVal intl As Integer, ByVal count As Integer) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        Dim retbool As Boolean = False
        Dim ser As Int32

        ' These are stored before sending, so GetHisData uses this channel and start time even if
        ' the write below fails. Setting m_hisNext to 0 makes the next GetHisData fill his.data
        ' from its start.
        m_hisChan = chan
        m_hisTime = dt
        m_hisNext = 0
        myPacket(0) = m_nSubAddr And &HFF
        ' Function 16 writes 6 registers (12 data bytes) from address &HFED0: channel, year
        ' offset, month, day, hour, minute, second, interval and count.
        myPacket(1) = 16 And &HFF
        myPacket(2) = &HFE And &HFF
        myPacket(3) = &HD0 And &HFF
        myPacket(4) = 0
        myPacket(5) = 6
        myPacket(6) = 12
        myPacket(7) = (chan >> 8) And &HFF
        myPacket(8) = chan And &HFF

        ' The date fields are sent as plain binary, one byte each, with the year as an offset from
        ' 2000, so years from 2000 to 2255 fit. ReadHisData, SetTime_BC and ReadTime use BCD
        ' instead.
        myPacket(9) = dt.Year - 2000 And &HFF
        myPacket(10) = dt.Month And &HFF
        myPacket(11) = dt.Day And &HFF
        myPacket(12) = dt.Hour And &HFF
        myPacket(13) = dt.Minute And &HFF
        myPacket(14) = dt.Second And &HFF
        ' Interval and count are sent big-endian and only as their low 16 bits, so a count of
        ' 70000 goes out as 4464.
        myPacket(15) = (intl >> 8) And &HFF
        myPacket(16) = intl And &HFF
        myPacket(17) = (count >> 8) And &HFF
        myPacket(18) = count And &HFF

        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 19, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 19)
            myPacket(19) = crcBuf(0)
            myPacket(20) = crcBuf(1)
            m_comDev.Send(myPacket, 21)
            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If


        If ser >= 8 Then
            If Backcrc16(myPacket, 0, myPacket.Length) = False Then Exit Function
            ' Comparison binds tighter than And, so this reads (myPacket(1) = 16) And &HFF. True
            ' (-1) And 255 gives 255, which is nonzero, and False gives 0, so the line tests for
            ' an echoed function 16.
            If myPacket(1) = 16 And &HFF Then
                retbool = True
            End If

        End If
        Return retbool
    End Function
    ''' <summary>
    ''' Reads block index (0 to 2) of the records SetHisParam asked for, through ReadHisData group
    ''' index + 1 for the same channel and start time. Block 0 brings count, interval and the first
    ''' record's time; each block's values follow the ones before in his.data, as far as it holds.
    ''' </summary>
    Public Function GetHisData(ByRef his As StrHisData, ByVal index As Integer) As Boolean
        Dim vals() As Single = Nothing
        Dim cnt, intl As Byte
        ' A copy of the stored start time, so ReadHisData's ByRef write of the decoded time does
        ' not change the time that later blocks ask for.
        Dim t As DateTime = m_hisTime
        ' Block index asks for group index + 1. In the older reply format, group 1 is the one that
        ' carries count, interval and time.
        If Not ReadHisData(index + 1, m_hisChan, t, vals, cnt, intl) Then Return False
        his.chan = m_hisChan
        ' Only block 0 sets dt, count and intl; later blocks only add values.
        If index = 0 Then
            his.dt = t
            his.count = cnt
            his.intl = intl
        End If
        ' m_hisNext persists between calls, so blocks are appended in the order they are read, not
        ' by index. Reading block 0 twice appends its values twice.
        For Each v As Single In vals
            ' Values beyond the upper bound of his.data are dropped, so an array that is too small
            ' loses the tail without the call failing.
            If m_hisNext > UBound(his.data) Then Exit For
            his.data(m_hisNext) = v
            m_hisNext += 1
        Next
        Return True
    End Function
    Public Function Read3200ChansAlarm(ByVal Startchan As Integer, ByVal ChanCounter As Integer, ByRef m_Alarm As Byte()) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        Dim tempCount1 As Integer = 0
        Dim retbool As Boolean = False
        Dim i, j As Integer


        If ChanCounter Mod 2 = 0 Then
            ChanCounter = ChanCounter / 2
        Else
            ChanCounter = (ChanCounter + 1) / 2
        End If

        Startchan = 96 + (Startchan * 0.5)
        myPacket(0) = m_nSubAddr And &HFF
        myPacket(1) = 4
        myPacket(2) = (Startchan >> 8) And &HFF
        myPacket(3) = Startchan And &HFF
        myPacket(4) = (ChanCounter) >> 8 And &HFF
        myPacket(5) = (ChanCounter) And &HFF

        Dim ser As Int32

        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)

            m_comDev.Send(myPacket, 8)
            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If

        If ser >= ((2 * ChanCounter) + 5) Then
            If Backcrc16(myPacket, 0, myPacket.Length) = False Then Exit Function
            If myPacket(2) = (2 * ChanCounter) Then
                retbool = True
                ReDim m_Alarm(0 To (ChanCounter * 2 - 1))
                For j = 0 To (ChanCounter * 2 - 1)
                    ' Returns the raw status bytes, one per channel, for callers that need bits
                    ' other than the ones EnumAlarm decodes.
                    m_Alarm(j) = myPacket(3 + j)

                Next
            End If


        End If
        Return retbool
    End Function

    '960 50 101 V2 100V2 200V2
    Public Function Read960_906MV(ByVal Startchan As Integer, ByVal ChanCounter As Integer, ByRef mv As Integer()) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        ' Readings start at register 256, one register per channel. Only the low byte of the count
        ' is sent, so one call covers at most 255 channels.
        Startchan = 256 + Startchan
        Dim val As Integer
        Dim retbool As Boolean = False
        myPacket(0) = m_nSubAddr
        myPacket(1) = 3
        myPacket(2) = (Startchan >> 8) And &HFF
        myPacket(3) = Startchan And &HFF
        myPacket(4) = 0
        myPacket(5) = (ChanCounter) And &HFF
        Dim ser As Int32

        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)

            m_comDev.Send(myPacket, 8)
            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If

        ' Only a reply of exactly the expected length is accepted, and the CRC is checked over
        ' exactly that many bytes.
        If ser = (ChanCounter * 2) + 5 Then
            If backCRC16(myPacket, 0, (ChanCounter * 2 + 5)) Then

                ReDim mv(ChanCounter - 1)
                retbool = True

                For tempCount = 0 To ChanCounter - 1
                    ' Only the low byte of each register (at 4 + 2 * i) is used, with zero as the
                    ' high byte, so every reading lies in 0 to 255.
                    mv(tempCount) = ReInt(0, myPacket(tempCount * 2 + 4))
                Next
            End If
        End If

        Return retbool

    End Function

    '读取参数 V2 百位数
    Public Function ReadN3200ChansParam(ByVal chanNum As Integer, ByRef param As StructParam, ByRef name As String) As Boolean

        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        Dim unitval As Integer = 0
        Dim nametmp As String = ""
        Dim retbool As Boolean = False
        ' Each channel record is 24 registers from 768. The reply to a 24-register read is 3 + 48
        ' + 2 = 53 bytes, which is why only ser = 53 is decoded.
        Dim chInfoStart As Integer = 768 + 24 * chanNum
        Dim myunit() As Byte = New Byte(19) {}
        Dim retSpot As Integer
        myPacket(0) = m_nSubAddr
        myPacket(1) = 3
        myPacket(2) = chInfoStart >> 8
        myPacket(3) = chInfoStart And &HFF
        myPacket(4) = 0
        myPacket(5) = 24
        Dim ser As Int32
        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)
            m_comDev.Send(myPacket, 8)

            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If
        ' retbool is set before decoding and the Catch swallows any error, so an exception part
        ' way through still returns True with the fields set so far.
        Try
            If ser = 53 Then


                If backCRC16(myPacket, 0, 53) = False Then Exit Try
                ' A zero high byte in the record's first register counts as a failed read.
                If myPacket(3) = 0 Then Exit Try
                retbool = True

                ' The name is registers 1 to 10 (bytes 5 to 24), each big-endian. Swapping each
                ' pair gives the little-endian order Encoding.Unicode expects, so bytes 00 41
                ' become the character A.
                For tempCount = 0 To 9
                    myunit(tempCount * 2) = myPacket(tempCount * 2 + 6)
                    myunit(tempCount * 2 + 1) = myPacket(tempCount * 2 + 5)
                Next

                name = System.Text.Encoding.Unicode.GetString(myunit)
                ' VB strings have no backslash escapes, so this removes the two-character text
                ' backslash-zero; the NUL padding is removed by HasNoNul below.
                name = name.Replace("\0", "")
                If HasNoNul(name, nametmp) Then
                Else
                    name = nametmp
                End If

                ' Offset &H19 (25) is the high byte of register 11. The fields that follow are
                ' register high bytes, except the interval and the display ranges, which are read
                ' as whole big-endian registers.
                retSpot = &H19
                param.P1_ControlBoard = myPacket(retSpot)
                retSpot += 2

                param.P2_SignalType = CStr(myPacket(retSpot))
                retSpot += 2

                unitval = ReInt(myPacket(retSpot), myPacket(retSpot + 1))
                param.P3_RecordInterval = unitval
                retSpot += 2

                param.P4_ProjUnit = CStr(myPacket(retSpot))
                ' Moves from offset 31 (register 14, the unit byte) to offset 43, the high byte of
                ' register 20, where the sign flag is.
                retSpot += 10

                retSpot += 2

                param.Pt_PositAndNeg = myPacket(retSpot)
                retSpot += 2


                unitval = ReInt(myPacket(retSpot), myPacket(retSpot + 1))
                ' Display limits are signed 16-bit values stored without scaling, so &HFF9C reads
                ' as -100.
                param.Po_ShowUpRang = unitval
                retSpot += 2

                unitval = ReInt(myPacket(retSpot), myPacket(retSpot + 1))
                param.Pp_ShowDownRang = unitval
                retSpot += 2


            End If
        Catch ex As Exception
        End Try

        Return retbool
    End Function

    Public Function Read3200ChansParam(ByVal chanNum As Integer, ByRef val() As Int16, ByRef name() As String, ByRef cunit() As String) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        Dim loocount As Integer = 0
        Dim unitval As Integer = 0
        Dim nametmp As String = ""
        Dim retbool As Boolean = False
        ' Reads 48 registers, which is two consecutive 24-register channel records in the layout
        ' ReadN3200ChansParam uses, so chanNum counts pairs of channels. The first record fills
        ' val(0) to val(9), name(0) and cunit(0); the second fills val(10) to val(19), name(1) and
        ' cunit(1).
        Dim chInfoStart As Integer = 768 + 48 * chanNum
        Dim myunit() As Byte = New Byte(19) {}
        Dim retSpot As Integer
        myPacket(0) = m_nSubAddr
        myPacket(1) = 3
        myPacket(2) = chInfoStart >> 8
        myPacket(3) = chInfoStart And &HFF
        myPacket(4) = 0
        myPacket(5) = 48
        Dim ser As Int32
        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)


            m_comDev.Send(myPacket, 8)

            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If

        ' A full 48-register reply is 3 + 96 + 2 = 101 bytes. Longer replies also pass this test,
        ' and the CRC is then taken over all ser bytes.
        If ser >= 101 Then
            If backCRC16(myPacket, 0, ser) = False Then Exit Function

            retbool = True

            ReDim val(20)
            ReDim name(2)
            ReDim cunit(2)

            retSpot = 3
            tempCount = 0
            ' val(0) is the high byte of the record's first register.
            val(tempCount) = myPacket(retSpot)
            retSpot += 2
            tempCount = 0
            ' Copies up to 10 big-endian name characters, swapping each pair for Encoding.Unicode.
            ' It stops early at the pair 00 20, a space character; bytes left unfilled stay 0 and
            ' are removed by HasNoNul.
            Do While 1
                If myPacket(retSpot) = &H0 And myPacket(retSpot + 1) = &H20 Then
                    Exit Do
                End If
                myunit(tempCount * 2 + 1) = myPacket(retSpot)
                retSpot += 1
                myunit(tempCount * 2) = myPacket(retSpot)
                retSpot += 1
                tempCount += 1

                If tempCount >= 10 Then Exit Do
            Loop

            ' Jumps to offset 25 whatever length the name had, because the name field always spans
            ' registers 1 to 10.
            retSpot = &H19
            name(0) = System.Text.Encoding.Unicode.GetString(myunit)
            If HasNoNul(name(0), nametmp) Then
            Else
                name(0) = nametmp
            End If
            val(2) = myPacket(retSpot)
            retSpot += 2

            ' val(3) and val(4) first receive registers 12 and 13 whole. val(3) is then replaced
            ' as the comment below explains, and val(5) becomes the unit byte at offset 31.
            For tempCount = 3 To 4
                unitval = ReInt(myPacket(retSpot), myPacket(retSpot + 1))
                val(tempCount) = unitval
                retSpot += 2
            Next
            ' The signal type is the high byte of its register, as ReadN3200ChansParam reads it.
            val(3) = myPacket(retSpot - 4)
            val(5) = myPacket(retSpot)
            retSpot += 2
            ' The unit text is 5 registers (bytes 33 to 42) byte-swapped into 10 bytes, so it has
            ' at most 5 characters.
            myunit = New Byte(9) {}
            For tempCount = 0 To 4
                myunit(tempCount * 2 + 1) = myPacket(retSpot)
                myunit(tempCount * 2) = myPacket(retSpot + 1)
                retSpot += 2
            Next
            cunit(0) = System.Text.Encoding.Unicode.GetString(myunit)
            If HasNoNul(cunit(0), nametmp) Then
            Else
                cunit(0) = nametmp
            End If
            val(7) = myPacket(retSpot)
            retSpot += 2

            For tempCount = 8 To 9
                unitval = ReInt(myPacket(retSpot), myPacket(retSpot + 1))
                val(tempCount) = unitval
                retSpot += 2
            Next

            retSpot += 2
            ' Offset &H33 (51) is the first register of the second record, 48 bytes after offset
            ' 3. Every offset from here on is the first record's offset plus 48, for example 25 +
            ' 48 = &H49.
            retSpot = &H33
            val(&HA) = myPacket(retSpot)
            retSpot += 2

            myunit = New Byte(19) {}
            tempCount = 0
            Do While 1
                If myPacket(retSpot) = &H0 And myPacket(retSpot + 1) = &H20 Then
                    Exit Do
                End If
                myunit(tempCount * 2 + 1) = myPacket(retSpot)
                retSpot += 1
                myunit(tempCount * 2) = myPacket(retSpot)
                retSpot += 1
                tempCount += 1

                If tempCount >= 10 Then Exit Do
            Loop

            retSpot = &H49
            name(1) = System.Text.Encoding.Unicode.GetString(myunit)
            If HasNoNul(name(1), nametmp) Then
            Else
                name(1) = nametmp
            End If
            val(&HC) = myPacket(retSpot)
            retSpot += 2

            For tempCount = 3 To 4
                unitval = ReInt(myPacket(retSpot), myPacket(retSpot + 1))
                val(tempCount + 10) = unitval
                retSpot += 2
            Next
            val(13) = myPacket(retSpot - 4)
            val(15) = myPacket(retSpot)

            retSpot += 2
            myunit = New Byte(9) {}
            For tempCount = 0 To 4
                myunit(tempCount * 2 + 1) = myPacket(retSpot)
                myunit(tempCount * 2) = myPacket(retSpot + 1)
                retSpot += 2
            Next
            cunit(1) = System.Text.Encoding.Unicode.GetString(myunit)
            If HasNoNul(cunit(1), nametmp) Then
            Else
                cunit(1) = nametmp
            End If
            val(17) = myPacket(retSpot)
            retSpot += 2
            For tempCount = 8 To 9
                unitval = ReInt(myPacket(retSpot), myPacket(retSpot + 1))
                val(tempCount + 10) = unitval
                retSpot += 2
            Next


        End If
        Return retbool
    End Function
    '读取参数 V2 百位数
    Public Function Read3200ChansParam(ByVal chanNum As Integer, ByRef param As StructParam, ByRef name As String) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        Dim unitval As Integer = 0
        Dim nametmp As String = ""
        Dim retbool As Boolean = False
        ' Records are 128 registers apart from 768, and only their first 26 registers are read,
        ' giving a 57-byte reply. Unlike ReadN3200ChansParam, this layout uses the low byte of
        ' each register, and the name bytes are copied without swapping.
        Dim chInfoStart As Integer = 768 + 128 * chanNum
        Dim myunit() As Byte = New Byte(19) {}
        Dim retSpot As Integer
        myPacket(0) = m_nSubAddr
        myPacket(1) = 3
        myPacket(2) = chInfoStart >> 8
        myPacket(3) = chInfoStart And &HFF
        myPacket(4) = 0
        myPacket(5) = 26
        Dim ser As Int32
        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)
            m_comDev.Send(myPacket, 8)

            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If
        If ser = 57 Then
            If backCRC16(myPacket, 0, 57) = False Then Exit Function

            ' A zero low byte in the first register marks an empty record, and the call returns
            ' False.
            If myPacket(4) = 0 Then Exit Function
            retbool = True

            For tempCount = 0 To 19
                myunit(tempCount) = myPacket(tempCount + 5)
            Next

            name = System.Text.Encoding.Unicode.GetString(myunit)
            If HasNoNul(name, nametmp) Then
            Else
                name = nametmp
            End If

            ' Offset &H1A (26) is the low byte of register 11. Board, signal type, interval and
            ' unit are single low bytes two apart, and the sign flag is the low byte of register
            ' 20 at offset 44.
            retSpot = &H1A
            param.P1_ControlBoard = myPacket(retSpot)
            retSpot += 2

            param.P2_SignalType = CStr(myPacket(retSpot))
            retSpot += 2

            param.P3_RecordInterval = myPacket(retSpot)
            retSpot += 2

            param.P4_ProjUnit = CStr(myPacket(retSpot))
            retSpot += 10

            retSpot += 2

            param.Pt_PositAndNeg = myPacket(retSpot)
            ' Only 1 is added here, so the display ranges are read as whole registers 21 and 22
            ' from offset 45.
            retSpot += 1

            unitval = ReInt(myPacket(retSpot), myPacket(retSpot + 1))
            param.Po_ShowUpRang = unitval
            retSpot += 2

            unitval = ReInt(myPacket(retSpot), myPacket(retSpot + 1))
            param.Pp_ShowDownRang = unitval
            retSpot += 2

        End If
        Return retbool
    End Function


    Public Function Read3200ChansParam(ByVal chanNum As Integer, ByRef val() As Int16) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        Dim loocount As Integer = 0
        Dim unitval As Integer = 0
        Dim nametmp As String = ""
        Dim retbool As Boolean = False
        ' Records start at 1155 and are 78 registers apart, and 47 registers are read. val is
        ' sized 48 and val(k) holds register k - 1 as a signed 16-bit value, so val(0) is always
        ' 0.
        Dim chInfoStart As Integer = 1155 + 78 * chanNum
        Dim myunit() As Byte = New Byte(20) {}
        Dim retSpot As Integer
        myPacket(0) = m_nSubAddr
        myPacket(1) = 3
        myPacket(2) = chInfoStart >> 8
        myPacket(3) = chInfoStart And &HFF
        myPacket(4) = 0
        myPacket(5) = 47
        Dim ser As Int32
        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)


            m_comDev.Send(myPacket, 8)

            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If

        ' A full 47-register reply is 3 + 94 + 2 = 99 bytes, and the CRC check runs over ser
        ' bytes.
        If ser >= 92 Then
            If backCRC16(myPacket, 0, ser) = False Then Exit Function

            retbool = True

            ReDim val(47)

            retSpot = 3
            For tempCount = 1 To 47
                unitval = ReInt(myPacket(retSpot), myPacket(retSpot + 1))
                val(tempCount) = unitval
                retSpot += 2
            Next
        End If
        Return retbool
    End Function
    Public Function Read5200ChansParam(ByVal chanNum As Integer, ByRef val() As Int16) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        Dim loocount As Integer = 0
        Dim unitval As Integer = 0
        Dim nametmp As String = ""
        Dim retbool As Boolean = False
        ' Same decoding as the 78-register Read3200ChansParam overload, with records starting at
        ' 2307 instead of 1155.
        Dim chInfoStart As Integer = 2307 + 78 * chanNum
        Dim myunit() As Byte = New Byte(19) {}
        Dim retSpot As Integer
        myPacket(0) = m_nSubAddr
        myPacket(1) = 3
        myPacket(2) = chInfoStart >> 8
        myPacket(3) = chInfoStart And &HFF
        myPacket(4) = 0
        myPacket(5) = 47
        Dim ser As Int32
        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)


            m_comDev.Send(myPacket, 8)

            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If

        If ser >= 92 Then
            If backCRC16(myPacket, 0, ser) = False Then Exit Function

            retbool = True

            ReDim val(47)

            retSpot = 3
            For tempCount = 1 To 47
                unitval = ReInt(myPacket(retSpot), myPacket(retSpot + 1))
                val(tempCount) = unitval
                retSpot += 2
            Next
        End If
        Return retbool
    End Function
    Public Function Read3200ChansParam(ByVal chanNum As Integer, ByRef val() As Int16, ByRef name As String, ByRef cunit As String) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        Dim loocount As Integer = 0
        Dim unitval As Integer = 0
        Dim nametmp As String = ""
        Dim retbool As Boolean = False
        ' Reads the first 60 registers of the 128-register record from 768, a 125-byte reply. The
        ' low byte of register 0 goes to val(0), registers 1 to 10 form the name, registers 11 to
        ' 14 go to val(2) to val(5), registers 15 to 19 form the unit text, and registers 20 to 59
        ' go to val(7) to val(46).
        Dim chInfoStart As Integer = 768 + 128 * chanNum
        Dim myunit() As Byte = New Byte(19) {}
        Dim retSpot As Integer
        myPacket(0) = m_nSubAddr
        myPacket(1) = 3
        myPacket(2) = chInfoStart >> 8
        myPacket(3) = chInfoStart And &HFF
        myPacket(4) = 0
        myPacket(5) = 60
        Dim ser As Int32
        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)


            m_comDev.Send(myPacket, 8)

            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If

        If ser >= 120 Then
            If backCRC16(myPacket, 0, ser) = False Then Exit Function

            retbool = True

            ReDim val(60)


            retSpot = 3

            val(0) = myPacket(retSpot + 1)
            retSpot += 2
            ' The name bytes are copied in reply order into Encoding.Unicode, so this record is
            ' read as little-endian text, unlike the byte-swapped names of the 24-register layout.
            For tempCount = 0 To 19
                myunit(tempCount) = myPacket(retSpot)
                retSpot += 1
            Next
            name = System.Text.Encoding.Unicode.GetString(myunit)
            If HasNoNul(name, nametmp) Then
            Else
                name = nametmp
            End If

            For tempCount = 2 To 5
                unitval = ReInt(myPacket(retSpot), myPacket(retSpot + 1))
                val(tempCount) = unitval
                retSpot += 2
            Next

            myunit = New Byte(9) {}
            For tempCount = 0 To 9
                myunit(tempCount) = myPacket(retSpot)
                retSpot += 1
            Next
            cunit = System.Text.Encoding.Unicode.GetString(myunit)
            If HasNoNul(cunit, nametmp) Then
            Else
                cunit = nametmp
            End If

            For tempCount = 7 To 46
                unitval = ReInt(myPacket(retSpot), myPacket(retSpot + 1))
                val(tempCount) = unitval
                retSpot += 2
            Next
        End If
        Return retbool
    End Function
    Public Function Copy3200ChansParam(ByVal chanNum As Integer, ByVal objectChan As Integer) As Boolean

        Dim myPacket(512) As Byte
        Dim myObjPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        Dim loocount As Integer = 0
        Dim unitval As Integer = 0
        Dim nametmp As String = ""
        Dim retbool As Boolean = False
        ' Copies one 60-register block of the 128-register record. It reads the block from
        ' chanNum's record, then writes the same 120 data bytes to objectChan's record in one
        ' function-16 request through Set3200ChanParam.
        Dim chInfoStart As Integer = 768 + 128 * chanNum
        Dim myunit(120) As Byte
        Dim retSpot As Integer
        myPacket(0) = m_nSubAddr
        myPacket(1) = 3
        myPacket(2) = chInfoStart >> 8
        myPacket(3) = chInfoStart And &HFF
        myPacket(4) = 0
        myPacket(5) = 60
        Dim ser As Int32
        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)


            m_comDev.Send(myPacket, 8)
            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If


        ' A full reply is 125 bytes; at least 122 are required before data bytes 3 to 122 are
        ' copied.
        If ser >= 122 Then
            If backCRC16(myPacket, 0, ser) = False Then Exit Function
            chInfoStart = 768 + 128 * objectChan

            For tempCount = 0 To 119
                myunit(tempCount) = myPacket(tempCount + 3)
            Next

            ' The result is the write's result; a failed read skips the write and returns False.
            retbool = Set3200ChanParam(chInfoStart, myunit, 60)
        End If
        Return retbool
    End Function

    Public Function ReadChansParam(ByVal chanNum As Integer, ByRef param As StructParam) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0

        Dim retbool As Boolean = False
        ' This layout uses 32-register records from 768, of which 26 are read (a 57-byte reply).
        ' ByteToParam then decodes the raw reply, including its 3 header bytes.
        Dim chInfoStart As Integer = 768 + 32 * chanNum
        Dim retSpot As Integer
        myPacket(0) = m_nSubAddr
        myPacket(1) = 3
        myPacket(2) = chInfoStart >> 8
        myPacket(3) = chInfoStart And &HFF
        myPacket(4) = 0
        myPacket(5) = 26
        Dim ser As Int32
        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)


            m_comDev.Send(myPacket, 8)
            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If

        If ser = 57 Then
            If backCRC16(myPacket, 0, 57) = False Then Exit Function

            ' A zero low byte in register 0, which ByteToParam reads as the control board, fails
            ' the read.
            If myPacket(4) = 0 Then Exit Function

            retbool = ByteToParam(chanNum, myPacket, param)

        End If
        Return retbool
    End Function
    '解析参数
    Private Function ByteToParam(ByVal chanNum As Integer, ByVal myByte() As Byte, ByRef param As StructParam) As Boolean
        Dim retbool As Boolean = False
        Dim bval As Integer = 0

        ' myByte is the whole reply, so register k sits at bytes 3 + 2k (high) and 4 + 2k (low);
        ' the board is the low byte of register 0.
        param.P1_ControlBoard = CType(myByte(4), EnumBoard)

        If param.P1_ControlBoard = EnumBoard.LU50 Then
            ' For an LU50 board this writes into the caller's array (ChanCopyParam passes a copy). It
            ' also makes Pt_PositAndNeg 1 and the final scale 10.
            myByte(48) = 1
        Else
            ' Byte 48 (the low byte of register 22) is the number of decimal places. Math.Pow
            ' returns a Double that must fit an Integer, so values 0 to 9 pass, while 10 or more
            ' throws. The decode then fails with only P1_ControlBoard set.
            Try
                bval = myByte(48)
                bval = Math.Pow(10, bval)
            Catch ex As Exception
                Return False
            End Try
        End If

        retbool = True

        If param.P1_ControlBoard = EnumBoard.LU50 Then
            Dim val32 As Byte
            Dim val25 As Byte
            ' For LU50, the electrical output limits use the tens digit of register 15 as decimal
            ' places. For example, 123 gives 2, so a stored 500 reads as 5.
            val32 = Microsoft.VisualBasic.Strings.Right((((myByte(33) * 256 + myByte(34))) \ 10).ToString, 1)
            ' The range and display limits use the last digit of register 21 divided by 1000. For
            ' example, 3000 gives 3, a scale of 1000, and 23000 also gives 3.
            bval = Microsoft.VisualBasic.Strings.Right((((myByte(45) * 256) + (myByte(46))) \ 1000), 1)

            bval = Math.Pow(10, bval)


            param.P4_ProjUnit = Lu50Unit(myByte(5))

            param.P5_LowRang = ReInt(myByte(7), myByte(8)) / bval
            param.p6_UpRang = ReInt(myByte(9), myByte(10)) / bval
            ' Pc_ComeAndGoValue is not scaled for LU50.
            param.Pc_ComeAndGoValue = ReInt(myByte(21), myByte(22))
            param.Pd_EleOutLowRang = ReInt(myByte(23), myByte(24)) / (10 ^ val32)
            param.Pe_EleOutUpRang = ReInt(myByte(25), myByte(26)) / (10 ^ val32)


            ' Alarm limits and the quota use the hundreds digit of register 15 instead, so 123
            ' gives 1 and the values are divided by 10.
            val32 = Microsoft.VisualBasic.Strings.Right((((myByte(33) * 256 + myByte(34))) \ 100), 1)



            param.Pg_LowAlarm = ReInt(myByte(29), myByte(30)) / (10 ^ val32)
            param.Ph_UpAlarm = ReInt(myByte(31), myByte(32)) / (10 ^ val32)

            ' The quota is 32 bits: the word in bytes 29-30 is its low half, bytes 31-32 its high half.
            param.R2_RationFilling = ((myByte(29) * 256 + myByte(30)) + ((myByte(31) * 256 + myByte(32)) << 16)) / (10 ^ val32)


            param.Po_ShowUpRang = ReInt(myByte(39), myByte(40)) / bval
            param.Pp_ShowDownRang = ReInt(myByte(41), myByte(42)) / bval
        Else
            ' Every other board scales ranges, alarms and display limits by 10 to the power of
            ' byte 48. With 2 decimal places, a register value of 1234 reads as 12.34.
            bval = myByte(48)
            bval = Math.Pow(10, bval)
            ' The unit code is stored as its decimal text.
            param.P4_ProjUnit = myByte(5)

            param.P5_LowRang = ReInt(myByte(7), myByte(8)) / bval
            param.p6_UpRang = ReInt(myByte(9), myByte(10)) / bval
            param.Pc_ComeAndGoValue = ReInt(myByte(21), myByte(22)) / bval
            param.Pd_EleOutLowRang = ReInt(myByte(23), myByte(24)) / bval
            param.Pe_EleOutUpRang = ReInt(myByte(25), myByte(26)) / bval

            param.Pg_LowAlarm = ReInt(myByte(29), myByte(30)) / bval
            param.Ph_UpAlarm = ReInt(myByte(31), myByte(32)) / bval

            param.Po_ShowUpRang = ReInt(myByte(39), myByte(40)) / bval
            param.Pp_ShowDownRang = ReInt(myByte(41), myByte(42)) / bval
        End If

        ' Setpoint, correction and DAO use byte 48 on every board. For LU50 that byte was forced
        ' to 1, so these values are divided by 10.
        bval = myByte(48)
        bval = Math.Pow(10, bval)

        param.P0_CHANID = chanNum
        param.P2_SignalType = CInt(myByte(3))

        param.P3_RecordInterval = CInt(myByte(6))

        param.p7_SettingValue = ReInt(myByte(11), myByte(12)) / bval
        param.P8_ModifyValue = ReInt(myByte(13), myByte(14)) / bval

        ' The PID values in registers 6 to 8 are kept as raw signed integers.
        param.P9_PID1 = ReInt(myByte(15), myByte(16))
        param.Pa_PID2 = ReInt(myByte(17), myByte(18))
        param.Pb_RT = ReInt(myByte(19), myByte(20))


        param.Pf_DAO = ReInt(myByte(27), myByte(28)) / bval

        ' Register 15 packs three decimal digits, ones, tens and hundreds, so 123 gives 3, 2 and
        ' 1.
        param.Pi_ConstModulusUint = Microsoft.VisualBasic.Strings.Right(((myByte(33) * 256 + myByte(34)) Mod 10).ToString, 1)
        param.Pj_ConstModulusOutPoint = Microsoft.VisualBasic.Strings.Right((((myByte(33) * 256 + myByte(34))) \ 10).ToString, 1)
        param.Pk_ConstModulusAlarmPoint = Microsoft.VisualBasic.Strings.Right((((myByte(33) * 256 + myByte(34))) \ 100).ToString, 1)
        param.Pm_ConstFlux = ReInt(myByte(35), myByte(36))
        param.Pn_CutSmallInfo = ReInt(myByte(37), myByte(38))


        ' Registers 20 to 25 hold one setting per byte, high byte first, except register 21, which
        ' is read whole as the input mode.
        param.Pr_AlarmType = myByte(43)
        param.Pq_CompensateMode = myByte(44)
        param.Ps_InputMode = ReInt(myByte(45), myByte(46))
        param.Pu_FilterModulus = myByte(47)
        param.Pt_PositAndNeg = myByte(48)
        param.Pw_SettingAlarm = myByte(49)
        param.Pv_ControlMode = myByte(50)
        param.Py_ColdRedeem = myByte(51)
        param.Px_ControlCyc = myByte(52)
        param.R1_50MOutMode = myByte(53)
        param.Pz_OvershootControl = myByte(54)
        ' Returns True whenever the decimal-place check passed.
        Return retbool
    End Function
    'sourceChan原始通道号,objectChan目标通道号
    Public Function ChanCopyParam(ByVal sourceChan As Integer, ByRef param As StructParam, ByVal objectChan As Integer) As Boolean
        Dim myPacket(512) As Byte
        Dim myObjPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0

        Dim retbool As Boolean = False
        ' Reads the 26-register record of sourceChan (32-register stride from 768) and decodes it
        ' into param as if it belonged to objectChan. It then writes the same 26 registers to
        ' objectChan's record one register at a time.
        Dim chInfoStart As Integer = 768 + 32 * sourceChan
        Dim retSpot As Integer
        myPacket(0) = m_nSubAddr
        myPacket(1) = 3
        myPacket(2) = chInfoStart >> 8
        myPacket(3) = chInfoStart And &HFF
        myPacket(4) = 0
        myPacket(5) = 26
        Dim ser As Int32
        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)


            m_comDev.Send(myPacket, 8)
            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If

        If ser = 57 Then
            If backCRC16(myPacket, 0, myPacket.Length) = False Then Exit Function
            ' Decodes a copy: for an LU50 board ByteToParam sets byte 48 to 1, and the target still
            ' receives the source's own byte.
            ByteToParam(objectChan, CType(myPacket.Clone, Byte()), param)
            ' Drops the 3 header bytes so myObjPacket holds the 52 data bytes, register by
            ' register, high byte first.
            ReDim myObjPacket(51)
            tempCount = 0
            For tempCount = 0 To 51
                myObjPacket(tempCount) = myPacket(tempCount + 3)
            Next
            chInfoStart = 768 + 32 * objectChan
            tempCount = 0
            For tempCount = 0 To 25
                ' Each register goes out as its own function-6 write. The loop stops at the first
                ' failure, so earlier registers of the target may already have changed when False
                ' is returned.
                retbool = SetChanParam(chInfoStart + tempCount, myObjPacket(tempCount * 2), myObjPacket(tempCount * 2 + 1))

                If retbool = False Then
                    Exit For
                End If

            Next

        End If
        Return retbool
    End Function
    '两个字节转成整数
    Private Function ReInt(ByVal H_Byte As Byte, ByVal L_Byte As Byte) As Int16
        ' Combines a big-endian byte pair into a signed 16-bit value: &H12, &H34 gives 4660 and
        ' &HFF, &H9C gives -100. Shifting an Int16 drops the upper bits instead of overflowing,
        ' and adding the low byte cannot overflow.
        Dim myVal As Int16
        myVal = H_Byte
        Return ((myVal << 8) + L_Byte)

    End Function
    '四个字节转成浮点数 只用于960
    Private Function Byte2Single(ByVal data As Byte(), ByVal offset As Integer) As Single
        ' The input is two big-endian registers with the low word first. Rearranging the bytes to
        ' b, a, d, c gives the little-endian layout BitConverter reads, so bytes 00 00 3F 80
        ' become 00 00 80 3F, which is 1.0.
        Dim _dnum() As Byte = {0, 0, 0, 0}
        _dnum(1) = data(offset + 0)
        _dnum(0) = data(offset + 1)
        _dnum(3) = data(offset + 2)
        _dnum(2) = data(offset + 3)
        Return BitConverter.ToSingle(_dnum, 0)
    End Function
    '获取单位
    Public Function retUnit(ByVal index As Byte) As String
        Dim str() As String = New String(34) {}
        str(0) = "℃"
        str(1) = "%"
        str(2) = "m3/h"
        str(3) = "Km3/h"
        str(4) = "Kg/h"
        str(5) = "t/h"
        str(6) = "r/min"
        str(7) = "Pa"
        str(8) = "KPa"
        str(9) = "MPa"
        str(10) = "mm"
        str(11) = "PH"
        str(12) = "Hz"
        str(13) = "KHz"
        str(14) = "mA"
        str(15) = "A"
        str(16) = "KA"
        str(17) = "mV"
        str(18) = "V"
        str(19) = "KV"
        str(20) = "W"
        str(21) = "KW"
        str(22) = "KWh"
        str(23) = "V*A"
        str(24) = "KV*A"
        str(25) = "mL"
        str(26) = "L"
        str(27) = "g"
        str(28) = "Kg"
        str(29) = "L/S"
        str(30) = "PPm"
        str(31) = "syvinex"
        str(32) = "syvinex"
        str(33) = "syvinex"
        str(34) = ""
        ' Indexes 0 to 33 come from the table; 34 and above return the same fallback text as
        ' entries 31 to 33.
        If index < 34 Then
            retUnit = str(index)
        Else
            retUnit = "syvinex"
        End If
    End Function
    Private Function Lu50Unit(ByVal TmpUInt As Integer) As String
        Dim TL As Byte
        ' Only the last decimal digit matters. Digits 0 to 2 give the text 2 and every other digit
        ' gives 3, so 14 returns 3 and 21 returns 2.
        TL = Microsoft.VisualBasic.Strings.Right(TmpUInt.ToString, 1)
        Select Case TL
            Case 0 To 2
                Return "2"
            Case 3 To 5
                Return "3"
            Case Else
                Return "3"
        End Select
    End Function
    '获取输入方式
    Public Function retSN(ByVal index As Byte) As String
        Dim str() As String = New String(20) {}
        str(0) = "K"
        str(1) = "S"
        str(2) = "B"
        str(3) = "T"
        str(4) = "E"
        str(5) = "J"
        str(6) = "WRe"
        str(7) = "N"
        str(8) = "Pt100"
        str(9) = "Cu50"
        str(10) = "Cu100"
        str(11) = "0-20mA"
        str(12) = "0-75mV"
        str(13) = ""
        str(14) = "0-5V/10V"
        str(15) = "1-5V"
        str(16) = "4-20mA"
        str(17) = "0-10mA"
        str(18) = "0-10mV"
        str(19) = ""

        ' Indexes 0 to 19 come from the table, where 13 and 19 are empty strings; anything larger
        ' also returns an empty string.
        If index < 20 Then
            retSN = str(index)
        Else
            retSN = ""
        End If
    End Function
    'startchan =0为第一通道 负一位
    Public Function ReadChansName(ByVal Startchan As Integer, ByVal ChanCounter As Integer, ByRef name() As String) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        Dim tempCount1 As Integer = 0

        Dim retbool As Boolean = False
        ' Names take 5 registers (10 bytes) per channel from 4096, so channel 2 starts at 4106.
        Startchan = 4096 + Startchan * 5

        myPacket(0) = m_nSubAddr
        myPacket(1) = 3
        myPacket(2) = Startchan >> 8 And &HFF
        myPacket(3) = Startchan And &HFF
        myPacket(4) = 0
        ' Only the low byte of the register count is sent, so one call can ask for at most 51
        ' channels; 52 would request 260 And 255 = 4 registers.
        myPacket(5) = ChanCounter * 5 And &HFF
        Dim i, j As Integer
        Dim ser As Int32
        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)


            m_comDev.Send(myPacket, 8)
            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If

        ' A full reply is 10 bytes per channel plus 5, and the test requires more than 10n + 3
        ' bytes.
        If ser > (ChanCounter * 10 + 3) Then
            If Me.backCRC16(myPacket, 0, myPacket.Length) = False Then Exit Function
            retbool = True

            ReDim name(0 To ChanCounter - 1)
            Dim chanName(9) As Byte
            Dim nametmp As String = ""
            For tempCount = 0 To ChanCounter - 1

                For tempCount1 = 0 To 9
                    chanName(tempCount1) = myPacket((tempCount * 10) + tempCount1 + 3)
                Next
                ' Unlike the UTF-16 names of the parameter readers, these 10 bytes are decoded
                ' with Encoding.Default, whose code page depends on the runtime and the machine.
                name(tempCount) = System.Text.Encoding.Default.GetString(chanName)
                If HasNoNul(name(tempCount), nametmp) Then
                Else
                    name(tempCount) = nametmp
                End If


            Next

        End If
        Return retbool
    End Function
    Private Function HasNoNul(ByVal str As String, ByRef newstr As String) As Boolean
        Dim i As Integer = 0
        Dim charCode As Integer
        Dim noNul As Boolean = True
        newstr = str
        ' Returns False when str contains any U+0000 and gives newstr with every U+0000 removed.
        ' The first match removes all of them, so later matches change nothing; for A and B
        ' followed by two NULs, newstr is AB and the result is False.
        For i = 0 To str.Length - 1

            charCode = Convert.ToInt32(Convert.ToChar(str.Substring(i, 1)))
            If charCode = 0 Then
                noNul = False
                newstr = newstr.Replace(str.Substring(i, 1), "")
            End If

        Next
        Return noNul
    End Function
    'startchan =0为第一通道
    Public Function ReadRealTimeData(ByVal Startchan As Integer, ByVal ChanCounter As Integer, ByRef data() As Single) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0

        Dim retbool As Boolean = False
        ' Each channel's value is a 32-bit float in 2 registers from 8192, so channel 3 starts at
        ' 8198. n channels need 2n registers and a reply of 4n + 5 bytes.
        Startchan = 8192 + Startchan * 2

        myPacket(0) = m_nSubAddr
        myPacket(1) = 4
        myPacket(2) = Startchan >> 8 And &HFF
        myPacket(3) = Startchan And &HFF
        myPacket(4) = ChanCounter * 2 >> 8 And &HFF
        myPacket(5) = ChanCounter * 2 And &HFF

        Dim ser As Int32

        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)


            m_comDev.Send(myPacket, 8)
            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If
        If ser >= ((ChanCounter * 4) + 5) Then
            If backCRC16(myPacket, 0, ((ChanCounter * 4) + 5)) = False Then Exit Function
            ' Only a reply that echoes function 4 is decoded; any other function code leaves data
            ' unchanged and returns False.
            If myPacket(1) = 4 Then
                Dim temp(0) As Single
                Dim tempbyte(3) As Byte
                Dim j As Integer = 0
                ReDim data(0 To ChanCounter - 1)
                retbool = True
                For j = 0 To ChanCounter - 1
                    ' Floats arrive big-endian, high word first. Reversing the 4 bytes gives the
                    ' little-endian order that Buffer.BlockCopy copies into the Single, so 3F 80
                    ' 00 00 becomes 1.0.
                    tempbyte(3) = myPacket(3 + (4 * j))
                    tempbyte(2) = myPacket(4 + (4 * j))
                    tempbyte(1) = myPacket(5 + (4 * j))
                    tempbyte(0) = myPacket(6 + (4 * j))


                    Buffer.BlockCopy(tempbyte, 0, temp, 0, 4)
                    data(j) = temp(0)
                Next
            End If
        End If
        Return retbool
    End Function
    '读取运行状态
    Public Function Read960RunTime(ByVal Startchan As Integer, ByVal ChanCounter As Integer, ByRef state As Integer()) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        Dim tempCount1 As Integer = 0
        Dim retbool As Boolean = False
        Dim stateCode As Integer = 0
        ' Uses function code 10 at 512 plus the channel number, asking for 2 registers per
        ' channel.
        Startchan = 512 + Startchan 'startchan 0为第一通道
        myPacket(0) = m_nSubAddr
        myPacket(1) = 10
        myPacket(2) = (Startchan >> 8) And &HFF
        myPacket(3) = Startchan And &HFF
        myPacket(4) = (ChanCounter * 2) >> 8
        myPacket(5) = (ChanCounter * 2) And &HFF
        Dim ser As Int32

        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)


            m_comDev.Send(myPacket, 8)
            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If

        If ser >= ((ChanCounter * 4) + 5) Then
            If Backcrc16(myPacket, 0, ((ChanCounter * 4) + 5)) = False Then Exit Function
            retbool = True

            ReDim state(ChanCounter * 2 - 1)
            For tempCount = 0 To ChanCounter - 1
                ' Each channel yields two signed 16-bit values in state, at 2i and 2i + 1.
                state(tempCount * 2) = ReInt(myPacket(3 + (4 * tempCount)), myPacket(4 + (4 * tempCount)))
                state(tempCount * 2 + 1) = ReInt(myPacket(5 + (4 * tempCount)), myPacket(6 + (4 * tempCount)))
            Next
        End If
        Return retbool
    End Function
    '读取960程序段数据
    Public Function Read960ProSegment(ByVal Startchan As Integer, ByVal NodeIndex As Integer, ByVal NodeCount As Integer, ByRef state As Int16()) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        Dim tempCount1 As Integer = 0
        Dim retbool As Boolean = False
        Dim stateCode As Integer = 0

        ' Each channel owns 400 registers from 12288 and each node two of them, so channel 1, node
        ' 3 starts at 12288 + 400 + 6 = 12694.
        Startchan = 12288 + Startchan * 400 + (NodeIndex * 2)
        myPacket(0) = m_nSubAddr
        myPacket(1) = 3 'READ_HOLDING_REGISTER
        myPacket(2) = (Startchan >> 8) And &HFF
        myPacket(3) = Startchan And &HFF
        myPacket(4) = (NodeCount * 2) >> 8
        myPacket(5) = (NodeCount * 2) And &HFF
        Dim ser As Int32
        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)


            m_comDev.Send(myPacket, 8)
            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If
        ' Only a reply of exactly 4n + 5 bytes is decoded.
        If ser = ((NodeCount * 4) + 5) Then
            If Backcrc16(myPacket, 0, ((NodeCount * 4) + 5)) = False Then Exit Function
            retbool = True

            ' state holds two values per node, in the order Set960ProSegment addresses them: the
            ' first register is written when isMin is True, the second otherwise.
            ReDim state(NodeCount * 2 - 1)
            For tempCount = 0 To NodeCount - 1
                state(tempCount * 2) = ReInt(myPacket(3 + (4 * tempCount)), myPacket(4 + (4 * tempCount)))
                state(tempCount * 2 + 1) = ReInt(myPacket(5 + (4 * tempCount)), myPacket(6 + (4 * tempCount)))

            Next
        End If
        Return retbool
    End Function
    Public Function Set960ProSegment(ByVal Startchan As Integer, ByVal NodeIndex As Integer, ByVal val As Int16, ByVal isMin As Boolean) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0

        Dim retbool As Boolean = False
        Dim stateCode As Integer = 0

        Startchan = 12288 + Startchan * 400 + (NodeIndex * 2)
        If isMin = False Then
            Startchan = Startchan + 1
        End If

        myPacket(0) = m_nSubAddr
        myPacket(1) = 6
        myPacket(2) = (Startchan >> 8) And &HFF
        myPacket(3) = Startchan And &HFF


        ' A negative value goes out as its 16-bit two's complement, so -100 sends FF 9C.
        myPacket(4) = val >> 8 And &HFF
        myPacket(5) = val And &HFF
        Dim ser As Int32
        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)


            m_comDev.Send(myPacket, 8)
            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If
        ' Any reply longer than 6 bytes with a matching CRC counts as success; the echoed data is
        ' not compared.
        If ser > 6 Then
            If Backcrc16(myPacket, 0, ser) Then retbool = True
        End If
        Return retbool
    End Function
    '设置单个通道参数
    Private Function SetChanParam(ByVal RegisterAddr As Integer, ByVal RegisterCounter As Integer, ByVal parmValue() As Byte, ByVal parmValueLen As Integer, ByVal start As Integer) As Boolean

        ' Builds one function-16 write of RegisterCounter registers, with parmValueLen data bytes
        ' taken from parmValue at start. The buffer has room for the header, the data and the CRC.
        Dim myPacket(10 + parmValueLen) As Byte
        Dim temppacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0

        myPacket(0) = m_nSubAddr
        myPacket(1) = 16
        myPacket(2) = RegisterAddr >> 8
        myPacket(3) = RegisterAddr And &HFF
        myPacket(4) = RegisterCounter >> 8
        myPacket(5) = RegisterCounter And &HFF
        myPacket(6) = parmValueLen And &HFF
        For tempCount = 0 To parmValueLen - 1
            myPacket(7 + tempCount) = parmValue(start + tempCount)
        Next
        Dim ser As Int32

        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 7 + parmValueLen, False) Then
                sys_Sleep()
                ' The reply goes to a separate buffer, so myPacket still holds the request for the
                ' function-code comparison below.
                ser = netDev.TcpRecv(temppacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 7 + parmValueLen)
            myPacket(7 + parmValueLen) = crcBuf(0)
            myPacket(8 + parmValueLen) = crcBuf(1)


            m_comDev.Send(myPacket, 9 + parmValueLen)
            sys_Sleep()
            temppacket = m_comDev.Recv(ser)
        End If
        Dim success As Boolean = False


        ' A write reply is address, function, register address, count and CRC, 8 bytes in all.
        ' Only the function code is compared; the reply CRC is not checked.
        If ser = 8 Then
            If temppacket(1) = myPacket(1) Then

                success = True
            End If
        End If

        Return success
    End Function
    'RegisterAddr通道开始地址
    Public Function SetChanParam(ByVal RegisterAddr As Integer, ByVal RegisterCounter As Integer, ByVal parmValue() As Byte, ByVal parmValueLen As Integer) As Boolean
        Dim tempCount As Integer = 0
        Dim tmpret As Boolean
        ' Writes RegisterCounter registers one at a time with function 6, taking the high and low
        ' bytes from consecutive pairs in parmValue, and stops at the first failure. The result is
        ' that of the last write tried, so a RegisterCounter of 0 returns False.
        For tempCount = 0 To RegisterCounter - 1

            tmpret = SetChanParam(RegisterAddr + tempCount, parmValue(tempCount * 2), parmValue(tempCount * 2 + 1))
            If tmpret = False Then

                Exit For
            End If
        Next
        Return tmpret
    End Function
    Public Function Set3200ChanParam(ByVal RegisterAddr As Integer, ByVal val As Byte(), ByVal regCount As Byte) As Boolean
        Dim dataPack(512) As Byte
        Dim myPacket(20) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        Dim ser As Int32
        Dim success As Boolean = False


        dataPack(0) = m_nSubAddr
        dataPack(1) = 16
        dataPack(2) = RegisterAddr >> 8
        dataPack(3) = RegisterAddr And &HFF
        dataPack(4) = 0 >> 8
        dataPack(5) = regCount
        dataPack(6) = regCount * 2
        ' If val holds fewer than 2 * regCount bytes, nothing is sent and False is returned.
        If val.Length < (regCount * 2) Then
            GoTo 1
        End If
        For tempCount = 0 To regCount - 1
            dataPack(7 + (2 * tempCount)) = val(2 * tempCount)
            dataPack(8 + (2 * tempCount)) = val(2 * tempCount + 1)
        Next

        ' ser first holds the request length, 7 header bytes plus the data, and is then reused for
        ' the reply length.
        ser = 7 + (regCount * 2)

        If m_bIsNetComm Then

            If netDev.TcpSend(dataPack, ser, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(dataPack, 0, ser)
            dataPack(ser) = crcBuf(0)
            dataPack(ser + 1) = crcBuf(1)


            m_comDev.Send(dataPack, ser + 2)
            sys_Sleep()
            ' On serial the reply is read only after two Sleep_Time periods, twice the delay other
            ' requests use.
            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If

        ' Success needs only 2 reply bytes and an echoed function 16; no length or CRC check is
        ' made. If TcpSend fails, ser becomes 2 and byte 1 of the zeroed buffer fails the test.
        If ser >= 2 Then
            If myPacket(1) = 16 Then
                success = True
            End If
        End If
1:
        Return success

    End Function
    Public Function SetChanParam(ByVal RegisterAddr As Integer, ByVal h As Byte, ByVal l As Byte) As Boolean
        Dim dataPack(512) As Byte
        Dim myPacket(20) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        Dim ser As Int32
        Dim success As Boolean = False


        dataPack(0) = m_nSubAddr
        ' Function 6 writes one register. Under Modbus the reply to this function repeats the
        ' request, so on serial it is 8 bytes.
        dataPack(1) = 6
        dataPack(2) = RegisterAddr >> 8
        dataPack(3) = RegisterAddr And &HFF
        dataPack(4) = h
        dataPack(5) = l

        If m_bIsNetComm Then
            If netDev.TcpSend(dataPack, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(dataPack, 0, 6)
            dataPack(6) = crcBuf(0)
            dataPack(7) = crcBuf(1)


            m_comDev.Send(dataPack, 8)
            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If

        If ser = 8 Then
            ' On serial, byte 7 is the CRC high byte, so a match means the echo's CRC equals the
            ' request's. On TCP no CRC is written and dataPack(7) is 0, so the reply's byte 7 must
            ' also be 0.
            If myPacket(7) = dataPack(7) Then
                success = True
            End If
        End If
        Return success

    End Function
    '广播设定时间
    Public Function SetTime_BC(ByVal time As DateTime) As Boolean
        Dim tmpPacket(16) As Byte
        Dim myPacket(20) As Byte

        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0

        Dim success As Boolean = False
        ' Address 0 sends the write to every device on the line. It targets 3 registers from &H10,
        ' the block ReadTime reads back.
        tmpPacket(0) = &H0
        tmpPacket(1) = 16
        tmpPacket(2) = &H0
        tmpPacket(3) = &H10
        tmpPacket(4) = &H0
        tmpPacket(5) = &H3
        tmpPacket(6) = &H6

        ' Each field becomes BCD by reading its decimal digits as hex, so 45 becomes &H45. The
        ' year keeps only its last two digits.
        tmpPacket(7) = CByte("&H" & (time.Year Mod 100).ToString)
        tmpPacket(8) = CByte("&H" & (time.Month).ToString)
        tmpPacket(9) = CByte("&H" & (time.Day).ToString)
        tmpPacket(10) = CByte("&H" & (time.Hour).ToString)
        tmpPacket(11) = CByte("&H" & (time.Minute).ToString)
        tmpPacket(12) = CByte("&H" & (time.Second).ToString)

        If m_bIsNetComm Then

            netDev.TcpSend(tmpPacket, 13, False)
            sys_Sleep()
            If netDev.TcpRecv(myPacket) = 0 Then
            End If
        Else
            crcBuf = CRC16(tmpPacket, 0, 13)
            tmpPacket(13) = crcBuf(0)
            tmpPacket(14) = crcBuf(1)


            ' No reply is read on serial and the TCP reply is ignored, so True is returned whether
            ' or not any device accepted the time.
            m_comDev.Send(tmpPacket, 15)
        End If

        success = True
        Return success

    End Function
    ''' <summary>
    ''' Reads back the clock that SetTime_BC writes: three registers from 0x10 holding BCD year,
    ''' month, day, hour, minute and second. time is changed only when the reply is a valid date.
    ''' </summary>
    Public Function ReadTime(ByRef time As Date) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim retbool As Boolean = False
        Dim ser As Int32
        myPacket(0) = m_nSubAddr
        myPacket(1) = 3
        myPacket(2) = &H0
        myPacket(3) = &H10
        myPacket(4) = &H0
        myPacket(5) = &H3
        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)
            m_comDev.Send(myPacket, 8)
            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If

        ' Three registers give 3 + 6 + 2 = 11 bytes, and the CRC is checked over exactly those 11.
        If ser >= 11 Then
            If backCRC16(myPacket, 0, 11) = False Then Exit Function
            ' A byte that is not valid BCD, such as &H1A, makes CInt fail, and so does an
            ' impossible date. Both leave time untouched and return False.
            Try
                ' Each BCD byte written in hex reads as its decimal value: 0x45 gives 45.
                time = New Date(2000 + CInt(Hex(myPacket(3))), CInt(Hex(myPacket(4))), CInt(Hex(myPacket(5))), _
                                CInt(Hex(myPacket(6))), CInt(Hex(myPacket(7))), CInt(Hex(myPacket(8))))
                retbool = True
            Catch ex As Exception
            End Try
        End If
        Return retbool
    End Function
    '读数据
    Public Function Read50TPFD(ByVal StartNode As Integer, ByVal NodeCounter As Integer, ByRef data() As Single) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0


        Dim retbool As Boolean = False
        Dim MultiNum As Integer = 0
        ' Nodes are 1-based and take 4 registers each from 8960, so node 1 starts at 8960 and node
        ' 3 at 8968.
        Dim Startchan As Integer = 8960 + (StartNode - 1) * 4
        myPacket(0) = m_nSubAddr
        myPacket(1) = 4
        myPacket(2) = Startchan >> 8
        myPacket(3) = Startchan And &HFF
        myPacket(4) = NodeCounter * 4 >> 8
        myPacket(5) = NodeCounter * 4 And &HFF
        Dim ser As Int32

        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 6, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 6)
            myPacket(6) = crcBuf(0)
            myPacket(7) = crcBuf(1)


            m_comDev.Send(myPacket, 8)

            sys_Sleep()
            myPacket = m_comDev.Recv(ser)
        End If

        If ser >= ((NodeCounter * 8) + 5) Then
            If backCRC16(myPacket, 0, ((NodeCounter * 8) + 5)) = False Then Exit Function
            retbool = True
            ReDim data(0 To 4 * NodeCounter - 1)

            For tempCount = 0 To NodeCounter - 1

                ' Each node gives 4 signed 16-bit values, stored as Singles at 4i to 4i + 3 of
                ' data.
                data((tempCount * 4) + 0) = ReInt(myPacket(3 + (tempCount * 8)), myPacket(4 + (tempCount * 8)))
                data((tempCount * 4) + 1) = ReInt(myPacket(5 + (tempCount * 8)), myPacket(6 + (tempCount * 8)))
                data((tempCount * 4) + 2) = ReInt(myPacket(7 + (tempCount * 8)), myPacket(8 + (tempCount * 8)))
                data((tempCount * 4) + 3) = ReInt(myPacket(9 + (tempCount * 8)), myPacket(10 + (tempCount * 8)))
            Next

        End If
        Return retbool
    End Function

    Public Function ReadHisData(ByVal group As Integer, ByVal chan As Integer, ByRef time As DateTime, ByRef Data() As Single, ByRef dataCount As Byte, ByRef Interval As Byte) As Boolean
        Dim myPacket(512) As Byte
        Dim crcBuf() As Byte = New Byte(2) {}
        Dim tempCount As Integer = 0
        Dim retbool As Boolean = False

        myPacket(0) = m_nSubAddr

        myPacket(1) = &H14 'FUNCTION_READ_CHANS_HISTORY_DATA_RAW

        ' Only the low bytes of group and channel are sent.
        myPacket(2) = group And &HFF
        myPacket(3) = chan And &HFF

        ' Assigning the text &H followed by decimal digits to a Byte parses it as hex, which turns
        ' each field into BCD; minute 59 is sent as &H59. The fields go second first and year
        ' last.
        myPacket(4) = "&H" & time.Second.ToString
        myPacket(5) = "&H" & time.Minute.ToString
        myPacket(6) = "&H" & time.Hour.ToString
        myPacket(7) = "&H" & time.Day.ToString
        myPacket(8) = "&H" & time.Month.ToString
        myPacket(9) = "&H" & (time.Year Mod 100).ToString

        Dim ser As Int32
        Dim myDateStr As String
        If m_bIsNetComm Then
            If netDev.TcpSend(myPacket, 10, False) Then
                sys_Sleep()
                ser = netDev.TcpRecv(myPacket)
            End If
            ser += 2
        Else
            crcBuf = CRC16(myPacket, 0, 10)
            myPacket(10) = crcBuf(0)
            myPacket(11) = crcBuf(1)


            m_comDev.Send(myPacket, 12)
            sys_Sleep()

            myPacket = m_comDev.Recv(ser)
        End If

        ' The CRC is checked before the length, over the whole returned array.
        If Me.backCRC16(myPacket, 0, myPacket.Length) = False Then Exit Function
        ' Replies of at least &H10E (270) bytes use the 30-record format decoded by Read5kHisData.
        ' Shorter ones use the older format, which is tested against the buffer's length rather
        ' than ser.
        If ser >= &H10E Then
            If myPacket(1) <> &H14 Then 'fun
            Else
                retbool = True

                Read5kHisData(myPacket, chan, time, Data, Interval, dataCount)

            End If
        ElseIf myPacket.Length >= &H87 Then
            If myPacket(1) <> &H14 Then
            Else
                retbool = True
                Dim v As Integer
                Dim t As DateTime
                ' In the older format, group 1 carries the count (byte 5), the interval (byte 6)
                ' and a BCD time (bytes 7 to 12, second first) ahead of 60 values. Other groups
                ' hold 64 values from byte 5.
                If group = 1 Then
                    dataCount = myPacket(5)
                    Interval = myPacket(6)
                    Try
                        ' Builds year-month-day hour:minute:second from the BCD bytes read as hex
                        ' text and parses it with the current culture. A parse failure returns
                        ' False, but the values below are still decoded.
                        myDateStr = ":" & Hex(myPacket(7)).ToString
                        myDateStr = ":" & Hex(myPacket(8)).ToString & myDateStr
                        myDateStr = " " & Hex(myPacket(9)).ToString & myDateStr
                        myDateStr = "-" & Hex(myPacket(10)).ToString & myDateStr
                        myDateStr = "-" & Hex(myPacket(11)).ToString & myDateStr
                        v = Integer.Parse(Microsoft.VisualBasic.Hex(myPacket(12))) + 2000
                        myDateStr = v.ToString & myDateStr

                        time = DateTime.Parse(myDateStr)
                    Catch ex As Exception
                        retbool = False
                    End Try


                    ReDim Data(0 To 59)
                    For tempCount = 0 To 59
                        ' These values are little-endian, low byte first, unlike the big-endian
                        ' registers elsewhere: bytes 13 and 14 form the first value.
                        Data(tempCount) = ReInt(myPacket((tempCount * 2) + 14), myPacket((tempCount * 2) + 13))

                    Next
                Else
                    ReDim Data(0 To 63)
                    For tempCount = 0 To 63
                        Data(tempCount) = ReInt(myPacket((tempCount * 2) + 6), myPacket((tempCount * 2) + 5))

                    Next
                End If


            End If
        End If

        Return retbool
    End Function
    'startchan =0为第一通道
    Private Sub Read5kHisData(ByVal b() As Byte, ByVal chan As Integer, ByRef time As DateTime, ByRef Data() As Single, ByRef Interval As Integer, ByRef dataCount As Integer)
        ' Errors are skipped statement by statement, so a short buffer cannot raise an error out
        ' of this method.
        On Error Resume Next

        Dim tempbyte(3) As Byte
        Dim temp(0) As Single
        Dim sysTime As New DateTime(1970, 1, 1, 0, 0, 0, 0)
        Dim adr, adrt As Integer
        Dim secSpace As Long


        secSpace = 0
        ' This format always yields 30 records with interval 1, whatever the reply holds.
        dataCount = 30
        Interval = 1


        ReDim Data(0 To dataCount - 1)


        For adr = 0 To dataCount - 1

            ' Records are 9 bytes each from byte 6: a 4-byte time, a 4-byte float and one byte
            ' that is not read.
            adrt = adr * 9 + 5 + 1
            If adr = 0 Then
                ' Only the first record's time is used. It is a little-endian count of seconds
                ' since the Unix epoch, so bytes 00 5E D0 B2 give 3000000000 seconds.
                secSpace = b(adrt + 3)

                secSpace = (secSpace * 256 + b(adrt + 2))
                secSpace = (secSpace * 256 + b(adrt + 1))
                secSpace = (secSpace * 256 + b(adrt + 0))

                time = DateAdd(DateInterval.Second, CDbl(secSpace), sysTime)

            End If


            adrt += 4





            ' The float bytes are copied unchanged, so they must already be in little-endian
            ' order.
            Array.Copy(b, adrt, tempbyte, 0, 4)

            Buffer.BlockCopy(tempbyte, 0, temp, 0, 4)
            Data(adr) = temp(0)


        Next

    End Sub
    Private Function backCRC16(ByVal data() As Byte, ByVal start As Integer, ByVal leng As Integer) As Boolean
        Dim retbool As Boolean = False
        Dim tempbyte() As Byte = New Byte(1) {}
        Dim crlen As Integer
        ' TCP replies carry no CRC, so they always pass.
        If m_bIsNetComm Then Return True
        crlen = leng - 2

        ' The last two of leng bytes are the CRC; with 2 or fewer bytes there is nothing to check
        ' and False is returned. Every caller passes start 0, which the comparison with
        ' data(crlen) relies on.
        If crlen <= 0 Then Exit Function
        tempbyte = CRC16(data, start, crlen)
        If ((tempbyte(0) = data(crlen)) And (tempbyte(1) = data(crlen + 1))) Then
            retbool = True
        End If
        Return retbool
    End Function
    Private Function CRC16(ByVal data() As Byte, ByVal start As Integer, ByVal leng As Integer) As Byte()
        'data CRCdata数组
        'start CRC起始位置，第一位地址为0
        'leng  CRC长度
        'result 结果，是两个字节的byte数组
        Dim polyHi, polyLo, crcLo, crcHi As Byte

        ' Modbus CRC-16: starts at &HFFFF and uses the reflected polynomial &HA001, split into
        ' polyHi &HA0 and polyLo 1 because the register is kept in two bytes. The check string
        ' 123456789 gives &H4B37, returned as 37, 4B.
        crcLo = &HFF
        crcHi = &HFF
        polyLo = 1
        polyHi = &HA0
        For tempCount As Integer = start To start + leng - 1
            crcLo = crcLo Xor data(tempCount)
            For tempCount1 As Integer = 0 To 7
                Dim oldHi, oldLo As Byte
                oldHi = crcHi
                oldLo = crcLo
                ' Shifts the 16-bit register right by one across both bytes: the low bit of crcHi
                ' moves into the top bit of crcLo. If the bit shifted out of crcLo was 1, the
                ' polynomial is XORed in.
                crcHi = crcHi \ 2
                crcLo = crcLo \ 2
                If (oldHi And 1) = 1 Then
                    crcLo = crcLo Or &H80
                End If
                If (oldLo And 1) = 1 Then
                    crcHi = crcHi Xor polyHi
                    crcLo = crcLo Xor polyLo
                End If



            Next
        Next


        Dim result As Byte() = New Byte(1) {}
        ' Low byte first, the order in which callers append the CRC to frames.
        result(0) = crcLo
        result(1) = crcHi

        Return result
    End Function
End Class

' Imports a batch of recorder files from a USB drive into the Access database now.mdb under the
' startup folder's USB directory, using a three-page wizard made of stacked group boxes. On the
' first two pages the user picks a device model and read type, then browses to a file. Moving to
' page three starts Timer1, and its single tick dispatches to a parser. The LU5000 parsers read
' fixed offsets with ASCII-digit headers. The other models use the parameter, data and alarm
' parsers, which share subaddr, boardB, pvPoint/pvFormat, b and privDate through form fields. Call
' order matters: SplitFilesPara fills boardB and checkFile/fillDatetime fill scaling and block
' times before SplitFileData reads them, and usb_DB is connected in Form1_Load and disconnected
' only when the form closes.
Imports NS_ProcResolver
Imports NS_DBEngine.DBEngine
Imports System.Data.OleDb
Imports System.io
Public Class USBForm
    ''' <summary>
    ''' Joined with the database path and cnPwdStr to build the connection string for the
    ''' OleDbConnection that SplitFileData opens itself, apart from usb_DB.
    ''' </summary>
    Private Const cnProvider As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
    Private Const cnPwdStr As String = ";Jet OLEDB:Database Password="
    Private Const cnDataSrc As String = "\USB\now.mdb"
    ''' <summary>
    ''' Engine over the now.mdb file in the startup folder's USB directory; Form1_Load creates the
    ''' file if needed and connects, and FormClosed disconnects.
    ''' </summary>
    Public usb_DB As New NS_DBEngine.DBEngine(Application.StartupPath + "\USB", "now.mdb")
    ''' <summary>
    ''' fileName is the full path picked in btnBrower_Click; filePath is its folder with the
    ''' trailing backslash, and sibling files such as PAR.BIN and Dnn.bin are found by appending
    ''' names to it.
    ''' </summary>
    Private fileName As String
    Private filePath As String
    Private strWait As String
    ''' <summary>
    ''' Device address used in every table name; taken from the ASCII header in the LU5000 parsers
    ''' or from byte 1379 of the PAR file in getPVaddr, and kept from the previous import when
    ''' neither sets it.
    ''' </summary>
    Private subaddr As Integer = 1
    ''' <summary>
    ''' Chooses whether an LU5000 "#End" header holds a three-digit or two-digit address, which also
    ''' shifts the digits read after it; bound to RadBut3Bit.
    ''' </summary>
    Private addr3bits As Boolean = True
    ''' <summary>
    ''' The declared sizes are replaced by ReDim in Form1_Load.
    ''' </summary>
    Private signal(18) As String
    Private ctrType(7) As String, unit(35) As String
    ''' <summary>
    ''' Index of one data file's 512-byte blocks: i is the file number, block the block count,
    ''' offset(k) equals k*512, and strDate(k) is the block's start time as text, or "" when it did
    ''' not form a valid date.
    ''' </summary>
    Public Structure FileBlockTable
        Dim i As Integer
        Dim block As Integer
        Dim offset() As Integer
        Dim strDate() As String
    End Structure
    ''' <summary>
    ''' One entry per data file, filled by fillDatetime and read by SplitFileData and getDatePV.
    ''' </summary>
    Private privDate(16) As FileBlockTable
    Private procDate As String
    ''' <summary>
    ''' Raw bytes of each Dnn.bin data file, indexed by file number minus one; SplitFileData fills
    ''' it and fillDatetime reads it.
    ''' </summary>
    Private b(16)() As Byte
    ''' <summary>
    ''' pvID/pvOffset are filled by getDatePV; pvPoint holds each channel's decimal places from the
    ''' PAR file and pvFormat the matching numeric format string.
    ''' </summary>
    Private pvID() As Integer
    Private pvOffset() As Integer
    Private pvPoint() As Integer
    Private pvFormat() As String
    ''' <summary>
    ''' Board byte per channel, filled by SplitFilesPara; in SplitFileData a value of 5 means 4-byte
    ''' sample spacing and one decimal place less of scaling.
    ''' </summary>
    Private boardB() As Byte ' 0 12BIT,4 24bit
    ''' <summary>
    ''' Scratch buffers for SplitFiles5000Data: raw bytes are copied into the Byte array, then
    ''' Buffer.BlockCopy reinterprets them as Single values in machine byte order.
    ''' </summary>
    Private ByteToSingleOfByte(3) As Byte
    Private ByteToSingleOfSingle(0) As Single
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lblinfo.Tag is set to "ok" only at the end of Timer1_Tick, so the caller sees
    ''' DialogResult.OK only after an import ran.
    ''' </summary>
    Private Sub USBToolForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Lblinfo.Tag = "ok" Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        usb_DB.Disconnect()
    End Sub

    ''' <summary>
    ''' Forward navigation: page one leads to page two, and page two leads to page three. btnDown
    ''' stays disabled on page two until btnBrower_Click sees a file name.
    ''' </summary>
    Private Sub btnDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDown.Click
        If GroupBox1.Visible Then
            GroupBox1.Visible = False
            GroupBox2.Visible = True
            btnUp.Enabled = True
            btnDown.Enabled = False
        ElseIf GroupBox2.Visible Then
            GroupBox2.Visible = False
            GroupBox3.Visible = True
            btnUp.Enabled = True
            btnDown.Enabled = False
            ' The import runs from Timer1_Tick instead of here, so page three and the wait text
            ' can appear before the long parse starts.
            Timer1.Enabled = True
            Lblinfo.Text = strWait
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Language()
        ' All three pages share one location, so paging only toggles Visible.
        GroupBox3.Location = GroupBox1.Location
        GroupBox2.Location = GroupBox1.Location
        Lberror.Text = ""
        LbBlock.Text = ""
        Me.Text &= "  " & "USB\now.mdb"

        ' Sizing to 256 lets any byte value index the lookups without a range error. Entries past
        ' the ones filled below stay Nothing.
        ReDim unit(256)
        ReDim signal(256)
        ReDim ctrType(256)
        unit(0) = "℃"
        unit(1) = "%"
        unit(2) = "m3/h"
        unit(3) = "Km3/h"
        unit(4) = "Kg/h"
        unit(5) = "t/h"
        unit(6) = "r/min"
        unit(7) = "Pa"
        unit(8) = "KPa"
        unit(9) = "MPa"
        unit(10) = "mm"
        unit(11) = "PH"
        unit(12) = "Hz"
        unit(13) = "KHz"
        unit(14) = "mA"
        unit(15) = "A"
        unit(16) = "KA"
        unit(17) = "mV"
        unit(18) = "V"
        unit(19) = "KV"
        unit(20) = "W"
        unit(21) = "KW"
        unit(22) = "KWh"
        unit(23) = "V*A"
        unit(24) = "KV*A"
        unit(25) = "mL"
        unit(26) = "L"
        unit(27) = "g"
        unit(28) = "Kg"
        unit(29) = "L/S"
        unit(30) = "PPm"
        unit(31) = "xlai"
        unit(32) = "xlai"
        unit(33) = "xlai"
        unit(34) = ""

        signal(0) = "K"
        signal(1) = "S"
        signal(2) = "B"
        signal(3) = "T"
        signal(4) = "E"
        signal(5) = "J"
        signal(6) = "WRe"
        signal(7) = "N"
        signal(8) = "Pt100"
        signal(9) = "Cu50"
        signal(10) = "Cu100"
        signal(11) = ""
        signal(12) = ""
        signal(13) = ""
        signal(14) = "0-5V"
        signal(15) = "1-5V"
        signal(16) = "4-20mA"
        signal(17) = "0-10mA"

        ctrType(0) = ""
        ctrType(1) = "LU901M"
        ctrType(2) = ""
        ctrType(3) = "LU960M"
        ctrType(4) = ""
        ctrType(5) = "LU50M"
        ctrType(6) = "LU906M"

        ' The database file is created on first use; every parser later creates its own tables
        ' through usb_DB.
        If Not usb_DB.IsDBExist Then
            usb_DB.CreateDB()
        End If
        usb_DB.Connect("")
    End Sub
    Private Sub addnew(ByVal sql As String)
    End Sub

    ''' <summary>
    ''' Reads the whole .alm file. Byte 1 is the device address as a binary value, not an ASCII
    ''' digit. Records start at byte 4, and each one becomes an insert of its start time into the
    ''' PVnn column of the Alm table, carrying the record's 4-character value.
    ''' </summary>
    Private Sub SplitFiles5000Alm(ByVal file As String)
        Dim bData() As Byte
        Dim ti1, ti2, PV As String
        Dim file1 As Integer
        Dim ptr As Long
        Dim sql As String, ok As Boolean
        Dim tbName As String = "", strInsert As String, m, n As Integer
        Dim deleteSql As String = "delete * FROM LU5000Alm"
        Dim stime As DateTime
        strInsert = "'"
        ti1 = "'"
        ti2 = "'"
        PV = "'"
        stime = Now()

        file1 = FreeFile()
        FileOpen(file1, file, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        ' LOF gives the byte length, so the array spans exactly the file; an empty file makes the
        ' upper bound -1.
        ReDim bData(0 To LOF(file1) - 1)
        FileGet(file1, bData)
        FileClose(file1)
        ptr = bData(1)
        CreateDevAlmTable(usb_DB, CByte(ptr), DevLU.EnumDev.LU5000, ok)
        tbName = "[Alm-" + DevLU.EnumDev.LU5000.ToString + "-" + ptr.ToString & "]"
        ' Assigning the For variable inside the body moves the cursor: each pass adds 4+20+19+8
        ' plus the loop's own 1, so records are 52 bytes apart.
        ptr = 4
        ' The last field read lies 46 bytes past a record start, so stopping starts at UBound-48
        ' keeps every read inside the array.
        ProgressBar1.Maximum = UBound(bData) - 48
        For ptr = 4 To UBound(bData) - 48
            strInsert = "'"
            ti1 = "'"
            ti2 = "'"
            PV = "'"
            ProgressBar1.Value = ptr
            ' Two ASCII digits form the channel number: bytes '0','7' (48,55) give 0*10+7 = 7.
            m = (bData(ptr) - 48) * 10 + bData(ptr + 1) - 48
            ptr += 2 + 2
            For n = 0 To 16
                ' Seventeen time characters are copied with a '-' inserted after the fourth and
                ' sixth, and single quotes are doubled so the SQL literal stays valid.
                ti1 &= Replace(Chr(bData(ptr + n)), "'", "''")
                If n = 3 Then
                    ti1 &= "-"
                ElseIf n = 5 Then
                    ti1 &= "-"
                End If
            Next
            ti1 &= "'"
            ptr += 16 + 1 + 3
            For n = 0 To 16
                ti2 &= Chr(bData(ptr + n))
                If n = 3 Then
                    ti2 &= "-"
                ElseIf n = 5 Then
                    ti2 &= "-"
                End If
            Next
            ti2 &= "'"
            ptr += 16 + 1 + 2
            For n = 0 To 3
                PV &= Replace(Chr(bData(ptr + n)), "'", "''")
            Next
            PV &= "'"

            ptr += 4 + 4
            ' Format(m, "PV00") names the column, so channel 7 writes into PV07.
            sql = "insert into " & tbName & " (RecordTime," & Format(m, "PV00") & ") VALUEs (" & ti1 & "," & PV & ")"
            usb_DB.SQL(sql, ok)

        Next


    End Sub

    ''' <summary>
    ''' Any failing statement (short file, missing table or column, conversion error) is skipped by
    ''' On Error Resume Next, and parsing continues with the next statement.
    ''' </summary>
    Private Sub SplitFiles5000Para(ByVal file As String)
        On Error Resume Next
        Dim bData() As Byte, strPoin(64) As String, Strtype As String
        Dim PV_Down As Integer, PV1 As Integer, SHIFT As Integer, Unit5000 As String
        Dim temp1 As UInteger
        Dim file1, PV, n As Integer
        Dim ptr As Long
        Dim ok As Boolean
        Dim u5000(9) As Byte
        Dim DevCount As Integer, value As Integer
        Dim ds As System.Data.DataSet
        Dim sql As String
        Dim deleteSql As String = "delete * FROM LU5000par"
        Dim tbName As String = ""
        file1 = FreeFile()
        FileOpen(file1, file, OpenMode.Binary, OpenAccess.Read, OpenShare.LockRead)
        ReDim bData(0 To LOF(file1) - 1)
        FileGet(file1, bData)
        FileClose(file1)
        ' When bytes 900..903 spell "#End", the address digits follow at 904. The 3-bit option
        ' decides whether the address has three digits or two before the two-digit channel count.
        ' Example: '0','1','2','1','6' at 904..908 with addr3bits gives address 12 and 16
        ' channels. Otherwise the address and count sit at fixed bytes 1800..1804.
        If bData(900) = Asc("#") And bData(901) = Asc("E") And bData(902) = Asc("n") And bData(903) = Asc("d") Then
            ptr = bData(904) - 48 : ptr = ptr * 10 + bData(905) - 48
            If addr3bits Then
                ptr = ptr * 10 + bData(906) - 48
                DevCount = (bData(907) - 48) * 10 + (bData(908) - 48)
            Else
                DevCount = (bData(906) - 48) * 10 + (bData(907) - 48)
            End If
        Else
            ptr = bData(1800) - 48 : ptr = ptr * 10 + bData(1801) - 48 : ptr = ptr * 10 + bData(1802) - 48
            DevCount = (bData(1803) - 48) * 10 + (bData(1804) - 48)
        End If

        ' Bytes below '0' make the address negative, and it is clamped to 0.
        subaddr = Int(ptr)
        If subaddr < 0 Then
            subaddr = 0
        End If
        CreateDevParaTable(usb_DB, subaddr, DevLU.EnumDev.LU5000, ok)
        tbName = "[Para-" + DevLU.EnumDev.LU5000.ToString + "-" + subaddr.ToString + "]"

        ' Board text defaults to a fixed label per channel. If the value table already holds at
        ' least two rows, a channel whose first-row value is -19999 gets an empty board instead.
        ' That value is the padding SplitFiles5000Data writes for channels beyond BlockSize, which
        ' is why Timer1_Tick runs the data import before this step.
        ReDim strPoin(DevCount)
        For ptr = 0 To DevCount - 1
            strPoin(ptr) = "LU901"
        Next
        sql = "select top 2 * from [" + DevLU.EnumDev.LU5000.ToString + "-" + subaddr.ToString + "]"
        ds = usb_DB.SQL(sql, ok)
        If ds.Tables(0).Rows.Count > 1 Then
            For ptr = 0 To DevCount - 1
                ' Column 0 of the value table is the time, so channel ptr lives in column ptr+1.
                If ds.Tables(0).Rows(0)(CInt(ptr + 1)) = -19999 Then
                    strPoin(ptr) = ""
                Else
                    strPoin(ptr) = "LU901"
                End If
            Next
        End If

        ProgressBar1.Maximum = DevCount
        For ptr = 0 To DevCount - 1
            ProgressBar1.Value = DevCount
            ' Channel records are 28 bytes from byte 4: a 4-byte upper limit, a 4-byte lower
            ' limit, a 2-byte decimal shift, a 10-byte text and an 8-byte text.
            n = 4 + ptr * 28
            temp1 = 0
            ' Builds the value from bytes n+3 down to n, so the bytes are little-endian: 10 27 00
            ' 00 gives 0x2710 = 10000.
            For PV = 0 To 3
                temp1 = temp1 * 256 + bData(n + 3 - PV)
            Next
            ' A set top bit marks a negative two's-complement value; -(Not temp1)-1 turns
            ' 0xFFFFFFFE into -(1)-1 = -2.
            If bData(n + 3) >= 128 Then
                PV1 = -(Not temp1) - 1
            Else
                PV1 = temp1
            End If
            n = n + 4
            temp1 = 0
            For PV = 0 To 3
                temp1 = temp1 * 256 + bData(n + 3 - PV)
            Next
            If bData(n + 3) >= 128 Then
                PV_Down = -(Not temp1) - 1
            Else
                PV_Down = temp1
            End If
            n = n + 4
            ' The two bytes combine in base ten, not base 256: bytes 2 and 0 give a shift of 2.
            SHIFT = bData(n + 1) * 10 + bData(n)

            n = n + 2
            u5000 = New Byte(9) {}
            Array.Copy(bData, n, u5000, 0, 10)
            ' Finds the first NUL byte. If there is none, the For variable ends at Length, so
            ' GetString takes the whole field.
            For value = 0 To u5000.Length - 1
                If u5000(value) = 0 Then
                    Exit For
                End If
            Next
            ' Encoding.Default decodes with the system's ANSI code page.
            Unit5000 = System.Text.Encoding.Default.GetString(u5000, 0, value)
            n = n + 10
            u5000 = New Byte(7) {}
            Array.Copy(bData, n, u5000, 0, 8)

            For value = 0 To u5000.Length - 1
                If u5000(value) = 0 Then
                    Exit For
                End If
            Next
            Strtype = System.Text.Encoding.Default.GetString(u5000, 0, value)
            sql = "insert into " & tbName & " (CHAN,Board,DisLow,DisUp,Unit,pointplace,TagStr) VALUEs ('"
            ' CHAN and TagStr come from the 1-based channel number, so index 0 gives 'CHAN01' and
            ' 'CH01'. pointplace is written unquoted as a number.
            sql &= "CHAN" & Format(ptr + 1, "00") & "','" & strPoin(ptr) & _
                "','" & PV_Down.ToString & "','" & PV1.ToString & "','" & Strtype.Replace("'", "''") & "'," & SHIFT.ToString & ",'CH" & Format(ptr + 1, "00") & "')"

            usb_DB.SQL(sql, ok)
        Next
    End Sub
    ''' <summary>
    ''' Converts an LU5000 history file into rows of the value table. The header gives the address
    ''' and BlockSize, which is the channel count. Each fixed-size record after the header is one
    ''' time stamp plus BlockSize floats, and it becomes one insert with 64 value columns.
    ''' </summary>
    Private Sub SplitFiles5000Data(ByVal file As String)
        On Error Resume Next
        Dim bFile() As Byte
        Dim strDate As String
        Dim file1 As Integer
        Dim ptr, ptr1 As Long, n As Integer
        Dim ptrData, ptrPoint As Long
        Dim lp As Long, BlockSize As Integer
        Dim lp1 As Long
        Dim strInsert(1000) As String
        Dim tbName As String = "", strSQL As String
        Dim ok As Boolean
        Dim blockCount As Integer
        Dim LastDate As DateTime, StartDate As DateTime

        ptrData = 0
        strSQL = ""
        strDate = "'"
        Dim ptr2 As Long
        ptr = 0
        ptr1 = 0
        ptr2 = 0
        StartDate = New DateTime(1970, 1, 1, 0, 0, 0, 0)
        Dim remDate As DateTime
        Dim nowDate As DateTime
        nowDate = Now()
        file1 = FreeFile()
        FileOpen(file1, file, OpenMode.Binary, OpenAccess.Read, OpenShare.LockRead)
        ReDim bFile(0 To LOF(file1) - 1)
        FileGet(file1, bFile)
        FileClose(file1)

        ' The header layout matches SplitFiles5000Para. The first record starts at BlockSize*40+8
        ' plus 5 or 4 header digits: 16 channels with a three-digit address give 640+13 = 653.
        If bFile(900) = Asc("#") And bFile(901) = Asc("E") And bFile(902) = Asc("n") And bFile(903) = Asc("d") Then
            ptr = bFile(904) - 48 : ptr = ptr * 10 + bFile(905) - 48
            If addr3bits Then
                ptr = ptr * 10 + bFile(906) - 48
                BlockSize = (bFile(907) - 48) * 10 + (bFile(908) - 48)
                ptrData = BlockSize * 40 + 8 + 5
            Else
                BlockSize = (bFile(906) - 48) * 10 + (bFile(907) - 48)
                ptrData = BlockSize * 40 + 8 + 4
            End If
        Else
            ptr = bFile(1800) - 48 : ptr = ptr * 10 + bFile(1801) - 48 : ptr = ptr * 10 + bFile(1802) - 48
            BlockSize = (bFile(1803) - 48) * 10 + (bFile(1804) - 48)
            ptrData = BlockSize * 40 + 8 + 5
        End If
        ' A record is 1 leading byte, a 4-byte time and BlockSize 4-byte floats, so 16 channels
        ' make 69 bytes. The Double quotient below is rounded to the nearest integer when stored
        ' in blockCount.
        ptrPoint = BlockSize * 4 + 5
        blockCount = (bFile.Length - ptrData) / (ptrPoint)
        subaddr = Int(ptr)
        If subaddr < 0 Then
            subaddr = 0
        End If
        CreateDevValueTable(usb_DB, subaddr, DevLU.EnumDev.LU5000, ok, True)

        tbName = "[" + DevLU.EnumDev.LU5000.ToString + "-" + subaddr.ToString + "]"
        ProgressBar1.Maximum = blockCount
        LastDate = Now()
        ReDim ByteToSingleOfByte(BlockSize * 4 - 1)
        ReDim ByteToSingleOfSingle(BlockSize - 1)
        Dim strPvValue As String
        Dim count As Long = 0
        For lp1 = 0 To blockCount - 1
            ptr = ptrData + ptrPoint * lp1
            ' Inserts are buffered and sent through usb_DB.SQL in batches of 1000. The check runs
            ' before storing, so indexes never pass 999; the remainder is flushed after the loop.
            If count >= 1000 Then
                ok = usb_DB.SQL(strInsert, 0, count)
                count = 0
            End If
            ' DoEvents keeps the form repainting and the progress bar moving during a long import.
            System.Windows.Forms.Application.DoEvents()

            ptr += 1
            ' Four little-endian bytes give a count of seconds, which is added to StartDate below
            ' to form the record time.
            ptr1 = bFile(ptr + 3)
            ptr1 = ptr1 * 256 + bFile(ptr + 2)
            ptr1 = ptr1 * 256 + bFile(ptr + 1)
            ptr1 = ptr1 * 256 + bFile(ptr)
            ptr += 4
            strPvValue = ""
            remDate = DateAdd(DateInterval.Second, ptr1 + BlockSize * lp, StartDate)
            System.Array.Copy(bFile, ptr, ByteToSingleOfByte, CLng(0), BlockSize * 4)

            ' BlockCopy copies raw bytes, so each 4-byte group becomes one Single without any
            ' numeric conversion.
            System.Buffer.BlockCopy(ByteToSingleOfByte, 0, ByteToSingleOfSingle, 0, BlockSize * 4)
            For n = 0 To BlockSize - 1
                ' InvariantCulture keeps '.' as the decimal separator inside the SQL text,
                ' whatever the machine locale.
                strPvValue &= "," & ByteToSingleOfSingle(n).ToString(System.Globalization.CultureInfo.InvariantCulture)
            Next
            ' The insert has no column list, so it must supply the time plus exactly 64 values.
            ' With 16 channels, 48 values of -19999 are appended.
            For n = BlockSize To 63
                strPvValue &= ",-19999"
            Next
            ' remDate.ToString uses the current culture's date format inside the quoted literal.
            strInsert(count) = "insert into " & tbName & "  VALUEs ('" & remDate.ToString & "'" & strPvValue & ")"
            count += 1
            ProgressBar1.Value = lp1 + 1
            LbBlock.Text = (lp1 + 1).ToString & "/" & blockCount.ToString
        Next

        If count > 0 Then
            ok = usb_DB.SQL(strInsert, 0, count)
        End If
    End Sub
    ''' <summary>
    ''' Builds the data-file names as filePath plus the first four characters of the model text,
    ''' then "D", a two-digit number and ".bin". Any missing one is created empty, so the later
    ''' ReadAllBytes succeeds and yields zero blocks. A missing PAR.BIN shows an error and returns
    ''' "", which stops SplitFileData; otherwise the PAR file loads decimal places. On success the
    ''' folder path is returned.
    ''' </summary>
    Private Function checkFile(ByVal file As String, ByVal fileCount As Integer) As String
        Dim ch As String = Strings.Left(cmbYBType.Text, 4)
        Dim newfileName As String, i As Integer, numS As String, newfile As String
        newfileName = filePath
        For i = 1 To fileCount
            numS = Format(i, "00")
            newfile = filePath & ch & "D" & numS & ".bin"
            If Not IO.File.Exists(newfile) Then
                IO.File.Create(newfile).Close()
            End If
        Next
        newfile = filePath & ch & "PAR.BIN"
        If Not IO.File.Exists(newfile) Then
            Me.Lberror.Text = "File Not Exist:" & newfile
            newfileName = ""
        Else
            getPvPoint(newfile, fileCount)
        End If
        Return newfileName
    End Function
    ''' <summary>
    ''' Splits each data file into 512-byte blocks and reads the start time of each block. Bytes 7
    ''' down to 2 hold BCD year, month, day, hour, minute and second, and they are joined into
    ''' "20YY-MM-DD hh:mm:ss". The results go into privDate for SplitFileData. The Double quotient
    ''' b.Length/512 is rounded to the nearest integer when stored.
    ''' </summary>
    Private Sub fillDatetime(ByVal filecount As Integer)
        Dim i As Integer, j As Integer, blockTime As String, blockCount As Integer = b(0).Length / 512
        Dim tstr As String = "", errcount As Integer = 0
        ProgressBar1.Maximum = filecount
        procDate = ""
        For sf As Integer = 0 To filecount - 1
            blockCount = b(sf).Length / 512
            ReDim privDate(sf).strDate(blockCount)
            ReDim privDate(sf).offset(blockCount)
            privDate(sf).i = sf
            privDate(sf).block = blockCount
            For i = 0 To blockCount - 1
                blockTime = "20"
                For j = 0 To 5
                    Dim num As Byte
                    Dim numS As String
                    Try
                        ' Hex gives a BCD byte's two digits ("25" for 0x25), which convert back to
                        ' the Byte 25 and are formatted "00". A nibble of A–F fails the conversion
                        ' and ends the loop with a partial string.
                        num = Hex(b(sf)(i * 512 + 7 - j))
                        numS = Format(num, "00")
                    Catch ex As Exception
                        Exit For
                    End Try

                    blockTime &= numS
                    If j < 2 Then
                        blockTime &= "-"
                    ElseIf j = 2 Then
                        blockTime &= " "
                    ElseIf j > 2 And j < 5 Then
                        blockTime &= ":"
                    End If
                Next
                ' A time that is not a valid date is stored as "". SplitFileData's TryParse then
                ' fails for that block, and none of its samples are imported.
                If Not IsDate(blockTime) Then
                    tstr = blockTime
                    errcount += 1
                    blockTime = ""
                End If
                privDate(sf).strDate(i) = blockTime
                privDate(sf).offset(i) = i * 512
            Next
            ProgressBar1.Value = sf + 1
        Next
        If errcount > 0 Then
        End If

    End Sub
    ''' <summary>
    ''' Searches the first pvnum files for the first block whose time text equals datetime. It
    ''' records that file's number in pvID and the block's byte offset in pvOffset, packed from
    ''' index 0, and returns how many files matched.
    ''' </summary>
    Private Function getDatePV(ByVal datetime As String, ByVal pvnum As Integer) As Integer
        Dim count As Integer, i As Integer, j As Integer
        ReDim pvID(pvnum)
        ReDim pvOffset(pvnum)
        count = 0
        For i = 0 To pvnum - 1
            For j = 0 To privDate(i).block - 1
                If privDate(i).strDate(j) = datetime Then
                    pvID(count) = privDate(i).i
                    pvOffset(count) = privDate(i).offset(j)
                    count += 1
                    Exit For
                End If
            Next
        Next
        Return count
    End Function
    ''' <summary>
    ''' Each channel has a 64-byte record in the PAR file, and byte 54 of it gives the decimal
    ''' places. Values 0 to 3 select a format with that many decimals and any other value gives
    ''' four, so 2 selects "0.00".
    ''' </summary>
    Private Sub getPvPoint(ByVal file As String, ByVal pvnum As Integer)
        Dim bReg() As Byte, freeRegfiles As Integer, i As Integer
        Dim strPoin As String
        ReDim pvPoint(pvnum)
        ReDim pvFormat(pvnum)
        freeRegfiles = FreeFile()
        FileOpen(freeRegfiles, file, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        ReDim bReg(LOF(freeRegfiles) - 1)
        FileGet(freeRegfiles, bReg)
        FileClose(freeRegfiles)
        For i = 0 To pvnum - 1
            pvPoint(i) = bReg(54 + i * 64)
            Select Case pvPoint(i)
                Case 0
                    strPoin = "0"
                Case 1
                    strPoin = "0.0"
                Case 2
                    strPoin = "0.00"
                Case 3
                    strPoin = "0.000"
                Case Else
                    strPoin = "0.0000"
            End Select
            pvFormat(i) = strPoin
        Next
    End Sub
    ''' <summary>
    ''' Always reads filePath plus the model prefix plus "PAR.bin". A file of 1379 bytes or fewer
    ''' leaves subaddr unchanged.
    ''' </summary>
    Private Sub getPVaddr(ByVal file As String)
        Dim bFile() As Byte, freeRegfiles As Integer
        Dim fname As String, ch As String = Strings.Left(cmbYBType.Text, 4)
        fname = filePath & ch & "PAR.bin"
        freeRegfiles = FreeFile()
        FileOpen(freeRegfiles, fname, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        ReDim bFile(LOF(freeRegfiles) - 1)
        FileGet(freeRegfiles, bFile)
        FileClose(freeRegfiles)
        If bFile.Length > 1379 Then
            subaddr = bFile(1379)
        End If
    End Sub
    ''' <summary>
    ''' Imports the Dnn.bin data files of the non-LU5000 models, one file per channel, into the
    ''' value table. Samples from different files that share a time stamp are merged into one row,
    ''' with channel Fnum in column PV(Fnum+1). It depends on boardB from SplitFilesPara, on
    ''' pvPoint/pvFormat loaded through checkFile, and on privDate from fillDatetime. It writes
    ''' through its own OleDbConnection after usb_DB is disconnected.
    ''' </summary>
    Private Sub SplitFileData(ByVal file As String, ByVal filenum As Integer, ByVal model As DevLU.EnumDev)
        Dim i1 As Integer
        Dim Fnum As Integer
        Dim block As Integer, i As Integer, ptr As Integer, ptrData As Long, tname As String
        Dim Datename As String
        Dim strinsert As String, sqlstr As String
        Dim pvColumn As String
        Dim cm As OleDbCommand
        Dim conn As OleDbConnection = New OleDbConnection(cnProvider & _
        Application.StartupPath + "\USB\now.mdb" & cnPwdStr), count As Integer
        Dim sStr As String, newfile As String, num As String, ch As String = Strings.Left(cmbYBType.Text, 4)
        Dim ok As Boolean, ptr1 As Integer, pt As Integer, piat As Double
        newfile = checkFile(file, filenum)

        cm = Nothing
        If newfile = "" Then Exit Sub

        count = 0

        For Fnum = 1 To filenum
            num = Format(Fnum, "00")
            newfile = filePath & ch & "D" & num & ".bin"
            b(Fnum - 1) = My.Computer.FileSystem.ReadAllBytes(newfile)
        Next

        getPVaddr(file)
        tname = "[" & model.ToString & "-" & subaddr.ToString & "]"
        CreateDevValueTable(usb_DB, subaddr, model, ok, True)
        usb_DB.Disconnect()
        fillDatetime(filenum)
        ' The inner loop runs block+1 times, so Maximum exceeds the real block count by one per
        ' file; the final lines set Value to Maximum.
        For Fnum = 0 To filenum - 1
            For i = 0 To privDate(Fnum).block
                count += 1
            Next
        Next
        conn.Open()
        ProgressBar1.Maximum = count
        ProgressBar1.Minimum = 0
        LbBlock.Text = "0/" & count.ToString
        For Fnum = 0 To filenum - 1
            block = privDate(Fnum).block
            For i = 0 To block - 1
                sStr = ""
                i1 = 0
                Datename = privDate(Fnum).strDate(i)
                pvColumn = ""
                strinsert = ""
                ' Byte 0 of a block is its sample count. The cap of 252 matches 2-byte samples
                ' from offset 8: 8+252*2 = 512.
                ptr = b(Fnum)(i * 512)
                If ptr > 252 Then ptr = 252
                ' Byte 1 is the spacing in seconds between consecutive samples. sampleTime advances
                ' by it after each sample.
                ptrData = b(Fnum)(i * 512 + 1)
                Dim sampleTime As DateTime
                ' A block whose time did not parse (stored as "" by fillDatetime) imports no samples.
                If Not DateTime.TryParse(Datename, sampleTime) Then ptr = 0
                ' Samples start at byte 8, after the count byte, the interval byte and the six
                ' time bytes.
                ptr1 = 8
                For pt = 0 To ptr - 1
                    strinsert = ""
                    ' A signed 16-bit little-endian sample with its high byte at ptr1+1. For low
                    ' 0x38 and high 0xFF: 255*256+56-1 = 65335, and -(Not 65335 And 65535) gives
                    ' -200, which is 0xFF38.
                    piat = b(Fnum)(i * 512 + ptr1 + 1)
                    If piat >= 128 Then
                        piat = piat * 256 + b(Fnum)(i * 512 + ptr1) - 1
                        piat = 0 - ((Not piat) And 65535)
                    Else
                        piat = piat * 256 + b(Fnum)(i * 512 + ptr1)
                    End If

                    ' Scaling by decimal places: raw 1234 with pvPoint 2 gives 12.34, shown as
                    ' "12.34". Board 5 divides by one power of ten less, giving 123.40.
                    If boardB(Fnum) = 5 Then
                        sStr = (piat / 10 ^ (pvPoint(Fnum) - 1)).ToString(pvFormat(Fnum), System.Globalization.CultureInfo.InvariantCulture)
                    Else
                        sStr = (piat / 10 ^ (pvPoint(Fnum))).ToString(pvFormat(Fnum), System.Globalization.CultureInfo.InvariantCulture)
                    End If
                    strinsert = sStr

                    pvColumn = "PV" & Format(Fnum + 1, "00")
                    sqlstr = "select count(*) from " & tname & " where [RecordTime] = #" & sampleTime.ToString & "#"

                    cm = New OleDbCommand(sqlstr, conn)
                    ' The first file always inserts. Later files look for a row at the same time
                    ' stamp and update their column, or insert a new row. So D01 creates the row
                    ' and D02 fills PV02 into it.
                    If Fnum <> 0 Then
                        i1 = Convert.ToInt32(cm.ExecuteScalar)
                    Else
                        i1 = 0
                    End If

                    If i1 > 0 Then
                        sqlstr = "update " & tname & " set " & pvColumn & "=" & strinsert & " where [RecordTime] = #" & sampleTime.ToString & "#"
                    Else
                        sqlstr = "insert into " & tname & " ([RecordTime]," & pvColumn & ") values ('" + sampleTime.ToString + "'," & strinsert & ")"
                    End If

                    cm = New OleDbCommand(sqlstr, conn)
                    cm.ExecuteNonQuery()
                    cm = Nothing
                    If boardB(Fnum) = 5 Then
                        ptr1 += 4
                    Else
                        ptr1 += 2
                    End If
                    sampleTime = sampleTime.AddSeconds(ptrData)
                Next
                ProgressBar1.Value += 1
                LbBlock.Text = ProgressBar1.Value.ToString & "/" & ProgressBar1.Maximum.ToString
                System.Windows.Forms.Application.DoEvents()
            Next

        Next
        conn.Close()

        ProgressBar1.Value = ProgressBar1.Maximum
        LbBlock.Text = ProgressBar1.Value.ToString & "/" & ProgressBar1.Maximum.ToString
    End Sub
    ''' <summary>
    ''' Reads the ALARM file as 16-byte records. Byte 0 is the channel number, byte 1 the alarm
    ''' kind, byte 2 a code shown as "d-d", bytes 3..8 a BCD start time and bytes 10..15 a second
    ''' BCD time. Each record is inserted as the start time with the kind text in column PVnn.
    ''' </summary>
    Private Sub SPlitfilesAlm(ByVal file As String, ByVal model As DevLU.EnumDev)
        Dim i As Integer, bFile() As Byte
        Dim ch As String, Ptr As Integer, n, n1 As Long, bb As Boolean
        Dim cmdStr As String, deleteSql As String, strinsert As String, tname As String = ""
        Dim i1 As String, value As String
        Dim num As Byte, numS As String
        deleteSql = "delete * FROM " & tname
        strinsert = "'"
        ch = "'"
        i1 = "'"
        value = ""
        Dim freeRegfiles As Integer
        freeRegfiles = FreeFile()
        FileOpen(freeRegfiles, file, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        getPVaddr(file)
        ReDim bFile(LOF(freeRegfiles) - 1)
        FileGet(freeRegfiles, bFile)
        FileClose(freeRegfiles)
        CreateDevAlmTable(usb_DB, subaddr, model, bb)
        tname = "[Alm-" & model.ToString & "-" & subaddr.ToString & "]"
        ' UBound/16 is rounded when stored, so a 160-byte file gives 159/16 = 9.94, rounded to 10
        ' records. The For bound is evaluated once, so reusing Ptr for the channel below does not
        ' change the loop count.
        Ptr = UBound(bFile, 1) / 16
        ProgressBar1.Maximum = Ptr
        For n = 0 To Ptr - 1
            strinsert = "'20"
            ch = "'20"
            i1 = "'"
            value = "'"
            ProgressBar1.Value = n + 1
            System.Windows.Forms.Application.DoEvents()
            n1 = n * 16
            Ptr = bFile(n1)
            numS = Hex(bFile(n1 + 1))
            ' Kind values 0..4 map to fixed text; any other value keeps i1 as set at the start of
            ' the pass.
            If numS = "0" Then
                i1 = "'OffLine'"
            ElseIf numS = "1" Then
                i1 = "'H'"
            ElseIf numS = "2" Then
                i1 = "'L'"
            ElseIf numS = "3" Then
                i1 = "'H、D'"
            ElseIf numS = "4" Then
                i1 = "'L、D'"
            End If
            Try
                ' The byte's hex digits are read as a decimal number and split with a dash, so
                ' 0x12 becomes "1-2". A nibble of A–F throws and adds nothing.
                value &= Format(Int32.Parse(Hex(bFile(n1 + 2))), "0-0")
            Catch ex As Exception
                value &= ""
            End Try
            value &= "'"
            n1 += 3
            numS = ""
            ' Builds the same BCD time format as fillDatetime. When a conversion fails, numS keeps
            ' the previous pair.
            For i = 0 To 5
                Try
                    num = Hex(bFile(i + n1))
                    numS = Format(num, "00")
                Catch ex As Exception

                End Try

                strinsert &= numS
                If i < 2 Then
                    strinsert &= "-"
                ElseIf i = 2 Then
                    strinsert &= " "
                ElseIf i > 2 And i < 5 Then
                    strinsert &= ":"
                End If
            Next
            strinsert &= "'"
            n1 += 7
            For i = 0 To 5
                Try
                    num = Hex(bFile(i + n1))
                    numS = Format(num, "00")
                Catch ex As Exception

                End Try

                ch &= numS
                If i < 2 Then
                    ch &= "-"
                ElseIf i = 2 Then
                    ch &= " "
                ElseIf i > 2 And i < 5 Then
                    ch &= ":"
                End If
            Next
            ch &= "'"

            ' The channel byte names the column, so channel 5 writes into PV05.
            cmdStr = "insert into " & tname & " (RecordTime," & Format(Ptr, "PV00") & ") VALUEs (" & strinsert & "," & i1 & ")"
            usb_DB.SQL(cmdStr, bb)
            LbBlock.Text = ProgressBar1.Value.ToString & "/" & ProgressBar1.Maximum.ToString
        Next
        LbBlock.Text = ProgressBar1.Value.ToString & "/" & ProgressBar1.Maximum.ToString
        ProgressBar1.Value = ProgressBar1.Maximum
    End Sub
    ''' <summary>
    ''' Copies positional values into the parameter structure. Only positions 0–16, 22–25 and 33–42
    ''' are transferred; the others are left out of the structure.
    ''' </summary>
    Private Sub copyToStruct(ByRef para As DevLU.StructParam, ByVal list() As Int32)
        para.P0_CHANID = list(0)
        para.P1_ControlBoard = list(1)
        para.P2_SignalType = list(2)
        para.P3_RecordInterval = list(3)
        para.P4_ProjUnit = list(4)
        para.P5_LowRang = list(5)
        para.p6_UpRang = list(6)
        para.p7_SettingValue = list(7)
        para.P8_ModifyValue = list(8)
        para.P9_PID1 = list(9)
        para.Pa_PID2 = list(10)
        para.Pb_RT = list(11)
        para.Pc_ComeAndGoValue = list(12)
        para.Pd_EleOutLowRang = list(13)
        para.Pe_EleOutUpRang = list(14)
        para.Pf_DAO = list(15)
        para.Ph_UpAlarm = list(16)
        para.Po_ShowUpRang = list(22)
        para.Pp_ShowDownRang = list(23)
        para.Pq_CompensateMode = list(24)
        para.Pr_AlarmType = list(25)
        para.Ps_InputMode = list(33)
        para.Pt_PositAndNeg = list(34)
        para.Pu_FilterModulus = list(35)
        para.Pv_ControlMode = list(36)
        para.Pw_SettingAlarm = list(37)
        para.Px_ControlCyc = list(38)
        para.Py_ColdRedeem = list(39)
        para.Pz_OvershootControl = list(40)
        para.R1_50MOutMode = list(41)
        para.R2_RationFilling = list(42)
    End Sub
    ''' <summary>
    ''' Reads PVCount 64-byte channel records from a PAR file into a flat para array and saves each
    ''' channel through SaveParaToDbFile. It also stores every record's first byte in boardB for
    ''' SplitFileData.
    ''' </summary>
    Private Sub SplitFilesPara(ByVal file As String, ByVal PVCount As Integer, ByVal model As DevLU.EnumDev)
        Dim bFile() As Byte, i As Integer, j As Integer, sValue As Integer, m As Integer
        Dim bb As Boolean
        Dim para(50) As Integer
        Dim deleteSql As String, tname As String = ""
        Dim ss As New DevLU.StructParam

        deleteSql = "delete * FROM " & tname
        Dim freeRegfiles As Integer
        freeRegfiles = FreeFile()
        FileOpen(freeRegfiles, file, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        ReDim bFile(LOF(freeRegfiles) - 1)
        FileGet(freeRegfiles, bFile)
        FileClose(freeRegfiles)
        ' boardB is resized before the size check, so a rejected file still leaves an array of
        ' PVCount+1 zeros.
        ReDim boardB(PVCount)
        getPVaddr(file)
        CreateDevParaTable(usb_DB, subaddr, model, bb)
        tname = "[Para-" + model.ToString & "-" + subaddr.ToString & "]"

        ProgressBar1.Maximum = PVCount
        ' 1024 bytes is sixteen 64-byte records. The check comes after CreateDevParaTable, so the
        ' table exists even when the file is refused.
        If bFile.Length < 1024 Then
            MsgBox("file is too small")
            Exit Sub
        End If
        For i = 0 To PVCount - 1
            ' Record layout: bytes 0..3 fill para 1..4. Nineteen signed little-endian words at
            ' 4..41 fill para 5..23, and single bytes 42..50 fill para 24..32. Byte 51 is skipped,
            ' the word at 52..53 becomes para 33, bytes 54..60 become para 34..40, and byte 61
            ' becomes para 41.
            m = 64 * i
            para(0) = i
            boardB(i) = bFile(m)
            para(1) = bFile(m)
            m += 1
            para(2) = bFile(m)
            m += 1
            para(3) = bFile(m)
            m += 1
            para(4) = bFile(m)
            m += 1
            For j = 1 To 19
                sValue = bFile(m + 1)
                ' Signed 16-bit decode as in SplitFileData: a high byte of 0xFF with low byte 0xFE
                ' gives -2.
                If sValue >= 128 Then
                    sValue = sValue * 256 + bFile(m) - 1
                    sValue = 0 - ((Not sValue) And 65535)
                Else
                    sValue = sValue * 256 + bFile(m)
                End If
                para(4 + j) = sValue

                m += 2
            Next
            For j = 1 To 9
                para(23 + j) = bFile(m)
                m += 1
            Next
            m += 1
            sValue = bFile(m + 1)
            If sValue < 128 Then
                sValue = sValue * 256 + bFile(m)
            Else
                sValue = sValue * 256 + bFile(m) - 1
                sValue = 0 - ((Not sValue) And 65535)
            End If
            para(33) = sValue
            m += 2
            For j = 1 To 7
                para(33 + j) = bFile(m)
                m += 1
            Next
            para(41) = (bFile(m))
            'if bb=true the add new recrord else update record
            copyToStruct(ss, para)
            SaveParaToDbFile(usb_DB, subaddr, model, bb, ss)
            ProgressBar1.Value = i + 1
            LbBlock.Text = ProgressBar1.Value.ToString & "/" & ProgressBar1.Maximum.ToString
        Next
        LbBlock.Text = ProgressBar1.Value.ToString & "/" & ProgressBar1.Maximum.ToString
    End Sub
    ''' <summary>
    ''' Backward navigation. From page three it returns to page two and clears the labels. From page
    ''' two it returns to page one, stops Timer1 and resets the progress bar.
    ''' </summary>
    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.Click
        If GroupBox3.Visible Then
            GroupBox2.Visible = True
            GroupBox3.Visible = False
            Lberror.Text = ""
            LbBlock.Text = ""
        ElseIf GroupBox2.Visible Then
            GroupBox1.Visible = True
            GroupBox2.Visible = False
            btnUp.Enabled = False
            btnDown.Enabled = True
            Timer1.Enabled = False
            ProgressBar1.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Disabling the timer first makes the import run once per visit to page three. The back and
    ''' close buttons stay disabled until the import finishes.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        btnUp.Enabled = False
        BtnClose.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Dim dtime As DateTime = Now()
        btnUp.Enabled = False
        Dim is_Rec_ok As Boolean = True
        Select Case cmbYBType.SelectedIndex
            Case 0 '5000
                Select Case cmbReadType.SelectedIndex
                    Case 0
                        SplitFiles5000Alm(fileName)
                    ' Data runs before parameters, so the parameter step can check the value
                    ' table's first row for the -19999 padding.
                    Case 1 '5000 Date and para
                        SplitFiles5000Data(fileName)
                        SplitFiles5000Para(fileName)
                    Case 2 '5000 para
                        SplitFiles5000Para(fileName)
                End Select
            Case 1 '3000
                ' For this model parameters are imported before any read type, so boardB is filled
                ' before SplitFileData reads it.
                SplitFilesPara(filePath & "3000PAR.BIN", 16, DevLU.EnumDev.LU3000)
                Select Case cmbReadType.SelectedIndex
                    Case 0
                        SPlitfilesAlm(fileName, DevLU.EnumDev.LU3000)
                    Case 1
                        SplitFileData(fileName, 16, DevLU.EnumDev.LU3000)
                    Case 2
                        SplitFilesPara(filePath & "3000PAR.BIN", 16, DevLU.EnumDev.LU3000)
                End Select
            Case 2 '2100    
                SplitFilesPara(filePath & "2100PAR.BIN", 16, DevLU.EnumDev.LU2100)
                Select Case cmbReadType.SelectedIndex
                    Case 0
                        SPlitfilesAlm(fileName, DevLU.EnumDev.LU2100)
                    Case 1
                        SplitFileData(fileName, 16, DevLU.EnumDev.LU2100)
                    Case 2
                        SplitFilesPara(filePath & "2100PAR.BIN", 16, DevLU.EnumDev.LU2100)
                End Select
            Case 3 '1000
                Select Case cmbReadType.SelectedIndex
                    Case 0
                        SPlitfilesAlm(fileName, DevLU.EnumDev.LU1000)
                    Case 1
                        SplitFilesPara(filePath & "1000PAR.BIN", 4, DevLU.EnumDev.LU1000)
                        SplitFileData(fileName, 4, DevLU.EnumDev.LU1000)
                    Case 2


                End Select
                ' Runs after the inner Select, so the LU1000 branch always imports parameters at
                ' the end, including after the data case.
                SplitFilesPara(filePath & "1000PAR.BIN", 4, DevLU.EnumDev.LU1000)

        End Select
        If cmbReadType.SelectedIndex = 1 Then

            ' Replaces the last six characters with a wildcard, so "xD01.bin" becomes "xD**.bin".
            fileName = Strings.Left(fileName, Len(fileName) - 6) & "**.bin"
        End If
        Me.Lblinfo.Tag = "ok"
        Me.Cursor = Cursors.Default
        btnUp.Enabled = True
        BtnClose.Enabled = True
        txtFileName.Text = ""

    End Sub
    ''' <summary>
    ''' Chooses the dialog filter from the model and read type: LU5000 uses .alm or .his/.bin files,
    ''' and the other models use fixed names with the four-character model prefix. A cancelled
    ''' dialog returns "", LastIndexOf gives -1 and filePath becomes "", so btnDown stays disabled.
    ''' </summary>
    Private Sub btnBrower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrower.Click
        If cmbYBType.SelectedIndex = 0 Then
            If cmbReadType.SelectedIndex = 0 Then
                OpenFileDialog1.Filter = "Alarm(*.alm)|*.alm"
            Else
                OpenFileDialog1.Filter = "Data(*.his,*.bin)|*.his;*.bin"
            End If
        Else
            Dim str As String = Strings.Left(cmbYBType.Text, 4)
            Select Case cmbReadType.SelectedIndex
                Case 0
                    OpenFileDialog1.Filter = "Alarm(ALARM.bin)|ALARM.bin"
                Case 1
                    OpenFileDialog1.Filter = "Data(" & str & "D*.bin)|" & str & "D*.bin"
                Case 2
                    OpenFileDialog1.Filter = "Para(" & str & "PAR.bin)|" & str & "PAR.bin"
            End Select
        End If
        OpenFileDialog1.ShowDialog()

        txtFileName.Text = OpenFileDialog1.FileName
        fileName = OpenFileDialog1.FileName
        filePath = fileName.Substring(0, fileName.LastIndexOf("\") + 1)
        If txtFileName.Text = "" Then
            btnDown.Enabled = False
        Else
            btnDown.Enabled = True
        End If

    End Sub
    Private Sub languageSwitch()

    End Sub
    ''' <summary>
    ''' Reads each caption from App_LngRes by node name. A missing node is added with the built-in
    ''' default text and saved at once, so the resource file fills itself on first run. cmbReadType
    ''' is rebuilt with two entries and the second one (index 1) is selected.
    ''' </summary>
    Private Sub Language()
        Dim s As String = ""
        With App_LngRes
            'Form
            s = .GetNodeValue("UsbForm")
            If s = "" Then
                s = "U盘工具"
                .AppendNode("UsbForm", s)
                .Save()
            End If
            Me.Text = s
            '1
            s = .GetNodeValue("UsbForm", "GroupBox1")
            If s = "" Then
                s = "选择设备型号"
                .AppendNode("UsbForm", "GroupBox1", s)
                .Save()
            End If
            GroupBox1.Text = s
            '2
            s = .GetNodeValue("UsbForm", "GroupBox2")
            If s = "" Then
                s = "U盘采集"
                .AppendNode("UsbForm", "GroupBox2", s)
                .Save()
            End If
            GroupBox2.Text = s
            '3
            s = .GetNodeValue("UsbForm", "Groupbox3")
            If s = "" Then
                s = "读取数据"
                .AppendNode("UsbForm", "Groupbox3", s)
                .Save()
            End If
            GroupBox3.Text = s
            '4
            s = .GetNodeValue("UsbForm", "Label1")
            If s = "" Then
                s = "请选择你要采集U盘的型号，选择完毕，点击[下一步]。"
                .AppendNode("UsbForm", "Label1", s)
                .Save()
            End If
            Label1.Text = s
            '5
            s = .GetNodeValue("UsbForm", "Label3")
            If s = "" Then
                s = "设备类型"
                .AppendNode("UsbForm", "Label3", s)
                .Save()
            End If
            Label3.Text = s
            '6
            s = .GetNodeValue("UsbForm", "Label4")
            If s = "" Then
                s = "读取选择"
                .AppendNode("UsbForm", "Label4", s)
                .Save()
            End If
            Label4.Text = s
            '7
            s = .GetNodeValue("UsbForm", "Label2")
            If s = "" Then
                s = "点击...选择数据或报警记录所在盘符，然后点击[下一步]"
                .AppendNode("UsbForm", "Label2", s)
                .Save()
            End If
            Label2.Text = s
            '8
            s = .GetNodeValue("UsbForm", "LabelInfo")
            If s = "" Then
                s = "正在将文件读入数据库，请稍候。"
                .AppendNode("UsbForm", "LabelInfo", s)
                .Save()
            End If
            Lblinfo.Text = s
            '9
            s = .GetNodeValue("UsbForm", "BtnUp")
            If s = "" Then
                s = "<上一步"
                .AppendNode("UsbForm", "BtnUp", s)
                .Save()
            End If
            btnUp.Text = s
            '10
            s = .GetNodeValue("UsbForm", "BtnDown")
            If s = "" Then
                s = ">下一步"
                .AppendNode("UsbForm", "BtnDown", s)
                .Save()
            End If
            btnDown.Text = s
            '11
            s = .GetNodeValue("UsbForm", "BtnClose")
            If s = "" Then
                s = "退出"
                .AppendNode("UsbForm", "BtnClose", s)
                .Save()
            End If
            BtnClose.Text = s
            '12
            s = .GetNodeValue("UsbForm", "BtnBrower")
            If s = "" Then
                s = "浏览..."
                .AppendNode("UsbForm", "BtnBrower", s)
                .Save()
            End If
            btnBrower.Text = s
            '13
            cmbReadType.Items.Clear()
            s = .GetNodeValue("UsbForm", "CmbReadType0")
            If s = "" Then
                s = "报警"
                .AppendNode("UsbForm", "CmbReadType0", s)
                .Save()
            End If
            cmbReadType.Items.Add(s)
            s = .GetNodeValue("UsbForm", "CmbReadType1")
            If s = "" Then
                s = "数据"
                .AppendNode("UsbForm", "CmbReadType1", s)
                .Save()
            End If
            cmbReadType.Items.Add(s)
            cmbReadType.SelectedIndex = 1
        End With
    End Sub


    ''' <summary>
    ''' Keeps addr3bits in step with the radio button, which the LU5000 header parsing reads.
    ''' </summary>
    Private Sub RadBut3Bit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadBut3Bit.CheckedChanged
        addr3bits = RadBut3Bit.Checked
    End Sub
End Class

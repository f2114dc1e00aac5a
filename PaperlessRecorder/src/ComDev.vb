Imports System.IO

''' <summary>
''' Extends the serial port with sending and receiving of whole byte buffers, optional hex logging,
''' and a flag that tells whether characters have arrived. Send clears both port buffers and the
''' flag before writing; the DataReceived handler then sets the flag. A caller can therefore send,
''' wait until IsDataRecv is true, and then call Recv, which takes whatever is buffered and clears
''' the flag again.
''' </summary>
Public Class ComDev
    Inherits System.IO.Ports.SerialPort

    Private debug_ As Boolean = False
    Private dataRecv As Boolean = False

    Public Property DebugMode() As Boolean
        Get
            Return debug_
        End Get
        Set(ByVal value As Boolean)
            debug_ = value
        End Set
    End Property

    Public Function IsDataRecv() As Boolean
        Return dataRecv
    End Function

    Public Function Send(ByVal msg As Byte(), ByVal l As Integer) As Integer
        If Not Me.IsOpen Then Return 0
        ' Dropping stale input here means the next Recv sees only bytes that arrived after this
        ' message was sent.
        DiscardInBuffer()
        DiscardOutBuffer()

        DtrEnable = True
        RtsEnable = True

        dataRecv = False
        ' A message longer than the write buffer is not sent at all and 0 is returned, the same
        ' result as a closed port.
        If WriteBufferSize >= l Then
            Write(msg, 0, l)
            Send = l
        Else
            Send = 0
        End If

        writeLog("send: ", msg, l)
        Return Send
    End Function

    Public Function Recv(ByRef len As Integer) As Byte()
        Dim buff As Byte() = New Byte() {}
        len = 0
        dataRecv = False
        If Me.IsOpen Then
            ' Only the bytes already buffered are read, so a reply that is still arriving may come
            ' back over several calls.
            len = BytesToRead
            If len > 0 Then
                ReDim buff(len - 1)
                Read(buff, 0, len)
            End If
        End If
        Recv = buff
        writeLog("Recv: " + buff.Length.ToString(), buff, len)
        Return Recv
    End Function

    Public Function Recv() As Byte()

        Dim buff As Byte() = New Byte() {}
        Dim len As Integer
        dataRecv = False
        If Me.IsOpen Then
            len = BytesToRead
            If len > 0 Then
                ReDim buff(len - 1)
                Read(buff, 0, len)
            End If
        End If
        Recv = buff
        writeLog("Recv: " + buff.Length.ToString, buff, len)
        Return Recv
    End Function

    Private Sub writeLog(ByVal msg As String, ByVal log As Byte(), ByVal loglen As Integer)
        If Not debug_ Then Exit Sub
        Dim i As Integer = 0
        For i = 0 To loglen - 1
            ' Bytes below 16 get a leading zero, so 0x0A is logged as "0A ".
            If log(i) < 16 Then
                msg = msg & "0" & Hex(log(i)).ToString & " "
            Else
                msg = msg & Hex(log(i)).ToString & " "
            End If
        Next

        Try
            ' The log is appended to log.txt in the current directory; any file error is ignored.
            Dim fst As FileStream = New FileStream("log.txt", FileMode.Append)
            Dim sw As StreamWriter = New StreamWriter(fst)
            sw.Write(Now.ToString + "    " + msg + vbCrLf)
            sw.Close()
            fst.Close()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ComDev_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles Me.DataReceived
        ' Only character data sets the flag; an end-of-file event does not.
        If e.EventType = IO.Ports.SerialData.Chars Then dataRecv = True

    End Sub


End Class

Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports NS_ProcResolver
Imports NS_NetComm
Imports CentralView_ZALSAREL
Imports Xunit

' The rules the library parts carry: ProcResolver's XML files, NetComm's Modbus TCP framing, CentralView's slots.
Public Class LibraryTests

    <Fact>
    Public Sub ProcResolver_CreatesDocRoot_ReadsFirstAttribute_AndRoundTrips()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xml")
        Try
            Dim res As New ProcResolver(file)
            ' A missing file starts an empty <doc> tree; a missing value reads as "".
            Assert.Equal("", res.GetNodeValue("SysPart", "Lang"))
            res.AppendNode("SysPart", "Lang", "zhcn")
            res.AppendNode("NetComm", "s2e0", "Port", "5020")
            Assert.True(res.Save())
            Assert.Equal("doc", System.Xml.Linq.XDocument.Load(file).Root.Name.LocalName)

            Dim again As New ProcResolver(file)
            Assert.Equal("zhcn", again.GetNodeValue("SysPart", "Lang"))
            Assert.Equal("5020", again.GetNodeValue("NetComm", "s2e0", "Port"))

            ' A value is an element's first attribute, whatever its name; a write keeps that name.
            IO.File.WriteAllText(file, "<doc><Form><Btn1 Text=""OK"" V=""no""/></Form></doc>")
            Dim lng As New ProcResolver(file)
            Assert.Equal("OK", lng.GetNodeValue("Form", "Btn1"))
            lng.AppendNode("Form", "Btn1", "Yes")
            lng.Save()
            Dim btn = System.Xml.Linq.XDocument.Load(file).Root.Element("Form").Element("Btn1")
            Assert.Equal("Yes", btn.Attribute("Text").Value)
            Assert.Equal("no", btn.Attribute("V").Value)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub NetComm_FramesMbapHeader_AndChecksTransactionId()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Try
            Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
            Dim net As New NetComm("127.0.0.1", port)
            net.ReadTimeOut = 3000
            Assert.True(net.Connection())
            Using peer As TcpClient = listener.AcceptTcpClient()
                Dim s As NetworkStream = peer.GetStream()
                Dim request() As Byte = {1, 3, 0, 0, 0, 8}
                Dim buf(63) As Byte
                Dim reply(63) As Byte

                ' First request: transaction id 0, protocol 0, length 6, then the PDU.
                Assert.True(net.TcpSend(request, request.Length, False))
                Dim n As Integer = s.Read(buf, 0, buf.Length)
                Assert.Equal(New Byte() {0, 0, 0, 0, 0, 6, 1, 3, 0, 0, 0, 8}, buf.Take(n).ToArray())
                s.Write(New Byte() {0, 0, 0, 0, 0, 5, 1, 3, 2, &H12, &H34}, 0, 11)
                Assert.Equal(5, net.TcpRecv(reply))
                Assert.Equal(New Byte() {1, 3, 2, &H12, &H34}, reply.Take(5).ToArray())

                ' Second request carries id 1; a reply with another id is refused.
                Assert.True(net.TcpSend(request, request.Length, False))
                n = s.Read(buf, 0, buf.Length)
                Assert.Equal(New Byte() {0, 1}, buf.Take(2).ToArray())
                s.Write(New Byte() {0, 0, 0, 0, 0, 5, 1, 3, 2, &H12, &H34}, 0, 11)
                Assert.Equal(-1, net.TcpRecv(reply))

                ' A reply longer than the 1024-byte read buffer comes back whole, header and all.
                Assert.True(net.TcpSend(request, request.Length, False))
                s.Read(buf, 0, buf.Length)
                Dim longReply(1105) As Byte
                longReply(1) = 2
                longReply(1105) = 7
                s.Write(longReply, 0, longReply.Length)
                Dim whole(1099) As Byte
                Assert.Equal(1100, net.TcpRecv(whole))
                Assert.Equal(7, whole(1099))
            End Using
            net.DisConnetcion()
        Finally
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub CentralView_RaisesOneSlotAtATime_AndGetsItsForm()
        Using view As New CentralView()
            Dim first As New Form(), second As New Form()
            view.Add(first, 0)
            view.Add(second, 1)
            Assert.Equal(-1, view.VisibleFormID())

            view.Raise(1)
            Assert.Same(second, view.VisibleForm())
            view.Raise(0)
            Assert.Equal(0, view.VisibleFormID())
            Assert.False(second.Visible)
            Assert.Same(second, view.GetForm(1))

            ' An id with no slot gives its caller the lookup's error.
            Assert.Throws(Of ArgumentOutOfRangeException)(Sub() view.Raise(7))
            Assert.Same(first, view.VisibleForm())
        End Using
    End Sub
End Class

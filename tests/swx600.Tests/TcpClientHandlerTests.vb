Imports System.Net
Imports System.Net.Sockets
Imports Xunit
Imports swx600

Public Class TcpClientHandlerTests

    ''' <summary>
    ''' Polls every 10 ms for up to five seconds, then checks once more after the deadline, so a
    ''' condition met just as time runs out still counts.
    ''' </summary>
    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim until As Date = Date.Now.AddSeconds(5)
        While Date.Now < until
            If condition() Then Return True
            Threading.Thread.Sleep(10)
        End While
        Return condition()
    End Function

    <Fact>
    Public Sub Connect_send_receive_by_polling_and_close()
        ' Port 0 lets the system pick a free loopback port, which is read back from LocalEndpoint.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        Dim sock As New WinSock(0)
        Dim completed As Boolean = False
        AddHandler sock.SendComplete, Sub(s, e) completed = True
        sock.RemoteHost = "127.0.0.1"
        sock.RemotePort = port
        sock.Connect()
        ' Blocks until Connect reaches the listener. The state is then polled because sckConnected
        ' can be set a little later.
        Dim peer As TcpClient = listener.AcceptTcpClient()
        Assert.True(WaitFor(Function() sock.CtlState = WinSock.sckConnected))

        ' SendComplete comes before SendData returns.
        sock.SendData("U06F" & vbCr)
        Assert.True(completed)
        Dim got(4) As Byte
        ' The peer must see exactly the five bytes of "U06F" plus CR.
        peer.GetStream().Read(got, 0, 5)
        Assert.Equal("U06F" & vbCr, Text.Encoding.ASCII.GetString(got))

        ' Received bytes are buffered and read by polling, without pumping events.
        peer.GetStream().Write(Text.Encoding.ASCII.GetBytes("ABC[C]"), 0, 6)
        Assert.True(WaitFor(Function() sock.BytesReceived = 6))
        Dim head As String = ""
        sock.PeekData(head, 3)
        Assert.Equal("ABC", head)
        Dim all As String = ""
        sock.GetData(all)
        Assert.Equal("ABC[C]", all)
        ' GetData takes everything buffered and leaves BytesReceived at 0, while PeekData read
        ' three bytes without removing them.
        Assert.Equal(0, sock.BytesReceived)

        sock.Close()
        Assert.Equal(WinSock.sckClosed, sock.CtlState)
        ' A read of 0 bytes marks end of stream, showing that Close shut the connection on the
        ' peer's side too.
        Assert.Equal(0, peer.GetStream().Read(got, 0, 1))
        listener.Stop()
    End Sub

    <Fact>
    Public Sub A_port_where_nothing_listens_does_not_connect_and_send_raises_error()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        ' Stopping the listener leaves a port where nothing listens, so the connect is refused.
        listener.Stop()
        Dim sock As New WinSock(0)
        Dim failed As Boolean = False
        AddHandler sock.ErrorEvent, Sub(s, e) failed = True
        sock.RemoteHost = "127.0.0.1"
        sock.RemotePort = port
        sock.Connect()
        ' The refusal shows as CurrentCommStatus Error with the socket closed.
        Assert.True(WaitFor(Function() sock.CurrentCommStatus = TcpClientHandler.CommStatus.Error))
        Assert.Equal(WinSock.sckClosed, sock.CtlState)
        ' Cleared so that only an ErrorEvent raised by SendData on the closed socket can set it.
        failed = False
        sock.SendData("@")
        Assert.True(failed)
    End Sub
End Class

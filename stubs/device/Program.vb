' Stand-in for the programmer device (not its firmware): the TCP server. It listens on
' 127.0.0.1 only, serves one client at a time and accepts the next connection after a close;
' the device's memory and parameters outlive a connection, its input state does not.
Imports System.Net
Imports System.Net.Sockets

Module Program

    Function Main(args As String()) As Integer
        Dim port As Integer
        If args.Length < 1 OrElse Not Integer.TryParse(args(0), port) OrElse port < 1 OrElse port > 65535 Then
            Console.Error.WriteLine("usage: mono device.exe PORT   (decimal; the program's port box is hex: ""2000"" = 8192)")
            Return 2
        End If

        Dim dev As New Device()
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start(1)
        Console.WriteLine("device stand-in listening on 127.0.0.1:" & port)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Console.WriteLine("connected from " & client.Client.RemoteEndPoint.ToString())
            dev.NewConnection()
            Try
                Serve(client.Client, dev)
            Catch ex As SocketException
            Catch ex As ObjectDisposedException
            Catch ex As Exception
                ' A fault in the stand-in ends this connection, not the server.
                Console.WriteLine("stand-in error: " & ex.ToString())
            End Try
            client.Close()
            Console.WriteLine("connection closed")
        Loop
    End Function

    ' Reads what arrives, feeds it to the device and sends back its answer (echo, then reply);
    ' a reply the device holds back (device functions) goes out when it is due.
    Private Sub Serve(sock As Socket, dev As Device)
        sock.NoDelay = True
        Dim buf(65535) As Byte
        Do
            Dim waitMs As Integer = dev.MillisecondsToPending()
            If waitMs < 0 OrElse waitMs > 200 Then waitMs = 200
            If sock.Poll(waitMs * 1000, SelectMode.SelectRead) Then
                Dim n As Integer = sock.Receive(buf)
                If n = 0 Then Exit Do
                SendAll(sock, dev.Feed(buf, n))
            End If
            SendAll(sock, dev.TakeDuePending())
        Loop
    End Sub

    Private Sub SendAll(sock As Socket, data As Byte())
        If data Is Nothing OrElse data.Length = 0 Then Return
        Dim sent As Integer = 0
        While sent < data.Length
            sent += sock.Send(data, sent, data.Length - sent, SocketFlags.None)
        End While
    End Sub

End Module

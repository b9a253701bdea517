Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' The TCP engine behind WinSock: one client connection, a receive buffer that callers poll
''' (BytesReceived, GetData, PeekData) with no event pumping, and the old socket control's events.
''' DataArrival, CloseEvent, ConnectEvent and the status events are posted to the thread that
''' created the handler (the UI thread), as the socket control raised them; SendComplete is raised
''' before SendData returns, because Module1.Send waits for it without pumping messages.
''' </summary>
Public Class TcpClientHandler

    ''' <summary>
    ''' Changed only through SetStatus. Connecting makes a second wrpTcpConnect return at once,
    ''' until the worker ends it as Connected or Error; this class never sets Reconnecting.
    ''' </summary>
    Public Enum CommStatus
        Disconnected
        Connecting
        Connected
        Reconnecting
        [Error]
    End Enum

    ''' <summary>
    ''' Starts as Unknown. It becomes Up after a connect and Down after a failed connect, a close or
    ''' a broken link, and it keeps its old value while Connecting.
    ''' </summary>
    Public Enum LinkStatus
        Unknown
        Up
        Down
    End Enum

    ''' <summary>
    ''' Carries no data, so a handler reads CurrentLinkStatus or CurrentCommStatus instead.
    ''' </summary>
    Public Class LinkStatusChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class ConnectionStatusChangedEventArgs
        Inherits EventArgs
    End Class

    Public Event ConnectEvent As WinSockEventHandler
    Public Event CloseEvent As WinSockEventHandler
    Public Event DataArrival As WinSockEventHandler
    Public Event SendComplete As WinSockEventHandler
    Public Event ErrorEvent As WinSockEventHandler
    Public Event ConnectionRequest As WinSockEventHandler
    Public Event LinkStatusChanged As EventHandler(Of LinkStatusChangedEventArgs)
    Public Event ConnectionStatusChanged As EventHandler(Of ConnectionStatusChangedEventArgs)

    ''' <summary>
    ''' Captured in New. When it is Nothing, the posted events run on whichever thread raises them,
    ''' the receive thread included.
    ''' </summary>
    Private ReadOnly _context As SynchronizationContext
    ''' <summary>
    ''' Guards _buffer, _client and _stream between the receive thread and callers; the status
    ''' fields and _lastLength are read and written without it.
    ''' </summary>
    Private ReadOnly _lock As New Object
    ''' <summary>
    ''' Bytes received but not yet taken: ReceiveLoop appends at the end, the GetData methods remove
    ''' from the front, and PeekData copies without removing.
    ''' </summary>
    Private ReadOnly _buffer As New List(Of Byte)
    Private _client As TcpClient
    Private _stream As NetworkStream
    Private _commStatus As CommStatus = CommStatus.Disconnected
    Private _linkStatus As LinkStatus = LinkStatus.Unknown
    ''' <summary>
    ''' Size of the latest Read, not of the buffer; e.g. 10 bytes and then 4 leave 4 here and 14 in
    ''' _buffer.
    ''' </summary>
    Private _lastLength As Integer
    Private _host As String = ""
    Private _port As Integer
    Private _connectTimeout As Integer = 10000

    Public Sub New()
        _context = SynchronizationContext.Current
    End Sub

    ' Runs the action on the creating thread when there is one, else at once.
    Private Sub Post(ByVal action As Action)
        If _context Is Nothing Then
            action()
        Else
            ' Post queues the action and returns, so handlers run later and may see a status that
            ' has moved on since.
            _context.Post(Sub(state) action(), Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Both values are stored first, then one event is posted for each value that changed; e.g.
    ''' going from Connecting/Up to Connected/Up posts only ConnectionStatusChanged.
    ''' </summary>
    Private Sub SetStatus(ByVal comm As CommStatus, ByVal link As LinkStatus)
        Dim commChanged As Boolean = (_commStatus <> comm)
        Dim linkChanged As Boolean = (_linkStatus <> link)
        _commStatus = comm
        _linkStatus = link
        If commChanged Then Post(Sub() RaiseEvent ConnectionStatusChanged(Me, New ConnectionStatusChangedEventArgs()))
        If linkChanged Then Post(Sub() RaiseEvent LinkStatusChanged(Me, New LinkStatusChangedEventArgs()))
    End Sub

    Public ReadOnly Property CurrentCommStatus As CommStatus
        Get
            Return _commStatus
        End Get
    End Property

    Public ReadOnly Property CurrentLinkStatus As LinkStatus
        Get
            Return _linkStatus
        End Get
    End Property

    Public WriteOnly Property wrpTcpRemoteHost As String
        Set(value As String)
            _host = value
        End Set
    End Property

    Public WriteOnly Property wrpTcpRemotePort As Integer
        Set(value As Integer)
            _port = value
        End Set
    End Property

    Public WriteOnly Property wrpTcpProtocol As Integer
        Set(value As Integer)
        End Set
    End Property

    ''' <summary>Starts connecting and returns at once; CurrentCommStatus tells the outcome.</summary>
    Public Sub wrpTcpConnect()
        ' Any state but Connecting, Connected included, drops the current client and starts again.
        If _commStatus = CommStatus.Connecting Then Exit Sub
        DropClient()
        SetStatus(CommStatus.Connecting, _linkStatus)
        ' Host and port are copied, so setting the properties during a connect does not change the
        ' connect already running.
        Dim host As String = _host
        Dim port As Integer = _port
        Dim worker As New Thread(Sub() ConnectWorker(host, port))
        worker.IsBackground = True
        worker.Start()
    End Sub

    Public Sub wrpTcpConnectTo(ByVal host As String, ByVal port As Integer, ByVal force As Boolean)
        ' Closing first sets Disconnected, which lets the connect below start even while an
        ' earlier one is still Connecting.
        If force Then wrpTcpClose()
        _host = host
        _port = port
        wrpTcpConnect()
    End Sub

    Private Sub ConnectWorker(ByVal host As String, ByVal port As Integer)
        Dim client As New TcpClient()
        Try
            ' BeginConnect waited on with a time limit stands in for a connect timeout. A timeout
            ' is thrown into the same Catch, so it ends like any other failure: client closed,
            ' Error/Down, ErrorEvent.
            Dim ar As IAsyncResult = client.BeginConnect(host, port, Nothing, Nothing)
            If Not ar.AsyncWaitHandle.WaitOne(_connectTimeout) Then
                Throw New SocketException(CInt(SocketError.TimedOut))
            End If
            client.EndConnect(ar)
        Catch ex As Exception
            client.Close()
            SetStatus(CommStatus.Error, LinkStatus.Down)
            Post(Sub() RaiseEvent ErrorEvent(Me, New WinSockEventArgs With {.Description = ex.Message, .Err = ex}))
            Exit Sub
        End Try
        ' The new client is published under the lock, and bytes left from an earlier connection
        ' are cleared.
        SyncLock _lock
            _buffer.Clear()
            _client = client
            _stream = client.GetStream()
        End SyncLock
        SetStatus(CommStatus.Connected, LinkStatus.Up)
        Post(Sub() RaiseEvent ConnectEvent(Me, New WinSockEventArgs()))
        ' The worker thread becomes the receive thread, so ConnectWorker returns only when this
        ' connection ends.
        ReceiveLoop(client)
    End Sub

    Private Sub ReceiveLoop(ByVal client As TcpClient)
        ' Reads go in 8192-byte chunks; a larger arrival comes through several reads, and each
        ' read posts its own DataArrival.
        Dim chunk(8191) As Byte
        Dim n As Integer
        Do
            Try
                ' A read error, including one caused by DropClient closing the stream, counts as
                ' end of stream, the same as Read returning 0.
                n = client.GetStream().Read(chunk, 0, chunk.Length)
            Catch ex As Exception
                n = 0
            End Try
            If n <= 0 Then Exit Do
            SyncLock _lock
                For i As Integer = 0 To n - 1
                    _buffer.Add(chunk(i))
                Next
                _lastLength = n
            End SyncLock
            ' When the flag is set, no event is posted, but the bytes stay buffered for polling or
            ' wrpTcpChkArraval.
            If Not another_Trig_DataArrival Then
                Post(Sub() RaiseEvent DataArrival(Me, New WinSockEventArgs()))
            End If
        Loop
        ' The peer closed, or the link broke; a close of our own has already dropped the client.
        If client Is _client Then
            ' Runs only if this loop's client is still the current one. After a close or reconnect
            ' of our own, _client has changed, so no CloseEvent is raised and the status is left
            ' alone.
            DropClient()
            SetStatus(CommStatus.Disconnected, LinkStatus.Down)
            Post(Sub() RaiseEvent CloseEvent(Me, New WinSockEventArgs()))
        End If
    End Sub

    ''' <summary>
    ''' The client is swapped out under the lock and closed outside it. Closing makes the blocked
    ''' Read in ReceiveLoop fail, which ends that loop.
    ''' </summary>
    Private Sub DropClient()
        Dim client As TcpClient
        SyncLock _lock
            client = _client
            _client = Nothing
            _stream = Nothing
        End SyncLock
        If client IsNot Nothing Then client.Close()
    End Sub

    ''' <summary>
    ''' Raises only the status events, never CloseEvent.
    ''' </summary>
    Public Sub wrpTcpClose()
        DropClient()
        SetStatus(CommStatus.Disconnected, LinkStatus.Down)
    End Sub

    Public Sub wrpTcpSendData(ByVal data() As Byte)
        Try
            ' When no connection is open, _stream is Nothing and the exception becomes ErrorEvent.
            ' Unlike connect errors, that event is raised on the caller's thread.
            _stream.Write(data, 0, data.Length)
        Catch ex As Exception
            RaiseEvent ErrorEvent(Me, New WinSockEventArgs With {.Description = ex.Message, .Err = ex})
            Exit Sub
        End Try
        RaiseEvent SendComplete(Me, New WinSockEventArgs())
    End Sub

    ''' <summary>Replaces data with all buffered bytes (at most maxLen when it is 0 or more) and removes them.</summary>
    Public Sub wrpTcpGetData(ByRef data() As Byte, ByVal type As Integer, ByVal maxLen As Integer)
        SyncLock _lock
            Dim n As Integer = _buffer.Count
            ' A negative maxLen takes everything and 0 takes nothing; e.g. with 10 buffered,
            ' maxLen 4 returns 4 bytes and leaves 6, while -1 returns all 10.
            If maxLen >= 0 Then n = Math.Min(n, maxLen)
            data = _buffer.GetRange(0, n).ToArray()
            _buffer.RemoveRange(0, n)
        End SyncLock
    End Sub

    Public Function wrpTcpGetDataCounted(ByVal data() As Byte, ByVal type As Integer, ByVal count As Integer) As Integer
        SyncLock _lock
            ' The copy is bounded by count, by the array length and by what is buffered; e.g.
            ' count 100, a 50-byte array and 30 buffered bytes copy 30.
            Dim n As Integer = Math.Min(Math.Min(count, data.Length), _buffer.Count)
            _buffer.CopyTo(0, data, 0, n)
            _buffer.RemoveRange(0, n)
            Return n
        End SyncLock
    End Function

    Public Function wrpTcpPeekData(ByRef data() As Byte, ByVal maxLen As Integer) As Integer
        SyncLock _lock
            Dim n As Integer = _buffer.Count
            If maxLen >= 0 Then n = Math.Min(n, maxLen)
            ' The array is reallocated only when its length differs; n = 0 gives an empty array.
            ' The buffer itself is left untouched.
            If data Is Nothing OrElse data.Length <> n Then ReDim data(n - 1)
            _buffer.CopyTo(0, data, 0, n)
            Return n
        End SyncLock
    End Function

    Public ReadOnly Property wrpTcpBytesReceived As Integer
        Get
            SyncLock _lock
                Return _buffer.Count
            End SyncLock
        End Get
    End Property

    Public ReadOnly Property wrpTcpLastLength As Integer
        Get
            Return _lastLength
        End Get
    End Property

    ''' <summary>Raises DataArrival now, on the caller's thread, for a reply already at hand.</summary>
    Public Sub wrpTcpChkArraval()
        ' Unlike the posted event, this one fires synchronously and ignores
        ' another_Trig_DataArrival.
        RaiseEvent DataArrival(Me, New WinSockEventArgs())
    End Sub

    Public Sub wrpTcpChkRequest()
    End Sub

    Public Property another_Trig_DataArrival As Boolean

    Public WriteOnly Property wrpTcpReceiveTimeout As Integer
        Set(value As Integer)
        End Set
    End Property

    Public WriteOnly Property wrpTcpSendTimeout As Integer
        Set(value As Integer)
        End Set
    End Property

    ''' <summary>
    ''' Milliseconds. ConnectWorker reads the field when it starts waiting.
    ''' </summary>
    Public Property wrpTcpConnectTimeout As Integer
        Get
            Return _connectTimeout
        End Get
        Set(value As Integer)
            _connectTimeout = value
        End Set
    End Property

    Public Sub wrpTcpConfigureOsKeepAlive(ByVal enable As Boolean, ByVal timeMs As Integer, ByVal intervalMs As Integer)
        ' Acts only on the current connection: each connect makes a new TcpClient, so call this
        ' again after ConnectEvent. Errors setting the option are swallowed.
        Dim client As TcpClient = _client
        If client Is Nothing Then Exit Sub
        Try
            client.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.KeepAlive, enable)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub wrpTcpEnableLinkMonitor(ByVal enable As Boolean)
    End Sub

    Public Sub wrpTcpConfigureReconnectTimeout(ByVal totalTimeoutMs As Integer)
    End Sub

    Public Sub wrpTcpConfigureReconnectMaxAttempts(ByVal maxAttempts As Integer)
    End Sub

    Public Sub wrpTcpNudgeReconnect()
    End Sub

    ''' <summary>
    ''' Returns Nothing when no client is open or the socket throws, and the properties below turn
    ''' that into "" or 0.
    ''' </summary>
    Private Function EndPointOf(ByVal local As Boolean) As IPEndPoint
        Dim client As TcpClient = _client
        If client Is Nothing Then Return Nothing
        Try
            Return CType(If(local, client.Client.LocalEndPoint, client.Client.RemoteEndPoint), IPEndPoint)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public ReadOnly Property wrpTcpLocalIP As String
        Get
            Dim ep As IPEndPoint = EndPointOf(True)
            Return If(ep Is Nothing, "", ep.Address.ToString())
        End Get
    End Property

    Public ReadOnly Property wrpTcpLocalPort As Integer
        Get
            Dim ep As IPEndPoint = EndPointOf(True)
            Return If(ep Is Nothing, 0, ep.Port)
        End Get
    End Property

    Public ReadOnly Property wrpTcpRemoteIP As String
        Get
            Dim ep As IPEndPoint = EndPointOf(False)
            Return If(ep Is Nothing, "", ep.Address.ToString())
        End Get
    End Property

    Public ReadOnly Property wrpTcpLocalHostName As String
        Get
            Return Dns.GetHostName()
        End Get
    End Property

    Public ReadOnly Property wrpTcpLocalHostIPList As String()
        Get
            Try
                ' Lists every address the resolver gives for the local host name, in its order,
                ' and returns an empty array if the lookup fails.
                Return Dns.GetHostAddresses(Dns.GetHostName()).Select(Function(a) a.ToString()).ToArray()
            Catch ex As Exception
                Return New String() {}
            End Try
        End Get
    End Property

    Public ReadOnly Property wrpTcpLocalHostIP As String
        Get
            Dim list() As String = wrpTcpLocalHostIPList
            ' Whatever address the resolver lists first, whatever its address family.
            Return If(list.Length > 0, list(0), "")
        End Get
    End Property

    ' The network adapter that holds the connection's local address.
    Private Function LocalAdapter() As NetworkInformation.NetworkInterface
        ' Adapters are matched by the text of the connection's local address. With no connection,
        ' the loop finds no match and returns Nothing.
        Dim ip As String = wrpTcpLocalIP
        Try
            ' Each adapter property calls this again, so every read scans all interfaces anew.
            For Each nic As NetworkInformation.NetworkInterface In NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                For Each a As NetworkInformation.UnicastIPAddressInformation In nic.GetIPProperties().UnicastAddresses
                    If a.Address.ToString() = ip Then Return nic
                Next
            Next
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    Public ReadOnly Property wrpTcpLocalAdapterName As String
        Get
            Dim nic As NetworkInformation.NetworkInterface = LocalAdapter()
            Return If(nic Is Nothing, "", nic.Name)
        End Get
    End Property

    Public ReadOnly Property wrpTcpLocalAdapterId As String
        Get
            Dim nic As NetworkInformation.NetworkInterface = LocalAdapter()
            Return If(nic Is Nothing, "", nic.Id)
        End Get
    End Property

    Public ReadOnly Property wrpTcpLocalAdapterDescription As String
        Get
            Dim nic As NetworkInformation.NetworkInterface = LocalAdapter()
            Return If(nic Is Nothing, "", nic.Description)
        End Get
    End Property
End Class

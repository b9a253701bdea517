' Wraps a TcpClientHandler behind a socket-control style surface: properties and methods forward
' to the handler's wrpTcp members, and the handler's events are re-raised with this object as
' sender. RemoteHost, RemotePort and Protocol are only stored here and reach the handler when
' Connect runs, while the timeout setters pass their values on at once. The string overloads of
' send, get and peek convert between text and bytes with Shift_JIS around the byte-level handler
' calls. WinSockEventArgs, defined alongside, carries a request ID, a description and an exception
' as public fields.
Imports System.Net.Sockets

Public Class WinSock

    ''' <summary>
    ''' Each event below is raised only by the forwarding lambdas wired in New(index), with this
    ''' WinSock as sender in place of the handler.
    ''' </summary>
    Public Event CloseEvent As WinSockEventHandler
    Public Event DataArrival As WinSockEventHandler
    Public Event ErrorEvent As WinSockEventHandler
    Public Event SendComplete As WinSockEventHandler
    Public Event ConnectEvent As WinSockEventHandler
    Public Event ConnectionRequest As WinSockEventHandler
    Public Event LinkStatusChanged As EventHandler(Of TcpClientHandler.LinkStatusChangedEventArgs)
    Public Event ConnectionStatusChanged As EventHandler(Of TcpClientHandler.ConnectionStatusChangedEventArgs)

    Public Property RemoteHost As String
    Public Property RemotePort As Integer
    Public Property Protocol As Integer
    ''' <summary>
    ''' Set by the constructor; no other member of this class reads Index, Tag or Protocol's value
    ''' except Connect, which reads Protocol.
    ''' </summary>
    Public Property Index As Integer

    ''' <summary>
    ''' Starts at 0 and changes only through Type, which New(type, index) sets once the handler is
    ''' built; nothing else here reads it.
    ''' </summary>
    Private _Type As Integer = 0
    Public Property Type() As Integer
        Get
            Return _Type
        End Get
        Set(ByVal value As Integer)
            _Type = value
        End Set
    End Property

    Public Property Tag As Object

    ''' <summary>
    ''' CtlState returns only sckClosed, sckConnecting or sckConnected, so the other state codes
    ''' never come back from State or CtlState.
    ''' </summary>
    Public Const sckClosed As Integer = 0
    Public Const sckOpen As Integer = 1
    Public Const sckListening As Integer = 2
    Public Const sckConnectionPending As Integer = 3
    Public Const sckResolvingHost As Integer = 4
    Public Const sckHostResolved As Integer = 5
    Public Const sckConnecting As Integer = 6
    Public Const sckConnected As Integer = 7
    Public Const sckClosing As Integer = 8
    Public Const sckError As Integer = 9
    Public Const sckTCPProtocol As Integer = 0

    ' タイムアウト(ms)
    Private _readTimeout As Integer = -1
    ''' <summary>
    ''' These cache the last values given to ReceiveTimeout and SendTimeout; the getters return the
    ''' cache, so they read -1 until set, whatever the handler itself holds.
    ''' </summary>
    Private _writeTimeout As Integer = -1

    ''' <summary>
    ''' Created in New(index), which every constructor passes through, and never replaced
    ''' afterwards.
    ''' </summary>
    Private ReadOnly _handler As TcpClientHandler

    Public ReadOnly Property Length() As Integer
        Get
            Return _handler.wrpTcpLastLength
        End Get
    End Property
    Public ReadOnly Property BytesReceived() As Integer
        Get
            Return _handler.wrpTcpBytesReceived
        End Get
    End Property
    Public ReadOnly Property CtlState() As Integer
        Get
            ' Collapses CommStatus to three codes: Reconnecting reports as sckConnecting (6), and
            ' any status other than Connected, Connecting or Reconnecting reports as sckClosed
            ' (0).
            Select Case _handler.CurrentCommStatus
                Case TcpClientHandler.CommStatus.Connected
                    Return sckConnected
                Case TcpClientHandler.CommStatus.Connecting, TcpClientHandler.CommStatus.Reconnecting
                    Return sckConnecting
                Case Else
                    Return sckClosed
            End Select
        End Get
    End Property
    Public ReadOnly Property State() As Integer
        Get
            ' Returns exactly what CtlState computes.
            Return CtlState
        End Get
    End Property

    Public ReadOnly Property CurrentLinkStatus As TcpClientHandler.LinkStatus
        Get
            Return _handler.CurrentLinkStatus
        End Get
    End Property

    Public ReadOnly Property CurrentCommStatus As TcpClientHandler.CommStatus
        Get
            Return _handler.CurrentCommStatus
        End Get
    End Property

    Public ReadOnly Property LocalIP As String
        Get
            Return _handler.wrpTcpLocalIP
        End Get
    End Property

    Public ReadOnly Property LocalPort As Integer
        Get
            Return _handler.wrpTcpLocalPort
        End Get
    End Property

    Public ReadOnly Property RemoteIP As String
        Get
            Return _handler.wrpTcpRemoteIP
        End Get
    End Property

    Public ReadOnly Property LocalHostName As String
        Get
            Return _handler.wrpTcpLocalHostName
        End Get
    End Property

    Public ReadOnly Property LocalHostIP As String
        Get
            Return _handler.wrpTcpLocalHostIP
        End Get
    End Property

    Public ReadOnly Property LocalHostIPList As String()
        Get
            Return _handler.wrpTcpLocalHostIPList
        End Get
    End Property

    Public ReadOnly Property LocalAdapterName As String
        Get
            Return _handler.wrpTcpLocalAdapterName
        End Get
    End Property

    Public ReadOnly Property LocalAdapterId As String
        Get
            Return _handler.wrpTcpLocalAdapterId
        End Get
    End Property

    Public ReadOnly Property LocalAdapterDescription As String
        Get
            Return _handler.wrpTcpLocalAdapterDescription
        End Get
    End Property

    ''' <summary>
    ''' True時、ユーザーがバイナリを受信している間はTrig_DataArrivalを停止する
    ''' </summary>
    Public Property another_Trig_DataArrival As Boolean
        Get
            ' Stored only on the handler; this class keeps no copy.
            Return _handler.another_Trig_DataArrival
        End Get
        Set(value As Boolean)
            _handler.another_Trig_DataArrival = value
        End Set
    End Property
    ''' <summary> ms単位 </summary>
    Public Property ReceiveTimeout As Integer
        Get
            Return _readTimeout
        End Get
        Set(value As Integer)
            _readTimeout = value
            ' Cached first, then pushed to the handler at once rather than waiting for Connect
            ' like RemoteHost.
            _handler.wrpTcpReceiveTimeout = value
        End Set
    End Property
    ''' <summary> ms単位 </summary>
    Public Property SendTimeout As Integer
        Get
            Return _writeTimeout
        End Get
        Set(value As Integer)
            _writeTimeout = value
            _handler.wrpTcpSendTimeout = value
        End Set
    End Property
    ''' <summary> ms単位 </summary>
    Public Property ConnectTimeout As Integer
        Get
            ' No local cache here, unlike the other two timeouts: the getter reports whatever the
            ' handler holds.
            Return _handler.wrpTcpConnectTimeout
        End Get
        Set(value As Integer)
            _handler.wrpTcpConnectTimeout = value
        End Set
    End Property

    Public Sub New()
        ' Chains with index 0.
        Me.New(0)
    End Sub
    Public Sub New(ByVal index As Integer)
        Me.Index = index
        ' The handler must exist before the AddHandler calls; the lambdas raise with Me, so
        ' subscribers get this WinSock as sender, while e passes through unchanged.
        _handler = New TcpClientHandler()

        AddHandler _handler.ConnectEvent, Sub(s, e) RaiseEvent ConnectEvent(Me, e)
        AddHandler _handler.CloseEvent, Sub(s, e) RaiseEvent CloseEvent(Me, e)
        AddHandler _handler.DataArrival, Sub(s, e) RaiseEvent DataArrival(Me, e)
        AddHandler _handler.SendComplete, Sub(s, e) RaiseEvent SendComplete(Me, e)
        AddHandler _handler.ErrorEvent, Sub(s, e) RaiseEvent ErrorEvent(Me, e)
        AddHandler _handler.ConnectionRequest, Sub(s, e) RaiseEvent ConnectionRequest(Me, e)
        AddHandler _handler.LinkStatusChanged, Sub(s, e) RaiseEvent LinkStatusChanged(Me, e)
        AddHandler _handler.ConnectionStatusChanged, Sub(s, e) RaiseEvent ConnectionStatusChanged(Me, e)
    End Sub
    Public Sub New(ByVal type As Integer, ByVal index As Integer)
        Me.New(index)
        ' Type is set after the chained constructor, so the handler and event wiring already exist
        ' when it changes.
        Me.Type = type
    End Sub

    Public Sub Connect()
        ' RemoteHost, RemotePort and Protocol reach the handler only here, so set them before
        ' calling Connect; later changes take effect at the next Connect.
        _handler.wrpTcpRemoteHost = Me.RemoteHost
        _handler.wrpTcpRemotePort = Me.RemotePort
        _handler.wrpTcpProtocol = Me.Protocol
        _handler.wrpTcpConnect()
    End Sub

    Public Sub ConnectTo(ByVal host As String, ByVal port As Integer, Optional ByVal force As Boolean = False)
        ' Updates RemoteHost and RemotePort so a later Connect reuses this endpoint; Protocol is
        ' left as it was, and force goes to the handler untouched.
        Me.RemoteHost = host
        Me.RemotePort = port
        _handler.wrpTcpConnectTo(host, port, force)
    End Sub

    Public Sub Close()
        _handler.wrpTcpClose()
    End Sub

    Public Sub SendData(ByRef data() As Byte)
        _handler.wrpTcpSendData(data)
    End Sub

    Public Sub SendData(ByVal str As String)
        ' A Nothing string returns without sending anything; an empty string is still encoded and
        ' passed on as a zero-length array.
        If str Is Nothing Then Exit Sub
        Dim data() As Byte
        data = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(str)
        _handler.wrpTcpSendData(data)
    End Sub

    Public Sub GetData(ByRef data() As Byte, Optional ByVal type As Integer = 0, Optional ByVal maxLen As Integer = -1)
        _handler.wrpTcpGetData(data, type, maxLen)
    End Sub

    Public Sub GetData(ByRef str As String, Optional ByVal type As Integer = 0, Optional ByVal maxLen As Integer = -1)
        ' The buffer size is the handler's received count, capped by maxLen when maxLen is 0 or
        ' more; -1 means no cap. E.g. 100 bytes received with maxLen 40 gives a 40-byte buffer,
        ' and maxLen 0 returns an empty string without calling the handler.
        Dim length As Integer = _handler.wrpTcpBytesReceived
        If maxLen >= 0 Then length = Math.Min(length, maxLen)
        If length <= 0 Then
            str = String.Empty
            Exit Sub
        End If
        Dim data(length - 1) As Byte
        ' Only the lenGet bytes the handler reports are decoded, so a short read leaves the unused
        ' tail of data out of the string; a count of zero or less gives String.Empty.
        Dim lenGet As Integer = _handler.wrpTcpGetDataCounted(data, type, length)
        If lenGet <= 0 Then
            str = String.Empty
            Exit Sub
        End If
        str = System.Text.Encoding.GetEncoding("Shift_JIS").GetString(data, 0, lenGet)
    End Sub

    Public Sub PeekData(ByRef data() As Byte, Optional ByVal maxLen As Integer = -1)
        _handler.wrpTcpPeekData(data, maxLen)
    End Sub

    Public Sub PeekData(ByRef str As String, Optional ByVal maxLen As Integer = -1)
        ' Any negative maxLen means the whole received count, and Math.Max keeps the result from
        ' going below 0. E.g. 30 bytes received with maxLen 50 gives 30.
        Dim length As Integer = Math.Max(0, If(maxLen < 0, _handler.wrpTcpBytesReceived, Math.Min(maxLen, _handler.wrpTcpBytesReceived)))
        If length <= 0 Then
            str = String.Empty
            Exit Sub
        End If
        Dim data(length - 1) As Byte
        ' Here the peek result is used as the byte count to decode, whereas the byte overload
        ' above discards it.
        Dim lenGet As Integer = _handler.wrpTcpPeekData(data, length)
        If lenGet <= 0 Then
            str = String.Empty
            Exit Sub
        End If
        str = System.Text.Encoding.GetEncoding("Shift_JIS").GetString(data, 0, lenGet)
    End Sub

    Public Sub ChkArraval()
        _handler.wrpTcpChkArraval()
    End Sub

    Public Sub ChkRequest()
        _handler.wrpTcpChkRequest()
    End Sub

    Public Sub ConfigureOsKeepAlive(ByVal enable As Boolean, ByVal timeMs As Integer, ByVal intervalMs As Integer)
        _handler.wrpTcpConfigureOsKeepAlive(enable, timeMs, intervalMs)
    End Sub

    Public Sub EnableLinkMonitor(ByVal enable As Boolean)
        _handler.wrpTcpEnableLinkMonitor(enable)
    End Sub

    Public Sub ConfigureReconnectTimeout(ByVal totalTimeoutMs As Integer)
        _handler.wrpTcpConfigureReconnectTimeout(totalTimeoutMs)
    End Sub

    Public Sub ConfigureReconnectMaxAttempts(ByVal maxAttempts As Integer)
        _handler.wrpTcpConfigureReconnectMaxAttempts(maxAttempts)
    End Sub

    Public Sub NudgeReconnect()
        _handler.wrpTcpNudgeReconnect()
    End Sub

End Class


''' <summary>
''' Defaults are an ID of 0, an empty description and no exception, which is what a reader sees for
''' any field a raiser leaves unset.
''' </summary>
Public Class WinSockEventArgs
    Inherits EventArgs
    Public requestID As Integer = 0
    Public Description As String = ""
    Public Err As Exception = Nothing
End Class

''' <summary>
''' Handler signature taking the sender object and a WinSockEventArgs argument.
''' </summary>
Public Delegate Sub WinSockEventHandler(sender As Object, args As WinSockEventArgs)

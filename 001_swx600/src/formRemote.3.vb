' Declares controls of the remote form and attaches the form's event handlers to one socket in the
' WinSock1 array, chosen by index. Option Strict Off permits late-bound calls and implicit
' narrowing conversions in this part of the class.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class formRemote
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so methods of this class can handle their events through Handles
    ''' clauses.
    ''' </summary>
    Public WithEvents lbl_S_Tseg_2 As System.Windows.Forms.TextBox
    Public WithEvents lbl_S_Tseg_1 As System.Windows.Forms.TextBox
    Public WithEvents lbl_F_Tseg_2 As System.Windows.Forms.TextBox
    Public WithEvents lbl_F_Tseg_1 As System.Windows.Forms.TextBox
    Public WithEvents lbl_Bitrate_1 As System.Windows.Forms.Label
    Public WithEvents lbl_sampl_1 As System.Windows.Forms.Label
    Public WithEvents lbl_SJW_1 As System.Windows.Forms.Label
    Public WithEvents lbl_Bitrate_2 As System.Windows.Forms.Label
    Public WithEvents lbl_sampl_2 As System.Windows.Forms.Label
    Public WithEvents lbl_SJW_2 As System.Windows.Forms.Label
    Public WithEvents lblNewword As System.Windows.Forms.Label
    Public WithEvents cmdTCKDelay As System.Windows.Forms.Button

    '==========================================================================================
    Private Sub WireWinsock(ByVal i As Integer)
        ' broke out into a subroutine so can set breakpoints and inspect events
        AddHandler WinSock1(i).LinkStatusChanged, AddressOf OnLinkStatusChanged
        ' AddHandler adds a new subscription each time it runs, so WireWinsock should be called
        ' once per index; a second call would make every handler run twice per event.
        AddHandler WinSock1(i).ConnectionStatusChanged, AddressOf OnConnectionStatusChanged
        AddHandler WinSock1(i).ConnectEvent, AddressOf Winsock1_ConnectEvent
        AddHandler WinSock1(i).CloseEvent, AddressOf Winsock1_CloseEvent
        AddHandler WinSock1(i).ErrorEvent, AddressOf Winsock1_Error
        AddHandler WinSock1(i).DataArrival, AddressOf Winsock1_DataArrival
        AddHandler WinSock1(i).SendComplete, AddressOf Winsock1_SendComplete

    End Sub
End Class

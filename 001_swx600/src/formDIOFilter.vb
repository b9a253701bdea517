' Dialog for reading and setting a DIO filter value from 1 to 255 on a device reached through
' Remote. On load, it fills the combo box, calls FCD1_Exec in mode 0 to read the current value and
' selects it. OK calls mode 1 with the chosen value. Both callers set command_mode to -1 around
' the call, so FCD1_Exec shows errors in message boxes instead of storing them in command_err.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class formDIOFilter
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Set during Load when the device read fails, so that Activated closes the form instead of
	''' Load closing it.
	''' </summary>
	Dim Unload_Flag As Boolean

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        Dim ret As Boolean
        Dim intmode As Short
        Dim lngData As Integer

        Me.Cursor = Cursors.WaitCursor
        cmbDIO.Enabled = False
        cmdOK.Enabled = False
        cmdCancel.Enabled = False

        command_mode = -1 'start macro mode

        intmode = 1
        ' Items hold 1..255 in order, so index 4 gives 5, which is sent as "005".
        lngData = cmbDIO.SelectedIndex + 1
        ' FCD1_Exec returns False on failure after reporting the error itself, so the controls are
        ' only re-enabled here for a retry.
        ret = FCD1_Exec(intmode, lngData)

        command_mode = 0 'end macro mode

        If ret = True Then
            Me.Close()
        Else
            cmbDIO.Enabled = True
            cmdOK.Enabled = True
            cmdCancel.Enabled = True
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub frmDIOFilter_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim ret As Boolean
        Dim intmode As Short
        Dim lngData As Integer
        Dim intStrCnt As Short

        For intStrCnt = 1 To 255
            cmbDIO.Items.Add(CStr(intStrCnt))
        Next intStrCnt

        command_mode = -1 'start macro mode

        intmode = 0
        ret = FCD1_Exec(intmode, lngData)

        command_mode = 0 'end macro mode

        If ret = True Then
            Unload_Flag = False
            ' A device reply of "012" gives 12 and selects index 11, the item "12".
            cmbDIO.SelectedIndex = lngData - 1
        Else
            Unload_Flag = True ' need to unload because of window lock up
        End If

    End Sub

    Private Sub frmDIOFilter_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        If Unload_Flag = True Then Me.Close()
    End Sub

    ''' <summary>
    ''' Mode 0 reads the three-character reply to "UCD2" and writes the same value back, leaving
    ''' lngdata holding it; mode 1 sends the caller's lngdata instead. Every failure path reports
    ''' the error before returning False.
    ''' </summary>
    Public Function FCD1_Exec(ByRef intmode As Short, ByRef lngdata As Integer) As Boolean

        On Error GoTo L0

        Dim cmdstr As String
        Dim rs_data As String
        Dim rs_data2 As String
        Dim cspd As Short

        rs_data = ""
        rs_data2 = ""

        If intmode = 1 Then
            If lngdata < 0 Or lngdata > 255 Then
                If command_mode > 0 Then
                    command_err = "132:DIO Filter Setting Error"
                Else
                    MessageBox.Show("132:DIO Filter Setting Error", "DIO Filter", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return False
            End If
        End If

        If Remote.Reset_ESC <> 1 Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MessageBox.Show(tout_err_msg, "DIO Filter", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End If

        cmdstr = "UCD2"
        cspd = Remote.Command_Send2A(cmdstr)
        If cspd <> 0 Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MessageBox.Show(tout_err_msg, "DIO Filter", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End If

        ' A reply already captured by Command_Send2A is used first, and Receive is called only
        ' when none arrived.
        If Len(cmdsend2rcvdata) = 0 Then
            If Receive(1, 1, rs_data) = False Then
                If command_mode > 0 Then
                    command_err = "111:NETIMPRESS Time Out 01"
                Else
                    MessageBox.Show("111:NETIMPRESS Time Out 01", "Probe Select", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return False
            End If
            rs_data = Mid(rs_data, 1, 3)
        Else
            rs_data = Mid(cmdsend2rcvdata, 1, 3)
        End If

        ' A non-numeric reply makes Long.Parse throw, which jumps to L0 and reports a setting
        ' error.
        If intmode = 0 Then lngdata = CInt(Long.Parse(rs_data))

        rs_data2 = lngdata.ToString("D3")
        ' The value is always sent as three zero-padded digits, followed by CR, "U", CR.
        cmdstr = rs_data2 & vbCr & "U" & vbCr
        rs_data = Remote.Command_SendA(cmdstr)
        If rs_data = "" Then

            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MessageBox.Show(tout_err_msg, "DIO Filter", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False

        End If

        ' A "%" anywhere in the reply is treated as a device rejection and returns False without
        ' showing a message.
        If InStr(rs_data, "%") Then
            Return False
        End If

        Return True

L0:

        If command_mode > 0 Then
            command_err = "132:DIO Filter Setting Error"
        Else
            MessageBox.Show("132:DIO Filter Setting Error", "DIO Filter", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return False

    End Function
End Class

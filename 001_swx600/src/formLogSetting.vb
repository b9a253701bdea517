' Lets the user pick one of three log levels on a remote unit: the form reads the current level
' when it loads and writes the chosen level when OK is pressed. Both directions go through
' FCA0_Exec. The shared command_mode flag decides whether errors are stored in command_err or
' shown in a message box. If the read at load fails, Unload_Flag is set and the Activated handler
' closes the form.
Option Strict Off
Option Explicit On
Friend Class formLogSetting
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set by Load when the first read fails, and checked by Activated, which closes the form once
    ''' it is shown.
    ''' </summary>
    Dim Unload_Flag As Boolean
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim intmode As Short
        Dim lngdata As Integer
        Dim Rtn As Boolean

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' The controls stay disabled for the whole exchange so that a second click cannot start
        ' another one. They are enabled again only when the write fails.
        cmbLog.Enabled = False
        cmdOK.Enabled = False
        cmdCancel.Enabled = False

        ' Setting -1 keeps command_mode from being positive, so FCA0_Exec shows any error in a
        ' message box. The value goes back to 0 after the call.
        command_mode = -1

        intmode = 1
        ' With no selection the index is -1, which fails FCA0_Exec's range check.
        lngdata = Val(CStr(cmbLog.SelectedIndex))
        Rtn = FCA0_Exec(intmode, lngdata)

        command_mode = 0

        If Rtn = True Then
            Me.Close()
        Else
            Me.Cursor = System.Windows.Forms.Cursors.Default
            cmbLog.Enabled = True
            cmdOK.Enabled = True
            cmdCancel.Enabled = True
        End If

    End Sub
    Sub frmLogSetting_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim intmode As Short
        Dim lngdata As Integer
        Dim Rtn As Boolean

        ' While command_mode is positive the list is left empty and the device is not queried.
        If command_mode > 0 Then
            Unload_Flag = False
        Else

            cmbLog.Items.Add("NONE")
            cmbLog.Items.Add("Device Function")
            cmbLog.Items.Add("Device Function & Function")

            If command_mode = 0 Then
                command_mode = -1
            End If

            intmode = 0
            Rtn = FCA0_Exec(intmode, lngdata)

            If command_mode = -1 Then
                command_mode = 0
            End If


            If Rtn = True Then
                Unload_Flag = False
                ' The character code of the first reply character becomes the list index, so code
                ' 2 selects the third entry.
                cmbLog.SelectedIndex = lngdata
            Else
                Unload_Flag = True
            End If
        End If
    End Sub
    Private Sub frmLogSetting_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        If Unload_Flag = True Then
            Me.Close()
        End If
    End Sub
    '
    Public Function FCA0_Exec(ByRef intmode As Short, ByRef lngdata As Integer) As Boolean
        ' Mode 0 reads the level into lngdata, and mode 1 writes lngdata, which must be 0 to 2.
        ' Both modes run the same two-step exchange. Each failure returns False after reporting
        ' through command_err or a message box.
        On Error GoTo L0

        Dim strcmd As String
        Dim buf As String
        Dim strdat As String
        Dim i As Short

        buf = ""

        If intmode = 1 Then
            If lngdata < 0 Or lngdata > 2 Then
                If command_mode > 0 Then
                    command_err = "128:Log Function Set Error"
                Else
                    Call MessageBox.Show("128:Log Function Set Error", "Set Log Function", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return False
            End If
        End If

        If Remote.Reset_ESC() <> 1 Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                Call MessageBox.Show(tout_err_msg, "Set Log Function", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End If

        strdat = "UCA0"
        i = Remote.Command_Send2A(strdat)

        If i <> 0 Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                Call MessageBox.Show(tout_err_msg, "Set Log Function", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End If

        ' A first character already in cmdsend2rcvdata after the UCA0 send is used. Otherwise one
        ' character is read through Receive.
        If Len(cmdsend2rcvdata) <> 0 Then
            buf = Mid(cmdsend2rcvdata, 1, 1)
        Else
            If Receive(1, 1, buf) = False Then
                If command_mode > 0 Then
                    command_err = "111:NETIMPRESS Time Out 01"
                Else
                    Call MessageBox.Show("111:NETIMPRESS Time Out 01", "Set Log Function", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return False
            End If
            buf = Mid(buf, 1, 1)
        End If

        If intmode = 0 Then
            lngdata = Asc(buf)
        End If

        ' In mode 0 this sends back the value just read. A write of index 2 sends Chr(2), CR, U,
        ' CR.
        strdat = Chr(lngdata) & vbCr & "U" & vbCr
        strcmd = Remote.Command_SendA(strdat)
        If strcmd = "" Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                Call MessageBox.Show(tout_err_msg, "Set Log Function", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False

        End If
        ' A reply containing % counts as a failure, and no message is given for it.
        If InStr(strcmd, "%", CompareMethod.Binary) <> 0 Then
            Return False
        End If

        Return True

' Any runtime error during the exchange is reported as the set error.
L0:
        If command_mode > 0 Then
            command_err = "128:Log Function Set Error"
        Else
            Call MessageBox.Show("128:Log Function Set Error", "Set Log Function", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return False
    End Function

End Class

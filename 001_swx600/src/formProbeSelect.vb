' Lets the user pick the hardware or one of two probes on a remote unit: the form reads the
' current choice when it loads and writes the new one when OK is pressed. Both directions go
' through FCD0_Exec, which follows the same steps as the log setting exchange but uses the UCD0
' command. After a write succeeds, the probe label on Remote is updated to match. If the read at
' load fails, Unload_Flag is set and the Activated handler closes the form.
Option Strict Off
Option Explicit On
Friend Class formProbeSelect
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set by Load when the first read fails, and checked by Activated to close the form.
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

        ' The controls are locked during the device exchange and unlocked only if the write fails.
        cmbProbeSelect.Enabled = False
        cmdOK.Enabled = False
        cmdCancel.Enabled = False

        ' Setting -1 keeps command_mode from being positive, so errors from FCD0_Exec appear in
        ' message boxes instead of command_err.
        command_mode = -1

        intmode = 1
        lngdata = cmbProbeSelect.SelectedIndex

        Rtn = FCD0_Exec(intmode, lngdata)
        command_mode = 0

        If Rtn = True Then
            ' The label texts are written without the space used in the list entries, so index 1
            ' shows PROBE1.
            Select Case cmbProbeSelect.SelectedIndex
                Case 0
                    Remote.lbl_ProbeInfo.Text = "H/W"
                Case 1
                    Remote.lbl_ProbeInfo.Text = "PROBE1"
                Case 2
                    Remote.lbl_ProbeInfo.Text = "PROBE2"
            End Select
            Me.Close()
        Else
            cmbProbeSelect.Enabled = True
            cmdOK.Enabled = True
            cmdCancel.Enabled = True
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If

    End Sub
    Sub frmProbeSelect_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim intmode As Short
        Dim lngdata As Integer
        Dim Rtn As Boolean

        ' A positive command_mode skips filling the list and querying the device.
        If command_mode > 0 Then
            Unload_Flag = False
        Else

            cmbProbeSelect.Items.Add("H/W")
            cmbProbeSelect.Items.Add("PROBE 1")
            cmbProbeSelect.Items.Add("PROBE 2")

            ' Unlike the log form, this sets -1 and then 0 whatever value command_mode held
            ' before.
            command_mode = -1

            intmode = 0
            Rtn = FCD0_Exec(intmode, lngdata)
            command_mode = 0

            If Rtn = True Then
                Unload_Flag = False
                ' The first reply character's code is used as the list index, so code 0 selects
                ' H/W.
                cmbProbeSelect.SelectedIndex = lngdata
            Else
                Unload_Flag = True
            End If
        End If

    End Sub
    Private Sub frmProbeSelect_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        If Unload_Flag = True Then
            Me.Close()
        End If
    End Sub
    '
    Public Function FCD0_Exec(ByRef intmode As Short, ByRef lngdata As Integer) As Boolean
        ' Mode 0 fills lngdata with the current choice, and mode 1 sends lngdata, which must be 0
        ' to 2. A positive command_mode sends error text to command_err instead of a message box.
        On Error GoTo L0

        Dim strcmd As String
        Dim buf As String
        Dim strdat As String
        Dim i As Short

        buf = ""

        If intmode = 1 Then
            If lngdata < 0 Or lngdata > 2 Then
                If command_mode > 0 Then
                    command_err = "130:Probe Select Error"
                Else
                    Call MessageBox.Show("130:Probe Select Error", "Probe Select", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return False
            End If
        End If

        ' Reset_ESC must return 1 before the query is sent.
        If Remote.Reset_ESC() <> 1 Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                Call MessageBox.Show(tout_err_msg, "Probe Select", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End If

        strdat = "UCD0"
        i = Remote.Command_Send2A(strdat)

        If i <> 0 Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                Call MessageBox.Show(tout_err_msg, "Probe Select", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End If

        ' The first buffered character from the UCD0 send is used if there is one. Otherwise a
        ' single character is received.
        If Len(cmdsend2rcvdata) <> 0 Then
            buf = Mid(cmdsend2rcvdata, 1, 1)
        Else
            If Receive(1, 1, buf) = False Then
                If command_mode > 0 Then
                    command_err = "111:NETIMPRESS Time Out 01"
                Else
                    Call MessageBox.Show("111:NETIMPRESS Time Out 01", "Probe Select", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return False
            End If
            buf = Mid(buf, 1, 1)
        End If

        If intmode = 0 Then
            lngdata = Asc(buf)
        End If

        ' The value is sent as one character followed by CR, U, CR. In mode 0 this is the value
        ' that was just read.
        strdat = Chr(lngdata) & vbCr & "U" & vbCr
        strcmd = Remote.Command_SendA(strdat)

        If strcmd = "" Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                Call MessageBox.Show(tout_err_msg, "Probe Select", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End If
        ' A % anywhere in the reply means failure, with no message.
        If InStr(strcmd, "%", CompareMethod.Binary) <> 0 Then
            Return False
        End If

        Return True

' Runtime errors in the exchange end here and are reported as the probe select error.
L0:
        If command_mode > 0 Then
            command_err = "130:Probe Select Error"
        Else
            Call MessageBox.Show("130:Probe Select Error", "Probe Select", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return False
    End Function
End Class

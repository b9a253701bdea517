' Dialog that takes a start address, an end address and a two-digit value, then sends them as one
' command through Remote. Key presses in all three boxes go through Remote.data1_chk, and each box
' is zero-padded when it loses focus and again on OK. OK_Click checks the range before calling
' FUNC1_EXEC, which builds and sends the command string. Errors go to command_err when
' command_mode is positive, and to a message box otherwise.
Imports VB = Microsoft.VisualBasic

Partial Friend Class formBlock
    Inherits System.Windows.Forms.Form

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CANCEL.Click

        Me.Close()

    End Sub

    Private Sub FUNC1_DT_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles FUNC1_DT.KeyPress
        ' Remote.data1_chk returns 0 to reject a key; Handled then stops the character from
        ' reaching the box.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = Remote.data1_chk(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub

    Private Sub FUNC1_DT_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FUNC1_DT.Leave

        ' Left-pads to two digits and keeps only the last two, so "5" becomes "05", "" becomes
        ' "00" and "123" becomes "23".
        FUNC1_DT.Text = VB.Right("00" & FUNC1_DT.Text, 2)

    End Sub

    Private Sub FUNC1_FAD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles FUNC1_FAD.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = Remote.data1_chk(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub FUNC1_FAD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FUNC1_FAD.Leave
        ' Pads to eight characters, so "1A" becomes "0000001A"; longer input keeps only its last
        ' eight characters.
        FUNC1_FAD.Text = VB.Right("00000000" & FUNC1_FAD.Text, 8)
    End Sub

    Private Sub FUNC1_LAD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles FUNC1_LAD.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = Remote.data1_chk(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub

    Private Sub FUNC1_LAD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FUNC1_LAD.Leave, FUNC1_DT.Leave
        FUNC1_LAD.Text = VB.Right("00000000" & FUNC1_LAD.Text, 8)
    End Sub

    Public Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
        Dim KeyAscii As Short
        ' Buttons and inputs stay locked while the command runs, so the values cannot change
        ' between validation and sending.
        OK.Enabled = False
        CANCEL.Enabled = False

        FUNC1_FAD.Text = VB.Right("00000000" & FUNC1_FAD.Text, 8)
        FUNC1_LAD.Text = VB.Right("00000000" & FUNC1_LAD.Text, 8)
        FUNC1_DT.Text = VB.Right("00000000" & FUNC1_DT.Text, 2)

        Me.FUNC1_FAD.ReadOnly = True
        Me.FUNC1_LAD.ReadOnly = True
        Me.FUNC1_DT.ReadOnly = True
        ' KeyAscii is reused here as an error count, and zero means every check passed.
        KeyAscii = 0
        ' Padding first gives each address the same width, so the comparisons work on strings such
        ' as "00001000" rather than "1000".
        If FUNC1_FAD.Text < MIN_adr Or FUNC1_FAD.Text > MAX_adr Then KeyAscii = 1
        If FUNC1_LAD.Text < MIN_adr Or FUNC1_LAD.Text > MAX_adr Then KeyAscii = KeyAscii + 1
        ' A start above the end counts as an error, e.g. FAD "00002000" with LAD "00001000" adds
        ' 1.
        If FUNC1_FAD.Text > FUNC1_LAD.Text Then KeyAscii = KeyAscii + 1
        If KeyAscii = 0 Then
            FUNC1_EXEC()
            ' After a successful send, a non-empty edit list is resent for the current range,
            ' redisplayed, and then resent for the old range.
            If Remote.EDIT_List.Items.Count <> 0 Then
                Remote.FUNC_F5_SEND(EDIT_ST, EDIT_ED)
                Remote.EDIT_DISP_ONLY()
                Remote.FUNC_F5_SEND(E_OLD_ST, E_OLD_ED)
            End If
        Else
            If command_mode > 0 Then
                command_err = "112:Invalid data."
            Else
                MessageBox.Show("Data Error", "Clear Buffer", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If
        End If
        ' The inputs are unlocked in interactive mode (-1 while FUNC_1 runs the dialog); in
        ' command mode they stay locked.
        If command_mode <= 0 Then
            FUNC1_FAD.ReadOnly = False
            FUNC1_LAD.ReadOnly = False
            FUNC1_DT.ReadOnly = False
            OK.Enabled = True
            CANCEL.Enabled = True
        End If
    End Sub

    Public Sub FUNC1_EXEC()
        Dim temp1 As String
        Dim result1 As String

        Cursor = Cursors.WaitCursor

        ' A zero from Remote.Reset_ESC skips the send and goes straight to error reporting.
        If Remote.Reset_ESC = 0 Then

        Else
            temp1 = "U001" & FUNC1_FAD.Text & " " & FUNC1_LAD.Text & " " & FUNC1_DT.Text & vbCr & "U" & vbCr
            result1 = Remote.Command_Send3(temp1)
            ' An empty reply falls through to the timeout path; any other reply closes the dialog
            ' and returns at once.
            If result1 = "" Then

            Else
                Me.Close()
                Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        If tout_err_msg = "" Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If

        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Reset_ESC is called again only when the message is not a timeout.
        If InStr(tout_err_msg, "NETIMPRESS Time Out") = 0 Then
            Remote.Reset_ESC()
        End If

        Me.Close()
        Cursor = Cursors.Default

    End Sub

End Class

''' <summary>
''' Dialog that, when shown, resets the remote side, sends the U093 checksum command and shows the
''' reply's hex digits split in two between Label3 and Label4. When command_mode is above zero it
''' runs scripted: it parses the reply into command_sum, fills the labels only if command_disp is
''' set, and puts errors into command_err instead of showing a message box. Every path through the
''' Shown handler closes the form except a successful display, and FormClosed sends Reset_ESC once
''' more whichever way the form closes.
''' </summary>
Friend Class formCheck_Sum
    Inherits System.Windows.Forms.Form

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Disabling first stops a second click from starting another reset while the form closes.
        Command1.Enabled = False
        Remote.Reset_ESC()
        Me.Close()
    End Sub

    Public Sub Check_Sum_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Any runtime error from here on jumps to L1 and is reported the same way as a timeout.
        On Error GoTo L1
        Command1.Enabled = False
        ' CHK_SUM 表示
        If Remote.Reset_ESC() <> 1 Then GoTo L1
        Dim strbuf As String
        strbuf = "U093" & vbCr & "U" & vbCr                             ' send Check_Sum コマンド送信
        strbuf = Remote.Command_Send3(strbuf)
        If strbuf = "" Then GoTo L1
        ' A reply holding neither "[C]" nor "[D]" closes the dialog silently, with no error
        ' recorded.
        If InStr(strbuf, "[C]") = 0 And InStr(strbuf, "[D]") = 0 Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.Close()
            Exit Sub
        End If
        ' Replies shorter than 7 characters count as failures.
        If Len(strbuf) < 7 Then GoTo L1
        If command_mode > 0 Then
            ' Replies longer than 10 characters carry 8 hex digits, and shorter ones carry 4; for
            ' example, "1A2B3C4D..." puts "1A2B" in Label3 and "3C4D" in Label4 and sets
            ' command_sum from &H1A2B3C4D.
            If Len(strbuf) > 10 Then
                command_sum = CInt32("&H" & Strings.Left(strbuf, 8))
                If command_disp = True Then
                    Label3.Text = Strings.Left(strbuf, 4)
                    Label4.Text = Mid(strbuf, 5, 4)
                End If
            Else
                command_sum = CInt("&H" & Strings.Left(strbuf, 4))
                If command_disp = True Then
                    Label3.Text = Strings.Left(strbuf, 2)
                    Label4.Text = Mid(strbuf, 3, 2)
                End If
            End If
        Else
            If Len(strbuf) > 10 Then
                Label3.Text = Strings.Left(strbuf, 4)
                Label4.Text = Mid(strbuf, 5, 4)
            Else
                Label3.Text = Strings.Left(strbuf, 2)
                Label4.Text = Mid(strbuf, 3, 2)
            End If
        End If
        Command1.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' In scripted mode the dialog closes at once unless command_disp asks for display.
        If command_mode > 0 Then
            Remote.Reset_ESC()
            If command_disp = False Then Me.Close()
        End If
        Exit Sub
L1:
        ' The default text is used only when an earlier step left no message.
        If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        If command_mode > 0 Then
            ' Scripted callers read the error from command_err, so no dialog blocks them.
            command_err = tout_err_msg
        Else
            Dim Button As DialogResult
            Button = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Close()
    End Sub

    Private Sub formCheck_Sum_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Input is disabled during the close, and Reset_ESC is sent again even on paths that
        ' already sent it.
        Me.Enabled = False
        Remote.Reset_ESC()
    End Sub
End Class

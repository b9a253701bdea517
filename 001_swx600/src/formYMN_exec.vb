' Runs a file on a remote device over a socket held by Remote, taking the file from the list or,
' when command_mode is above zero, from command_str, and sending "U0BC" plus that name. OK_Click
' sends the command and, when the reply holds no "%" and command_mode is below zero, calls
' ymn_exec and then Remote.Command8_Click. ymn_exec polls the socket until the buffer holds "[C]",
' "[D]" or "%", or until the time_out flag is set. The two methods share module-level state:
' command_mode (interactive below zero, command-driven above zero), command_err, tout_err_msg,
' exchange_flg and Dummy_Cmd_Flag.
Option Strict Off
Option Explicit On
Friend Class formYMN_exec
	Inherits System.Windows.Forms.Form
	
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CANCEL.Click
		Me.Close()
	End Sub
	
	Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
		ToolTip1.SetToolTip(List1, List1.Text)
	End Sub
	
	'ExecuteYMN argにファイル名が渡された場合は、そのファイルを実行する
	Public Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
		Dim ymn_str, str_buf As String
		Dim file_name As String
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		OK.Enabled = False
		CANCEL.Enabled = False
		
		str_buf = ""
		If command_mode > 0 Then
			file_name = command_str
		Else
			file_name = List1.Text
		End If
		' With the caption "Module Name", the file check is skipped and str_buf stays empty, so
		' Command_Send3 gets an empty command.
		If Me.Text = "Module Name" Then
		Else
			If file_name = "" Then
				' Only interactive mode shows a dialog; any other mode records error 100 in
				' command_err and returns at once.
				If command_mode < 0 Then
					MessageBox.Show("File Name ?", "No Select", MessageBoxButtons.OK, MessageBoxIcon.Error)
					GoTo OK_Click_Exit
				Else
					command_err = "100:File not found."
					Exit Sub
				End If
			End If
			
			exchange_flg = True
			str_buf = "U0BC" & file_name & vbCr & "U" & vbCr
		End If
		
		' A zero from Reset_ESC is handled as a timeout, the same as an empty reply.
		If Remote.Reset_ESC = 0 Then
			GoTo TIMEOUT2
		End If
		
		ymn_str = Remote.Command_Send3(str_buf)
		
		'%のみの行を受信すると戻ります(データなし応答の場合)
		If ymn_str = "" Then GoTo TIMEOUT2
		
		' A reply without "%" counts as success; command_mode is set to 0 only for the
		' Command8_Click call and then put back to -1.
		If InStr(ymn_str, "%") = 0 Then
			If Me.Text = "Module Name" Then
			Else
				If command_mode < 0 Then
					Call ymn_exec()
					command_mode = 0
					Call Remote.Command8_Click(Nothing, New System.EventArgs())
					command_mode = -1
				End If
			End If
		End If
		
		exchange_flg = False
		Me.Close()
		Exit Sub
		
' After the form is closed, control falls through to OK_Click_Exit, so the buttons and cursor are
' restored.
TIMEOUT2: 
		' A message already set elsewhere is kept, and the default is used only when none exists.
		If tout_err_msg = "" Then
			tout_err_msg = "111:NETIMPRESS Time Out 01"
		End If
		
		If command_mode > 0 Then
			command_err = tout_err_msg
		Else
			Dim result As DialogResult = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End If
		exchange_flg = False
		Me.Close()

OK_Click_Exit:
        OK.Enabled = True
        CANCEL.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Public Function ymn_exec() As Boolean
        ' Any runtime error below moves on to the next statement instead of raising.
        On Error Resume Next
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim i As Short
        Dim ymn_str, str_buf As String
        Dim ymn_err_end, pass_pos, sum_pos, wsum_pos, sum_cmd_end As Short
        Dim eof_pos, cont_pos As Short
        Dim ymn_exec_err As Short
        Dim R_count As Short
        Dim wz As Object
        R_count = 1
        str_buf = ""
        command_sum = 0
        ymn_exec = True
        ' The return value was already set to True, so this early exit reports success.
        If Remote.Reset_ESC = 0 Then
            Exit Function
        End If
        ' A result of 1 skips the timer setup and goes straight to the receive loop.
        If Remote.Command_Send2A("U0BD" & vbCr & "U" & vbCr) = 1 Then
            wz = Remote.Reset_ESC
            GoTo YMN_EXEC_CONT_ERR
        End If
        over_min = Time_Out_Set_Dev - 1
        ' The timer is armed for 60000 ms, and the loop below polls time_out on each pass.
        Remote.Timer1.Interval = 60000
        time_out = False
        Remote.Timer1.Enabled = True
        ' Data already read by Command_Send2A is taken into the buffer and cleared, so it is
        ' counted once.
        If cmdsend2rcvdata <> "" Then
            str_buf = cmdsend2rcvdata
            cmdsend2rcvdata = ""
        Else
            str_buf = ""
        End If

YMN_EXEC_CONT_ERR:


        '受信待ち
        While 1
            command_sum = 0
            '１行受信するまで待つ
            R_count = 0
            While (1)
                Application.DoEvents()
                If time_out Then '時間切れの場合
                    Remote.Timer1.Enabled = False
                    GoTo TIMEOUT3
                End If
                ' Each read is appended, so the markers may arrive across several reads.
                If Remote.WinSock1(socket_no).BytesReceived > 0 Then 'Command_Send2で既に受信 OR 受信データあり
                    ymn_str = ""
                    Remote.WinSock1(socket_no).GetData(ymn_str, 0, -1)
                    str_buf = str_buf & ymn_str
                End If

                Application.DoEvents()
                ' A "[C]", "[D]" or "%" in the accumulated buffer ends the wait; the checks below decide
                ' which reply it was.
                If InStr(str_buf, "[C]") <> 0 Or InStr(str_buf, "[D]") <> 0 Then '行の終わり
                    R_count = 1
                End If

                If InStr(str_buf, "%") <> 0 Then 'データの終わり
                    R_count = 2
                End If
                If R_count <> 0 Then
                    Exit While
                End If
            End While

            ' 閉じるボタンクリック（%）の場合
            If InStr(str_buf, "[C]") <> 0 Or InStr(str_buf, "%") <> 0 Or InStr(str_buf, "[D]") <> 0 Then '行の終わり
                ' Whenever a marker is present, "@" is sent back with a count of 1 before the
                ' reply is examined.
                Dim Res_Buf_Clr As Boolean = True
                Dim Res_n As Short = 1
                Dim Res_Str As String = "@"
                Call Send(Res_n, Res_Str)
            End If

            ' Once set, Dummy_Cmd_Flag skips the final Reset_ESC call.
            If InStr(str_buf, "[D]") <> 0 Then
                Dummy_Cmd_Flag = True
            End If
            eof_pos = InStr(str_buf, "[C]")
            sum_cmd_end = InStr(str_buf, "[D]")
            ymn_err_end = InStr(str_buf, "%")
            If eof_pos <> 0 Or ymn_err_end <> 0 Or sum_cmd_end <> 0 Then
                Remote.Timer1.Enabled = False
                pass_pos = InStr(str_buf, "[PASS]")
                If pass_pos <> 0 Then
                    i = i + 1
                End If

                sum_pos = InStr(str_buf, "[SUM")
                If sum_pos <> 0 Then
                    ' The four hex digits after "[SUM" are decoded, so "[SUM1A2F]" gives &H1A2F =
                    ' 6703.
                    command_sum = Val("&H" & Mid(str_buf, InStr(str_buf, "[SUM") + 4, 4))
                End If

                wsum_pos = InStr(str_buf, "[WSUM")
                If wsum_pos <> 0 Then
                    ' Eight hex digits are read, so "[WSUM0001A2F0]" gives 107248; when both tags
                    ' are present, this value overwrites the SUM value.
                    command_sum = Val("&H" & Mid(str_buf, InStr(str_buf, "[WSUM") + 5, 8))
                End If

                cont_pos = InStr(str_buf, "[C]")
                ' "[C]" or "[D]" ends the wait as a normal finish.
                If cont_pos <> 0 Or sum_cmd_end <> 0 Then
                    GoTo YMN_EXEC_OK_LOOP
                End If

                ymn_err_end = InStr(str_buf, "%")
                If ymn_err_end <> 0 Then
                    ' A "%" without "CONT" is an error. The fixed lengths dropped from the front
                    ' are 11 for a SUM tag, 16 for a WSUM tag and 8 for "[PASS]", which leaves the
                    ' error text.
                    If InStr(str_buf, "CONT") = 0 Then
                        If InStr(str_buf, "[SUM") <> 0 Then
                            str_buf = Strings.Right(str_buf, Len(str_buf) - 11)
                        End If
                        If InStr(str_buf, "[WSUM") <> 0 Then
                            str_buf = Strings.Right(str_buf, Len(str_buf) - 16)
                        End If
                        If InStr(str_buf, "[PASS]") <> 0 Then
                            str_buf = Strings.Right(str_buf, Len(str_buf) - 8)
                        End If
                        ymn_exec_err = 1
                        GoTo YMN_EXEC_OK_LOOP
                    End If
                End If

                ' A "%" with "CONT" is fatal only in command mode; in interactive mode the buffer
                ' is cleared and the loop waits again.
                If ymn_err_end <> 0 Then
                    If command_mode > 0 Then
                        command_err = "300:YMN Execute error."
                        GoTo YMN_EXEC_OK_LOOP
                    End If
                    str_buf = ""
                End If
            Else
                GoTo YMN_EXEC_OK_LOOP
            End If
        End While
YMN_EXEC_OK_LOOP:
        Beep()
        Me.Close()
        If ymn_exec_err = 1 Then
            ymn_exec = False
            If command_mode > 0 Then
                ' The last character of the buffer is dropped from the error text.
                command_err = Strings.Left(str_buf, Len(str_buf) - 1)
            Else
                Beep()
                Dim result As DialogResult = MessageBox.Show(Strings.Left(str_buf, Len(str_buf) - 1), "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
        If Dummy_Cmd_Flag = False Then
            wz = Remote.Reset_ESC
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Function

' On a timeout the result is False, and the default message is used only if none was set.
TIMEOUT3: 
        ymn_exec = False

        If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            Beep()
            Dim result As DialogResult = MessageBox.Show(tout_err_msg, "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default
        exchange_flg = False
        Me.Close()
	End Function
End Class

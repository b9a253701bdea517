''' <summary>
''' Dialog that steps through addresses on a remote unit: the next and previous buttons send "/" or
''' " " through Remote.Command_Send4, and UPDOWN parses the reply into the address, AF and ROM
''' fields. The minus_button and plus_button flags mark a step in progress, and OK runs
''' Remote.Reset_ESC and closes only while neither flag is set. An empty reply is reported as a
''' timeout, and a reply containing "%", "[C]" or "[D]" closes the dialog.
''' </summary>
Friend Class formMod_Bit
	Inherits System.Windows.Forms.Form
	
	Private Sub UPDOWN(ByRef data As String)
		Dim data_rx As String
		Dim end_add As Short
		Dim address_string As String
		Dim address_print As String
		Dim start_200 As Integer
		Dim start_0 As Short
		
		MOD_PREV.Enabled = False
		MOD_NEXT.Enabled = False
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		data_rx = Remote.Command_Send4(data)
		
		If data_rx = "" Then

		ElseIf InStr(data_rx, "%") Then 'Previously aborted by ESC
			
			Me.Cursor = System.Windows.Forms.Cursors.Default
			Me.Close()
			Exit Sub
			
		Else
			
			end_add = InStr(data_rx, "]")
			If end_add Then
				start_200 = InStr(data_rx, "[C]")
				start_0 = InStr(data_rx, "[D]")
			End If
			
			If InStr(data_rx, "[") = 0 Then
				' No address in the reply; the fields keep their values.
			ElseIf (start_200 = 0) And (start_0 = 0) Then
				
				address_string = Mid(data_rx, InStr(data_rx, "["))
				' For the tail "[001A2B 0102", characters 2 to 7 give "001A2B", which is padded to
				' "00001A2B"; AF takes "01" and ROM takes "02".
				address_print = "00000000" & (Trim(Mid(address_string, 2, 6)))
				
				Mod_adr.Text = Microsoft.VisualBasic.Right(address_print, 8)
				Mod_AF.Text = Mid(address_string, 9, 2)
				Mod_ROM.Text = Mid(address_string, 11, 2)
			Else
				Me.Close()
			End If
			
			MOD_PREV.Enabled = True
			MOD_NEXT.Enabled = True
			Me.Cursor = System.Windows.Forms.Cursors.Default
			Exit Sub
			
		End If
		
		' Only an empty reply reaches this point, so a default timeout text is used when no
		' message was set.
		If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"

		' While command_mode is positive, the error is stored in command_err instead of being
		' shown in a dialog.
		If command_mode > 0 Then
			command_err = tout_err_msg
		Else
			Dim Msg_Flag As System.Windows.Forms.DialogResult = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

		End If
		
		Me.Close()
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	Private Sub MOD_OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MOD_OK.Click
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		If minus_button <> 1 And plus_button <> 1 Then
			Remote.Reset_ESC()
			Me.Close()
		End If
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	Private Sub MOD_NEXT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MOD_NEXT.Click
		On Error Resume Next
		If minus_button <> 1 Then
			' The flag is set before the call and cleared afterwards, so this handler ignores
			' clicks until the step finishes.
			minus_button = 1
			UPDOWN("/")
			' If UPDOWN failed part way, the buttons and cursor it changed are restored here.
			If Err.Number <> 0 Then
				MOD_PREV.Enabled = True
				MOD_NEXT.Enabled = True
				Me.Cursor = System.Windows.Forms.Cursors.Default
			End If
			MOD_NEXT.Focus()
			minus_button = 0
		End If
		
	End Sub
	
	Private Sub MOD_PREV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MOD_PREV.Click
		On Error Resume Next
		If plus_button <> 1 Then
			plus_button = 1
			UPDOWN(" ")
			If Err.Number <> 0 Then
				MOD_PREV.Enabled = True
				MOD_NEXT.Enabled = True
				Me.Cursor = System.Windows.Forms.Cursors.Default
			End If
			MOD_PREV.Focus()
			plus_button = 0
		End If
		
	End Sub
	
End Class

Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class formRemote
	Inherits System.Windows.Forms.Form

	' Programmer time: formTime reads the writer time (the system time plus the time difference)
	' from NETIMPRESS and sets it with "UCA2".
	Private Sub cmdTime_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTime.Click
		SystemTime = False
		Setting_Dialog(Function()
						   frmTime = New formTime
						   Return frmTime
					   End Function)
	End Sub

	' System time: the same dialog on the system time of NETIMPRESS ("UCA1"), with its caution.
	Private Sub cmdSystemTime_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSystemTime.Click
		SystemTime = True
		Setting_Dialog(Function()
						   frmTime = New formTime
						   Return frmTime
					   End Function)
	End Sub

	' The setting dialogs of tab 6: busy and edit checks, then the dialog that create makes. formTime's
	' Load runs COMM_TEST_GO, which shows the parameters of NETIMPRESS again, so edits not yet sent
	' would be lost: they stop it, as a running command does.
	Private Sub Setting_Dialog(ByVal create As Func(Of Form))
		If Not Job_Allowed() Then Exit Sub

		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		Call Key_onoff(0)

		create().ShowDialog()

		Call Key_onoff(1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub

	' Log setting ("UCA0"): the dialog reads the current setting when it loads and sends the
	' chosen one at OK.
	Private Sub cmdLogSetting_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLogSetting.Click
		Setting_Dialog(Function()
						   frmLogSetting = New formLogSetting
						   Return frmLogSetting
					   End Function)
	End Sub

	' Probe select ("UCD0"): H/W, PROBE 1 or PROBE 2; the dialog also sets lbl_ProbeInfo.
	Private Sub cmdProbeSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProbeSelect.Click
		Setting_Dialog(Function()
						   frmProbeSelect = New formProbeSelect
						   Return frmProbeSelect
					   End Function)
	End Sub

	' DIO input filter ("UCD2"), 1 to 255 ms.
	Private Sub cmdDIOFilter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDIOFilter.Click
		Setting_Dialog(Function()
						   frmDIOFilter = New formDIOFilter
						   Return frmDIOFilter
					   End Function)
	End Sub

	' 10 key control (formKEY10, "Use only in [FUNCTION 8X]"): the keypad of NETIMPRESS on the
	' screen. Its keys go to NETIMPRESS one by one and its answers are shown; RESET sends ESC.
	Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
		Dim response As DialogResult

		If command_mode Then
			response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If

		' The keypad reads the link itself (tmrRecv), so no other command may run while it is open,
		' and it is disposed when it closes: its timer would go on taking the replies of later commands.
		Call Key_onoff(0)
		command_mode = -1

		KEY10 = New formKEY10
		KEY10.ShowDialog()
		KEY10.Dispose()

		command_mode = 0
		Call Key_onoff(1)
	End Sub

	' Search modified bit (formMod_Bit): from the idle state NETIMPRESS shows an address with its
	' buffer and ROM bytes, "[aaaaaa ddrr]", one step on at each "-" ("/") or "+" (" ") until
	' "[C]"; Cancel sends ESC.
	Private Sub Command11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command11.Click
		Dim response As DialogResult

		If command_mode Then
			response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If

		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		If Reset_ESC() <> 1 Then
			If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
			response = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Me.Cursor = System.Windows.Forms.Cursors.Default
			Exit Sub
		End If
		Me.Cursor = System.Windows.Forms.Cursors.Default

		Call Key_onoff(0)
		command_mode = -1

		Mod_Bit = New formMod_Bit
		Mod_Bit.ShowDialog()

		command_mode = 0
		Call Key_onoff(1)
	End Sub

	' Firmware update: as the FPGA update, with any file (no firmware command is named apart).
	Sub cmdFirmUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirmUpdate.Click
		Call Update_Execute("Firmware Update", "Update Files(*.*)|*.*")
	End Sub

End Class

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
		Dim response As DialogResult

		If command_mode Then
			response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		If iEDIT Then
			response = MessageBox.Show("Parameters are not set into NETIMPRESS." + vbCrLf + "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If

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

		' The keypad reads the link itself (tmrRecv), so no other command may run while it is open.
		Call Key_onoff(0)
		command_mode = -1

		KEY10 = New formKEY10
		KEY10.ShowDialog()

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

	' Firmware update, as the FPGA update (cmdPldUpdate_Click): the chosen file is stored on
	' NETIMPRESS, "U0BE" makes NETIMPRESS update itself from it and restart, then the link is
	' opened again and the file purged.
	Sub cmdFirmUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirmUpdate.Click
		Dim file_name As String
		Dim result As String
		Dim temp_file As String
		Dim ret As Short
		Dim para_ok As Boolean
		Dim bret As Boolean
		Dim sccmdbuf As String
		Dim rcv_data As String
		Dim default_time As Long = 220
		Dim modify_time As Long = 22
		Timer6.Enabled = False

		' The same waits as the FPGA update: 55 ticks with a 15-tick margin from hardware
		' FAST_UPDATE_VERSION on, 220 with 22 below it.
		If Convert.ToInt32(E_ParaChr.e_hard, 16) >= FAST_UPDATE_VERSION Then
			default_time = 55
			modify_time = 15
		Else
			default_time = 220
			modify_time = 22
		End If
		para_ok = False

		If command_mode <> 0 Then
			MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If

		bret = False
		ConfigurationTab_Enable(bret)
		command_mode = -1
		Dim openFileDialog1 As New OpenFileDialog()
		openFileDialog1.InitialDirectory = update_file
		openFileDialog1.Filter = "Update Files(*.*)|*.*"
		openFileDialog1.FilterIndex = 0
		openFileDialog1.Title = "Firmware Update.  File Select"
		If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			update_file = System.IO.Path.GetDirectoryName(openFileDialog1.FileName)
			' The file's name is taken after the last "\" (Header_Make, get_file_name); a path from
			' Mono's dialog is written that way too.
			file_name = Replace(openFileDialog1.FileName, "/", "\")
		Else
			GoTo Err_End
		End If

		Me.Cursor = Cursors.WaitCursor

		Call Key_onoff(0)
		command_mode = 1232
		command_err = ""
		command_str = UCase(file_name)
		Ex_exec_flg = True
		File_ACT = "FUNC 43"
		func43_file = file_name
		ret = File.FUNC43_EXECUTE2()
		If ret = 1 Then
dec43_ret:
			If command_mode <> 0 Then
				Application.DoEvents()
				GoTo dec43_ret
			End If
		Else
			tout_err_msg = tout_err_msg & vbCrLf & "Update File Upload ERROR" & func43_file
			GoTo com_err_set
		End If
		Ex_exec_flg = False

		If command_err <> "" Then
			GoTo Err_End
		End If

		para_ok = True
		sccmdbuf = "U0BE" & vbCr & "U" & vbCr
		result = Command_Send2A(sccmdbuf)
		If result <> 0 Then
			GoTo com_err_set
		End If

		WaitCnt = 0
		Timer6.Enabled = True
		Dim pf2 As File2
		pf2 = New File2
		pf2.ProgressBar1.Style = ProgressBarStyle.Continuous
		pf2.Show()
		pf2.Text = "Updating(Wait for " & default_time & " seconds)"
		pf2.ProgressBar1.Value = 0
		If cmdsend2rcvdata <> "" Then
			rcv_data = cmdsend2rcvdata
			cmdsend2rcvdata = ""
		Else
			rcv_data = ""
		End If
		Dim temp As String
		temp = ""
		Dim cl As Integer
		cl = 0
		Dim time_over As Boolean
		time_over = True
		' A "%" ends the wait as an error; near its end the link is closed once, as NETIMPRESS
		' restarts.
		Do Until (WaitCnt >= default_time)
			If cl = 0 Then
				If (WinSock1(socket_no).BytesReceived > 0) Then
					WinSock1(socket_no).GetData(temp, 0, -1)
					rcv_data = rcv_data & temp
					If InStr(rcv_data, "%") <> 0 Then
						cl = 2
						ret = 1
						temp = Chr(&H40)
						bret = Send(ret, temp)
						pf2.Close()
						Timer6.Enabled = False
						tout_err_msg = rcv_data
						GoTo com_err_set
					End If
				End If
				If WaitCnt > default_time - modify_time Then
					If time_over Then
						cl = 2
						time_over = False
						WinSock1(socket_no).Close()
					End If
				End If
			End If
			Application.DoEvents()
			pf2.ProgressBar1.Value = (WaitCnt / default_time) * 100
			pf2.Text = "Updating(Wait For " & System.Math.Truncate(default_time - WaitCnt) & " seconds)"
			Application.DoEvents()
		Loop
		pf2.ProgressBar1.Value = 100
		pf2.Close()
		Timer6.Enabled = False
		command_mode = 40

		WinSock1(socket_no).Connect()

		command_mode = 0

		temp_file = get_file_name(file_name)

		command_mode = 248
		command_str = UCase(temp_file)
		command_err = ""
		Ex_exec_flg = True
		FUNC123.filename.Text = command_str
		FUNC123.MODE.Text = "Purge"
		FUNC123.FL_OK_Click(Nothing, New System.EventArgs())
		Ex_exec_flg = False
		If command_err <> "" Then
			If Com_flag = False Then
				ret = MessageBox.Show(command_err, "Firmware Update", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End If
		GoTo Err_End
com_err_set:
		If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
		If Com_flag = True Then
			command_err = tout_err_msg
			Call Reset_ESC()
		Else
			ret = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Call Reset_ESC()
		End If
		If para_ok = True Then
			temp_file = get_file_name(file_name)
			command_mode = 248
			command_str = UCase(temp_file)
			Ex_exec_flg = True
			FUNC123.filename.Text = command_str
			FUNC123.MODE.Text = "Purge"
			FUNC123.FL_OK_Click(Nothing, New System.EventArgs())
			Ex_exec_flg = False
			Call Reset_ESC()
		End If
Err_End:
		Ex_exec_flg = False
		Call Key_onoff(1)
		bret = True
		ConfigurationTab_Enable(bret)
		EVENT_STATUS = 0
		command_mode = 0

		Me.Cursor = Cursors.Default

	End Sub

End Class

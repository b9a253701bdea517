' Part of the formRemote form: it saves the application settings to the registry, and it holds the
' click handlers that start NETIMPRESS commands, plus the input handlers for the MCU and FUNC8
' fields. The handlers share the command_mode busy flag. Any nonzero value refuses a new command,
' a user-started command sets it to -1 and clears it back to 0 when done, and in FUNC_2 a positive
' value routes errors into command_err instead of a message box. A nonzero iEDIT blocks most
' commands with the "Parameters are not set" message, and the field change handlers call
' iEdit_set. FUNC_2 either sends its command and waits for the reply, or only starts the send; in
' the second case FUNC_2_ClickEnd repeats the reply handling and cleanup using
' Command_Send3_End_Data.
Imports VB = Microsoft.VisualBasic
Partial Friend Class formRemote
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes through SaveSetting into the "SWX600" application key, one section per group (Basic,
    ''' Dir, TIMEOUT, IP, IP_MEMO, IP_PORT), so the values persist between runs.
    ''' </summary>
    Private Sub Reg_Save()
        '-------------------------------------------------------------------------------
        '	レジストリの「SWX600」キー内に本Appの設定値を書き込む。
        '-------------------------------------------------------------------------------
        SaveSetting("SWX600", "Basic", "App_Path", App.DirectoryPath)
        ' CStr of a Boolean stores the text "True" or "False", not a number.
        SaveSetting("SWX600", "Basic", "Start_Mode", CStr(Option1(0).Checked))
		' The buffer size is stored as hex digits with no prefix. For example, 4096 becomes
		' "1000", so any reader must parse it as hexadecimal.
		SaveSetting("SWX600", "Basic", "BUF_SIZE", buf_size_from_reg.ToString("X"))

        ' These are the last-used folders and files of the dialogs, such as func61_file and
        ' func62_file, which the FUNC_61 and ParameterSave handlers update.
        SaveSetting("SWX600", "Dir", "func61_file", func61_file)
        SaveSetting("SWX600", "Dir", "func62_file", func62_file)
        SaveSetting("SWX600", "Dir", "func41_file", func41_file)
        SaveSetting("SWX600", "Dir", "func42_file", func42_file)
        SaveSetting("SWX600", "Dir", "func43_file", func43_file)
        SaveSetting("SWX600", "Dir", "func44_file", func44_file)
        SaveSetting("SWX600", "Dir", "func45_file", func45_file)
        SaveSetting("SWX600", "Dir", "func4B_file", func4B_file)
        SaveSetting("SWX600", "Dir", "funcB7_folder", funcB7_folder)
        SaveSetting("SWX600", "Dir", "funcB8_folder", funcB8_folder)
        SaveSetting("SWX600", "Dir", "funcCA4_file", funcCA4_file)
        SaveSetting("SWX600", "Dir", "licence_text", licence_text)
        SaveSetting("SWX600", "Dir", "licence_file", licence_file)
        SaveSetting("SWX600", "Dir", "update_file", update_file)

        SaveSetting("SWX600", "TIMEOUT", "SLEEP", CStr(Sleep_Time))

        ' Writes seven address slots from combo items 1 to 7, so item 0 is never saved. Slots past
        ' the end of the list are written as empty strings so that entries left from an earlier,
        ' longer list are overwritten. Example: cmbAddress holds 4 items, so IP1 to IP3 get items
        ' 1 to 3 and IP4 to IP7 become "".
        For I As Short = 1 To 7

            ' Only cmbAddress's count is checked, so cmbMemo and cmbPort must hold at least as
            ' many items, or Items(I) throws.
            If I < cmbAddress.Items.Count Then
                ' Str puts a leading space before a positive number, so Trim is what yields the
                ' key "IP1" rather than "IP 1".
                SaveSetting("SWX600", "IP", "IP" & Trim(Str(I)), CStr(cmbAddress.Items(I).ToString))
                SaveSetting("SWX600", "IP_MEMO", "MEMO" & Trim(Str(I)), CStr(cmbMemo.Items(I).ToString))
                SaveSetting("SWX600", "IP_PORT", "PORT" & Trim(Str(I)), CStr(cmbPort.Items(I).ToString))
            Else
                SaveSetting("SWX600", "IP", "IP" & Trim(Str(I)), "")
                SaveSetting("SWX600", "IP_MEMO", "MEMO" & Trim(Str(I)), "")
                SaveSetting("SWX600", "IP_PORT", "PORT" & Trim(Str(I)), "")
            End If


        Next

    End Sub
    ''' <summary>
    ''' Opens the check-sum form. With DBG_FFG False it is shown modeless, so PC_Card(0) runs and
    ''' command_mode returns to 0 while the form is still open. With DBG_FFG True it is modal and
    ''' all of that waits until the form closes.
    ''' </summary>
    Private Sub FUNC_93_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FUNC_93.Click
        Dim result As DialogResult
        If command_mode <> 0 Then
            result = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS Is busy.", "NETIMPRESS Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' Marks a user-started command as running so that every other handler's busy check refuses
        ' to start until this one resets command_mode to 0.
        command_mode = -1
        Check_Sum = New formCheck_Sum
        If DBG_FFG = False Then
            Check_Sum.Show()
        Else
            Check_Sum.ShowDialog()
        End If
		Call PC_Card(0)
		command_mode = 0
		Me.Cursor = Cursors.Default
	End Sub
    ''' <summary>
    ''' Copy and Create differ only in the File_MODE value set before the formFUNC123 dialog opens.
    ''' Ex_exec_flg stays True for the whole time the dialog is open.
    ''' </summary>
    Private Sub Copy_YIM_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Copy_YIM_Button.Click
        Dim result As DialogResult
        If command_mode <> 0 Then
            result = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS Is busy.", "NETIMPRESS Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If iEDIT = 0 Then
                command_mode = -1
                Ex_exec_flg = True
                FUNC123 = New formFUNC123
                FUNC123.Text = "Module Name"
                File_MODE = "Copy"
                FUNC123.ShowDialog()
                Ex_exec_flg = False
                command_mode = 0
            Else
                result = MessageBox.Show("Parameters are Not Set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button Or ""Cancel""Button.", "Parameter Set", MessageBoxButtons.OK, MessageBoxIcon.Question)
            End If
        End If
    End Sub
    Private Sub Create_YIM_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Create_YIM_Button.Click
        Dim result As DialogResult
        If command_mode <> 0 Then
            result = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS Is busy.", "NETIMPRESS Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If iEDIT = 0 Then
                command_mode = -1
                Ex_exec_flg = True
                FUNC123 = New formFUNC123
                FUNC123.Text = "Module Name"
                File_MODE = "Create"
                FUNC123.ShowDialog()
                Ex_exec_flg = False
                command_mode = 0
            Else
                result = MessageBox.Show("Parameters are Not Set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button Or ""Cancel""Button.", "Parameter Set", MessageBoxButtons.OK, MessageBoxIcon.Question)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reuses the purge-log dialog, relabelled "Delete", under File_ACT "FUNC B2". Key_onoff(0) and
    ''' (1) bracket the dialog, and File_ACT and Ex_exec_flg are cleared afterwards.
    ''' </summary>
    Private Sub Delete_YIM_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Delete_YIM_Button.Click
        If command_mode <> 0 Then
            MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS Is busy.", "NETIMPRESS Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If iEDIT = 0 Then
            File_ACT = "FUNC B2"
            Ex_exec_flg = True
            Me.Cursor = Cursors.WaitCursor
            Call Key_onoff(0)
            command_mode = -1
            frmPurgeLogFile = New formPurgeLogFile
            frmPurgeLogFile.Text = "Module Name"
            frmPurgeLogFile.cmdPurge.Text = "Delete"
            frmPurgeLogFile.ShowDialog()
            command_mode = 0
            Me.Cursor = Cursors.Default
            Call Key_onoff(1)
            File_ACT = ""
            Ex_exec_flg = False
        Else
            MessageBox.Show("Parameters are Not Set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button Or ""Cancel""Button.", "Parameter Set", MessageBoxButtons.OK, MessageBoxIcon.Question)
        End If
    End Sub
    ''' <summary>
    ''' Records the selected SSTab1 page of the Remote form in current_tab_index before opening the
    ''' purge-log dialog relabelled "Select". File_ACT and File_MODE are left at "Select" after the
    ''' dialog returns.
    ''' </summary>
    Private Sub Select_YIM_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Select_YIM_Button.Click
        Dim result As DialogResult
        If command_mode <> 0 Then
            result = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS Is busy.", "NETIMPRESS Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If iEDIT = 0 Then
                command_mode = -1
                Ex_exec_flg = True
                current_tab_index = CType(Remote.SSTab1.SelectedIndex, UInteger)
                frmPurgeLogFile = New formPurgeLogFile
                frmPurgeLogFile.Text = "Module Name"
                frmPurgeLogFile.cmdPurge.Text = "Select"
                File_ACT = "Select"
                File_MODE = "Select"
                frmPurgeLogFile.ShowDialog()
                Ex_exec_flg = False
                command_mode = 0
            Else
                result = MessageBox.Show("Parameters are Not Set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button Or ""Cancel""Button.", "Parameter Set", MessageBoxButtons.OK, MessageBoxIcon.Question)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens a new formFile under File_ACT "FUNC B7". Ex_exec_flg is cleared afterwards even though
    ''' this handler never sets it.
    ''' </summary>
    Public Sub Load_YIM_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Load_YIM_Button.Click
        Dim result As DialogResult

        If command_mode <> 0 Then
            result = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS Is busy.", "NETIMPRESS Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If iEDIT = 0 Then
                command_mode = -1
                File_ACT = "FUNC B7"
                File = New formFile
                Call File.ShowDialog()
                Ex_exec_flg = False
				command_mode = 0
			Else
				result = MessageBox.Show("Parameters are Not Set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button Or ""Cancel""Button.", "Parameter Set", MessageBoxButtons.OK, MessageBoxIcon.Question)
			End If
		End If
	End Sub
	''' <summary>
	''' Same pattern as Load, but uses File_ACT "FUNC B8" and formNETIMPRESSFile.
	''' </summary>
	Public Sub Save_YIM_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save_YIM_Button.Click
		Dim result As DialogResult

		If command_mode <> 0 Then
			result = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS Is busy.", "NETIMPRESS Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
		Else
			If iEDIT = 0 Then
				command_mode = -1
				File_ACT = "FUNC B8"
				NETIMPRESSFile = New formNETIMPRESSFile
				Call NETIMPRESSFile.ShowDialog()
                command_mode = 0
            Else
                result = MessageBox.Show("Parameters are Not Set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button Or ""Cancel""Button.", "Parameter Set", MessageBoxButtons.OK, MessageBoxIcon.Question)
			End If
		End If
	End Sub
	''' <summary>
	''' Changing these settings goes through iEdit_set, which is how edits feed the iEDIT check that
	''' the command buttons test.
	''' </summary>
	Private Sub ld_chk_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ld_chk.CheckStateChanged
		Call iEdit_set()
	End Sub
	Private Sub M_list_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles M_list.SelectedIndexChanged
		ToolTip1.SetToolTip(M_list, M_list.Text)
	End Sub
	''' <summary>
	''' data4_chk returns the accepted key code, or 0 to reject it. A 0 sets Handled so that no
	''' character is inserted.
	''' </summary>
	Private Sub MCU_OPMD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MCU_OPMD.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = data4_chk(KeyAscii)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub oFormat_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles oFormat.SelectedIndexChanged
		Call iEdit_set()
	End Sub
	''' <summary>
	''' Fills the block dialog's first and last address fields from MIN_adr and MAX_adr before
	''' showing it modally, then calls PC_Card(0) once it closes.
	''' </summary>
	Private Sub FUNC_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FUNC_1.Click
		Dim result As DialogResult

		If command_mode <> 0 Then
			result = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS Is busy.", "NETIMPRESS Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		If iEDIT = 0 Then
			Me.Cursor = Cursors.WaitCursor
			command_mode = -1
			Block = New formBlock
			Block.FUNC1_FAD.Text = MIN_adr
			Block.FUNC1_LAD.Text = MAX_adr
			Block.ShowDialog()
			Call PC_Card(0)
			command_mode = 0
			Me.Cursor = Cursors.Default
		Else
			result = MessageBox.Show("Parameters are Not Set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button Or ""Cancel""Button.", "Parameter Set", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End If
	End Sub

	''' <summary>
	''' Accepts an idle state (0) or the caller-driven modes 2 and 12. Only mode 2 sends the command
	''' and waits for the reply here. Modes 0 and 12 only start the send.
	''' </summary>
	Public Sub FUNC_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FUNC_2.Click
		Dim Read_Data As String
		Dim return_code As Short
		Dim ret_value As Boolean
		Dim result As DialogResult
		If command_mode <> 0 And command_mode <> 2 And command_mode <> 12 Then
			result = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS Is busy.", "NETIMPRESS Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		If iEDIT = 0 Then
			' The "Clear Buffer ?" confirmation appears only for an interactive click (mode 0).
			' Caller-driven modes skip it.
			If command_mode = 0 Then
				result = MessageBox.Show("Clear Buffer ?", "Function", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
				If result = Windows.Forms.DialogResult.Cancel Then
					Exit Sub
				End If
			End If
			Me.Cursor = Cursors.WaitCursor

			' Only an interactive run becomes -1. Modes 2 and 12 keep their value, so the
			' command_mode > 0 tests below send errors to command_err and set EVENT_STATUS.
			If command_mode = 0 Then
				command_mode = -1
			End If

			Call Key_onoff(0)
			FUNC_2.Enabled = False
			return_code = 0
			' A Reset_ESC result of 0 counts as a timeout and jumps straight to the error and
			' cleanup block.
			If Reset_ESC() = 0 Then
				return_code = 1

				GoTo Time_Out_Err
			End If

			' Asynchronous start. If Command_Send3_start returns True the handler exits at once,
			' leaving the wait cursor, Key_onoff(0), the disabled FUNC_2 and command_mode in
			' place; FUNC_2_ClickEnd performs the same restoring steps. A False return sets
			' return_code 1 and falls through to Time_Out_Err.
			If command_mode <> 2 Then
				EVENT_STATUS = 41
				ret_value = Command_Send3_start("U002" & vbCr & "U" & vbCr)
				If ret_value = True Then
					Exit Sub
				End If
				return_code = 1
			Else
				Read_Data = Command_Send3("U002" & vbCr & "U" & vbCr)

				' An empty reply means the device did not answer, so it is treated as a timeout.
				If Read_Data = "" Then
					return_code = 1
					GoTo Time_Out_Err
				End If

				' A reply containing character &H25 jumps past the buffer-clear steps without
				' setting return_code, so only the cleanup runs and no message is shown.
				If InStr(Read_Data, Chr(&H25)) <> 0 Then
					GoTo Time_Out_Err

				End If
				' Clears the current-file display and its tooltip, and resets both M_ParaChr file
				' fields to 40- and 520-byte buffers built from empty text.
				C_file.Text = ""
				ToolTip1.SetToolTip(C_file, "")
				M_ParaChr.s_current_file = MojiToByte(C_file.Text, 40)
				M_ParaChr.s_current_file2 = MojiToByte("", 520)

				' The first branch is empty on purpose: the ranges are resent only when EDIT_List
				' has entries. EDIT_ST to EDIT_ED is sent first and displayed, then after a
				' one-second pause E_OLD_ST to E_OLD_ED is sent.
				If EDIT_List.Items.Count = 0 Then
				Else
					Call FUNC_F5_SEND(EDIT_ST, EDIT_ED)
					Call EDIT_DISP_ONLY()
					Call System.Threading.Thread.Sleep(1000)
					Call FUNC_F5_SEND(E_OLD_ST, E_OLD_ED)
				End If
			End If

' Shared error exit. An unset message defaults to "111:NETIMPRESS Time Out 01". Caller-driven
' modes store it in command_err instead of showing it. Reset_ESC runs only when the message is not
' a timeout message.
Time_Out_Err: 
			If return_code = 1 Then
				If tout_err_msg = "" Then
					tout_err_msg = "111:NETIMPRESS Time Out 01"
				End If
				If command_mode > 0 Then
					command_err = tout_err_msg
				Else
					result = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
				End If
				If InStr(tout_err_msg, "NETIMPRESS Time Out") = 0 Then
					Call Reset_ESC()
				End If

			End If


			' Restores the device view, the keys and the button on every path that reaches here,
			' whether or not the command failed.
			Call PC_Card(0)
			Call Key_onoff(1)
			FUNC_2.Enabled = True
			' For a caller-driven run, EVENT_STATUS 41 (set when the send was started) is changed
			' to 255. An interactive run resets it to 0.
			If command_mode > 0 Then
				If EVENT_STATUS = 41 Then
					EVENT_STATUS = 255
				End If
			Else
				EVENT_STATUS = 0
			End If
			command_mode = 0
			Me.Cursor = Cursors.Default


		Else
			result = MessageBox.Show("Parameters are not set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Warning)
		End If
	End Sub
	''' <summary>
	''' Completes an asynchronous FUNC_2 using the reply held in Command_Send3_End_Data. It uses the
	''' same empty-reply, &amp;H25, buffer-clear and cleanup rules as the waiting branch of
	''' FUNC_2_Click.
	''' </summary>
	Public Sub FUNC_2_ClickEnd()
        Dim Read_Data As String
        Dim return_code As Short
        Dim result As DialogResult

        Read_Data = Command_Send3_End_Data
        return_code = 0
        If Read_Data = "" Then
            return_code = 1
            GoTo Time_Out_Err
        End If

        If InStr(Read_Data, Chr(&H25)) <> 0 Then
            GoTo Time_Out_Err

        End If
        C_file.Text = ""
        ToolTip1.SetToolTip(C_file, "")
        M_ParaChr.s_current_file = MojiToByte(C_file.Text, 40)
        M_ParaChr.s_current_file2 = MojiToByte("", 520)

        If EDIT_List.Items.Count = 0 Then
        Else
            Call FUNC_F5_SEND(EDIT_ST, EDIT_ED)
            Call EDIT_DISP_ONLY()
            Call System.Threading.Thread.Sleep(1000)
            Call FUNC_F5_SEND(E_OLD_ST, E_OLD_ED)
        End If

Time_Out_Err: 
		If return_code = 1 Then
			If tout_err_msg = "" Then
				tout_err_msg = "111:NETIMPRESS Time Out 01"
			End If
			If command_mode > 0 Then
				command_err = tout_err_msg
			Else
				result = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
			If InStr(tout_err_msg, "NETIMPRESS Time Out") = 0 Then
				Call Reset_ESC()
			End If

		End If


		Call PC_Card(0)
		Call Key_onoff(1)
		FUNC_2.Enabled = True
		If command_mode > 0 Then
			If EVENT_STATUS = 41 Then
				EVENT_STATUS = 255
			End If
		Else
			EVENT_STATUS = 0
		End If
		command_mode = 0
		Me.Cursor = Cursors.Default

	End Sub
	''' <summary>
	''' FUNC_41 and FUNC_42 open a new formFile modally, differing only in the File_ACT value it is
	''' opened with.
	''' </summary>
	Public Sub FUNC_41_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FUNC_41.Click
		Dim result As DialogResult
		If command_mode <> 0 Then
			result = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
		Else
			If iEDIT = 0 Then
				command_mode = -1
				File_ACT = "FUNC 41"
				File = New formFile
				Call File.ShowDialog()
                Ex_exec_flg = False
				command_mode = 0
			Else
				result = MessageBox.Show("Parameters are not set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End If
	End Sub
	Private Sub FUNC_42_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FUNC_42.Click
		Dim result As DialogResult
		If command_mode <> 0 Then
			result = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
		Else
			If iEDIT = 0 Then
				command_mode = -1
				File_ACT = "FUNC 42"
				File = New formFile
				Call File.ShowDialog()
                Ex_exec_flg = False
				command_mode = 0
			Else
				result = MessageBox.Show("Parameters are not set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Question)
			End If
		End If
	End Sub
	''' <summary>
	''' Lets the user pick a .prm parameter file and runs File.FUNC61_EXECUTE on it, using the
	''' existing File form instance.
	''' </summary>
	Public Sub FUNC_61_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FUNC_61.Click
		Dim result As DialogResult
		Dim ret_value As Short

		If command_mode <> 0 Then
			result = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
		Else
			If iEDIT = 0 Then
				command_mode = -1
				File_ACT = "FUNC 61"
				Dim OpenFileDialog1 As New OpenFileDialog()

				' The dialog starts in the folder used last time, or at C:\ when none is stored.
				' The chosen folder is written back to func61_file, which Reg_Save persists.
				If func61_file = "" Then
					OpenFileDialog1.InitialDirectory = "C:\"
				Else
					OpenFileDialog1.InitialDirectory = func61_file
				End If

				OpenFileDialog1.Filter = "PRM Files(*.prm)|*.prm"
				OpenFileDialog1.FilterIndex = 0
				OpenFileDialog1.Title = "Parameter File Select"

				If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
					File.Text1.Text = System.IO.Path.GetFileName(OpenFileDialog1.FileName)
					func61_file = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)

					' The whole form is disabled while the file is processed so that no other
					' handler can start a command meanwhile.
					Me.Enabled = False
					ret_value = File.FUNC61_EXECUTE()
					Me.Enabled = True
				End If

				' ret_value keeps its default of 0 when the dialog is cancelled. Only a result of
				' 1 clears File_ACT and sets iEDIT to 0.
				If ret_value = 1 Then
					File_ACT = ""
					iEDIT = 0
				End If

				command_mode = 0

			Else
				result = MessageBox.Show("Parameters are not set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			End If
		End If
	End Sub

	''' <summary>
	''' Sets File_ACT before ParameterSave because the save path itself never sets it.
	''' </summary>
	Public Sub FUNC_62_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FUNC_62.Click
		File_ACT = "FUNC 62"
		Call ParameterSave()
	End Sub
	Private Sub ParameterSave()
		Dim result As DialogResult
        Dim ret_value As Short

        If command_mode <> 0 Then
			result = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
		Else
			If iEDIT = 0 Then
				command_mode = -1
				' All four CHK_ checks must return 0. And does not short-circuit, so all four run
				' even after one fails. If any fails, no dialog opens, but command_mode is still
				' reset.
				If CHK_Apl() = 0 And CHK_Basic() = 0 And CHK_Tgt1() = 0 And CHK_Trsf() = 0 Then
					Dim SaveFileDialog1 As New SaveFileDialog()

					If func62_file = "" Then
						SaveFileDialog1.InitialDirectory = "C:\"
					Else
						SaveFileDialog1.InitialDirectory = func62_file
                    End If

                    SaveFileDialog1.Filter = "Parameter Files(*.prm)|*.prm"
                    SaveFileDialog1.FilterIndex = 0
					SaveFileDialog1.Title = "Save Folder & File Name Select"
					' CheckFileExists False lets the user type a new file name to create.
					SaveFileDialog1.CheckFileExists = False

					If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
						Me.Cursor = Cursors.WaitCursor
						File.Text1.Text = System.IO.Path.GetFileName(SaveFileDialog1.FileName)
						func62_file = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)

						Me.Enabled = False
						ret_value = File.HD_To_Save()
						Me.Enabled = True
						Me.Cursor = Cursors.Default
					End If

					' As in FUNC_61, a cancelled dialog leaves ret_value at 0, so File_ACT and
					' iEDIT stay unchanged.
					If ret_value = 1 Then
						File_ACT = ""
						iEDIT = 0
					End If

				End If
				command_mode = 0

			Else
				result = MessageBox.Show("Parameters are not set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Question)
			End If
		End If
	End Sub
	''' <summary>
	''' The FUNC8_1 handlers have no Handles clause, so they run only if attached at run time. Each
	''' one finds its box's position in the FUNC8_1 array with IndexOf.
	''' </summary>
	Private Sub FUNC8_1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim Index As Integer = System.Array.IndexOf(FUNC8_1, eventSender)
		Call iEdit_set()
	End Sub
	''' <summary>
	''' data1_chk returns 0 to reject a key, and Handled then suppresses it.
	''' </summary>
	Private Sub FUNC8_1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim Index As Integer = System.Array.IndexOf(FUNC8_1, eventSender)
		KeyAscii = data1_chk(KeyAscii)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub FUNC8_1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim Index As Integer = System.Array.IndexOf(FUNC8_1, eventSender)
		' Right keeps the last two characters: "5" becomes "05", "" becomes "00", and "123"
		' becomes "23".
		FUNC8_1(Index).Text = VB.Right("00" & FUNC8_1(Index).Text, 2)
		' Each group of 16 boxes maps to one row number passed to FUNC8_CHR. Index 0 to 15 gives
		' 1, and for example 37 gives Int(2.3125)+1 = 3.
		Dim ll As Short = CShort(Int(Index / 16) + 1)
		FUNC8_CHR(ll)
	End Sub

	Private Sub MCU_Freq_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MCU_Freq.TextChanged
		' A leading "." is completed to "0.", for example ".5" becomes "0.5", and the caret is
		' placed after "0.". Setting Text raises TextChanged again, but the text then starts with
		' "0", so the change does not repeat.
		If Mid(MCU_Freq.Text, 1, 1) = "." Then
			MCU_Freq.Text = "0" & MCU_Freq.Text
			MCU_Freq.SelectionStart = 2
		End If
		Call iEdit_set()
	End Sub
	Private Sub MCU_Freq_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MCU_Freq.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim intLen, I As Integer
		' A second decimal point is rejected by scanning the existing text. Keys that pass are
		' then filtered by data3_chk.
		If KeyAscii = Asc(".") Then
			intLen = Len(MCU_Freq.Text)
			For I = 1 To intLen
				If Mid(MCU_Freq.Text, I, 1) = "." Then
					KeyAscii = 0
				End If
			Next I
		End If
		KeyAscii = data3_chk(KeyAscii)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub MCU_Freq_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MCU_Freq.Leave
		' Val normalises the entry and ".0" is appended when there is no point. For example,
		' "08.50" becomes "8.5", "12" becomes "12.0", and empty or non-numeric text becomes "0.0".
		MCU_Freq.Text = CStr(Val(MCU_Freq.Text))
		If InStr(MCU_Freq.Text, ".") = 0 Then
			MCU_Freq.Text = MCU_Freq.Text & ".0"
		End If
	End Sub
	Private Sub MCU_OPMD_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MCU_OPMD.TextChanged
		Call iEdit_set()
	End Sub
	Private Sub MCU_OPMD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MCU_OPMD.Leave
		' Left-pads to four characters and keeps only the last four. For example, "1A" becomes
		' "001A", and "12345" becomes "2345".
		MCU_OPMD.Text = VB.Right("0000" & MCU_OPMD.Text, 4)
	End Sub
	Private Sub MCU_Type_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MCU_Type.TextChanged
		Call iEdit_set()
	End Sub
End Class

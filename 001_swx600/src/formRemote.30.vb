Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class formRemote
	Inherits System.Windows.Forms.Form

	' The checks a job of the window makes before it starts: no other command running and no
	' edited parameters waiting to be sent. False, after the program's message, when it may not.
	Private Function Job_Allowed() As Boolean
		If command_mode <> 0 Then
			MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return False
		End If
		If iEDIT <> 0 Then
			MessageBox.Show("Parameters are not set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Return False
		End If
		Return True
	End Function

	' Bundle file download (FUNC 43): files from the PC into the current module (formFile).
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		If Not Job_Allowed() Then Exit Sub
		command_mode = -1
		Ex_exec_flg = False
		File_ACT = "FUNC 43"
		File = New formFile
		File.ShowDialog()
		Ex_exec_flg = False
		command_mode = 0
	End Sub

	' Bundle file upload (FUNC 44): a file of the current module to the PC ("U04A",
	' formNETIMPRESSFile).
	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
		If Not Job_Allowed() Then Exit Sub
		command_mode = -1
		Ex_exec_flg = False
		File_ACT = "FUNC 44"
		NETIMPRESSFile = New formNETIMPRESSFile
		SaveArea_Show()
		NETIMPRESSFile.ShowDialog()
		SaveArea_Hide()
		Ex_exec_flg = False
		command_mode = 0
	End Sub

	' Deletes chosen bundle files of the current module ("FUNC FE", "U0FE").
	Private Sub Command13_Single_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command13_Single.Click
		Call Bundle_File_Delete("FUNC FE", False)
	End Sub

	' Deletes chosen root bundle files ("FUNC FF", "U0FF").
	Private Sub Command13_ALL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command13_ALL.Click
		Call Bundle_File_Delete("FUNC FF", True)
	End Sub

	Private Sub Bundle_File_Delete(ByVal act As String, ByVal root As Boolean)
		If Not Job_Allowed() Then Exit Sub
		File_ACT = act
		Ex_exec_flg = root
		current_tab_index = CType(SSTab1.SelectedIndex, UInteger)
		Me.Cursor = Cursors.WaitCursor
		Call Key_onoff(0)
		command_mode = -1
		frmPurgeLogFile = New formPurgeLogFile
		frmPurgeLogFile.cmdPurge.Text = "Delete"
		frmPurgeLogFile.ShowDialog()
		' The list of the files deleted from: the current module's (U971) or the root's (U972).
		Call func_97()
		command_mode = 0
		Me.Cursor = Cursors.Default
		Call Key_onoff(1)
		File_ACT = ""
		Ex_exec_flg = False
	End Sub

	' Control module download (FUNC 45): formFile asks for the file and sends it (Cm_Send /
	' Cm_Bin_Send), which reconnects afterwards.
	Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
		If Not Job_Allowed() Then Exit Sub
		command_mode = -1
		File_ACT = "FUNC 45"
		File = New formFile
		File.ShowDialog()
		command_mode = 0
	End Sub

	' Control module upload (FUNC 4B): the device's control module into <name>.CM in the folder
	' chosen ("U04C", formNETIMPRESSFile with File.Text1 and func4B_file).
	Private Sub Command10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command10.Click
		If Not Job_Allowed() Then Exit Sub
		command_mode = -1
		File_ACT = "FUNC 4B"
		With New SaveFileDialog
			If func4B_file = "" Then
				.InitialDirectory = "C:\"
			Else
				.InitialDirectory = func4B_file
			End If
			.Filter = "CM Files(*.CM)|*.CM|All Files(*.*)|*.*"
			.FilterIndex = 0
			.Title = "Control Module Save"
			.CheckFileExists = False
			If .ShowDialog() = Windows.Forms.DialogResult.OK Then
				Me.Cursor = Cursors.WaitCursor
				File.Text1.Text = System.IO.Path.GetFileName(.FileName)
				func4B_file = System.IO.Path.GetDirectoryName(.FileName)
				NETIMPRESSFile = New formNETIMPRESSFile
				Call NETIMPRESSFile.File_RW_Click(Nothing, New System.EventArgs())
				Me.Cursor = Cursors.Default
			End If
		End With
		File_ACT = ""
		command_mode = 0
	End Sub

	' SD card format ("U0FC"): everything on the card goes; SD_Format_Cmd reconnects and shows
	' tab 4 and the tree's root.
	Private Sub sd_format_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles sd_format.Click
		If Not Job_Allowed() Then Exit Sub
		If MessageBox.Show("SD Card Format ?", "Function", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
		command_mode = -1
		Call fold_file.SD_Format_Cmd()
		command_mode = 0
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub

	' Saves every log file of the device into a folder (formNETIMPRESSFile, Save_AllLogFiles).
	Private Sub cmdSaveAllLog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveAllLog.Click
		If Not Job_Allowed() Then Exit Sub
		Me.Cursor = Cursors.WaitCursor
		Call Key_onoff(0)
		command_mode = -1
		File_ACT = "SAVE ALL LOG"
		NETIMPRESSFile = New formNETIMPRESSFile
		NETIMPRESSFile.ShowDialog()
		command_mode = 0
		Me.Cursor = Cursors.Default
		Call Key_onoff(1)
	End Sub

	' Deletes chosen log files ("FUNC CA3": the UCA3 list, each deleted with FCA5_Exec, "UCA5").
	Private Sub cmdPurgeLog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPurgeLog.Click
		If Not Job_Allowed() Then Exit Sub
		File_ACT = "FUNC CA3"
		current_tab_index = CType(SSTab1.SelectedIndex, UInteger)
		Me.Cursor = Cursors.WaitCursor
		Call Key_onoff(0)
		command_mode = -1
		frmPurgeLogFile = New formPurgeLogFile
		frmPurgeLogFile.Text = "Delete Log File"
		frmPurgeLogFile.cmdPurge.Text = "Delete"
		frmPurgeLogFile.ShowDialog()
		command_mode = 0
		Me.Cursor = Cursors.Default
		Call Key_onoff(1)
		File_ACT = ""
	End Sub

	' Deletes all log files ("UCA6"); command_mode -1 lets FCA6_Exec report the success.
	Private Sub cmdPurgeAllLog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPurgeAllLog.Click
		If Not Job_Allowed() Then Exit Sub
		If MessageBox.Show("Delete All Log Files ?", "Delete All Log Files", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		command_mode = -1
		Call FCA6_Exec()
		command_mode = 0
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub

End Class

Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

''' <summary>
''' The object file jobs of formFile: FUNC 41 (a PC file into the buffer RAM) and FUNC 42 (the
''' buffer I/O area into a PC file). Text3 holds the folder with its trailing "\", Text1 the file
''' name, ProgressBar1 the transfer's progress (the send routines in formRemote move it).
''' </summary>
Partial Friend Class formFile
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The job starts once the dialog is on screen, so its progress can be seen. File_ACT names
	''' it; a File_ACT with no Case here leaves the dialog to its own handlers.
	''' </summary>
	Private Sub formFile_Shown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Shown
		Select Case File_ACT
			Case "FUNC 41"
				Call Object_File_Layout("Download (FUNC 41)")
				If Object_File_Select(False) Then
					Call FUNC41_EXECUTE()
				Else
					Me.Close()
				End If
			Case "FUNC 42"
				Call Object_File_Layout("Upload (FUNC 42)")
				If Object_File_Select(True) Then
					Call FUNC42_EXECUTE()
				End If
				Me.Close()
			Case "FUNC 43"
				If Ex_exec_flg Then
					Call Object_File_Layout("Control File Download (FUNC 43)")
				Else
					Call Object_File_Layout("Bundle File Download (FUNC 43)")
				End If
				Call Bundle_File_Load()
				Me.Close()
			Case "FUNC 45"
				Call Object_File_Layout("Control Module Download (FUNC 45)")
				If CM_File_Select() Then
					Call FUNC45_EXECUTE()
				End If
				Me.Close()
			Case "FUNC B7"
				Call Object_File_Layout("YIM Folder Load (FUNC B7)")
				If YIM_Folder_Select() Then
					Call FUNCB7_EXECUTE2()
				End If
				Me.Close()
			Case Else
		End Select
	End Sub

	Private Sub Object_File_Layout(ByVal caption As String)
		Me.Text = caption
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ClientSize = New System.Drawing.Size(420, 105)
		Text3.ReadOnly = True
		Text3.SetBounds(10, 10, 400, 20)
		Text1.ReadOnly = True
		Text1.SetBounds(10, 40, 400, 20)
		ProgressBar1.SetBounds(10, 72, 400, 22)
		ProgressBar1.Visible = False
		Me.Controls.Add(Text3)
		Me.Controls.Add(Text1)
		Me.Controls.Add(ProgressBar1)
	End Sub

	''' <summary>
	''' Asks for the YIM folder, starting in the one loaded last (funcB7_folder, kept by Reg_Save).
	''' False when the dialog is cancelled.
	''' </summary>
	Private Function YIM_Folder_Select() As Boolean
		Dim Dialog As New System.Windows.Forms.FolderBrowserDialog()

		Dialog.Description = "YIM Folder Select"
		Dialog.SelectedPath = funcB7_folder
		YIM_Folder_Select = False
		If Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			funcB7_folder = Dialog.SelectedPath
			Text3.Text = funcB7_folder
			YIM_Folder_Select = True
		End If
		Dialog.Dispose()
	End Function

	''' <summary>
	''' Asks for the file, starting in the folder used last (func41_file / func42_file, kept by
	''' Reg_Save). The upload's file type follows the host format (oFormat 0 = Intel HEX, else
	''' S-records). False when the dialog is cancelled.
	''' </summary>
	Private Function Object_File_Select(ByVal upload As Boolean) As Boolean
		Dim Dialog As System.Windows.Forms.FileDialog
		Dim folder As String

		If upload Then
			Dialog = New System.Windows.Forms.SaveFileDialog()
			folder = func42_file
			If Remote.oFormat.SelectedIndex = 0 Then
				Dialog.Filter = "HEX Files(*.hex)|*.hex|All Files(*.*)|*.*"
			Else
				Dialog.Filter = "S Format Files(*.mot)|*.mot|All Files(*.*)|*.*"
			End If
			Dialog.Title = "Save Folder & File Name Select"
		Else
			Dialog = New System.Windows.Forms.OpenFileDialog()
			folder = func41_file
			Dialog.Filter = "Object Files(*.hex;*.mot;*.s;*.bin)|*.hex;*.mot;*.s;*.bin|All Files(*.*)|*.*"
			Dialog.Title = "Object File Select"
		End If
		If folder = "" Then
			Dialog.InitialDirectory = "C:\"
		Else
			Dialog.InitialDirectory = folder
		End If
		Dialog.FilterIndex = 0

		Object_File_Select = False
		If Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			Text1.Text = System.IO.Path.GetFileName(Dialog.FileName)
			Text3.Text = System.IO.Path.GetDirectoryName(Dialog.FileName) & "\"
			If upload Then
				func42_file = System.IO.Path.GetDirectoryName(Dialog.FileName)
			Else
				func41_file = System.IO.Path.GetDirectoryName(Dialog.FileName)
			End If
			Object_File_Select = True
		End If
		Dialog.Dispose()
	End Function

	''' <summary>
	''' FUNC 41: the object file Text3 &amp; Text1 into the buffer RAM. A ".BIN" file goes as binary
	''' (Pro_bin_Send, "U047": header record, then the bytes), any other as its Intel HEX or
	''' S-record text (Pro_Send, "U041"). Those routines report their errors; FUNC41_EXECUTE_END
	''' ends the job on every path. Returns 1 when the device took the file.
	''' </summary>
	Public Function FUNC41_EXECUTE() As Short
		Dim result As DialogResult
		Dim fname As String

		FUNC41_EXECUTE = 0
		fname = Text3.Text & Text1.Text
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		command_err = ""

		If FileOpenCheck(fname) = False Then
			tout_err_msg = "101:File access error."
			GoTo FUNC41_Err
		End If
		If Remote.Reset_ESC() = 0 Then GoTo FUNC41_Err

		If UCase(VB.Right(fname, 4)) = ".BIN" Then
			Call Remote.Pro_bin_Send(fname, 0)
		Else
			Call Remote.Pro_Send(fname)
		End If
		' The send routines leave their error text in command_err, also when they show it.
		If command_err = "" Then FUNC41_EXECUTE = 1
		Call FUNC41_EXECUTE_END()
		Exit Function

FUNC41_Err:
		If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
		If command_mode > 0 Then
			command_err = tout_err_msg
		Else
			result = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End If
		Call FUNC41_EXECUTE_END()
	End Function

	''' <summary>
	''' The last step of FUNC 41, after the synchronous send and after the asynchronous one
	''' (Pro_Send_End, Pro_bin_Send_End and their timeouts). An automation caller waiting on
	''' EVENT_STATUS 21 / 22 sees 255 and is free again.
	''' </summary>
	Public Sub FUNC41_EXECUTE_END()
		ProgressBar1.Visible = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		If command_mode > 0 Then
			If EVENT_STATUS = 21 Or EVENT_STATUS = 22 Then
				EVENT_STATUS = 255
				command_mode = 0
			End If
		Else
			EVENT_STATUS = 0
		End If
		Me.Close()
	End Sub

	''' <summary>
	''' FUNC 42: the buffer I/O area (FUNC F5) as Intel HEX or S-records ("U042") into the file
	''' Text3 &amp; Text1. Command_Send5 writes the file up to the end record, shows the progress,
	''' reports a device error and deletes the file on any failure. Returns 1 when written.
	''' </summary>
	Public Function FUNC42_EXECUTE() As Short
		Dim result As DialogResult
		Dim RetValue As String

		FUNC42_EXECUTE = 0
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

		If Remote.Reset_ESC() = 0 Then GoTo FUNC42_Err
		RetValue = Remote.Command_Send5("U042" & vbCr & "U" & vbCr, Text3.Text & Text1.Text)
		' Command_Send5 has already reported a "%" reply; an empty one (no link, time-out) is
		' reported here.
		If RetValue = "" Then GoTo FUNC42_Err
		If InStr(RetValue, "%") = 0 Then
			FUNC42_EXECUTE = 1
			Call Remote.Reset_ESC()
		End If
		ProgressBar1.Visible = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Exit Function

FUNC42_Err:
		If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
		If command_mode > 0 Then
			command_err = tout_err_msg
		Else
			result = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End If
		ProgressBar1.Visible = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Function
End Class

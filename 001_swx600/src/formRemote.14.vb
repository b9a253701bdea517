' Event handlers and device routines for the remote-controller form: input key filtering, closing
' the form, the PC file list, device commands (program, read, load, save, purge and purge-all of
' control files), the parameter upload exchange, tab switching, and range checks on the basic tab.
' command_mode is the shared busy flag: each user-started command sets it to -1 and resets it to 0
' afterwards, any other handler finding it nonzero reports "busy", and a value above 0 sends error
' text to command_err instead of a message box. iEDIT = 1 marks parameter edits that have not been
' sent, and it blocks device commands until they are. Para_Execute runs the upload in order: CHK_*
' validation, D_Set_*, SendBuf_Make, Para_Send, Para_Rcv, Para_Set and then CRT_Set.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class formRemote
	Inherits System.Windows.Forms.Form

Private Sub MCU_Type_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MCU_Type.KeyPress
	' data7_chk maps the typed character code, and a result of 0 means the key is rejected and
	' swallowed below.
	Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
	KeyAscii = data7_chk(KeyAscii)
	eventArgs.KeyChar = Chr(KeyAscii)
	If KeyAscii = 0 Then
		eventArgs.Handled = True
	End If
End Sub
Public Sub Menu_Go_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu_Go.Click
	Dim MsgInfo As System.Windows.Forms.DialogResult
	
	' In StartMode 1 the form closes without asking and without Reg_Save, and Timer5 is stopped
	' first.
	If App.StartMode = 1 Then
		System.Threading.Thread.Sleep(500)
		WinSock1(socket_no).Close()
		System.Windows.Forms.Application.DoEvents()
		Timer5.Stop()
		Close()
		Exit Sub
	End If
	
	' While com_if_exec is set the confirmation is skipped and the close is treated as accepted.
	If com_if_exec = True Then
		MsgInfo = System.Windows.Forms.DialogResult.OK
	Else
		MsgInfo = MessageBox.Show("Terminate the 'Remote Controller' ?", "confirmation", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
	End If
	If MsgInfo = System.Windows.Forms.DialogResult.OK Then
		System.Threading.Thread.Sleep(500)
		WinSock1(socket_no).Close()
		' DoEvents lets queued window messages run after the socket is closed and before the
		' registry save and close.
		System.Windows.Forms.Application.DoEvents()
		Reg_Save()
		Me.Close()
	End If
End Sub
Private Sub PC_file_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PC_file.SelectedIndexChanged
	
	' An empty selection leaves the previous tooltip in place.
	If PC_file.Text = "" Then
		Exit Sub
	End If
	ToolTip1.SetToolTip(PC_file, PC_file.Text)
	
End Sub
Private Sub PC_file_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PC_file.DoubleClick
	
	Dim ext_chk As String
	
	If PC_file.Text = "" Then
		Exit Sub
	End If
	Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
	
	ext_chk = VB.Right(PC_file.Items(PC_file.SelectedIndex).ToString, 3)
	ext_chk = UCase(ext_chk)
	
	'ファイル操作画面に遷移
	frmTreeView.SelectedNode = frmTreeView.GetFolderNode(C_module.Text)
	
	' Tree Contorl の　NodeMouseClickイベント発生
	frmTreeView.TreeView1_NodeMouseClick(Nothing, New System.Windows.Forms.TreeNodeMouseClickEventArgs(frmTreeView.SelectedNode, Windows.Forms.MouseButtons.Left, 1, 0, 0))
	
	' file_in = 1 while the dialog is open stops PC_file_Leave from clearing the selection when
	' focus moves into the dialog.
	file_in = 1
	D_File = New formD_File
	D_File.ShowDialog()
	
	file_in = 0
	
	' The selection is cleared after the dialog, so the list shows nothing selected afterwards.
	PC_file.SelectedIndex = -1
	
	' File Backup
	If File_MODE = "Save" Then
		FUNC123 = New formFUNC123
		FUNC123.ShowDialog()
		command_mode = 0
	End If
	
	PC_Card(0)

	Me.Cursor = System.Windows.Forms.Cursors.Default
	' File_MODE is cleared so a later double-click does not repeat the backup step.
	File_MODE = ""
	
	
End Sub
Private Sub PC_file_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PC_file.Leave
	
	' Skipped while the file dialog opened by a double-click is showing.
	If file_in = 1 Then Exit Sub
	
	PC_file.SelectedIndex = -1
	
End Sub

Private Sub Port_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Port.KeyPress
	Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
	' Same key filter pattern as MCU_Type, using data1_chk.
	KeyAscii = data1_chk(KeyAscii)
	eventArgs.KeyChar = Chr(KeyAscii)
	If KeyAscii = 0 Then
		eventArgs.Handled = True
	End If
End Sub
Private Sub Port_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Port.Leave
	
	' Left-pads with zeros and keeps the last four characters: "12" becomes "0012", and "123456"
	' becomes "3456", so longer input is cut from the left.
	Port.Text = VB.Right("00000000" & Port.Text, 4)
	
End Sub
Public Sub program_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles program.Click
	Dim MsgInfo As System.Windows.Forms.DialogResult
	
	' The handler differs from read_Click only in the prompt text and in Dev_mode (6 here, 4
	' there).
	If command_mode <> 0 Then
		MsgInfo = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
	Else
		If iEDIT = 0 Then
			' command_mode is taken before the confirmation box, so other handlers report busy
			' while it is open.
			command_mode = -1
			MsgInfo = MessageBox.Show("PROGRAM ?", "Device FUNCTION", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
			If MsgInfo = System.Windows.Forms.DialogResult.OK Then
				Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
				Dev_mode = 6
				DEV_FUNC = New formDEV_FUNC
				DEV_FUNC.ShowDialog()
				Me.Cursor = System.Windows.Forms.Cursors.Default
			End If
			command_mode = 0
		Else
			MsgInfo = MessageBox.Show("Parameters are not set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End If
	End If
	
	' PC_Card(0) runs on every path, including the busy and unsent-parameter ones.
	PC_Card(0)
	
End Sub
Public Sub R_all_del_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_all_del.Click
	Dim R1 As Short
	Dim MsgInfo As System.Windows.Forms.DialogResult
	
	' Besides idle (0), command_mode 249 is accepted. In that case the confirmation is skipped,
	' 249 is kept during the run, and errors go to command_err because the value is above 0.
	If command_mode <> 0 And command_mode <> 249 Then
		MsgInfo = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
	Else
		If iEDIT = 0 Then
			If command_mode = 0 Then
				MsgInfo = MessageBox.Show("Control File All Purge ?", "Function", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
				' Cancel exits before the cursor, button or busy flag is touched.
				If MsgInfo = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
			End If
			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
			If command_mode = 0 Then command_mode = -1
			R_all_del.Enabled = False
			
			R1 = 0
			' A Reset_ESC result of 0 is treated as failure and no purge command is sent.
			If Reset_ESC() = 0 Then
				R1 = 1
			Else
				Dim wbf As String
				Dim wbf2 As String
				wbf = "U0F9" & vbCr & "U" & vbCr & vbCr
				wbf2 = Command_Send3(wbf)
				' An empty reply is treated as a timeout. A reply containing "%" is reported with the
				' text before "%", and the lists are left as they were.
				If wbf2 = "" Then
					R1 = 1
				ElseIf InStr(wbf2, "%") Then
					' Only the text before "%" is kept, so a reply "ABC%" reports "ABC". Reset_ESC
					' is called and the list is left untouched.
					tout_err_msg = VB.Left(wbf2, InStr(wbf2, "%") - 1)
					R1 = 1
					Reset_ESC()
					GoTo L0
				Else
					R_list.Items.Clear()
					' A successful purge clears both the on-screen list and the rtfile array.
					System.Array.Clear(rtfile, 0, rtfile.Length)
					' The tree is cleared only when parameters have been fetched. When run from a
					' command sequence with command_disp set, the root node is selected first so
					' the whole tree is cleared.
					If Para_Get_Flag = 2 Or Para_Rcv_Flag = True Then
						If command_mode <> 0 And command_disp = True Then frmTreeView.SelectedNode = frmTreeView.RootNode
						frmTreeView.NodeClear(frmTreeView.SelectedNode, 2)
					End If
				End If
			End If
L0: 
			If R1 = 1 Then
				' Used when no reply text came back, for example after an empty reply.
				If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
				If command_mode > 0 Then
					command_err = tout_err_msg
				Else
					MsgInfo = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
				End If
			End If
			
			R_all_del.Enabled = True
			' The busy flag is released on every path past the confirmation, including after an
			' error.
			command_mode = 0
			Me.Cursor = System.Windows.Forms.Cursors.Default
		Else
			MsgInfo = MessageBox.Show("Parameters are not set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End If
	End If
	
End Sub
Private Sub R_list_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_list.SelectedIndexChanged
	
	ToolTip1.SetToolTip(R_list, R_list.Text)
	
End Sub
Private Sub R_load_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_load.Click
	Dim MsgInfo As System.Windows.Forms.DialogResult
	
	If command_mode <> 0 Then
		MsgInfo = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
	Else
		If iEDIT = 0 Then
			command_mode = -1
			' Ex_exec_flg and File_ACT are set before the dialog is created and Ex_exec_flg is
			' cleared after it closes. R_save_Click follows the same pattern with "FUNC 44".
			Ex_exec_flg = True
			File_ACT = "FUNC 43"
			File = New formFile
			File.ShowDialog()
			Ex_exec_flg = False
			command_mode = 0
		Else
			MsgInfo = MessageBox.Show("Parameters are not set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End If
	End If
	
End Sub
Private Sub R_purge_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_purge.Click
	Dim MsgInfo As System.Windows.Forms.DialogResult
	
	If command_mode <> 0 Then
		MsgInfo = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
	Else
		If iEDIT = 0 Then
			command_mode = -1
			Ex_exec_flg = True
			FUNC123 = New formFUNC123
			' The purge dialog is the same form used for file backup, set up here through
			' Purge_flag, its caption and File_MODE = "Purge".
			Purge_flag = 0
			FUNC123.Text = "Control File Name"
			File_MODE = "Purge"
			FUNC123.ShowDialog()
			Ex_exec_flg = False
			command_mode = 0
		Else
			MsgInfo = MessageBox.Show("Parameters are not set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End If
	End If
	
End Sub
Private Sub R_save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_save.Click
	Dim MsgInfo As System.Windows.Forms.DialogResult
	
	If command_mode <> 0 Then
		MsgInfo = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
	Else
		If iEDIT = 0 Then
			command_mode = -1
			Ex_exec_flg = True
			File_ACT = "FUNC 44"
			NETIMPRESSFile = New formNETIMPRESSFile
			NETIMPRESSFile.ShowDialog()
			Ex_exec_flg = False
			command_mode = 0
		Else
			MsgInfo = MessageBox.Show("Parameters are not set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End If
	End If
	
End Sub
Private Sub read_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles read.Click
	Dim MsgInfo As System.Windows.Forms.DialogResult
	
	If command_mode <> 0 Then
		MsgInfo = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
	Else
		If iEDIT = 0 Then
			command_mode = -1
			MsgInfo = MessageBox.Show("READ ?", "Device FUNCTION", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
			If MsgInfo = System.Windows.Forms.DialogResult.OK Then
				Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
				Dev_mode = 4
				DEV_FUNC = New formDEV_FUNC
				DEV_FUNC.ShowDialog()
				Me.Cursor = System.Windows.Forms.Cursors.Default
			End If
			command_mode = 0
		Else
			MsgInfo = MessageBox.Show("Parameters are not set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End If
	End If
	
	PC_Card(0)
	
End Sub
''' <summary>
''' Returns 1 when the final "U" of the exchange is answered with a carriage return. Otherwise it
''' falls back to Reset_ESC and returns its result.
''' </summary>
Public Function Reset_ESC2() As Short
	
	Dim wbf As String
	Dim wbf2 As String
	Dim rb As Boolean
	Dim ir As Short
	Reset_ESC2 = 0
	
	wbf = ""
	' With Dummy_Cmd_Flag set (by a "[D]" reply in Para_Send), a Dummy_Recv comes first, and on
	' failure the text before "%" is stored and 0 is returned.
	If Dummy_Cmd_Flag = True Then
		rb = Dummy_Recv(wbf)
		If rb = False Then
			tout_err_msg = VB.Left(wbf, InStr(wbf, "%") - 1)
			Reset_ESC2 = 0
			Exit Function
		End If
	End If
	
	' Timeouts are shortened to 1000 and 800 ms for this exchange and restored to TIME_OUT_SEC/2
	' and TIME_OUT_SEC at the end.
	Timer2.Interval = 1000
	Timer3.Interval = 800
	
	' From here a runtime error in any send or receive moves on to the next step, so the whole
	' sequence always runs.
	On Error Resume Next
	ir = 1
	BufferClear(ir)
	
	wbf2 = ""
	ir = 1
	' Sends "U", "0", "B", "A", CR and "U" one at a time, with a receive into wbf2 between each
	' step.
	Send(ir, "U")
	System.Windows.Forms.Application.DoEvents()
	
	ir = 1
	rb = Receive(ir, 1, wbf2)
	Send(1, "0")
	System.Windows.Forms.Application.DoEvents()
	
	rb = Receive(1, ir, wbf2)
	rb = Receive(ir, 1, wbf2)
	
	Send(1, "B")
	System.Windows.Forms.Application.DoEvents()
	
	rb = Receive(1, ir, wbf2)
	Send(ir, "A")
	
	System.Windows.Forms.Application.DoEvents()
	
	rb = Receive(ir, 1, wbf2)
	Send(1, vbCr)
	
	System.Windows.Forms.Application.DoEvents()
	
	rb = Receive(1, ir, wbf2)
	Send(ir, "U")
	System.Windows.Forms.Application.DoEvents()
	
	rb = Receive(ir, 1, wbf2)
	' Only the reply to the last "U" decides the result.
	If InStr(wbf2, vbCr) = 0 Then
		Reset_ESC2 = Reset_ESC()
	Else
		Reset_ESC2 = 1
	End If
	
	Timer2.Interval = TIME_OUT_SEC / 2
	Timer3.Interval = TIME_OUT_SEC
	
End Function
Public Function Para_Send() As Boolean
	
	Dim rdata As String
	Dim rb As Boolean
	Dim i As Integer
	Dim w_send As String
	Dim wd_send As String
	Dim j As Short
	Dim MsgInfo As System.Windows.Forms.DialogResult
	
	On Error GoTo perr
	
	' A result of 1 from the "U061" command means failure, so the device is reset and the error
	' path is taken.
	If Command_Send2A("U061" & vbCr & "U" & vbCr) = 1 Then
		i = Reset_ESC()
		GoTo perr
	End If
	
	BufferClear(1)
	
	rdata = ""
	' Any reply text already collected by Command_Send2A becomes the start of rdata, and the
	' shared buffer is emptied so it is not used twice.
	If cmdsend2rcvdata <> "" Then
		rdata = cmdsend2rcvdata
		cmdsend2rcvdata = ""
	End If
	
	wd_send = ""
	' The 128 entries of Send_Para (0 to 127) are joined and sent as one block.
	For i = 0 To 127
		wd_send = wd_send & Send_Para(i)
	Next 
	
	w_send = ""
	Send(1, wd_send)
	j = 0
	rb = Receive(1, j, w_send)
	
	' Timer1 is armed at 60 s with over_min = Time_Out_Set_Fun - 1, and each chunk received
	' re-arms it, so the wait restarts from the last data.
	over_min = Time_Out_Set_Fun - 1
	Timer1.Interval = 60000
	time_out = False
	Timer1.Enabled = True
	
	Do While True
		
		' The loop ends only on "]" (end), "%" (error) or time_out.
		If InStr(rdata, "]") Or InStr(rdata, "%") Or time_out = True Then
			Timer1.Enabled = False
			Exit Do
		End If
		
		w_send = ""
		If Receive(1, 1, w_send) = True Then
			Timer1.Enabled = False
			rdata = rdata & w_send
			over_min = Time_Out_Set_Fun - 1
			Timer1.Interval = 60000
			time_out = False
			Timer1.Enabled = True
		End If
		
	Loop 
	
	' "@" is sent back once a terminated reply was seen, whether it ended in "]" or "%".
	If InStr(rdata, "]") Or InStr(rdata, "%") Then
		rb = Send(1, "@")
	End If
	
	' "[D]" in the reply switches later resets in Reset_ESC2 to begin with Dummy_Recv.
	If InStr(rdata, "[D]") Then
		
		Dummy_Cmd_Flag = True
		
	End If
	
	Timer1.Enabled = False
	
	Para_Send = True
	w_send = ""
	' A last non-waiting receive picks up any bytes that arrived after the marker.
	rb = Receive(1, 0, w_send)
	If rb = True Then
		rdata = rdata & w_send
	End If
	
	' On time_out the message is set and control falls through to perr, so the method returns
	' False.
	If time_out = True Then
		
		tout_err_msg = "111:NETIMPRESS Time Out 01"
		
	Else
		' Device error: the text before "%" is reported, the device is reset and False is
		' returned. With no "%", True is returned.
		If InStr(rdata, "%") Then
			
			If command_mode > 0 Then
				command_err = VB.Left(rdata, InStr(rdata, "%") - 1)
			Else
				MsgInfo = MessageBox.Show(VB.Left(rdata, InStr(rdata, "%") - 1), "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
			End If
			
			i = Reset_ESC()
			Para_Send = False
			Exit Function
		End If
		
		Exit Function
		
	End If
	
perr: 
	' perr is reached on a runtime error, on a failed "U061" or on time_out, and the generic
	' timeout text is used if none was set.
	If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
	If command_mode > 0 Then
		command_err = tout_err_msg
	Else
		MsgInfo = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
	End If
	
	Para_Send = False
	Exit Function
	
End Function
Public Sub Comm_Default_Set()
	
	Dim Msg As String
	Dim kb As Integer
	
	' With Option Strict Off, the number 1 is stored as the text "1".
	Msg = 1
	kb = WritePrivateProfileString("TARGET_ADDRESS", "TARGET_ADDRESS_COMM", Msg, INIFILE)
	
	Msg = cmbAddress.Text
	kb = WritePrivateProfileString("TARGET_ADDRESS", "TARGET_ADDRESS", Msg, INIFILE)
	
	Msg = cmbPort.Text
	kb = WritePrivateProfileString("TARGET_ADDRESS", "TARGET_ADDRESS_PORT", Msg, INIFILE)
	
	Msg = cmbMemo.Text
	kb = WritePrivateProfileString("TARGET_ADDRESS", "TARGET_ADDRESS_MEMO", Msg, INIFILE)
	
	' The selected index is stored as text, and -1 is stored when nothing is selected.
	Msg = oFormat.SelectedIndex
	kb = WritePrivateProfileString("HOST_FORMAT", "HOST_FORMAT_DEF", Msg, INIFILE)
	
End Sub
''' <summary>
''' Set in Selecting while the index still holds the page being left. It serves only as the starting
''' value of the Static in SSTab1_SelectedIndexChanged.
''' </summary>
Private sstab_prev As Short = 0
Private Sub SSTab1_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles SSTab1.Selecting
	Dim tb As TabControl = CType(sender, TabControl)
	Dim tce As System.Windows.Forms.TabControlCancelEventArgs = e
	sstab_prev = tb.SelectedIndex
	' Pages that are disabled cannot be selected.
	If Not tb.TabPages(tce.TabPageIndex).Enabled Then
		tce.Cancel = True
	End If
	
End Sub
Private Sub SSTab1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSTab1.SelectedIndexChanged
	' Static holds the previously selected tab across calls. It is initialised only once, with the
	' index held before the first change, and is used to move back when the user declines or the password
	' fails.
	Static i As Short = sstab_prev
	Dim MsgInfo As System.Windows.Forms.DialogResult
	
	' tab_stop runs before any check, on every tab change.
	tab_stop()
	
	' While a command sequence runs (command_mode > 0) no prompt or password appears, and only the
	' previous index is recorded.
	If Not (command_mode > 0) Then
		
		If Comm_Err = 0 Or Option1(1).Checked = True Then
			
			' The prompt appears only with unsent edits, when leaving the edited tab (iEDIT_P),
			' and with Option1(0) checked.
			If iEDIT = 1 And (SSTab1.SelectedIndex <> iEDIT_P) And Option1(0).Checked = True Then
				
				MsgInfo = MessageBox.Show("Parameters are not set into NETIMPRESS." & vbCrLf & "Return to previous window.", "Parameter set", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
				
				If MsgInfo = System.Windows.Forms.DialogResult.No Then
					' "No" discards the edits by redrawing the previous tab from stored values.
					' Tab 4 has no case, so nothing is redrawn for it.
					Select Case i
						Case 0
							CRTset_ITF()
						Case 1
							PC_Card(0)
							CRTset_Basic()
						Case 2
							CRTset_Target1()
						Case 3
							CRTset_Target2()
						Case 5
							CRTset_Transfer()
					End Select
					
					iEDIT = 0
				Else
					
					' "Yes" returns to the previous tab. Setting SelectedIndex raises this handler
					' again before this call finishes.
					SSTab1.SelectedIndex = i
					
				End If
				
			End If
			
			If Edit_Flag = True Then
				PC_Card(0)
				Reset_ESC()
			End If
			
			' Tab 3 needs a password once. After a successful login sstab_p3 stays 1 and later
			' visits skip the prompt.
			If SSTab1.SelectedIndex = 3 Then
				If sstab_p3 = 0 Then
					Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
					passwd = New formpasswd
					passwd.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
					passwd.ShowDialog()
					If passwd.LoginSucceeded = True Then
						sstab_p3 = 1
					Else
						SSTab1.SelectedIndex = i
					End If
					Me.Cursor = System.Windows.Forms.Cursors.Default
				End If
			End If
			
		End If
		
	End If
	
	' The tab now shown, which may be the one returned to, becomes the "previous" tab for the next
	' change.
	i = SSTab1.SelectedIndex
	
End Sub
Public Sub Para_Execute()
	
	Dim R1 As Short
	Dim MsgInfo As System.Windows.Forms.DialogResult
	Dim tab_no As Short = SSTab1.SelectedIndex
	
	R1 = 0
	' Only tabs 1, 2, 4 and 5 are validated. Tabs 0 and 3 go straight to D_Set_*.
	Select Case tab_no
		Case 1
			R1 = CHK_Basic()
		Case 2
			R1 = CHK_Tgt1()
		Case 4
			R1 = CHK_Apl()
		Case 5
			R1 = CHK_Trsf()
	End Select
	
	' A nonzero check result stops the upload here (CHK_Basic has already shown its message), and
	' iEDIT stays 1.
	If R1 = 0 Then
		
		Select Case tab_no
			Case 0
				D_Set_ITF()
			Case 1
				D_Set_Basic()
			Case 2
				D_Set_Tgt1()
			Case 3
				D_Set_Tgt2()
			Case 4
				D_Set_Apl()
			Case 5
				D_Set_Trsf()
		End Select
		
		SendBuf_Make()
		
		If Para_Send() = True Then
			
			' If receiving fails, FileFolder_Full takes precedence over the timeout text and is
			' cleared once reported. Para_Set and CRT_Set are skipped, so iEDIT stays 1.
			If Para_Rcv() = False Then
				
				If tout_err_msg = "" Then
					tout_err_msg = "111:NETIMPRESS Time Out 01"
				End If
				
				If command_mode > 0 Then
					If FileFolder_Full <> "" Then
						command_err = FileFolder_Full
						FileFolder_Full = ""
					Else
						command_err = tout_err_msg
					End If
				Else
					If FileFolder_Full <> "" Then
						MsgInfo = MessageBox.Show(FileFolder_Full, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
						FileFolder_Full = ""
					Else
						MsgInfo = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
					End If
				End If
				
				Exit Sub
			End If
			
			Para_Set()
			
			' IniFile R/Wログ対策
			flg_CAN_Load_Phase = False
			Call CRT_Set()
			flg_CAN_Load_Phase = True
			
			' iEDIT is cleared only after a full send, receive and redraw.
			iEDIT = 0
			
		End If
		
	End If
	
End Sub
Public Function CHK_Basic() As Short
	
	Dim msgtmp As String
	Dim MsgInfo As System.Windows.Forms.DialogResult
	
	' Checks stop at the first failure. Codes 1 to 3 refer to the F5 pair and 4, 5 and 7 to the F0
	' pair, and the result stays 0 when all checks pass. Example: first F5 above last F5 gives 3
	' and the "Buffer Area(FUNC F5) Data" message.
	If F_F5_F.Text < MIN_adr Or F_F5_F.Text > MAX_adr Then
		CHK_Basic = 1
	ElseIf F_F5_L.Text < MIN_adr Or F_F5_L.Text > MAX_adr Then 
		CHK_Basic = 2
	ElseIf F_F5_F.Text > F_F5_L.Text Then 
		CHK_Basic = 3
	ElseIf F_F0_F.Text < MIN_adr Or F_F0_F.Text > MAX_adr Then 
		CHK_Basic = 4
	ElseIf F_F0_L.Text < MIN_adr Or F_F0_L.Text > MAX_adr Then 
		CHK_Basic = 5
	ElseIf F_F0_F.Text > F_F0_L.Text Then 
		CHK_Basic = 7
	End If
	
	If CHK_Basic <> 0 Then
		' The code decides which area is named: 3 or below is FUNC F5, anything higher is FUNC 0.
		If CHK_Basic <= 3 Then
			msgtmp = "Buffer Area(FUNC F5) Data"
		Else
			msgtmp = "Device Function Area(FUNC 0) Data"
		End If
		MsgInfo = MessageBox.Show(msgtmp & vbCr & "Data Error", "Irregal parameter", MessageBoxButtons.OK, MessageBoxIcon.Hand)
		Exit Function
	End If
	
End Function
End Class

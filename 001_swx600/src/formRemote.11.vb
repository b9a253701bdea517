' Handles remote operations against a NETIMPRESS unit from this form: parsing file and folder
' lists out of device replies, sending the F5 command, bulk delete, parameter upload, and adding,
' reading and saving licences, plus saving the log. The shared field command_mode acts as the busy
' flag. It is 0 when idle and -1 for an interactive run, and a positive value marks an externally
' driven command whose errors go to command_err instead of a message box. Each handler generally
' disables keys with Key_onoff(0), resynchronises with Reset_ESC, sends a "U..." command
' terminated by CR and "U", and treats a reply containing "%" as an error. It then restores
' Key_onoff(1) and command_mode on both its normal and error paths.
Option Strict Off
Option Explicit On
Partial Friend Class formRemote
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Copies each CRLF-terminated line between the ROOT-FILE-LIST start and end markers, trimmed,
	''' into rtfile from index 0. A missing marker or a line without CRLF gives a negative length to
	''' Mid or Left, and On Error turns that into False.
	''' </summary>
	Private Function Get_RootFile_List(ByRef Inp As String) As Boolean
		
		On Error GoTo ErrL1
		
		Dim sp As Integer
		Dim ep As Integer
		Dim wk As String
		Dim cp As Integer
		Dim i As Integer
		
		' The start marker is 18 characters, so adding 20 skips the marker plus the two characters
		' after it.
		sp = InStr(Inp, "/ROOT-FILE-LIST S/") + 20
		ep = InStr(Inp, "/ROOT-FILE-LIST E/")
		
		wk = Mid(Inp, sp, ep - sp)
		
		cp = 1
		i = 0
		' cp counts the characters consumed so far, so the loop stops once the consumed text
		' reaches the end marker. For a body of "A" CRLF "BB" CRLF (7 characters), cp goes 1, 4,
		' 8, and since sp+8 is not below ep = sp+7, exactly two entries are stored.
		Do While sp + cp < ep
			' rtfile holds 2048 entries. For an external command, overflow records error 205 in
			' FileFolder_Full and fails; interactively it warns and returns True with the first
			' 2048 names.
			If i >= 2048 Then
				If command_mode > 0 Then
					FileFolder_Full = "205:Control File Full"
					GoTo ErrL1
				Else
					MessageBox.Show("205:Control File Full." & vbCrLf & "Some Files are not Displayed." & vbCrLf & "Please Purge some Files.", "Communication Check", MessageBoxButtons.OK, MessageBoxIcon.Error)
				End If
				Exit Do
				
			End If
			
			Dim wok As Integer = InStr(wk, vbCrLf)
			rtfile(i) = Trim(Microsoft.VisualBasic.Left(wk, wok - 1))
			' Drops the consumed line and its CRLF, which is wok-1 characters plus two.
			wk = Microsoft.VisualBasic.Right(wk, Len(wk) - wok - 1)
			cp = cp + wok + 1
			i = i + 1
		Loop 
		
		Return True
		
ErrL1: 
		
		Return False
	End Function
	
	''' <summary>
	''' Same parsing as Get_RootFile_List, but between the FOLD-LIST markers and into mfolder. The
	''' 13-character start marker plus two characters gives the offset of 15, and overflow uses
	''' error code 204.
	''' </summary>
	Private Function Get_YIMFolder_List(ByRef Inp As String) As Boolean
		
		On Error GoTo ErrL1
		
		Dim sp As Integer
		Dim ep As Integer
		Dim wk As String
		Dim cp As Integer
		Dim i As Integer
		
		sp = InStr(Inp, "/FOLD-LIST S/") + 15
		ep = InStr(Inp, "/FOLD-LIST E/")
		
		wk = Mid(Inp, sp, ep - sp)
		
		cp = 1
		i = 0
		Do While sp + cp < ep
			If i >= 2048 Then
				If command_mode > 0 Then
					FileFolder_Full = "204:YIM Folder Full"
					GoTo ErrL1
				Else
					MessageBox.Show("204:YIM Folder Full." & vbCrLf & "Some Folders are not Displayed." & vbCrLf & "Plese Purge some Folders.", "Communication Check", MessageBoxButtons.OK, MessageBoxIcon.Error)
				End If
				Exit Do
				
			End If
			
			Dim wok As Integer = InStr(wk, vbCrLf)
			mfolder(i) = Trim(Microsoft.VisualBasic.Left(wk, wok - 1))
			wk = Microsoft.VisualBasic.Right(wk, Len(wk) - wok - 1)
			cp = cp + wok + 1
			i = i + 1
		Loop 
		
		Return True
		
ErrL1: 
		
		Return False
	End Function
	
	''' <summary>
	''' Sends "U0F5" with the two values separated by a space. Any non-empty reply counts as
	''' success; the reply is not checked for "%".
	''' </summary>
	Public Function FUNC_F5_SEND(ByRef dt1 As String, ByRef dt2 As String) As Boolean
		Dim recv As String
		recv = Command_SendA("U0F5" & dt1 & " " & dt2 & vbCr & "U" & vbCr)
		
		If recv = "" Then
			Return False
		Else
			Return True
		End If
	End Function
	
	Public Sub All_Delete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles All_Delete.Click
		Dim i As Integer
		Dim recv As String
		
		Dim ret As DialogResult
		' Runs only when idle or when an external caller has set command_mode to &HF7, the code of
		' the command this handler sends.
		If command_mode <> 0 And command_mode <> &HF7 Then
			ret = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		' Only an interactive run asks for confirmation; an external run proceeds directly.
		If command_mode = 0 Then
			ret = MessageBox.Show("Bundle File All Delete ?", "Function", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
			If ret = DialogResult.Cancel Then
				Exit Sub
			End If
		End If
		
		Me.Cursor = Cursors.WaitCursor

		If command_mode = 0 Then
			command_mode = -1
		End If
		
		' On a repeat purge, reselects the folder node for C_module.Text and replays a left click
		' on it before sending the delete.
		If current_purge_flag = True Then
			frmTreeView.SelectedNode = frmTreeView.GetFolderNode(C_module.Text)
			frmTreeView.TreeView1_NodeMouseClick(Nothing, New System.Windows.Forms.TreeNodeMouseClickEventArgs(frmTreeView.SelectedNode, System.Windows.Forms.MouseButtons.Left, 1, 0, 0))
		End If
		current_purge_flag = True
		
		All_Delete.Enabled = False

		Call Key_onoff(0)
		
		' i = 1 marks failure from either Reset_ESC returning 0, an empty reply, or a "%" error
		' reply.
		i = 0
		If Reset_ESC() = 0 Then
			i = 1
		Else
			recv = Command_Send3("U0F7" & vbCr & "U" & vbCr & vbCr)
			If recv = "" Then
				i = 1
			Else
				' On success, the local PC file list box and the pcfile array are emptied, and the
				' tree node is cleared only when parameters have been received.
				If InStr(recv, "%") = 0 Then
					PC_file.Items.Clear()
					Array.Clear(pcfile, 0, pcfile.Length)
					If Para_Get_Flag = 2 Or Para_Rcv_Flag = True Then
						Call frmTreeView.NodeClear(frmTreeView.SelectedNode, 9)
					End If
				Else
					' The text before "%" becomes the error message.
					tout_err_msg = Microsoft.VisualBasic.Left(recv, InStr(recv, "%") - 1)
					i = 1
				End If
			End If
		End If
		If i = 1 Then
			If tout_err_msg = "" Then
				tout_err_msg = "111:NETIMPRESS Time Out 01"
			End If
			If command_mode > 0 Then
				command_err = tout_err_msg
			Else
				ret = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End If
		' Reset_ESC is re-issued afterwards unless the message is a timeout message.
		If InStr(tout_err_msg, "NETIMPRESS Time Out") = 0 Then
			Call Reset_ESC()
		End If

		Call Key_onoff(1)
		
		All_Delete.Enabled = True
		command_mode = 0
		Me.Cursor = Cursors.Default
	End Sub
	
	Private Sub ALL_SEND_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ALL_SEND.Click
		Dim ret As DialogResult
		Dim key As Short
		
		' Unlike the other handlers, this one accepts only the idle state.
		If command_mode <> 0 Then
			ret = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
		Else
			
			Me.Cursor = Cursors.WaitCursor
			
			command_mode = -1
			' all_ok stays 1 for the duration of the upload and is reset to 0 on each of the three
			' exit paths.
			all_ok = 1
			ret = MessageBox.Show("Set parameter to NETIMPRESS.", "Parameter set", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
			key = 0
			Call Key_onoff(key)
			If ret = DialogResult.OK Then
				' The order is resynchronise, receive the parameters, build Temp_Para, then
				' compare s_code. Para_Execute runs only if the received code matches M_ParaChr; a
				' mismatch reports error 103.
				If Reset_ESC() <> 1 Then
					GoTo Parameter_Time_Out
				Else
					
					If Para_Rcv() = False Then
						GoTo Parameter_Time_Out
					Else
						Call Para_Set_Temp()
						If M_ParaChr.s_code = Temp_Para.s_code Then
							Me.Cursor = Cursors.WaitCursor
							Para_Execute()
						Else
							GoTo IRREGULAR_ERR
						End If
					End If
				End If
			End If
			
			' Also reached when the user cancels the confirmation, so PC_Card(0) and key
			' re-enabling happen without any device traffic.
			key = 0
			Call PC_Card(key)
			key = 1
			Call Key_onoff(key)
			
			all_ok = 0
			command_mode = 0
			Me.Cursor = Cursors.Default
		End If
		
		SSTab1.Focus()
		
		Exit Sub
		
' A pending FileFolder_Full message (set by the list parsers on overflow) is reported in
' preference to the timeout text and cleared once reported. This path does not call PC_Card(0).
Parameter_Time_Out: 
		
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
				MessageBox.Show(FileFolder_Full, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
				FileFolder_Full = ""
			Else
				ret = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End If
		key = 1
		Call Key_onoff(key)
		
		all_ok = 0
		command_mode = 0
		Me.Cursor = Cursors.Default
		Exit Sub
		
IRREGULAR_ERR: 
		
		If command_mode > 0 Then
			command_err = "103:Irregular parameters."
		Else
			ret = MessageBox.Show("Warning" & vbCrLf & "Irregular parameters !" & vbCrLf & "This parameter pack can not be used" & vbCrLf & "with the Definition Program in NETIMPRESS", "Para Set to NETIMPRESS", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End If
		
		key = 0
		Call PC_Card(key)
		key = 1
		Call Key_onoff(key)
		
		all_ok = 0
		command_mode = 0
		Me.Cursor = Cursors.Default
		
	End Sub
	
	Private Sub BA_F5_F_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BA_F5_F.TextChanged
		Call iEdit_set()
	End Sub
	
	Private Sub BA_F5_F_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As KeyPressEventArgs) Handles BA_F5_F.KeyPress
		' data1_chk returns 0 for a rejected character, and marking the event handled drops the
		' keystroke.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = data1_chk(KeyAscii)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub BA_F5_F_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BA_F5_F.Leave
		Dim wk As String
		
		' Left-pads with zeros to exactly 8 characters: "1A" becomes "0000001A", and longer input
		' keeps only its rightmost 8 characters.
		wk = "00000000" & BA_F5_F.Text
		BA_F5_F.Text = Microsoft.VisualBasic.Right(wk, 8)
	End Sub
	
	Private Sub BA_F5_L_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BA_F5_L.TextChanged
		Call iEdit_set()
	End Sub
	
	Private Sub BA_F5_L_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As KeyPressEventArgs) Handles BA_F5_L.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = data1_chk(KeyAscii)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub BA_F5_L_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BA_F5_L.Leave
		Dim wk As String
		
		wk = "00000000" & BA_F5_L.Text
		BA_F5_L.Text = Microsoft.VisualBasic.Right(wk, 8)
		
	End Sub
	
	''' <summary>
	''' Adds a licence file. It validates the file, runs FUNC 43 through the File form and waits for
	''' it, sends "U0AF", and then purges the licence file by name through FUNC123. Com_flag decides
	''' whether results are shown or left in command_err.
	''' </summary>
	Public Sub cmdAddLicence_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddLicence.Click
		Dim strLicencefile As String
		Dim ret As Boolean
		Dim recv As String
		Dim rcvdata As String
		Dim LicenceData As String

		Dim MsgResult As DialogResult
		' Accepts the idle state or an external call with command_mode &HAF, in which case the
		' path comes from command_str.
		If command_mode <> 0 And command_mode <> &HAF Then
			MsgResult = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		Dim key As Short

		If command_mode = 0 Then
			command_mode = -1

			With New OpenFileDialog
				.InitialDirectory = licence_file
				.Filter = "License Files(*.LCT;*.LCP)|*.LCT;*.LCP"
				.FilterIndex = 0
				.Title = "License File Select"
				If .ShowDialog() = Windows.Forms.DialogResult.OK Then
					strLicencefile = .FileName
					licence_file = System.IO.Path.GetDirectoryName(strLicencefile)
				Else
					GoTo Add_Licence_Exit
				End If
			End With
			' Reset to 0 before the file check so that AddLicence_FileCheck reports problems by
			' message box.
			command_mode = 0
		Else
			strLicencefile = command_str
		End If


		ret = AddLicence_FileCheck(strLicencefile)
		If ret = False Then
			Exit Sub
		End If
		If Com_flag = False Then
			MsgResult = MessageBox.Show("License Addition ?", "Add License", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
			If MsgResult = DialogResult.Cancel Then
				Exit Sub
			End If
		End If
		Me.Cursor = Cursors.WaitCursor

		key = 0
		Call Key_onoff(key)
		Call LicenceTab_Enable(False)
			
		' command_mode 1232 stays set while FUNC43_EXECUTE2 runs. The loop below pumps messages
		' until other code sets it back to 0, so nothing here times out.
		command_mode = 1232
		command_err = ""

		command_str = UCase(strLicencefile)

		Ex_exec_flg = True

		File_ACT = "FUNC 43"
		func43_file = strLicencefile
		key = File.FUNC43_EXECUTE2()

		If key <> 1 Then
			MessageBox.Show("ERROR" & func43_file)
		Else
			Do While command_mode <> 0
				Application.DoEvents()
			Loop
		End If
		Ex_exec_flg = False
		If command_err <> "" Then
			If Com_flag = False Then
				MessageBox.Show(command_err, "Add License", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
			GoTo Add_Licence_Exit
		Else
			If Com_flag = False Then
				command_mode = -1
			End If
		End If
		If Reset_ESC() = 0 Then
			GoTo L1
		End If
		' Both a "%" reply and a normal reply continue to L2, so the reply content does not change
		' the outcome.
		recv = Command_Send3("U0AF" & vbCr & "U" & vbCr)
		If recv = "" Then
			GoTo L1
		End If
		If InStr(recv, "%") = 0 Then
			GoTo L2
		End If
		GoTo L2
' After a timeout the code still falls through into L2, so the purge step runs either way.
L1: 
		If tout_err_msg = "" Then
			tout_err_msg = "111:NETIMPRESS Time Out 01"
		End If
		If Com_flag = True Then
			command_err = tout_err_msg
			Call Reset_ESC()
		Else
			MsgResult = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Call Reset_ESC()
		End If
L2: 
		' Keeps any earlier error in rcvdata, because the FUNC123 purge overwrites command_err.
		' The earlier error is restored afterwards, while a purge error is shown only when there
		' was none before.
		rcvdata = command_err
		LicenceData = get_file_name(strLicencefile)
		' Runs the purge as an external command (mode 248) by filling FUNC123's fields and
		' invoking its OK handler directly, with Ex_exec_flg set around the call.
		command_mode = 248
		command_str = UCase(LicenceData)
		command_err = ""
		Ex_exec_flg = True
		FUNC123.filename.Text = command_str
		FUNC123.MODE.Text = "Purge"
		FUNC123.FL_OK_Click(Nothing, New System.EventArgs())
		Ex_exec_flg = False

		If rcvdata = "" Then
			If command_err <> "" Then
				If Com_flag = False Then
					MessageBox.Show(command_err, "Add License", MessageBoxButtons.OK, MessageBoxIcon.Error)
				End If
			End If
		Else
			command_err = rcvdata
		End If
Add_Licence_Exit: 

		key = 1
		Call Key_onoff(key)
		Call LicenceTab_Enable(True)

		command_mode = 0
		' Refreshes the licence list only when no error text is pending and the list already has
		' items.
		If tout_err_msg = "" Then
			If lstLicence.Items.Count <> 0 Then
				cmdReadLicence_Click(cmdReadLicence, New System.EventArgs())
			End If
		End If
		Me.Cursor = Cursors.Default
	End Sub
	
	''' <summary>
	''' Checks in order for an empty path, an extension other than .LCT or .LCP (case-insensitive,
	''' so "a.lct" passes), and a missing file. It shows a message when command_mode is 0 and
	''' otherwise sets command_err.
	''' </summary>
	Private Function AddLicence_FileCheck(ByRef strfilepath As String) As Boolean

		If strfilepath = "" Then
			If command_mode = 0 Then
				MessageBox.Show("File Name?", "Add License", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Else
				command_err = "116:File Name Error"
			End If
			Return (False)
		End If
		'拡張子が"LCT,LCP"の場合のみFall-throuでOK
		If UCase(Microsoft.VisualBasic.Right(strfilepath, 4)) = ".LCT" Or UCase(Microsoft.VisualBasic.Right(strfilepath, 4)) = ".LCP" Then
		Else
			If command_mode = 0 Then
				MessageBox.Show("116:File Name Error", "Add License", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Else
				command_err = "116:File Name Error"
			End If
			Return (False)
		End If

		If Dir(strfilepath) = "" Then
			If command_mode = 0 Then
				MessageBox.Show("100:File not found.", "Add License", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Else
				command_err = "100:File not found."
			End If
			Return (False)
		End If
		Return (True)
	End Function
	
	''' <summary>
	''' Reads licences with "UCBB" and fills lstLicence with an SD section and a Hard section of
	''' name, count and status rows. For an external caller it also serialises the rows into
	''' command_str.
	''' </summary>
	Public Sub cmdReadLicence_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReadLicence.Click

		Dim i As Short
		Dim recv As String
		Dim rcvdata As String
		Dim Srecv(100) As String
		Dim DC_DATA(100) As String
		Dim result As DialogResult
		Dim strAryCR() As String
		Dim str As String
		Dim Licence_number As Integer
		Dim HD_number As Integer
		Dim ApplyFullName As Integer
		Dim ret As Boolean
		Dim HD_NUM As String
		Dim currentdata As String   'Licence、HDの個々のアイテム
		Dim lvItem As ListViewItem
		Dim ToDayDate As Date = Date.Today
		Dim cmpLicenceDate As Long
		Dim ToDayYMD As Long
		Dim YmdStr As String
		Dim LicenceDateChk_flg As Boolean = False

		YmdStr = DateTime.Now.ToString("yyyyMMdd")
		ToDayYMD = Long.Parse(YmdStr)

		rcvdata = ""

		Dim key As Short

		' Accepts the idle state or an external call with command_mode &H9B. A positive mode is
		' kept so the caller can see it, and only -1 is reset at exit.
		If command_mode <> 0 And command_mode <> &H9B Then
			result = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
		Else
			If command_mode <= 0 Then
				command_mode = -1
			End If
			key = 0
			Call Key_onoff(key)
			Me.Cursor = Cursors.WaitCursor
			Call LicenceTab_Enable(False)
			lstLicence.Items.Clear()
			
			If Reset_ESC() <> 1 Then
				GoTo Read_Licence_Time_Out
			End If
			recv = Command_SendA("UCBB" & vbCr & "U" & vbCr)

			' In external mode an empty reply leaves command_err set and continues to the normal
			' exit instead of the error label.
			If Len(recv) <= 0 Then
				If command_mode > 0 Then
					command_err = tout_err_msg
					Call Reset_ESC()
				Else
					result = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
					Call Reset_ESC()
					GoTo Read_Licence_Time_Out
				End If
			Else
				If InStr(recv, "%") = 0 Then
					' The last three characters of the reply are dropped before splitting on CR
					' and LF, and empty entries are discarded.
					recv = recv.Substring(0, recv.Length - 3)
					strAryCR = recv.Split(New String() {vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
					If strAryCR.Length < 3 Then
						tout_err_msg = "400:Read License Format Error."
						GoTo Read_Licence_Time_Out
					End If

					'ライセンスページのチェック****************************************
					If (strAryCR(1).Length) = 4 Then '4文字以外を転送することはありえないので
						str = (strAryCR(1).Substring(2)) 'ライセンス総ページ数のデータそのものだけを取り出したい(00の部分）
					Else
						tout_err_msg = "400:Read License Format Error."
						GoTo Read_Licence_Time_Out
					End If

					ret = Int32.TryParse(str, Globalization.NumberStyles.AllowHexSpecifier, Nothing, Licence_number) '16進数型でそのものの数値をとる
					If ret = False Then
						tout_err_msg = "400:Read License Format Error."
						GoTo Read_Licence_Time_Out
					End If

					'HDページのチェック************************************************
					If (strAryCR(Licence_number * 3 + 2).Length) = 4 Then '4文字以外を書くことはありえないので
						str = (strAryCR(Licence_number * 3 + 2).Substring(2))
					Else
						tout_err_msg = "400:Read License Format Error."
						GoTo Read_Licence_Time_Out
					End If

					ret = Int32.TryParse(str, Globalization.NumberStyles.AllowHexSpecifier, Nothing, HD_number) '16進数型でそのものの数値をとる

					If strAryCR.Length <> ((Licence_number + HD_number) * 3) + 3 Then '３番目がＬｉｃｅｎｓｅ＃、３ブロック目がＨＤ　＃
						tout_err_msg = "400:Read License Format Error."
						GoTo Read_Licence_Time_Out
					End If

					If Licence_number > 0 Then
						lvItem = New ListViewItem(New String() {"-SD-------", "-----------", "-------"})
						lstLicence.Items.Add(lvItem)

						For i = 0 To Licence_number - 1
							rcvdata = AsciiToString(strAryCR(i * 3 + 2)) '適用事項の16進転化
							HD_NUM = AsciiToString(strAryCR(i * 3 + 2 + 1)) '認証設定個数の16進転化
							currentdata = AsciiToString(strAryCR(i * 3 + 2 + 2)) '残りデーヤの16進転化
							' Only a third field of 1–8 digits is compared, as a yyyyMMdd number,
							' with today. A value below today's number shows "Expired"; any other
							' value shows blank.
							LicenceDateChk_flg = IsHankakusuuji(currentdata)
							If LicenceDateChk_flg = True Then
								cmpLicenceDate = Long.Parse(currentdata)
								If cmpLicenceDate < ToDayYMD Then
									currentdata = "Expired"
								Else
									currentdata = ""
								End If
							Else
								currentdata = ""
							End If
							lvItem = New ListViewItem(New String() {rcvdata, HD_NUM, currentdata})
							lstLicence.Items.Add(lvItem)

						Next i
					End If
					If HD_number > 0 Then
						lvItem = New ListViewItem(New String() {"-Hard-----", "-----------", "-------"})
						lstLicence.Items.Add(lvItem)

						' Hardware triples start right after the hardware header, at L*3+3.
						ApplyFullName = (Licence_number * 3) + 2 + 1

						For i = 0 To HD_number - 1
							rcvdata = AsciiToString(strAryCR(i * 3 + ApplyFullName)) '適用事項の16進転化
							HD_NUM = AsciiToString(strAryCR(i * 3 + ApplyFullName + 1)) '認証設定個数の16進転化
							currentdata = AsciiToString(strAryCR(i * 3 + ApplyFullName + 2)) '残りデーヤの16進転化
							LicenceDateChk_flg = IsHankakusuuji(currentdata)
							If LicenceDateChk_flg = True Then
								cmpLicenceDate = Long.Parse(currentdata)
								If cmpLicenceDate < ToDayYMD Then
									currentdata = "Expired"
								Else
									currentdata = ""
								End If
							Else
								currentdata = ""
							End If
							lvItem = New ListViewItem(New String() {rcvdata, HD_NUM, currentdata})
							lstLicence.Items.Add(lvItem)
						Next i
					End If

					If lstLicence.Items.Count >= 1 Then
						If command_mode > 0 Then
							' Separator rows are skipped by their dashed count column. Each
							' remaining row is appended as "name,count,status//" after a leading
							' "//", for example "//A,B,C//", and an empty list gives just "//".
							command_str = "//"
							For i = 0 To lstLicence.Items.Count - 1
								If lstLicence.Items.Item(i).SubItems(1).Text <> "-----------" Then
									command_str = command_str + lstLicence.Items.Item(i).SubItems(0).Text + ","
									command_str = command_str + lstLicence.Items.Item(i).SubItems(1).Text + ","
									command_str = command_str + lstLicence.Items.Item(i).SubItems(2).Text + "//"
								End If
							Next i
						End If
					Else
						If command_mode > 0 Then
							command_str = "//"
						Else
							lstLicence.Items.Add("No License")
						End If
					End If

				Else
					' For an error reply, dropping the trailing "U" leaves the device's error
					' text, which becomes the message.
					recv = recv.Substring(0, recv.Length - 1) '最後の"U"を落とす
					tout_err_msg = recv
					GoTo Read_Licence_Time_Out
				End If
			End If
		End If

		key = 1
		Call Key_onoff(key)
		Call LicenceTab_Enable(True)
		Me.Cursor = Cursors.Default
		If command_mode = -1 Then
			command_mode = 0
		End If
		Exit Sub
Read_Licence_Time_Out: 
		' When no message was set, the default timeout text is reported. An existing message is
		' only forwarded to command_err in external mode, and interactively it marks command_err
		' "RET_ERR" when a licence save is in progress.
		If tout_err_msg = "" Then
			tout_err_msg = "111:NETIMPRESS Time Out 01"
			If command_mode > 0 Then
				command_err = tout_err_msg
			Else
				result = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		Else
			If command_mode > 0 Then
				command_err = tout_err_msg
			Else
				If File_ACT = "SaveLicence" Then
					command_err = "RET_ERR"
				End If
			End If
		End If
		
		key = 1
		Call Key_onoff(key)
		Call LicenceTab_Enable(True)

		If command_mode = -1 Then
			command_mode = 0
		End If
		Me.Cursor = Cursors.Default
	End Sub


	''' <summary>
	''' Returns True only for 1 to 8 ASCII digits; empty or null input returns False.
	''' </summary>
	Private Function IsHankakusuuji(ByVal strText As String) As Boolean

		If String.IsNullOrEmpty(strText) = True Then
			Return False
		Else
			Return System.Text.RegularExpressions.Regex.IsMatch(strText, "^[0-9]{1,8}$")
		End If

	End Function
	
	Private Sub cmdSaveLicence_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveLicence.Click
		
		If command_mode <> 0 Then
			MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		' Saving is refused while iEDIT is non-zero, the same rule cmdSaveLog_Click applies.
		If iEDIT = 0 Then
			command_mode = -1
			' The error path of cmdReadLicence_Click checks File_ACT for this value.
			File_ACT = "SaveLicence"
			With New SaveFileDialog
				.InitialDirectory = licence_text
				.Filter = "All Files(*.*)|*.*"
				.FilterIndex = 0
				.Title = "License List Save"
				.CheckFileExists = False
				If .ShowDialog() = Windows.Forms.DialogResult.OK Then
					Me.Cursor = Cursors.WaitCursor
					' The chosen name reaches File.SaveLicence through File.Text1, and the form
					' stays disabled while the save runs.
					File.Text1.Text = System.IO.Path.GetFileName(.FileName)
					licence_text = System.IO.Path.GetDirectoryName(.FileName)
					Me.Enabled = False
					Dim saveRet As Short = File.SaveLicence()
					If saveRet = 1 Then
						licence_text = System.IO.Path.GetDirectoryName(.FileName)
					End If
					File_ACT = ""
					iEDIT = 0
					Me.Enabled = True
					Me.Cursor = Cursors.Default
				End If
			End With
			command_mode = 0
		Else
			MessageBox.Show("Parameters are not set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Question)
		End If
		
	End Sub
	
	Private Sub cmdSaveLog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveLog.Click
		
		If command_mode <> 0 Then
			MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		If iEDIT = 0 Then
			Dim key As Short
			Me.Cursor = Cursors.WaitCursor
			key = 0
			Call Key_onoff(key)
			command_mode = -1
			' The modal formNETIMPRESSFile dialog runs with File_ACT "FUNC CA4" and keys disabled,
			' and both are restored once the dialog closes.
			File_ACT = "FUNC CA4"
			NETIMPRESSFile = New formNETIMPRESSFile
			NETIMPRESSFile.ShowDialog()
			command_mode = 0
			Me.Cursor = Cursors.Default
			key = 1
			Call Key_onoff(key)
		Else
			MessageBox.Show("Parameters are not set into NETIMPRESS." & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Question)
		End If
		
	End Sub
End Class

' Moves settings between the form's controls and the shared M_ParaChr parameter strings, packs a
' 4K text image into checksummed lines, and exchanges data with the connected unit over the
' socket. Parameter text is held as hex pairs: MojiToByte encodes characters and ByteToMoji
' decodes them, while the D_Set_* routines copy control values into M_ParaChr fields. COMM_TEST_GO
' runs the reset handshake, fetches or applies parameters and unlocks the tabs. Pro_bin_Send and
' Pro_bin_Send_start share one streaming loop: a loader command, a header, then the file in
' socket-sized chunks paced by Timer1 and the winsock_complete and time_out flags. The first waits
' for the unit's final reply; the second returns early and leaves that reply to IRQ_Data and
' IRQ_Flag.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class formRemote
	Inherits System.Windows.Forms.Form
	
	Function MojiToByte(ByRef data As String, ByRef Length As Short) As String
		
		Dim Temp1 As String = ""
		Dim Temp2 As String = ""
		
		Dim i As Integer
		' Each character becomes its Hex code and is appended to Temp1.
		For i = 1 To Len(data)
			Temp1 = Temp1 & Hex(Asc(Mid(data, i, 1)))
		Next i
		
		' Length pairs of "00" always cover the cut below, so a short or empty input is
		' zero-filled to exactly Length characters.
		For i = 1 To Length
			Temp2 = Temp2 & "00"
		Next 
		
		' Length counts hex characters, not bytes: "AB" with Length 8 gives "4142" plus zeros, cut
		' to "41420000". C_file with 520 therefore holds 260 byte pairs, and longer text is
		' truncated.
		MojiToByte = VB.Left(Temp1 & Temp2, Length)
	End Function
	
	' The inverse of MojiToByte: hex pairs back to characters, stopping at "00" (or at the
	' blank field of a block not yet read).
	Public Function ByteToMoji(ByVal data As String) As String
		Dim Temp1 As String = ""
		Dim i, c As Integer
		' Steps two characters at a time up to Len-1, so a trailing odd character is ignored;
		' "41420000" yields "AB".
		For i = 1 To Len(data) - 1 Step 2
			' An empty pair makes Val("&H") zero, so blank input also ends the loop.
			c = CInt(Val("&H" & Mid(data, i, 2)))
			If c = 0 Then Exit For
			Temp1 = Temp1 & Chr(c)
		Next i
		ByteToMoji = Temp1
	End Function
	
	' Rebuilds the character display of one Target 2 row (1 to 9) from its 16 hex boxes.
	Public Sub FUNC8_CHR(ByVal row As Short)
		Dim Temp1 As String = ""
		Dim i, c As Integer
		' Row r covers boxes (r-1)*16 to (r-1)*16+15, e.g. row 2 is boxes 16 to 31; nine rows span
		' the 144 boxes that D_Set_Tgt2 reads.
		For i = (row - 1) * 16 To (row - 1) * 16 + 15
			c = CInt(Val("&H" & FUNC8_1(i).Text))
			' Only printable ASCII 20h to 7Eh is shown as is; control bytes, bytes from 7Fh up and
			' empty boxes (value 0) show as ".".
			If c >= &H20 And c < &H7F Then
				Temp1 = Temp1 & Chr(c)
			Else
				Temp1 = Temp1 & "."
			End If
		Next i
		FUNC8_1_CHR(row - 1).Text = Temp1
	End Sub
	
	Public Sub D_Set_ITF()
	End Sub
	
	Public Sub D_Set_Basic()
		
		'-----------------------------------------
		'   Bassic                              '
		'-----------------------------------------
		Dim data1 As Int64 = CInt64("&H" & M_ParaChr.s_mcu_first)
		
		'cuurent file
		M_ParaChr.s_current_file2 = MojiToByte(C_file.Text, 520)
		
		'outputフレームの設定（最初のアドレスと最後のアドレス）
		'■データI/O先頭アドレス(8Byte)
		M_ParaChr.s_out_first = VB.Right("00000000" & Hex(CInt64("&H" & F_F5_F.Text) - data1), 8)
		' The entered absolute address is copied to the BA_ box unchanged.
		BA_F5_F.Text = F_F5_F.Text
		'■データI/O最終アドレス(8Byte)
		M_ParaChr.s_out_last = VB.Right("00000000" & Hex(CInt64("&H" & F_F5_L.Text) - data1), 8)
		BA_F5_L.Text = F_F5_L.Text
		
		'EEPROMフレームの設定（最初のアドレスと最後のアドレス）
		'■EEPROM先頭アドレス(8Byte)
		M_ParaChr.s_adset_first = VB.Right("00000000" & Hex(CInt64("&H" & F_F0_F.Text) - data1), 8)
		'■EEPROM最終アドレス(8Byte)
		M_ParaChr.s_adset_last = VB.Right("00000000" & Hex(CInt64("&H" & F_F0_L.Text) - data1), 8)
		
		'ROMフレームの設定（最初のアドレスと最後のアドレス）
		'■ROM先頭アドレス(8Byte)
		M_ParaChr.s_adset_rom = VB.Right("00000000" & Hex(CInt64("&H" & F_F0_F.Text) - data1), 8)
		' When the stored mode number is not below the list's item count, the stored value is
		' kept; otherwise the current selection is saved as two digits, index 1 as "01".
		If Verify_MODE.Items.Count < Val(M_ParaChr.s_read_verify_mode) + 1 Then
		Else
			
			M_ParaChr.s_read_verify_mode = VB.Right("00" & Trim(Str(Verify_MODE.SelectedIndex)), 2)
		End If
		
	End Sub
	
	Public Sub D_Set_Tgt2()
		
		'Directiveバッファ
		Dim temp1 As String = ""
		
		' The 144 Target 2 boxes are split into three fields in order: boxes 0–63, 64–79 and
		' 80–143.
		Dim i As Integer
		For i = 1 To 64
			temp1 = temp1 & FUNC8_1(i - 1).Text
		Next 
		M_ParaChr.s_tgt_define1 = temp1
		
		temp1 = ""
		For i = 1 To 16
			temp1 = temp1 & FUNC8_1(i - 1 + 64).Text
		Next 
		M_ParaChr.s_tgt_define2 = temp1
		
		temp1 = ""
		For i = 1 To 64
			temp1 = temp1 & FUNC8_1(i - 1 + 80).Text
		Next 
		M_ParaChr.s_tgt_define3 = temp1
		
	End Sub
	
	Public Sub D_Set_Trsf()
		
		' The format code is looked up in cFormat by the combo's index, so both lists must stay in
		' the same order.
		M_ParaChr.s_hst_data_format = cFormat(oFormat.SelectedIndex)
		
		' Checked maps to "00" and unchecked to "01".
		If ld_chk.CheckState = System.Windows.Forms.CheckState.Checked Then
			M_ParaChr.s_ldata_chk = "00"
		Else
			M_ParaChr.s_ldata_chk = "01"
		End If
		
	End Sub
	
	Public Sub D_Set_Apl()
		
	End Sub
	
	Public Sub SendBuf_Make()
		
		Dim i As Short
		Dim j As Short
		Dim k As String
		Dim M_data As String = ""
		Dim i2 As String
		' Cuts Moto4K into 128 slices of 64 characters (8192 in all), each 32 hex byte pairs;
		' slices 0–63 and 64–127 are filled in two passes.
		For i = 0 To 63
			Send_Para(i) = ""
			M_data = Mid(P_Moji1K.Moto4K, i * 64 + 1, 64)
			Send_Para(i) = Trim(M_data)
		Next 
		For i = 0 To 63
			Send_Para(i + 64) = ""
			M_data = Mid(P_Moji1K.Moto4K, (i + 64) * 64 + 1, 64)
			Send_Para(i + 64) = Trim(M_data)
		Next 
		
		Dim temp_sum As Short
		Dim TEMP_DATA As Short
		For i = 0 To 127
			
			temp_sum = 0
			TEMP_DATA = 0
			' Missing pairs at the end of a short slice read as empty and add zero. The sum is at
			' most 32*255 = 8160, well within Short.
			For j = 1 To 32
				k = Mid(Send_Para(i), (j - 1) * 2 + 1, 2)
				temp_sum = CShort(temp_sum + Val("&H" & k))
			Next 
			' 256 minus the sum with only the low byte kept, so data bytes plus checksum total 0
			' mod 256: sum 500 gives -244, Hex "FF0C", checksum "0C", and 500+12 = 512. A sum of 0
			' gives "100", kept as "00".
			TEMP_DATA = CShort(Val(255) - temp_sum + Val(1))
			i2 = VB.Right("00" & VB.Right(Hex(TEMP_DATA), 2), 2)
			' Each line ends as 64 data characters, 2 checksum characters and CRLF.
			Send_Para(i) = Send_Para(i) & i2 & vbCrLf
		Next 
	End Sub
	
	''' <summary>
	''' Returns 1 after a good handshake, 2 after any failure and 3 when Comm_RESET returns 2;
	''' com_check_flag is left True only on success.
	''' </summary>
	Public Function COMM_TEST_GO() As Short
		
		Dim F_rtn As Short
		Dim RTN_VAL As Short
		Dim Para_Rcv_stat As String
		Para_Rcv_stat = False
		
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		com_check_flag = True
		
		' A result of 1 does nothing in this If and so falls into the failure block below with
		' RTN_VAL still 1, which shows the generic message.
		RTN_VAL = Comm_RESET
		If RTN_VAL = 1 Then
		ElseIf RTN_VAL = 2 Then 
			com_check_flag = False
			F_rtn = 3
			Me.Cursor = System.Windows.Forms.Cursors.Default
			GoTo COMM_TEST_END
		Else
			' Reset_ESC must return 1 to go on; any other value lands in the failure block, where
			' that value picks the message.
			RTN_VAL = Reset_ESC
			If RTN_VAL = 1 Then
				EDIT_List.Items.Clear()
				' Without received parameters Para_Get fetches them; a failure with an empty
				' message or the "01" connect error aborts, while any other message is only
				' reported and the handshake carries on as if it succeeded.
				If Para_Rcv_Flag = False Then
					If Para_Get = False Then
						If tout_err_msg = "" Or tout_err_msg = "110:Can not Connected to NETIMPRESS. 01" Then GoTo COMM_TEST_ERR
						If command_mode > 0 Then
							command_err = tout_err_msg
						Else
							MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
						End If
					End If
					
					Para_Rcv_stat = True
					If frmTreeView.TreeView1.Nodes.Count = 0 Then
						frmTreeView.RootAdd("AFM700")
					End If
				Else
					' Otherwise the received parameters decide success; False becomes result 3 in
					' the failure block.
					Para_Rcv_stat = Para_Rcv
				End If
				If Para_Rcv_stat = False Then
					RTN_VAL = 3
				Else
					If Para_Rcv_Flag = True Then
						' Received parameters are applied to the form only on this path.
						Para_Set()
						CRT_Set()
					End If
					
					If App.StartMode <> 1 And File_ACT <> "FUNC 45" And File_ACT <> "FUNC B7" And exchange_flg = False And command_mode <> 40 And command_mode <> 98 Then
						Dim message As DialogResult = MessageBox.Show("Connected to NETIMPRESS.", "Communication", MessageBoxButtons.OK, MessageBoxIcon.Information)
					End If
					
					' "9999" leaves the tabs as they are; otherwise tabs 1–7 are enabled and tabs
					' 1–3 follow whether an MCU is defined.
					If E_ParaChr.e_soft = "9999" Then
					Else
						
						Dim i As Integer
						For i = 1 To 7
							SSTab1.TabPages.Item(i).Enabled = True
						Next 
						iEDIT = 0
						If Remote.MCU_NM.Text = "CM UNDEFINED" Then
							SSTab1.TabPages.Item(1).Enabled = False
							SSTab1.TabPages.Item(2).Enabled = False
							SSTab1.TabPages.Item(3).Enabled = False
						Else
							SSTab1.TabPages.Item(1).Enabled = True
							SSTab1.TabPages.Item(2).Enabled = True
							SSTab1.TabPages.Item(3).Enabled = True
						End If
						' Opens tab 5 when the stored MCU name decodes as undefined, else tab 1.
						If ByteToMoji(M_ParaChr.s_mcu) = "CM UNDEFINED" Then
							SSTab1.SelectedIndex = 5
						Else
							SSTab1.SelectedIndex = 1
						End If
					End If
					
					SSTab1.Enabled = True
					Ope_Unlock()
					
					' Both branches call Comm_Default_Set; only the interactive one shows the wait
					' cursor while it runs.
					If App.StartMode <> 1 And File_ACT <> "FUNC 45" And exchange_flg = False And command_mode <> 40 And command_mode <> 98 Then
						Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
						Comm_Default_Set()
					Else
						Comm_Default_Set()
					End If
					
					Set_IPAddrCombo()
					ether_msg = ""
					Comm_Err = 0
					iEDIT = 0
					F_rtn = 1
					
					Me.Cursor = System.Windows.Forms.Cursors.Default
					
					' Para_Get_Flag records where the parameters came from: 1 from Para_Get, 2
					' from the received data.
					If Para_Rcv_Flag = False Then
						Para_Get_Flag = 1
					Else
						Para_Get_Flag = 2
					End If
					
					GoTo COMM_TEST_END
				End If
			End If
		End If
' Failure block, reached by fall-through or GoTo; it clears the tree view and reports one message,
' a pending FileFolder_Full text taking priority and then being cleared.
COMM_TEST_ERR: 
		frmTreeView.Clear()
		frmTreeView.cmdFind.Enabled = False
		frmTreeView.cmdAllView.Enabled = False
		
		If App.StartMode <> 1 Then
			If FileFolder_Full <> "" Then
				Dim message As DialogResult = MessageBox.Show(FileFolder_Full, "Communication", MessageBoxButtons.OK, MessageBoxIcon.Error)
				FileFolder_Full = ""
			Else
				If RTN_VAL = 2 Then
					Dim message As DialogResult = MessageBox.Show(tout_err_msg, "Communication", MessageBoxButtons.OK, MessageBoxIcon.Error)
					' ESC is sent only after results 2 and 3; other failures send nothing.
					Send(1, Chr(27))
				ElseIf RTN_VAL = 3 Then 
					Dim message As DialogResult = MessageBox.Show(tout_err_msg & vbCrLf & "Can not Connected to NETIMPRESS.", "Communication", MessageBoxButtons.OK, MessageBoxIcon.Error)
					Send(1, Chr(27))
				Else
					Dim message As DialogResult = MessageBox.Show("Can not Connected to NETIMPRESS." & vbCr & vbCr & "Press reset key on NETIMPRESS and " & vbCr & vbCr & "correct the irreagal value in Host Configuration  window.", "Communication", MessageBoxButtons.OK, MessageBoxIcon.Error)
				End If
			End If
		Else
			' With StartMode 1 messages go to command_err instead of dialogs; here result 3 gets
			' the fixed "00" text and no ESC.
			If FileFolder_Full <> "" Then
				command_err = FileFolder_Full
				FileFolder_Full = ""
			Else
				If RTN_VAL = 2 Then
					command_err = tout_err_msg
					Send(1, Chr(27))
				Else
					command_err = "110:Can not Connected to NETIMPRESS. 00"
				End If
			End If
		End If
		
		com_check_flag = False
		F_rtn = 2
		Me.Cursor = System.Windows.Forms.Cursors.Default
COMM_TEST_END: 
		COMM_TEST_GO = F_rtn
	End Function
	
	''' <summary>
	''' data is the file path; data2 0 or 1 picks loader command U047 or U048, and any other value
	''' sends none. Errors go to command_err, plus a dialog when command_mode is 0.
	''' </summary>
	Public Sub Pro_bin_Send(ByRef data As String, ByRef data2 As Short)
		
		Dim temp As String
		Dim BLK As Short
		Dim RTN_VAL As Short
		
		Dim push_data() As Byte
		
		Dim Total_Data As Int64
		Dim wk_Data As Int64
		Dim Data_Amount As Int64
		Dim it_lng As Int64
		Dim All_Data As String
		Dim Receive_Data As String
		Dim Send_Data As String
		Dim Send_Result As Boolean
		
		Dim result As DialogResult
		
		Dim BufferSize As Integer = buf_size_from_reg
		
		On Error GoTo Pro_bin_Send_Error
		
		Receive_Data = ""
		Temp = ""
		
		'COMMAND SEND (New LOADER MODE)
		
		If data2 = 0 Then
			' A result of 1 from the command aborts after an ESC reset.
			If Command_Send2A("U047" & cr & "U" & cr) = 1 Then
				RTN_VAL = Reset_ESC
				GoTo Pro_bin_Send_Error
			End If
		ElseIf data2 = 1 Then 
			If Command_Send2A("U048" & cr & "U" & cr) = 1 Then
				RTN_VAL = Reset_ESC
				GoTo Pro_bin_Send_Error
			End If
		End If
		
		Total_Data = FileLen(data)
		
		' The header goes out before the file is opened; a send failure skips straight to the
		' error block.
		Send_Data = Header_Make(data, Receive_Data)
		
		If Send(1, Send_Data) = False Then GoTo Pro_bin_Send_Error
		
		File.ProgressBar1.Value = 0
		File.ProgressBar1.Visible = True
		
		Data_Amount = 0
		All_Data = ""
		wk_Data = Total_Data
		
		' The buffer starts full-size and is shrunk once for the last chunk so FileGet reads
		' exactly the remainder.
		ReDim push_data(BufferSize - 1)
		FileOpen(1, data, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
		
		Do Until EOF(1)
			' wk_Data is what is left to send and it_lng the running total: a 2500-byte file with
			' a 1024 buffer goes as 1024, 1024 and 452, with progress 41, 82 and 100 percent.
			If wk_Data > BufferSize Then
				it_lng = it_lng + BufferSize
				wk_Data = wk_Data - BufferSize
			Else
				If wk_Data = 0 Then
					Exit Do
				End If
				it_lng = it_lng + wk_Data
				ReDim push_data(wk_Data - 1)
				wk_Data = 0
			End If
			FileGet(1, push_data)
			System.Windows.Forms.Application.DoEvents()
			' A non-blocking read before each chunk catches an early reply; a "%" in it ends the
			' transfer: "@" is sent, the text before "%" is reported, the file is closed and an
			' ESC reset follows.
			If Receive(1, 0, Receive_Data) = True Then
				If Len(Receive_Data) > 0 Then
					All_Data = All_Data & Receive_Data
					BLK = InStr(All_Data, "%")
					If BLK <> 0 Then
						Send_Result = Send(1, "@")
						If command_mode > 0 Then
							command_err = VB.Left(All_Data, InStr(All_Data, "%") - 1)
						Else
							Beep()
							result = MessageBox.Show(VB.Left(All_Data, InStr(All_Data, "%") - 1), "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
							command_err = VB.Left(All_Data, InStr(All_Data, "%") - 1)
						End If
						
						FileClose(1)
						RTN_VAL = Reset_ESC
						Exit Sub
					End If
				End If
			End If
			
			' Each chunk arms Timer1 afresh; time_out and winsock_complete are set outside this
			' method, and the wait pumps messages with DoEvents until one of them turns True.
			over_min = Time_Out_Set_Fun - 1
			Timer1.Interval = 60000
			time_out = False
			Timer1.Enabled = True
			winsock_complete = False
			WinSock1(socket_no).SendData(push_data)
			
			Do 
				If winsock_complete = True Or time_out = True Then
					Timer1.Enabled = False
					Exit Do
				End If
				System.Windows.Forms.Application.DoEvents()
			Loop 
			
			If time_out = True Then
				FileClose(1)
				tout_err_msg = "111:NETIMPRESS Time Out 01"
				GoTo Pro_bin_Send_Error
			End If
			
			' The bar moves only when the total has grown past the last amount shown.
			If Data_Amount + 1 < it_lng Then
				File.ProgressBar1.Value = CInt((it_lng / Total_Data) * 100)
				Data_Amount = it_lng
			End If
		Loop 
		
		FileClose(1)
		
		' After the last chunk the timer is armed again and replies are gathered until "]" or "%"
		' arrives or it expires; each reply rearms it.
		over_min = Time_Out_Set_Fun - 1
		Timer1.Interval = 60000
		time_out = False
		Timer1.Enabled = True
		
		
		Do 
			System.Windows.Forms.Application.DoEvents()
			If InStr(All_Data, "]") Or InStr(All_Data, "%") Or time_out = True Then
				Timer1.Enabled = False
				Exit Do
			End If
			
			If Receive(1, 1, Receive_Data) = True Then
				Timer1.Enabled = False
				All_Data = All_Data & Receive_Data
				
				over_min = Time_Out_Set_Fun - 1
				Timer1.Interval = 60000
				time_out = False
				Timer1.Enabled = True
				
			End If
		Loop 
		
		' Either terminator is acknowledged with "@"; a "[D]" in the reply sets Dummy_Cmd_Flag.
		If InStr(All_Data, "]") Or InStr(All_Data, "%") Then
			Send_Result = Send(1, "@")
		End If
		
		If InStr(All_Data, "[D]") Then
			Dummy_Cmd_Flag = True
		End If
		
		Timer1.Enabled = False
		
		' A time-out falls through into the error block; otherwise a "%" reply is reported and
		' followed by a 500 ms pause and an ESC reset, and the method returns.
		If time_out = True Then
			tout_err_msg = "111:NETIMPRESS Time Out 01"
		Else
			If InStr(All_Data, "%") Then
				If command_mode > 0 Then
					command_err = VB.Left(All_Data, InStr(All_Data, "%") - 1)
				Else
					Beep()
					result = MessageBox.Show(VB.Left(All_Data, InStr(All_Data, "%") - 1), "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
					command_err = VB.Left(All_Data, InStr(All_Data, "%") - 1)
				End If
				System.Threading.Thread.Sleep(500)
				RTN_VAL = Reset_ESC
			End If
			Exit Sub
		End If
		
' Error block; an empty tout_err_msg is reported as the time-out message.
Pro_bin_Send_Error: 
		FileClose(1)
		If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
		
		If command_mode > 0 Then
			command_err = tout_err_msg
		Else
			result = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			command_err = tout_err_msg
		End If
		
	End Sub
	
	''' <summary>
	''' Same transfer as Pro_bin_Send, but it checks the file first and does not wait for the final
	''' reply. It returns 1 once all chunks are out, with Timer1 armed, IRQ_Data cleared and
	''' IRQ_Flag set, and 0 on any failure, including a "%" reply during streaming.
	''' </summary>
	Public Function Pro_bin_Send_start(ByRef data As String, ByRef data2 As Short) As Short
		
		Dim temp As String
		Dim BLK As Short
		Dim RTN_VAL As Short
		Dim Buf_Size As Int64
		Dim push_data() As Byte
		Dim Send_Result As Boolean
		Dim result As DialogResult
		Dim BufferSize As Integer = buf_size_from_reg
		Dim Total_Data As Int64
		Dim wk_Data As Int64
		Dim Data_Amount As Int64
		Dim it_lng As Int64
		Dim All_Data As String
		Dim Receive_Data As String
		Dim Send_Data As String
		
		On Error GoTo Pro_bin_Send_Start_ERROR
		
		Receive_Data = ""
		Temp = ""
		
		' A file that fails FileOpenCheck stops the method before any command is sent, with
		' message 101.
		If FileOpenCheck(data) = False Then
			
			tout_err_msg = "101:File access error."
			
			GoTo Pro_bin_Send_Start_ERROR
			
		End If
		
		'COMMAND SEND (New LOADER MODE)
		
		If data2 = 0 Then
			If Command_Send2A("U047" & cr & "U" & cr) = 1 Then
				RTN_VAL = Reset_ESC
				GoTo Pro_bin_Send_Start_ERROR
			End If
		ElseIf data2 = 1 Then 
			If Command_Send2A("U048" & cr & "U" & cr) = 1 Then
				RTN_VAL = Reset_ESC
				GoTo Pro_bin_Send_Start_ERROR
			End If
		End If
		
		Total_Data = FileLen(data)
		
		Send_Data = Header_Make(data, Receive_Data)
		
		If Send(1, Send_Data) = False Then GoTo Pro_bin_Send_Start_ERROR
		
		' Continuous style, so the bar shows the percentage set below.
		File.ProgressBar1.Style = ProgressBarStyle.Continuous
		File.ProgressBar1.Value = 0
		File.ProgressBar1.Visible = True
		
		Data_Amount = 0
		All_Data = ""
		wk_Data = Total_Data
		
		ReDim push_data(BufferSize - 1)
		
		FileOpen(1, data, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
		
		Do Until EOF(1)
			
			If wk_Data > BufferSize Then
				' Buf_Size plays the role of it_lng in Pro_bin_Send: the running count of bytes
				' sent.
				Buf_Size = Buf_Size + BufferSize
				wk_Data = wk_Data - BufferSize
			Else
				If wk_Data = 0 Then
					Exit Do
				End If
				Buf_Size = Buf_Size + wk_Data
				ReDim push_data(wk_Data - 1)
				wk_Data = 0
			End If
			
			FileGet(1, push_data)
			
			System.Windows.Forms.Application.DoEvents()
			
			If Receive(1, 0, Receive_Data) = True Then
				If Len(Receive_Data) > 0 Then
					All_Data = All_Data & Receive_Data
					
					BLK = InStr(All_Data, "%")
					
					If BLK <> 0 Then
						
						Send_Result = Send(1, "@")
						
						If command_mode > 0 Then
							command_err = VB.Left(All_Data, InStr(All_Data, "%") - 1)
						Else
							Beep()
							result = MessageBox.Show(VB.Left(All_Data, InStr(All_Data, "%") - 1), "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
							command_err = VB.Left(All_Data, InStr(All_Data, "%") - 1)
						End If
						
						FileClose(1)
						RTN_VAL = Reset_ESC
						' Leaving here returns 0, the function's default value.
						Exit Function
					End If
				End If
			End If
			
			over_min = Time_Out_Set_Fun - 1
			Timer1.Interval = 60000
			time_out = False
			Timer1.Enabled = True
			winsock_complete = False
			WinSock1(socket_no).SendData(push_data)
			Do 
				If winsock_complete = True Or time_out = True Then
					Timer1.Enabled = False
					Exit Do
				End If
				System.Windows.Forms.Application.DoEvents()
			Loop 
			If time_out = True Then
				FileClose(1)
				tout_err_msg = "111:NETIMPRESS Time Out 01"
				GoTo Pro_bin_Send_Start_ERROR
			End If
			
			If Data_Amount + 1 < Buf_Size Then
				' Same percentage as Pro_bin_Send, e.g. 2048 of 2500 bytes gives 82.
				File.ProgressBar1.Value = CInt(Buf_Size * 100 / Total_Data)
				Data_Amount = Buf_Size
			End If
			
		Loop 
		
		FileClose(1)
		over_min = Time_Out_Set_Fun - 1
		Timer1.Interval = 60000
		time_out = False
		Timer1.Enabled = True
		
		' The final reply is not read here: IRQ_Data is emptied and IRQ_Flag raised after Timer1
		' has been armed for it.
		IRQ_Data = ""
		IRQ_Flag = True
		
		Pro_bin_Send_start = 1
		
		Exit Function
		
	Pro_bin_Send_Start_ERROR: 
		FileClose(1)
		If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
		
		If command_mode > 0 Then
			command_err = tout_err_msg
		Else
			result = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			command_err = tout_err_msg
		End If
		
		Pro_bin_Send_start = 0
		
		Exit Function
		
	End Function
End Class

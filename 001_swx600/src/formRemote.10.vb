' Sends a PC file to the connected unit over the socket and reads back its reply text, where a "%"
' marks an error and "]" marks the end of a reply. The two binary senders first reset the link,
' send a setup command, send the header from Header_Make, and then stream the file in buffer-sized
' chunks. File_bin_Send then waits for the reply itself, while File_bin_Send_start returns after
' the last chunk and leaves the timer running. File_Send instead encodes the bytes as hex text
' records with checksums. Get_FileFolder_List parses a file-list reply into pcfile.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class formRemote
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Sends the file at path data in raw chunks and then waits for the reply. On success it either
	''' runs func_97 or adds the file name to PC_file and the tree. Errors go to command_err in
	''' command mode and to a message box otherwise.
	''' </summary>
	Sub File_bin_Send(ByRef data As String)
		
        Dim fl As Boolean

        Dim ans As System.Windows.Forms.DialogResult
        Dim byte_data_Renamed() As Byte
        Dim sum_send_data As Long
        Dim result_c As Short
        Dim Rspns As Boolean
        Dim header_data As String
        Dim byte_send_flag As Short
        Dim d As Long
        Dim result_Renamed As Boolean

        Dim rcv_data As String

        Dim j As Integer
        Dim inp_msg As String

        Dim ProgressCount As Integer

        Dim wk_val As UInt32

        ' The chunk size comes from buf_size_from_reg. A file of 10000 bytes with a 4096-byte
        ' buffer goes out as chunks of 4096, 4096 and 1808.
        wk_val = buf_size_from_reg

        On Error GoTo Rcv_Errchk
        Dim rcvData As String = ""
        Dim in_file_name As String = ""
        Dim fl_len As Long

        ' A zero from Reset_ESC aborts before anything is sent or opened.
        If Reset_ESC() = 0 Then
            Exit Sub
        End If

        ' command_mode 323 and 1488 force one setup string each. Every other case, including
        ' command_mode zero or below, chooses by Ex_exec_flg.
        If command_mode > 0 Then
            If command_mode = 323 Then '&H143
                inp_msg = "U049"
            ElseIf command_mode = 1488 Then '&H5D0
                inp_msg = "U4D2"
            Else
                If Ex_exec_flg = False Then
                    inp_msg = "U049"
                Else
                    inp_msg = "U4D2"
                End If
            End If
        Else
            If Ex_exec_flg = False Then
                inp_msg = "U049"
            Else
                inp_msg = "U4D2"
            End If
        End If
        inp_msg = inp_msg & vbCr & "U" & vbCr
        ' A result of 1 from Command_Send2A means the link is reset again, and the send is
        ' abandoned if that reset also returns 0.
        If Command_Send2A(inp_msg) = 1 Then
            If Reset_ESC() = 0 Then
                Exit Sub
            End If
        End If
        fl_len = FileLen(data)

        ' Header_Make fills in_file_name by reference, and the success path later compares that
        ' name against PC_file.
        header_data = Header_Make(data, in_file_name)


        byte_send_flag = 1
        If Send(byte_send_flag, header_data) = False Then
            GoTo Rcv_Errchk
        End If

        File.ProgressBar1.Style = ProgressBarStyle.Continuous
        File.ProgressBar1.Value = 0
        File.ProgressBar1.Visible = True
        ProgressCount = 0
        ' Reply text captured earlier in cmdsend2rcvdata becomes the start of this reply and is
        ' then cleared, so a "%" or "]" already received is still seen and is not reused by a
        ' later call.
        If cmdsend2rcvdata <> "" Then
            rcvData = cmdsend2rcvdata
            cmdsend2rcvdata = ""
        Else
            rcvData = ""
        End If
        d = fl_len
        ReDim byte_data_Renamed(wk_val - 1)
        FileOpen(1, data, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
        While Not EOF(1)


            ' d counts the bytes still unsent. The buffer is shrunk only for the last partial
            ' chunk, so FileGet reads exactly the remaining bytes. A file whose length is an exact
            ' multiple of the buffer leaves d at zero and ends the loop early.
            If d > wk_val Then
                sum_send_data = sum_send_data + wk_val
                d = d - wk_val
            Else
                If d = 0 Then
                    Exit While
                End If
                sum_send_data = sum_send_data + d
                ReDim byte_data_Renamed(d - 1)
                d = 0
            End If


            FileGet(1, byte_data_Renamed)
            System.Windows.Forms.Application.DoEvents()

            byte_send_flag = 1
            result_c = 0
            ' The unit is polled before each chunk. A "%" anywhere in the text collected so far
            ' aborts the transfer: "@" is sent, the text before "%" becomes the error, the file is
            ' closed and the link is reset.
            Call Receive(byte_send_flag, result_c, rcv_data)
            If Len(rcv_data) > 0 Then
                rcvData = rcvData & rcv_data
                result_c = InStr(rcvData, "%")
                If result_c Then
                    result_Renamed = True
                    byte_send_flag = 1
                    inp_msg = "@"
                    Rspns = Send(byte_send_flag, inp_msg)
                    If command_mode > 0 Then
                        command_err = Strings.Left(rcvData, InStr(rcvData, "%") - 1)
                    Else
                        Beep()

                        ans = System.Windows.Forms.MessageBox.Show(Strings.Left(rcvData, InStr(rcvData, "%") - 1), "NETIMPRESS ERR", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)

                        command_err = Strings.Left(rcvData, InStr(rcvData, "%") - 1)
                    End If
                    FileClose(1)
                    Reset_ESC()
                    Exit Sub
                End If
            End If

            ' time_out is cleared before the timer is armed, so a flag left over from an earlier
            ' wait cannot end this one at once. The timer ticks every 60000 ms.
            over_min = Time_Out_Set_Fun - 1
            Timer1.Interval = 60000
            time_out = False
            Timer1.Enabled = True
            winsock_complete = False

            Call WinSock1(socket_no).SendData(byte_data_Renamed)

            ' This loop only reads winsock_complete and time_out. It ends only when something that
            ' runs during DoEvents sets one of them, and the UI stays live meanwhile.
            Do
                If winsock_complete = True Or time_out = True Then
                    Timer1.Enabled = False
                    Exit Do
                End If
                System.Windows.Forms.Application.DoEvents()

            Loop


            ' A timeout on any chunk closes the file and takes the shared error path.
            If time_out = True Then
                FileClose(1)
                tout_err_msg = "111:NETIMPRESS Time Out 01"
                GoTo Rcv_Errchk
            Else
                ' The bar moves only after more than one new byte has been sent. With 10000 bytes
                ' in 4096-byte chunks it shows 41, 82 and then 100, because the fraction is
                ' rounded when it is stored in Value.
                If (ProgressCount + 1) < sum_send_data Then
                    File.ProgressBar1.Value = sum_send_data / fl_len * 100
                    ProgressCount = sum_send_data
                End If


            End If

        End While


        FileClose(1)

        ' The reply wait is armed after the file is closed. Each piece of reply text that arrives
        ' rearms the timer, so only a full silent period counts as a timeout.
        over_min = Time_Out_Set_Fun - 1
        Timer1.Interval = 60000
        time_out = False
        Timer1.Enabled = True

        Do

            System.Windows.Forms.Application.DoEvents()

            If InStr(rcvData, "]") Or InStr(rcvData, "%") Or time_out = True Then
                Timer1.Enabled = False
                Exit Do
            End If

            If Receive(1, 1, rcv_data) = True Then

                Timer1.Enabled = False
                rcvData = rcvData & rcv_data
                'End of record
                over_min = Time_Out_Set_Fun - 1
                Timer1.Interval = 60000
                time_out = False
                Timer1.Enabled = True
            End If

        Loop


        ' "@" is sent whenever the reply has ended or reported an error, and it is sent before the
        ' reply is examined further.
        If InStr(rcvData, "]") Or InStr(rcvData, "%") Then

            result_Renamed = True
            byte_send_flag = 1
            inp_msg = "@"
            Rspns = Send(byte_send_flag, inp_msg)

        End If

        ' "[D]" in the reply only sets Dummy_Cmd_Flag here.
        If InStr(rcvData, "[D]") <> 0 Then
            'ADD　ONE ERROR OPERATION
            Dummy_Cmd_Flag = True
        End If


        Timer1.Enabled = False
        ' A timeout sets the message and then falls past the End If into Rcv_Errchk. Only the
        ' non-timeout branch reaches RtrnChk and returns.
        If time_out = True Then

            tout_err_msg = "111:NETIMPRESS Time Out 01"

        Else
            If InStr(rcvData, "%") Then

                If command_mode > 0 Then
                    command_err = Strings.Left(rcvData, InStr(rcvData, "%") - 1)
                Else
                    Beep()

                    ans = System.Windows.Forms.MessageBox.Show(Strings.Left(rcvData, InStr(rcvData, "%") - 1), "NETIMPRESS ERR", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)

                End If
                Reset_ESC()
                GoTo RtrnChk
            End If

            ' command_mode 67 skips func_97 and records the file locally instead. The name is
            ' added to PC_file and to the tree only if it is not already listed, using an exact,
            ' case-sensitive match.
            If command_mode <> 67 Then

                If func_97() = False Then
                    GoTo Rcv_Errchk

                End If

            Else
                For j = 0 To PC_file.Items.Count - 1
                    If PC_file.Items(j).ToString = in_file_name Then
                        fl = True
                        Exit For
                    End If
                Next
                If fl = False Then
                    PC_file.Items.Add(in_file_name)

                    ' With command_disp set, the node for C_module is selected first. When
                    ' Ex_exec_flg is also set the name still goes under the root, and otherwise it
                    ' goes under the selected folder node.
                    If command_disp = True Then
                        frmTreeView.SelectedNode = frmTreeView.GetFolderNode(Me.C_module.Text)
                        If Ex_exec_flg = True Then
                            fold_file.Add_TvwNode(frmTreeView.RootNode, 0, in_file_name)
                        Else
                            With frmTreeView
                                fold_file.Add_TvwNode(.SelectedNode, 0, in_file_name)
                                .SelectedNode = .SelectedNode
                            End With
                        End If
                    Else
                        fold_file.Add_TvwNode(frmTreeView.RootNode, 0, in_file_name)
                    End If

                End If
            End If
RtrnChk:
            Exit Sub
        End If
' Every failure lands here, including runtime errors through On Error. FileClose(1) is repeated
' harmlessly when the file is already closed. In command mode a pending FileFolder_Full message
' takes priority over the timeout text and is consumed.
Rcv_Errchk:
        FileClose(1)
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
            ans = System.Windows.Forms.MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Hand)
        End If
		
	End Sub
	
	''' <summary>
	''' Runs the same send phase as File_bin_Send but does not read the final reply. It returns 1
	''' once every chunk is sent, and 0 on any abort or error, including the early Reset_ESC exits,
	''' where the Short result keeps its default of 0.
	''' </summary>
	Function File_bin_Send_start(ByRef data As String) As Short

        Dim ans As System.Windows.Forms.DialogResult
        Dim byte_data_Renamed() As Byte
        Dim sum_send_data As Long
        Dim result_c As Short
        Dim Rspns As Boolean
        Dim header_data As String
        Dim byte_send_flag As Short
        Dim d As Long
        Dim result_Renamed As Boolean

        Dim rcv_data As String

        Dim inp_msg As String

        Dim ProgressCount As Integer

        Dim wk_val As UInt32

        wk_val = buf_size_from_reg

        On Error GoTo Rcv_Errchk
        Dim rcvData As String = ""
        Dim in_file_name As String = ""
        Dim fl_len As Long


        If Reset_ESC() = 0 Then
            Exit Function
        End If

        If command_mode > 0 Then
            If command_mode = 323 Then '&H143
                inp_msg = "U049"
            ElseIf command_mode = 1488 Then '&H5D0
                inp_msg = "U4D2"
            Else
                If Ex_exec_flg = False Then
                    inp_msg = "U049"
                Else
                    inp_msg = "U4D2"
                End If
            End If
        Else
            If Ex_exec_flg = False Then
                inp_msg = "U049"
            Else
                inp_msg = "U4D2"
            End If
        End If
        inp_msg = inp_msg & vbCr & "U" & vbCr
        If Command_Send2A(inp_msg) = 1 Then
            If Reset_ESC() = 0 Then
                Exit Function
            End If
        End If
        fl_len = FileLen(data)

        header_data = Header_Make(data, in_file_name)


        byte_send_flag = 1
        If Send(byte_send_flag, header_data) = False Then
            GoTo Rcv_Errchk
        End If

        File.ProgressBar1.Style = ProgressBarStyle.Continuous
        File.ProgressBar1.Value = 0
        File.ProgressBar1.Visible = True
        ProgressCount = 0
        If cmdsend2rcvdata <> "" Then
            rcvData = cmdsend2rcvdata
            cmdsend2rcvdata = ""
        Else
            rcvData = ""
        End If
        d = fl_len
        ReDim byte_data_Renamed(wk_val - 1)
        FileOpen(1, data, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
        While Not EOF(1)


            If d > wk_val Then
                sum_send_data = sum_send_data + wk_val
                d = d - wk_val
            Else
                If d = 0 Then
                    Exit While
                End If
                sum_send_data = sum_send_data + d
                ReDim byte_data_Renamed(d - 1)
                d = 0
            End If


            FileGet(1, byte_data_Renamed)
            System.Windows.Forms.Application.DoEvents()

            byte_send_flag = 1
            result_c = 0
            Call Receive(byte_send_flag, result_c, rcv_data)
            If Len(rcv_data) > 0 Then
                rcvData = rcvData & rcv_data
                result_c = InStr(rcvData, "%")
                If result_c Then
                    result_Renamed = True
                    byte_send_flag = 1
                    inp_msg = "@"
                    Rspns = Send(byte_send_flag, inp_msg)
                    If command_mode > 0 Then
                        command_err = Strings.Left(rcvData, InStr(rcvData, "%") - 1)
                    Else
                        Beep()

                        ans = System.Windows.Forms.MessageBox.Show(Strings.Left(rcvData, InStr(rcvData, "%") - 1), "NETIMPRESS ERR", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)

                        command_err = Strings.Left(rcvData, InStr(rcvData, "%") - 1)
                    End If
                    FileClose(1)
                    Reset_ESC()
                    File_bin_Send_start = 0
                    Exit Function
                End If
            End If

            over_min = Time_Out_Set_Fun - 1
            Timer1.Interval = 60000
            time_out = False
            Timer1.Enabled = True
            winsock_complete = False

            Call WinSock1(socket_no).SendData(byte_data_Renamed)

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
                GoTo Rcv_Errchk
            Else
                If (ProgressCount + 1) < sum_send_data Then
                    ' The multiplication happens before the division here, and the result matches
                    ' the other sender's progress formula.
                    File.ProgressBar1.Value = sum_send_data * 100 / fl_len
                    ProgressCount = sum_send_data
                End If


            End If

        End While


        FileClose(1)

        ' The timer is left running after return, IRQ_Data is emptied and IRQ_Flag is raised.
        ' Unlike File_bin_Send, "@" is never sent on this path.
        over_min = Time_Out_Set_Fun - 1
        Timer1.Interval = 60000
        time_out = False
        Timer1.Enabled = True

        IRQ_Data = ""
        IRQ_Flag = True
        File_bin_Send_start = 1

        Exit Function

Rcv_Errchk:
        FileClose(1)
        If tout_err_msg = "" Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If
        ' The error path here ignores FileFolder_Full.
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            ans = System.Windows.Forms.MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Hand)
        End If

        File_bin_Send_start = 0

    End Function
	''' <summary>
	''' Sends the file as hex text records instead of raw bytes. Each record is a length byte, a
	''' type byte, the data and a checksum, all written as hex pairs and ended by CRLF. Type 02
	''' carries data, and the final type 03 record carries the count of data records.
	''' </summary>
	Sub File_Send(ByRef data As String) ' ------------------------------------------------------------ FILE_send
		
		Dim result As Short
		Dim byte_data As Byte
		Dim in_buf(1023) As Byte
		Dim pre_per As Integer
		Dim per_old As Integer
		Dim Rcv_data2 As String
		Dim d As Integer
		Dim f_size As Double
		Dim d_sum As Integer
		Dim Rcv_data As String
		Dim item_num As String
		Dim inp2 As String
		Dim byte_send_flag As Short
		Dim sum As Integer
		Dim cksum As Integer
		Dim h_data As String
		Dim name_data As String = ""
		Dim buf_send_cnt As Integer
		Dim file_size_num As Integer
		Dim i As Integer
		Dim j As Integer
		Dim cmd As String
		Dim ans As System.Windows.Forms.DialogResult
	
		
		On Error GoTo Rcv_Errchk
		inp2 = ""
		Rcv_data = ""
		
		If Reset_ESC() = 0 Then Exit Sub
		
		' Ex_exec_flg alone chooses the setup string here, whatever command_mode is.
		If Ex_exec_flg = False Then
			cmd = "U043"
		Else
			cmd = "U4D0"
		End If
		cmd = cmd & vbCr & "U" & vbCr
		If Command_Send2A(cmd) = 1 Then
			If Reset_ESC() = 0 Then Exit Sub
		End If
		
		file_size_num = FileLen(data)
		' The progress total is an estimate in characters: two hex digits per byte plus an 8%
		' margin, so a 1000-byte file counts as 2160. d_sum includes the header, so the ratio can
		' pass 100 and is clamped.
		f_size = file_size_num * 2 * 1.08
		d_sum = 0
		
		File.ProgressBar1.Style = Windows.Forms.ProgressBarStyle.Continuous
		File.ProgressBar1.Value = 0
		File.ProgressBar1.Visible = True

		h_data = Header_Make(data, name_data)
		
		
		d_sum = d_sum + Len(h_data)
		byte_send_flag = 1
		If Send(byte_send_flag, h_data) = 0 Then GoTo Rcv_Errchk
		
		FileOpen(1, data, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
		
		sum = 0
		
		d = 0
		h_data = ""
		cksum = 0

		Do While Not EOF(1)

			FileGet(1, in_buf)

			' FileGet always fills all 1024 bytes of in_buf, but only the bytes still left in the
			' file are encoded. file_size_num tracks those bytes.
			If file_size_num > 1024 Then
				buf_send_cnt = 1024
			Else
				buf_send_cnt = file_size_num
			End If
			
			
			For i = 1 To buf_send_cnt
				
				byte_data = in_buf(i - 1)
				
				d = d + 1
				sum = sum + byte_data
				
				h_data = h_data & Strings.Right("00" & Hex(byte_data), 2)
				
				' A record is flushed every 253 bytes, and 253 + 2 = 255 gives the fixed "FF"
				' length prefix.
				If d Mod 253 = 0 Then
					
					
					' The checksum is the sum of the data bytes plus the type byte, bitwise
					' inverted, keeping the last two hex digits. Bytes 41 and 42 sum to 0x85 with
					' the type, Not gives -134 = FFFFFF7A, and the record ends in "7A". The length
					' byte is not added.
					sum = sum + 2
					
					
					sum = Not (sum)
					
					h_data = "FF02" & h_data & Strings.Right("00" & Hex(sum), 2) & vbCrLf
					
					
					cksum = cksum + 1
					
					byte_send_flag = 1
					result = 0
					' Before each record, a "%" in the reply text collected so far stops the
					' transfer. RtrnChk then reports the error and resets the link.
					Call Receive(byte_send_flag, result, Rcv_data)
					If Len(Rcv_data) > 0 Then
						inp2 = inp2 & Rcv_data
						result = InStr(inp2, "%")
						If result <> 0 Then
							FileClose(1)
							GoTo RtrnChk
						End If
					End If
					
					
					d_sum = d_sum + Len(h_data)
					byte_send_flag = 1
					If Send(byte_send_flag, h_data) = 0 Then
						FileClose(1)
						GoTo Rcv_Errchk
					End If
					
					pre_per = CInt(d_sum / f_size * 100)
					If pre_per <> per_old Then
						If pre_per > 100 Then
							File.ProgressBar1.Value = 100
						Else
							File.ProgressBar1.Value = pre_per
						End If
						per_old = pre_per
					End If
					
					sum = 0
					h_data = ""
				End If
				
			Next 
			
			file_size_num = file_size_num - buf_send_cnt
		Loop 
		
		' Bytes left over after the last full record form a shorter record whose length is the
		' remainder plus 2. For 1000 bytes, 1000 Mod 253 = 241 gives length F3. An exact multiple
		' of 253 leaves h_data empty, so this record is skipped.
		If h_data <> "" Then
			sum = sum + 2
			
			
			sum = Not (sum)
			
			h_data = Strings.Right("00" & Hex(d Mod 253 + 2), 2) & "02" & h_data & Strings.Right("00" & Hex(sum), 2) & vbCrLf
			
			cksum = cksum + 1
			
			byte_send_flag = 1
			result = 0
			Call Receive(byte_send_flag, result, Rcv_data)
			If Len(Rcv_data) > 0 Then
				inp2 = inp2 & Rcv_data
				result = InStr(inp2, "%")
				If result <> 0 Then
					FileClose(1)
					GoTo RtrnChk
				End If
			End If
			
			d_sum = d_sum + Len(h_data)
			byte_send_flag = 1
			If Send(byte_send_flag, h_data) = 0 Then
				FileClose(1)
				GoTo Rcv_Errchk
			End If
			
			pre_per = CInt(d_sum / f_size * 100)
			If pre_per <> per_old Then
				If pre_per > 100 Then
					File.ProgressBar1.Value = 100
				Else
					File.ProgressBar1.Value = pre_per
				End If
				per_old = pre_per
			End If
			
			sum = 0
			h_data = ""
			
		End If
		
		FileClose(1)
		
		sum = 0
		h_data = ""
		
		
		' The record count is sent as its hex digits in ASCII. For 12 records "C" becomes byte 43,
		' the length is 03, the checksum is Not(0x43 + 3) with last digits B9, and the record is
		' "030343B9".
		item_num = Hex(cksum)
		Dim item_num_L As Integer = Len(item_num)
		
		For j = 1 To item_num_L
			
			byte_data = Asc(Mid(item_num, j, 1))
			
			
			sum = sum + byte_data
			h_data = h_data & Strings.Right("00" & Hex(byte_data), 2)
			
		Next 
		
		sum = sum + 3
		
		
		sum = Not (sum)
		
		h_data = Strings.Right("00" & Hex(item_num_L + 2), 2) & "03" & h_data & Strings.Right("00" & Hex(sum), 2) & vbCrLf
		byte_send_flag = 1
		result = 0
		Call Receive(byte_send_flag, result, Rcv_data)
		If Len(Rcv_data) > 0 Then
			inp2 = inp2 & Rcv_data
			result = InStr(inp2, "%")
			If result <> 0 Then
				GoTo RtrnChk
			End If
		End If
		
		d_sum = d_sum + Len(h_data)
		byte_send_flag = 1
		If Send(byte_send_flag, h_data) = 0 Then
			GoTo Rcv_Errchk
		End If
		
		File.ProgressBar1.Value = 100

		over_min = Time_Out_Set_Fun - 1
		Timer1.Interval = 60000
		time_out = False
		Timer1.Enabled = True
		
		' The reply wait works as in File_bin_Send. Each arrival of text rearms the timer until
		' "]" or "%" appears or the timer reports a timeout.
		Do 
			System.Windows.Forms.Application.DoEvents()
			If InStr(inp2, "]") Or InStr(inp2, "%") Or time_out = True Then
				Timer1.Enabled = False
				Exit Do
			End If
			
			If Receive(1, 1, Rcv_data2) = True Then
				
				Timer1.Enabled = False
				inp2 = inp2 & Rcv_data2
				'End of record
				over_min = Time_Out_Set_Fun - 1
				Timer1.Interval = 60000
				time_out = False
				Timer1.Enabled = True
			End If
		Loop 
		
		Timer1.Enabled = False
		If time_out = True Then
			tout_err_msg = "111:NETIMPRESS Time Out 01"
			GoTo Rcv_Errchk
		Else
			If InStr(inp2, "%") Then
				GoTo RtrnChk
			End If
			
			' Only command_mode 67 and 323 record the file locally. Every other mode runs func_97
			' and returns.
			If command_mode <> 67 And command_mode <> 323 Then
				If func_97() = False Then GoTo Rcv_Errchk
				Exit Sub
			End If
			
			' The name comparison ignores case here. j ends one past Count only when no entry
			' matched, and that is what triggers the add.
			For j = 1 To PC_file.Items.Count
				If UCase(name_data) = UCase(PC_file.Items(j - 1).ToString) Then
					Exit For
				End If
			Next 
			If j > PC_file.Items.Count Then
				PC_file.Items.Add(name_data)
				If command_disp = True Then
					frmTreeView.SelectedNode = frmTreeView.GetFolderNode(Me.C_module.Text)
					If Ex_exec_flg = True Then
						fold_file.Add_TvwNode(frmTreeView.RootNode, 0, name_data)
					Else
						With frmTreeView
							fold_file.Add_TvwNode(.SelectedNode, 0, name_data)
							.SelectedNode = .SelectedNode
						End With
					End If
				Else
					fold_file.Add_TvwNode(frmTreeView.RootNode, 0, name_data)
				End If
			End If
			
		End If

' This point is reached both on success and on a "%" reply. It reports and resets only when the
' reply contains "%".
RtrnChk: 

		If InStr(inp2, "%") Then
			If command_mode > 0 Then
				command_err = Strings.Left(inp2, InStr(inp2, "%") - 1)
			Else
				Beep()
				ans = System.Windows.Forms.MessageBox.Show(Strings.Left(inp2, InStr(inp2, "%") - 1), "NETIMPRESS ERR", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
			End If
			Reset_ESC()
		End If
		Exit Sub
		
Rcv_Errchk: 
		FileClose(1)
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
			ans = System.Windows.Forms.MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Hand)
		End If
	End Sub
	
	''' <summary>
	''' Parses the three lists in a fixed order (current module files, root files, then folders)
	''' from the same reply text. It stops at the first parser that returns False.
	''' </summary>
	Private Function Get_FileFolder_List(ByRef Inp As String) As Boolean
		
		Dim fl_module As Boolean
		
		fl_module = Get_CurrentFile_List(Inp)
		
		If fl_module = False Then
			Get_FileFolder_List = False
			Exit Function
		End If

		fl_module = Get_RootFile_List(Inp)
		If fl_module = False Then
			Get_FileFolder_List = False
			Exit Function
		End If
		
		fl_module = Get_YIMFolder_List(Inp)
		If fl_module = False Then
			Get_FileFolder_List = False
			Exit Function
		End If
		
		Get_FileFolder_List = True
		
	End Function 

	''' <summary>
	''' Copies each CRLF-terminated line between the S and E list markers into pcfile, trimmed,
	''' starting at index 0. It returns False if any runtime error occurs, for example when a line
	''' lacks CRLF and Left gets a length of -1.
	''' </summary>
	Private Function Get_CurrentFile_List(ByRef Inp As String) As Boolean
		
		Dim temp_data As String
		Dim pos_a As Integer
		Dim pos_y As Integer
		Dim n As Short
		Dim d As Integer
		Dim t As Integer
		
		On Error GoTo Errchk
		
		' The start marker is 17 characters long, so adding 19 also skips the two characters that
		' follow it.
		pos_a = InStr(Inp, "/YIM-FILE-LIST S/") + 19
		pos_y = InStr(Inp, "/YIM-FILE-LIST E/")
		temp_data = Mid(Inp, pos_a, pos_y - pos_a)
		
		d = 1
		n = 0
		' d counts the characters consumed since pos_a and grows by each line length plus CRLF.
		' For "A.BIN" + CRLF, t = 6, pcfile(0) = "A.BIN" and d goes from 1 to 8.
		Do While pos_a + d < pos_y
			
			' At most 2048 entries are kept, and further lines are dropped. In command mode the
			' message is held in FileFolder_Full, where a later send error path reports it in
			' place of the timeout text. The function still returns True in this case.
			If n >= 2048 Then
				If command_mode > 0 Then
					FileFolder_Full = "206:Current Module File Full"
				Else
					System.Windows.Forms.MessageBox.Show("206:Current Module File Full." & vbCrLf & "Some Files are not Displayed." & vbCrLf & "Please Purge some Files.", "Communication Check", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
				End If
				Exit Do
			End If
			
			t = InStr(temp_data, vbCrLf)
			pcfile(n) = Trim(Strings.Left(temp_data, t - 1))
			
			temp_data = Strings.Right(temp_data, Len(temp_data) - t - 1)
			d = d + t + 1
			n = n + 1
		Loop 
		
		Get_CurrentFile_List = True
		Exit Function
		
Errchk: 
		Get_CurrentFile_List = False
		
	End Function 
End Class

' Sends commands to a NETIMPRESS device and collects its replies, and fills the form's controls
' from the parameter record M_ParaChr. Command_Send4 reads a short reply one Receive at a time
' until "]", "%" or a timeout. Command_Send5 sends its command through Command_Send2A and streams
' the long reply into a file until an end record, a marker or an error arrives. Both first defer
' to Dummy_Recv while Dummy_Cmd_Flag is set, and both use the time_out flag with Timer1.
' command_mode decides whether an error goes into command_err or a message box. CRT_Set turns
' stored hex offsets into absolute addresses and then calls the section fillers in a fixed order.
Imports System.Text

Partial Friend Class formRemote
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the whole reply, or "" on a timeout, on a pending timeout from Dummy_Recv, or when
    ''' "&lt;" arrives in command mode.
    ''' </summary>
    Function Command_Send4(ByRef command As String) As String
        Dim Temp, Recv_Buff As String
        Dim temp_len As Short
        Dim rc As Boolean

        Dim retc As DialogResult
        Const EOM As String = "]"
        Const NRM As String = "<"
        Const ERR_RES As String = "%"
        Const Dum_Start As String = "[C]"
        Const Dum_End As String = "[D]"

        KA_Exec_Type = "FUN"
        Dim RCV_Data As String = ""

        ' A False result from Dummy_Recv hands back a held reply without sending anything. Error
        ' text is the part before "%", so "123:Bad%" becomes "123:Bad".
        If Dummy_Cmd_Flag = True Then
            rc = Dummy_Recv(RCV_Data)
            If rc = False Then
                If RCV_Data = "111:NETIMPRESS Time Out 01" & ERR_RES Then
                    Command_Send4 = ""
                Else
                    Command_Send4 = RCV_Data
                    If command_mode > 0 Then
                        command_err = Strings.Left(RCV_Data, InStr(RCV_Data, ERR_RES) - 1)
                    Else
                        MessageBox.Show(Strings.Left(RCV_Data, InStr(RCV_Data, ERR_RES) - 1), "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    End If
                    Command_Send4 = RCV_Data
                End If
                tout_err_msg = Strings.Left(RCV_Data, InStr(RCV_Data, ERR_RES) - 1)
                Exit Function
            End If
        End If

        ' Clears the receive buffer so stale bytes are not read as part of this reply.
        BufferClear(1)

        'CMD Send
        Recv_Buff = ""
        temp_len = Len(command)

        Send(1, command)


        ' Each reset reloads over_min and restarts the 60000 ms timer; the loop itself only
        ' watches time_out.
        over_min = Time_Out_Set_Fun - 1

        Timer1.Interval = 60000
        time_out = False
        Timer1.Enabled = True

        'CMD Receive
        Do
            ' InStr gives a position, and any non-zero position counts as true here. The loop ends
            ' on "]", on "%", or on a timeout.
            If InStr(Recv_Buff, EOM) Or InStr(Recv_Buff, ERR_RES) Or time_out = True Then
                Timer1.Enabled = False
                Exit Do
            End If

            ' Outside command mode a "<" is ignored and reading goes on.
            If InStr(Recv_Buff, NRM) <> 0 Then
                If command_mode > 0 Then
                    command_err = "901:Folder is not selected."
                    GoTo label_1
                End If
            End If
            Temp = ""

            ' The timer restarts after every successful Receive, so a timeout measures silence,
            ' not total time.
            If Receive(1, 1, Temp) = True Then
                Timer1.Enabled = False

                Recv_Buff = Recv_Buff & Temp

                over_min = Time_Out_Set_Fun - 1

                Timer1.Interval = 60000
                time_out = False
                Timer1.Enabled = True

            End If
        Loop

        ' DBG_FFG decides whether "@" is sent back after a terminated reply.
        If InStr(Recv_Buff, EOM) Or InStr(Recv_Buff, ERR_RES) Or InStr(Recv_Buff, Dum_End) Then
            If DBG_FFG = False Then
                rc = True
            Else
                rc = Send(1, "@")
            End If
        End If

        ' A "[D]" in the reply sets Dummy_Cmd_Flag, so the next call goes through Dummy_Recv
        ' first.
        If InStr(Recv_Buff, Dum_End) <> 0 Then Dummy_Cmd_Flag = True

        Timer1.Enabled = False

        ' One more Receive after the loop picks up bytes that came after the terminator.
        Temp = ""
        If Receive(1, 0, Temp) = True Then Recv_Buff = Recv_Buff & Temp


        If time_out = True Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        Else
            If InStr(Recv_Buff, ERR_RES) <> 0 Then
                If command_mode > 0 Then
                    command_err = Strings.Left(Recv_Buff, InStr(Recv_Buff, ERR_RES) - 1)
                Else
                    ' Shows only the text between the first line feed and "%". For
                    ' "ABC"+LF+"12:Err%", Len is 11 and the LF is at 4, so Right gives "12:Err%"
                    ' and Left(…, 11-1-4=6) gives "12:Err".
                    If InStr(Recv_Buff, vbLf) <> 0 Then
                        retc = MessageBox.Show(Strings.Left(Strings.Right(Recv_Buff, Len(Recv_Buff) - InStr(Recv_Buff, vbLf)), InStr(Recv_Buff, ERR_RES) - 1 - InStr(Recv_Buff, vbLf)), "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Hand)

                    ElseIf InStr(Recv_Buff, "/") = 1 Then
                        retc = MessageBox.Show(Strings.Left(Strings.Right(Recv_Buff, Len(Recv_Buff) - 1), InStr(Recv_Buff, ERR_RES) - 2), "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Else
                        retc = MessageBox.Show(Strings.Left(Recv_Buff, InStr(Recv_Buff, ERR_RES) - 1), "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    End If
                End If
                Reset_ESC()
            End If

            ' The returned text still holds its terminator and any error marker.
            Command_Send4 = Recv_Buff
            Exit Function
        End If

' Reached on the "<" case and on a timeout.
label_1:
        KA_Exec_Type = "NRM"
        Command_Send4 = ""
    End Function
    ''' <summary>
    ''' Returns the text after the end record, the trimmed error text, or "" on abort or timeout;
    ''' the output file is deleted on error or abort.
    ''' </summary>
    Function Command_Send5(ByRef command As String, ByRef data As String) As String
        Dim Recv_Buff, temp, RetValue, ch, sFileName As String
        Dim retc As DialogResult
        Dim position, len1, loopCellLoop As Long
        Dim total_del As Double
        Dim Check3 As Long
        Dim sw As System.IO.StreamWriter = Nothing
        Const REQ As String = "<"
        Const ERR_RES As String = "%"
        Const Dum_Start As String = "[C]"
        Const Dum_End As String = "[D]"
        Dim rc As Boolean

        KA_Exec_Type = "FUN"
        ' Any runtime error jumps to label_1, which closes the writer, deletes the file and
        ' returns "".
        On Error GoTo label_1
        RetValue = ""
        If Dummy_Cmd_Flag = True Then
            rc = Dummy_Recv(RetValue)
            If rc = False Then
                If RetValue = "111:NETIMPRESS Time Out 01" & ERR_RES Then
                    Command_Send5 = ""
                Else
                    Command_Send5 = RetValue
                    If command_mode > 0 Then
                        command_err = Strings.Left(RetValue, InStr(RetValue, ERR_RES) - 1)
                    Else
                        MessageBox.Show(Strings.Left(RetValue, InStr(RetValue, ERR_RES) - 1), "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    End If
                    Command_Send5 = RetValue
                End If
                tout_err_msg = Strings.Left(RetValue, InStr(RetValue, ERR_RES) - 1)
                Exit Function
            End If
        End If

        BufferClear(1)

        ' Expected character count for progress: F_F5_F "00000000" and F_F5_L "00000100" give
        ' (256-0)*3 = 768.
        len1 = (CInt64("&H0" & F_F5_L.Text) - (CInt64("&H0" & F_F5_F.Text))) * 3

        File.ProgressBar1.Style = ProgressBarStyle.Continuous
        File.ProgressBar1.Value = 0
        File.ProgressBar1.Visible = True

        Recv_Buff = ""
        temp = ""
        Check3 = 0
        total_del = 0
        RetValue = ""

        ' A result of 1 from Command_Send2A abandons the transfer.
        If Command_Send2A(command) = 1 Then GoTo label_1
        'CMD Send
        If Me.oFormat.SelectedIndex = 0 Then
            ch = ":00000001FF"
        Else
            ch = "S9030000FC"
        End If

        ' An existing file has its attributes cleared before Kill, and then the file is reopened
        ' for appending as ASCII.
        sFileName = Dir(data)
        If sFileName <> "" Then
            SetAttr(data, vbNormal)
            Kill(data)
        End If
        sw = New IO.StreamWriter(data, True, Encoding.ASCII)
        over_min = Time_Out_Set_Fun - 1
        Timer1.Interval = 60000
        time_out = False
        Timer1.Enabled = True
        ' Reply text already captured by Command_Send2A is put ahead of the socket data.
        If cmdsend2rcvdata <> "" Then Recv_Buff = cmdsend2rcvdata : cmdsend2rcvdata = "" Else Recv_Buff = ""

        Do
            System.Windows.Forms.Application.DoEvents()
            temp = ""

            ' Takes all available bytes straight from the socket and restarts the timer.
            If WinSock1(socket_no).BytesReceived >= 1 Then
                temp = ""
                WinSock1(socket_no).GetData(temp, 0, -1)
                Timer1.Enabled = False
                over_min = Time_Out_Set_Fun - 1
                Timer1.Interval = 60000
                time_out = False
                Timer1.Enabled = True
            End If
            Recv_Buff &= temp
            ' Flushes at 32768 characters, on "[C]", or when the new chunk holds "%". With markers
            ' present, the text up to the end record is written and the rest is returned; with no
            ' end record, nothing from that buffer is written.
            If Len(Recv_Buff) >= 32768 Or InStr(Recv_Buff, Dum_Start) Or InStr(temp, ERR_RES) Then
                If (InStr(Recv_Buff, Dum_Start)) Or InStr(Recv_Buff, ERR_RES) Or (InStr(Recv_Buff, Dum_End)) Then
                    If InStr(Recv_Buff, ch) = 0 Then
                        RetValue = Recv_Buff
                    Else
                        ' With ch 11 characters long and found at 5, position is 15, so the file
                        ' gets characters 1–15 and RetValue starts at 16.
                        position = InStr(Recv_Buff, ch) + Len(ch) - 1
                        RetValue = Mid$(Recv_Buff, position + 1)
                        Recv_Buff = Strings.Left(Recv_Buff, position)
                        sw.WriteLine(Recv_Buff)
                    End If

                    Exit Do
                Else
                    System.Windows.Forms.Application.DoEvents()
                    Timer1.Enabled = False

                    sw.Write(Recv_Buff)
                    total_del = total_del + Len(Recv_Buff)
                    ' A zero expected length is replaced by the first chunk's size, which avoids
                    ' dividing by zero; progress then starts at 100.
                    If len1 = 0 Then
                        len1 = total_del
                    End If

                    If File_ACT = "FUNC 42" Then
                        ' A percentage such as 384/768 gives 50. The bar moves only when this
                        ' rises more than one point past the last shown value, and it is capped at
                        ' 100.
                        loopCellLoop = (total_del / len1) * 100
                        If loopCellLoop > Check3 + 1 Then
                            If loopCellLoop > 100 Then
                                File.ProgressBar1.Value = 100
                            Else
                                File.ProgressBar1.Value = loopCellLoop
                            End If
                            Check3 = loopCellLoop
                            System.Windows.Forms.Application.DoEvents()
                        End If
                    End If

                    If time_out = True Then
                        Exit Do
                    End If
                    over_min = Time_Out_Set_Fun - 1
                    Timer1.Interval = 60000
                    time_out = False
                    Timer1.Enabled = True
                    System.Windows.Forms.Application.DoEvents()
                End If

                Recv_Buff = ""
            End If
            If time_out = True Then Exit Do
        Loop
        Timer1.Enabled = False
        sw.Close()
        If InStr(RetValue, Dum_Start) <> 0 Or InStr(RetValue, ERR_RES) <> 0 Or InStr(RetValue, Dum_End) <> 0 Then
            Dim t1 As Date = Date.Now.ToString("yyyy/MM/dd HH:mm:ss.fff")
            If DBG_FFG = False Then
                rc = True
            Else
                rc = Send(1, "@")
            End If
        End If

        If InStr(RetValue, Dum_End) <> 0 Then Dummy_Cmd_Flag = True
        If Receive(1, 0, temp) = True Then RetValue = RetValue & temp

        If time_out = True Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
            GoTo label_1
        End If

        ' Scans back from "%" to the nearest ":" and keeps the text from four characters before
        ' it. "AB0123:Bad%" has its colon at 7 and "%" at 11, so it keeps Mid(3, 9) = "0123:Bad%".
        ' With no colon the text starts at 1.
        If InStr(RetValue, ERR_RES) <> 0 Then
            Const loop1 As Long = 4
            position = InStr(RetValue, ERR_RES)
            For loopCellLoop = position - 1 To 1 Step -1
                If Mid(RetValue, loopCellLoop, 1) = ":" Then Exit For
            Next
            RetValue = Mid(RetValue, Math.Max(loopCellLoop - loop1, 1), position - Math.Max(loopCellLoop - loop1, 1) + 1)

            If command_mode > 0 Then
                command_err = Strings.Left(RetValue, InStr(RetValue, ERR_RES) - 1)
            Else
                retc = MessageBox.Show(Strings.Left(RetValue, InStr(RetValue, ERR_RES) - 1), "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If
            Reset_ESC()
            Kill(data) 'Delete File
        End If

        If File_ACT = "FUNC 42" Then
            File.ProgressBar1.Value = 100
        End If

        Return RetValue
label_1:
        KA_Exec_Type = "NRM"
        If sw IsNot Nothing Then sw.Close()
        If System.IO.File.Exists(data) Then Kill(data) 'Delete File
        Return ""
    End Function

    ''' <summary>
    ''' MAX_adr is first + size - 1 as 8 hex digits: first "00010000" and size "00008000" give
    ''' "00017FFF".
    ''' </summary>
    Sub CRT_Set()
        Dim max_address As Long
        CNT_CD.Text = ByteToMoji(M_ParaChr.s_code)
        MP_NM.Text = ByteToMoji(M_ParaChr.s_mp_no)
        MIN_adr = M_ParaChr.s_mcu_first
        max_address = CInt64("&H" & M_ParaChr.s_tgt_buf_size) + CInt64("&H" & M_ParaChr.s_mcu_first) - 1
        MAX_adr = Strings.Right("00000000" & Hex$(max_address), 8)

        ' Only channels "0001" and "0002" get a label; any other value blanks it.
        Select Case Probe_channel
            Case "0001"
                lbl_ProbeInfo.Text = "PROBE1"
            Case "0002"
                lbl_ProbeInfo.Text = "PROBE2"
            Case Else
                lbl_ProbeInfo.Text = ""
        End Select
        If BackLight = "0001" Then
            cmdBacklight.Text = "ON"
        Else
            cmdBacklight.Text = "OFF"
        End If
        CRTset_ITF() 'Interface Parameters
        CRTset_Basic() 'Basic Information
        CRTset_Target1() 'Target 1
        CRTset_Target2() 'Target 2
        CRTset_Licence() 'Licence
        CRTset_Transfer() 'Transffed
        CRTset_Version() 'Version
    End Sub
    Sub CRTset_ITF()

        On Error Resume Next

    End Sub

    ''' <summary>
    ''' Resume Next makes a bad hex field skip only its own line, so that control keeps its old
    ''' text.
    ''' </summary>
    Sub CRTset_Basic()
        Dim i As Short
        Dim temp_address_mcu_first As Long
        On Error Resume Next
        temp_address_mcu_first = CInt32("&H" & M_ParaChr.s_mcu_first)

        ' A file_list of 1 skips the file refresh. A current file name starting "00" counts as
        ' none.
        If file_list <> 1 Then
            If Strings.Left(M_ParaChr.s_current_file2, 2) <> "00" Then
                C_file.Text = ByteToMoji(M_ParaChr.s_current_file2)

            Else
                C_file.Text = ""
                ToolTip1.SetToolTip(C_file, "")
            End If
            PC_file.Items.Clear()
            i = 0
            ' Stops at the first empty entry or after 2049 entries (indices 0–2048).
            Do While pcfile(i) <> ""
                PC_file.Items.Add(pcfile(i))
                i = i + 1
                If i >= 2049 Then
                    Exit Do
                End If
            Loop
        End If
        ' Stored offsets become absolute addresses by adding mcu_first; the RAM disk size is not
        ' offset. BA_F5_F and BA_F5_L get copies of the range.
        F_F5_F.Text = Strings.Right("00000000" & Hex$(CInt64("&H" & M_ParaChr.s_out_first) + temp_address_mcu_first), 8)
        F_F5_L.Text = Strings.Right("00000000" & Hex$(CInt64("&H" & M_ParaChr.s_out_last) + temp_address_mcu_first), 8)
        BA_F5_F.Text = Me.F_F5_F.Text
        BA_F5_L.Text = Me.F_F5_L.Text

        F_F0_F.Text = Strings.Right("00000000" & Hex$(CInt64("&H" & M_ParaChr.s_adset_first) + temp_address_mcu_first), 8)
        F_F0_L.Text = Strings.Right("00000000" & Hex$(CInt64("&H" & M_ParaChr.s_adset_last) + temp_address_mcu_first), 8)

        Ram_disk_faddr.Text = Strings.Right("00000000" & Hex$(CInt64("&H" & M_ParaChr.s_ram_disk_first) + temp_address_mcu_first), 8)
        Ram_disk_size.Text = Strings.Right("00000000" & Hex$(CInt64("&H" & M_ParaChr.s_ram_disk_size)), 8)
        ' A mode number past the end of the list disables the box instead of selecting it.
        If Verify_MODE.Items.Count < Val(M_ParaChr.s_read_verify_mode) + 1 Then
            Verify_MODE.Enabled = False
        Else
            Verify_MODE.SelectedIndex = Val(M_ParaChr.s_read_verify_mode)
        End If
    End Sub
    ''' <summary>
    ''' When trimming, keeps only the CrLf-separated lines that contain "行", each ending in CrLf; an
    ''' empty trace or one with no such line gives "". Otherwise the trace is left as it was.
    ''' </summary>
    Public Sub fnc_trim_trace(ByRef trace As String, flg_trim As Boolean)
        Dim textvaja() As String
        Dim len As String = ""

        If flg_trim Then
            textvaja = Split(trace, vbCrLf)

            For Each txt As String In textvaja
                If InStr(txt, "行") <> 0 Then
                    len += txt + vbCrLf
                End If
            Next
        Else
            len = trace
        End If

        trace = len
    End Sub
End Class

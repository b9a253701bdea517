' Form code that drives a remote device over sockets: it frames and sends command files, waits for
' replies, logs them and chains the next file, and it fetches file lists into list boxes and the
' tree view. exec_univ_cmd sends one file's commands. When EVENT_STATUS is 91 it leaves the reply
' to new_univ_cmd_exec_END, which reads IRQ_Data, logs it, then loads and sends the next
' univcmd_file entry until the list ends or sixteen files have run. The two share the flags
' time_out, winsock_complete, EVENT_STATUS, IRQ_Data and Univcmdfile_Cnt. Throughout, a positive
' command_mode stores errors in command_err or FileFolder_Full instead of showing dialogs.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class formRemote
    Inherits System.Windows.Forms.Form

#Region "メンバ変数"

#End Region

#Region "Function Section"

    ''' <summary>
    ''' Sends one file's command rows to the device and returns an error text, or "" on success or
    ''' when the reply is left to new_univ_cmd_exec_END. The caller must already have filled
    ''' univcmd_buf, with column 0 empty after the last row.
    ''' </summary>
    Private Function exec_univ_cmd(ByRef univcmd_buf(,) As String) As String
        On Error GoTo err_handler
        Dim send_strs, recv_strs As String
        Dim retval, i, j As Short
        Dim temp_str, temp_recv_str As String
        temp_recv_str = ""
        exec_univ_cmd = ""
        send_strs = "V02" & vbCr & "V" & vbCr

        ' The line is reset and the start request "V02" is sent before any data, so a failed reset
        ' or an unsupported request ends the call before the socket is used.
        Call BufferClear(1)
        If Reset_ESC2() = 0 Then
            exec_univ_cmd = "110:Can not Connected to NETIMPRESS. 00"
            Exit Function
        End If

        retval = Command_Send2A(send_strs)
        If retval <> 0 Then
            ' A device that rejects the start request is reported as code 121, whether the text is
            ' the unsupported-command message or contains "1007"; any other failure returns the
            ' transport's own message.
            If tout_err_msg = "999:Unspported Command." Or InStr(tout_err_msg, "1007") <> 0 Then
                Return "121:Command Not Support"
            Else
                Return tout_err_msg
            End If
        End If

        '前にコマンドデータを整形
        send_strs = ""
        ' Joins each row's columns 0 and 1 and then columns 2 to 255 until the first empty cell.
        ' Rows stop at the first empty column 0, or after row 63.
        For i = 0 To 63
            If univcmd_buf(i, 0) = "" Then
                Exit For
            Else
                send_strs &= univcmd_buf(i, 0)
                send_strs &= univcmd_buf(i, 1)
                For j = 2 To 255
                    If univcmd_buf(i, j) <> "" Then
                        send_strs &= univcmd_buf(i, j)
                    Else
                        Exit For
                    End If
                Next
            End If
        Next
        ' Prefixes the payload length, counting the trailing "##", as 16 zero-padded hex digits.
        ' For example, a 10-character payload gives Hex(12) = "C", so the frame is
        ' "000000000000000C" + payload + "##".
        send_strs = Microsoft.VisualBasic.Right("0000000000000000" & Hex(Len(send_strs) + 2), 16) & send_strs & "##"

        over_min = Time_Out_Set_Dev - 1
        Timer1.Interval = 60000     '1min
        time_out = False
        Timer1.Enabled = True
        winsock_complete = False
        WinSock1(socket_no).SendData(send_strs)
        ' Busy-waits while pumping messages so the socket's send-complete event and Timer1's tick
        ' can set winsock_complete or time_out.
        Do
            If winsock_complete = True Or time_out = True Then
                Timer1.Enabled = False
                Exit Do
            End If
            System.Windows.Forms.Application.DoEvents()
        Loop
        If time_out Then
            exec_univ_cmd = "111:NETIMPRESS Time Out 01"
            Exit Function
        End If

        ' Status 91 means the device has already sent its answer, so IRQ_Data is cleared and
        ' IRQ_Flag is raised for the completion path to fill and process.
        If EVENT_STATUS = 91 Then '応答Data受信完了(Answer back Data Receive Complete)
            IRQ_Data = ""
            IRQ_Flag = True
        End If
        over_min = Time_Out_Set_Dev - 1
        Timer1.Interval = 60000     '1min
        time_out = False
        Timer1.Enabled = True

        recv_strs = ""
        ' Returning "" here lets new_univ_cmd_exec_END handle the answer; the timer armed just
        ' above stays running for that wait.
        If EVENT_STATUS = 91 Then
            exec_univ_cmd = ""
            Exit Function
        End If

        ' Collects reply chunks, sending a NUL after each chunk, until "[C]", "%" or "[D]"
        ' appears. It then sends "@". On timeout a "%"-terminated message is put in recv_strs so
        ' the later parsing treats it like a device error.
        Do
            System.Windows.Forms.Application.DoEvents()
            If time_out Then
                recv_strs = "111:NETIMPRESS Time Out 01 %"
                Exit Do
            End If
            If WinSock1(socket_no).BytesReceived > 0 Then
                WinSock1(socket_no).GetData(temp_recv_str, 0, -1)
                recv_strs &= temp_recv_str
                Call Send(1, vbNullChar)
            End If
            System.Windows.Forms.Application.DoEvents()

            If InStr(recv_strs, "[C]") <> 0 Or InStr(recv_strs, "%") <> 0 Or InStr(recv_strs, "[D]") <> 0 Then
                retval = Send(1, "@")
                Exit Do
            End If
        Loop

        If InStr(recv_strs, "[D]") <> 0 Then
            Dummy_Cmd_Flag = True
        End If

        Timer1.Enabled = False

        If InStr(recv_strs, "[C]") <> 0 Or InStr(recv_strs, "%") <> 0 Or InStr(recv_strs, "[D]") <> 0 Then
            If InStr(recv_strs, "[C]") <> 0 Or InStr(recv_strs, "[D]") <> 0 Then
            End If
        End If

        ' The text before "##" is the log body, and the text between "##" and "%" is the error.
        ' For example, "abc##E1 %" gives Mid(s, 6, 9-4-2) = "E1 ". A reply of "abc##%" gives "",
        ' which callers read as success.
        If InStr(recv_strs, "##") <> 0 Then
            temp_str = Microsoft.VisualBasic.Left(recv_strs, InStr(recv_strs, "##") - 1)
            If InStr(recv_strs, "%") <> 0 Then
                exec_univ_cmd = Mid(recv_strs, InStr(recv_strs, "##") + 2, InStr(recv_strs, "%") - InStr(recv_strs, "##") - 2)  '2004.11.11

            End If

            temp_str = "/*" & univcmd_file(Univcmdfile_Cnt) & "*/" & vbCrLf & temp_str
            retval = make_log_file(temp_str)
            If retval = False Then
                exec_univ_cmd = "802:LOG FILE ERROR"
                Exit Function
            End If

        Else
            ' A reply without "##", including the timeout text, is returned whole as the error.
            exec_univ_cmd = recv_strs
            Exit Function
        End If

        Exit Function
err_handler:
        exec_univ_cmd = "801:UNIV COMMAND EXEC ERROR"
    End Function

    ''' <summary>
    ''' Appends strdata to the Univcmd_Log file while holding a read/write lock. Print adds no line
    ''' terminator, so callers supply any line breaks. Returns False if opening or writing fails.
    ''' </summary>
    Private Function make_log_file(ByRef strdata As String) As Boolean
        On Error GoTo err_handler

        Dim fileno As Short
        fileno = FreeFile()
        FileOpen(fileno, Univcmd_Log, OpenMode.Append, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
        Print(fileno, strdata)
        FileClose(fileno)
        make_log_file = True
        Exit Function
err_handler:
        FileClose(fileno)
        make_log_file = False

    End Function

    ''' <summary>
    ''' Checks that strLog is a usable log path and deletes any existing file there, so later
    ''' appends start from an empty log. A path with no backslash returns the default False.
    ''' </summary>
    Private Function check_log_file(ByRef strLog As String) As Boolean
        On Error GoTo err_handler
        Dim filpath As String
        filpath = ""
        If InStr(strLog, "\") = 0 Then
            Exit Function
        End If
        If check_pathname(strLog) = False Then
            GoTo err_handler
        End If
        Dim i, strlen As Short
        strlen = Len(strLog)
        For i = strlen To 1 Step -1
            If Mid(strLog, i, 1) = "\" Then
                filpath = Microsoft.VisualBasic.Left(strLog, i)
                Exit For
            End If
        Next
        ' A doubled backslash anywhere in the folder part is rejected, as is a folder that Dir
        ' cannot find.
        If InStr(filpath, "\\") <> 0 Then
            GoTo err_handler
        End If
        If Dir(filpath, FileAttribute.Directory) = "" Then
            GoTo err_handler
        End If

        ' An existing read-only or hidden file is refused rather than deleted; any other existing
        ' file is removed.
        If Dir(strLog, FileAttribute.Normal Or FileAttribute.ReadOnly Or FileAttribute.Hidden) <> "" Then
            Dim Attr As Short
            Attr = GetAttr(strLog)
            If Attr And FileAttribute.ReadOnly Then GoTo err_handler   'FileAttribute.ReadOnly
            If Attr And FileAttribute.Hidden Then GoTo err_handler   'FileAttribute.Hidden
            Kill(strLog)
        End If
        Return True
err_handler:
        Return False
    End Function

    ''' <summary>
    ''' Completion handler for a file sent by exec_univ_cmd. It logs the device's answer in IRQ_Data
    ''' and either sends the next file or finishes the run and restores the univ_cmd dialog.
    ''' Univcmdfile_Cnt already points past the file just answered, which is why the log uses index
    ''' Univcmdfile_Cnt - 1.
    ''' </summary>
    Public Sub new_univ_cmd_exec_END()

        Dim univ_cmd_buf(63, 255) As String 'File Name and File data
        Dim i As Short
        Dim send_str, temp_str, err_str, file_name As String
        Dim ret As Boolean
        Dim response As Windows.Forms.DialogResult
        On Error GoTo err_handler
        i = 0
        ' IRQ_Data is taken and cleared before the "@" acknowledgement, so a later answer cannot
        ' be confused with this one.
        temp_str = IRQ_Data
        IRQ_Data = ""
        ret = Send(1, "@")
        If InStr(temp_str, "[D]") <> 0 Then
            Dummy_Cmd_Flag = True
        End If
        If InStr(temp_str, "[C]") <> 0 Or InStr(temp_str, "[D]") <> 0 Then

        End If
        If InStr(temp_str, "##") <> 0 Then
            send_str = Microsoft.VisualBasic.Left(temp_str, InStr(temp_str, "##") - 1)
            file_name = get_file_name(univcmd_file(Univcmdfile_Cnt - 1))
            send_str = "/*" & univcmd_file(Univcmdfile_Cnt - 1) & "*/" & vbCrLf & send_str
            ret = make_log_file(send_str)
            If ret = False Then
                temp_str = "802:LOG FILE ERROR" & " %"
                i = 1
                GoTo Err_Proc1
            Else
                If InStr(temp_str, "%") <> 0 Then
                    ' Keeps only the text between "##" and "%", then appends " %" so every error
                    ' path ends in "%". The final step strips that last character.
                    temp_str = Mid(temp_str, InStr(temp_str, "##") + 2, InStr(temp_str, "%") - InStr(temp_str, "##") - 2) & " %"

                    i = 1
                    GoTo Err_Proc1
                End If

            End If
        Else
            If InStr(temp_str, "%") <> 0 Then
                i = 1
                GoTo Err_Proc1
            End If
        End If
        ' After sixteen files the chain stops without error, before univcmd_file is indexed with
        ' the counter.
        If Univcmdfile_Cnt = 16 Then
            Call Reset_ESC2()
            GoTo Err_Proc1
        End If

        If univcmd_file(Univcmdfile_Cnt) <> "" Then
            '全データをクリア
            System.Array.Clear(univ_cmd_buf, 0, univ_cmd_buf.Length)

            'データを取得
            err_str = get_univ_cmd(univ_cmd_buf)
            If err_str <> "" Then
                i = 1
                temp_str = err_str & " %"
                GoTo Err_Proc1
            End If
            'ファイルコマンドを実行
            err_str = exec_univ_cmd(univ_cmd_buf)
            If err_str <> "" Then
                i = 1
                temp_str = err_str & " %"
                GoTo Err_Proc1
            End If
            Univcmdfile_Cnt = Univcmdfile_Cnt + 1
            Exit Sub
        Else
            Call Reset_ESC2()
            GoTo Err_Proc1
        End If

' Common exit. i is 1 only for errors, and only then is the error stored, shown, and the line
' reset. The status and dialog restore below run on every finish.
Err_Proc1:

        If i <> 0 Then
            ' Drops the trailing "%"; for example, "802:LOG FILE ERROR %" becomes "802:LOG FILE
            ' ERROR ".
            command_err = Microsoft.VisualBasic.Left(temp_str, Len(temp_str) - 1)
            If command_mode = 0 Then
                response = System.Windows.Forms.MessageBox.Show(command_err, "NETIMPRESS Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End If
            Call Reset_ESC()
            System.Threading.Thread.Sleep(500)
            Call BufferClear(1)
            UNIV_opt1 = ""
            UNIV_opt2 = ""
        End If

        ' In command mode the status becomes STS_FILE_CMD_ERR whether or not i is set; otherwise
        ' it returns to MNL_WAIT. command_mode is then cleared.
        If command_mode > 0 Then
            EVENT_STATUS = STS_FILE_CMD_ERR '255
        Else
            EVENT_STATUS = MNL_WAIT '0
        End If
        command_mode = 0

        univ_cmd.Text1.Enabled = True
        univ_cmd.Text2.Enabled = True
        univ_cmd.Text3.Enabled = True
        univ_cmd.Text4.Enabled = True
        univ_cmd.exec.Enabled = True
        univ_cmd.cancel.Enabled = True
        univ_cmd.Cursor = System.Windows.Forms.Cursors.Default
        univ_cmd.Hide()
        Exit Sub

err_handler:
        temp_str = "801:UNIV COMMAND EXEC ERROR %"
        i = 1
        GoTo Err_Proc1
    End Sub

    '/YFL  File List Format change
    Public Function func_97() As Boolean
        On Error GoTo err_handler
        Dim recv_strs, send_strs As String
        Dim i As Long
        Dim file_len As Integer

        Dim recv_str_cur As String  'Current Directory
        Dim recv_str_root As String 'Root Directory

        Dim ptr_start As Integer
        Dim ptr_end As Integer
        Dim int_wk As Long

        If Ex_exec_flg = True Then
            send_strs = "U972"
        Else
            send_strs = "U971"
        End If
        send_strs = send_strs & vbCr & "U" & vbCr
        recv_strs = Command_SendA(send_strs)

        If recv_strs = "" Then
            Exit Function
        Else
            If InStr(recv_strs, "%") <> 0 Then
                Exit Function
            End If
            If Ex_exec_flg = False Then

                '前のデータがクリアできていない場合があるため
                PC_file.Items.Clear()
                ' The old list, array and tree children are cleared first, so an aborted earlier
                ' listing cannot leave stale names behind.
                System.Array.Clear(pcfile, 0, pcfile.Length)
                frmTreeView.NodeClear(frmTreeView.SelectedNode, 9)
                C_file.Text = Trim(Microsoft.VisualBasic.Left(recv_strs, 255))

                ' When FileFolder_List_Flag is set, Get_CurrentFile_List fills pcfile, and names
                ' are copied until the first empty slot or 2048 entries.
                If FileFolder_List_Flag Then
                    If Get_CurrentFile_List(recv_strs) = False Then
                        Exit Function
                    End If

                    i = 0
                    Do
                        If pcfile(i) = "" Then Exit Do
                        PC_file.Items.Add(pcfile(i))
                        i = i + 1
                    Loop Until i >= 2048

                Else
                    ' The +19 skips the 17-character start marker plus the two characters after
                    ' it. The names run from there up to the end marker.
                    ptr_start = InStr(recv_strs, "/YIM-FILE-LIST S/") + 19
                    ptr_end = InStr(recv_strs, "/YIM-FILE-LIST E/")
                    recv_str_cur = Mid(recv_strs, ptr_start, ptr_end - ptr_start)
                    file_len = 1
                    i = 0
                    ' Each pass takes the trimmed text before the first CRLF as one name and drops
                    ' that name and the CRLF. For example, with "A.prg" + CRLF remaining, int_wk
                    ' is 6 and file_len grows by 7, staying in step with the text consumed. If no
                    ' CRLF is left, Left gets a negative length and the error handler returns
                    ' False.
                    Do While (ptr_start + file_len) < ptr_end
                        ' With 2048 names already stored, command mode records code 206 and gives
                        ' up. Interactive mode warns once and keeps the truncated list.
                        If i >= 2048 Then
                            If command_mode > 0 Then
                                FileFolder_Full = "206:Current Module File Full"
                                Exit Function
                            Else
                                System.Windows.Forms.MessageBox.Show("206:Current Module File Full." & vbCrLf & "Some Files are not Displayed." & vbCrLf & "Please Purge some Files", "File List", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                                Exit Do
                            End If
                        End If
                        int_wk = InStr(recv_str_cur, vbCrLf)
                        pcfile(i) = Trim(Microsoft.VisualBasic.Left(recv_str_cur, int_wk - 1))
                        recv_str_cur = Microsoft.VisualBasic.Right(recv_str_cur, Len(recv_str_cur) - int_wk - 1)
                        PC_file.Items.Add(pcfile(i))
                        file_len = file_len + int_wk + 1
                        i = i + 1
                    Loop
                End If

                For int_wk = 0 To PC_file.Items.Count - 1
                    frmTreeView.FileAdd(frmTreeView.SelectedNode, PC_file.Items(int_wk).ToString)
                Next

            Else
                '前のデータがクリアできていない場合があるため
                R_list.Items.Clear()
                System.Array.Clear(rtfile, 0, rtfile.Length)
                ' In command mode with display enabled, the root node is selected first so the
                ' clear and the fill below act on the root.
                If command_mode > 0 And command_disp Then
                    frmTreeView.SelectedNode = frmTreeView.RootNode
                End If
                frmTreeView.NodeClear(frmTreeView.SelectedNode, 2)
                If FileFolder_List_Flag Then
                    If Get_RootFile_List(recv_strs) = False Then
                        Exit Function
                    End If

                    i = 0
                    Do
                        If rtfile(i) = "" Then Exit Do
                        R_list.Items.Add(rtfile(i))
                        i = i + 1
                    Loop Until i >= 2048

                Else
                    ' The +20 skips the 18-character root start marker plus two characters,
                    ' matching the current-list parse above.
                    ptr_start = InStr(recv_strs, "/ROOT-FILE-LIST S/") + 20
                    ptr_end = InStr(recv_strs, "/ROOT-FILE-LIST E/")
                    recv_str_root = Mid(recv_strs, ptr_start, ptr_end - ptr_start)

                    file_len = 1
                    i = 0
                    Do While (ptr_start + file_len) < ptr_end
                        If i >= 2048 Then
                            If command_mode > 0 Then
                                FileFolder_Full = "205:Control File Full"
                                Exit Function
                            Else
                                System.Windows.Forms.MessageBox.Show("205:Control File Full." & vbCrLf & "Some Files are not Displayed." & vbCrLf & "Please Purge some Files.", "File List", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                                Exit Do
                            End If
                        End If
                        int_wk = InStr(recv_str_root, vbCrLf)
                        rtfile(i) = Trim(Microsoft.VisualBasic.Left(recv_str_root, int_wk - 1))
                        recv_str_root = Microsoft.VisualBasic.Right(recv_str_root, Len(recv_str_root) - int_wk - 1)
                        R_list.Items.Add(rtfile(i))
                        file_len = file_len + int_wk + 1
                        i = i + 1
                    Loop
                End If

                ' The tree is filled with root names only in interactive mode or when command_disp
                ' is set.
                If command_mode <= 0 Or command_disp Then
                    For int_wk = 0 To R_list.Items.Count - 1
                        frmTreeView.FileAdd(frmTreeView.RootNode, R_list.Items(int_wk).ToString)
                    Next
                End If

            End If
            Return True
        End If

        Exit Function
err_handler:
        Exit Function
    End Function

    ''' <summary>
    ''' Shows the load-area frame and preselects option 0 when Ex_exec_flg is set, otherwise option
    ''' 1.
    ''' </summary>
    Public Sub LoadArea_Show()
        File.frmLoadArea.Visible = True
        If Ex_exec_flg = True Then
            File._optLoadArea_0.Checked = True
        Else
            File._optLoadArea_1.Checked = True
        End If
    End Sub

    Public Sub LoadArea_Hide()
        File.frmLoadArea.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the save-area frame. The option mapping is the reverse of LoadArea_Show: option 1 when
    ''' Ex_exec_flg is set, otherwise option 0.
    ''' </summary>
    Public Sub SaveArea_Show()
        NETIMPRESSFile.fraSaveArea.Visible = True
        If Ex_exec_flg = True Then
            NETIMPRESSFile.optSaveArea_1.Checked = True
        Else
            NETIMPRESSFile.optSaveArea_0.Checked = True
        End If
    End Sub

    Public Sub SaveArea_Hide()
        NETIMPRESSFile.fraSaveArea.Visible = False
    End Sub

    Public Sub Dummy_Cmd()
        Timer2.Interval = 1000
        Timer3.Interval = 800
        On Error Resume Next
        Dim temp_str As String
        Call BufferClear(1)
        temp_str = ""
        Call Send(1, Chr(24))
        System.Windows.Forms.Application.DoEvents()
        Call Receive(1, 1, temp_str)
        Timer2.Interval = TIME_OUT_SEC / 2
        Timer3.Interval = TIME_OUT_SEC
    End Sub


#End Region

    '-------------------------------------------------------------------------------
    ' Function: LicenceTab_Enable
    '
    ' Summary:  Licenceタブを編集禁止にする
    '
    ' Arguments:
    '           ByRef blnMode
    '
    ' Returns:  void
    '
    Private Sub LicenceTab_Enable(ByRef blnmode As Boolean)

        ' Sets all three licence buttons to blnmode, so the same routine both locks and unlocks
        ' the tab.
        cmdReadLicence.Enabled = blnmode
        cmdSaveLicence.Enabled = blnmode
        cmdAddLicence.Enabled = blnmode

    End Sub

    '-------------------------------------------------------------------------------
    ' Function: ConfigurationTab_Enable
    '
    ' Summary:  Configlationタブ内のコマンドボタンを編集禁止にする
    '
    ' Arguments:
    '           ByRef blnMode
    '
    ' Returns:  void
    '
    Private Sub ConfigurationTab_Enable(ByRef blnmode As Boolean)

        ' Sets all eight configuration buttons to blnmode together.
        cmdTime.Enabled = blnmode
        cmdProbeSelect.Enabled = blnmode
        cmdLogSetting.Enabled = blnmode
        Command7.Enabled = blnmode
        cmdDIOFilter.Enabled = blnmode
        cmdPldUpdate.Enabled = blnmode
        cmdFirmUpdate.Enabled = blnmode
        cmdProbeUpdate.Enabled = blnmode

    End Sub

    '-------------------------------------------------------------------------------
    ' Function: FCA6_Exec
    '
    ' Summary:  >UCA6コマンド実行を行います。
    '
    ' Arguments:
    '           無し
    '
    ' Returns:  void
    '
    Public Sub FCA6_Exec()

        Dim strCmd As String        '送信コマンド
        Dim strRtn As String        '戻り値

        On Error GoTo err_handler

        ' A failed reset is reported as code 110, stored in command mode or shown otherwise.
        If Reset_ESC() = 0 Then
            If command_mode > 0 Then
                command_err = "110:Can not Connected to NETIMPRESS. 01"
            Else
                System.Windows.Forms.MessageBox.Show("110:Can not Connected to NETIMPRESS. 01", "NETIMPRESS ERROR", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End If
            Exit Sub
        End If

        strCmd = "UCA6" & vbCr & "U" & vbCr & vbCr
        '   戻り値を取得して、エラー表示を行う
        strRtn = Command_SendA(strCmd)
        ' An empty reply means the exchange failed, and tout_err_msg holds the reason.
        If strRtn = "" Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                System.Windows.Forms.MessageBox.Show(tout_err_msg, "Delete All Log Files", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End If
            Exit Sub
        Else
            ' A reply containing "%" ends the call silently. The completion message appears only
            ' when command_mode is negative.
            If InStr(strRtn, "%") <> 0 Then
                Exit Sub
            Else
                If command_mode < 0 Then
                    MessageBox.Show("Delete of log files was finished.", "Delete All Log Files", MessageBoxButtons.OK)
                End If
            End If
        End If
        Exit Sub

err_handler:
        ' Any run-time error is reported as code 126, stored or shown depending on command_mode.
        If command_mode > 0 Then
            command_err = "126:Log file access error."
        Else
            MessageBox.Show("126:Log file access error.", "Delete All Log Files", MessageBoxButtons.OK)
        End If

    End Sub


    '-------------------------------------------------------------------------------
    ' Function: Set_IPAddrCombo
    '
    ' Summary:  IPアドレス、メモ、ポートをResetボタンクリック時にコンボボックスに登録する
    '
    ' Returns:  void
    '
    Private Sub Set_IPAddrCombo()

        Dim i As Short              'ループカウンタ
        Dim blnDup As Boolean       '重複フラグ
        Dim shtDup As Short         '重複行インデックス
        Dim strAddr As String       '入力IPアドレス(表示用)
        Dim strMemo As String       '入力MEMO(表示用)
        Dim strPort As String       '入力Port(表示用)

        strAddr = cmbAddress.Text
        strMemo = cmbMemo.Text
        strPort = cmbPort.Text

        ' 入力データがコンボボックスに存在するか調べる
        blnDup = False
        shtDup = cmbAddress.FindStringExact(strAddr)
        If shtDup <> -1 Then blnDup = True

        If blnDup Then
            '一致データがあった場合、一致データの手前にデータを入れる
            For i = shtDup To 1 Step -1
                cmbAddress.Items(i) = cmbAddress.Items(i - 1).ToString()
                cmbMemo.Items(i) = cmbMemo.Items(i - 1).ToString()
                cmbPort.Items(i) = cmbPort.Items(i - 1).ToString()
            Next i

            ' 一番上に入力データを入れる
            cmbAddress.Items(0) = strAddr
            cmbAddress.Text = cmbAddress.Items(0).ToString()
            cmbMemo.Items(0) = strMemo
            cmbMemo.Text = cmbMemo.Items(0).ToString()
            cmbPort.Items(0) = strPort
            cmbPort.Text = cmbPort.Items(0).ToString()
        Else
            '一致データがなかった場合
            If cmbAddress.Items.Count = 8 Then
                ' 個数が最大の場合、一番古いエントリは捨てる
                ' 全てのエントリを一つ下にずらす
                For i = 7 To 1 Step -1
                    cmbAddress.Items(i) = cmbAddress.Items(i - 1).ToString()
                    cmbMemo.Items(i) = cmbMemo.Items(i - 1).ToString()
                    cmbPort.Items(i) = cmbPort.Items(i - 1).ToString()
                Next i

                ' 一番上に入力データを入れる
                cmbAddress.Items(0) = strAddr
                cmbAddress.Text = cmbAddress.Items(0).ToString()
                cmbMemo.Items(0) = strMemo
                cmbMemo.Text = cmbMemo.Items(0).ToString()
                cmbPort.Items(0) = strPort
                cmbPort.Text = cmbPort.Items(0).ToString()
            Else
                cmbAddress.Items.Insert(0, strAddr)
                cmbMemo.Items.Insert(0, strMemo)
                cmbPort.Items.Insert(0, strPort)
            End If
        End If

    End Sub

    '-------------------------------
    'Swicth応答スレッド常時確認処理
    '-------------------------------
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        Dim err_str As String
        err_str = "Waiting for destruction" + vbCrLf
        Try
            If Thread_Enable_flg Then
                ' The timer is stopped while sockets 0 and 1 are polled, so no tick starts a
                ' second poll before this one returns. It is restarted only while
                ' Thread_Enable_flg is set.
                Timer5.Stop()
                If Not IsNothing(WinSock1(0)) Then WinSock1(0).ChkArraval()
                If Not IsNothing(WinSock1(1)) Then WinSock1(1).ChkArraval()
                If IsNothing(Timer5) Then
                Else
                    Timer5.Start()
                End If

            Else
                Timer5.Stop()
            End If

        Catch ex As Exception
            ' If polling throws and the timer still exists, the flag is forced on and polling
            ' resumes after the message. Otherwise polling ends for good.
            If IsNothing(Timer5) Then
                Thread_Enable_flg = False
                MsgBox(ex.ToString + " : FlgEnd")
            Else
                Thread_Enable_flg = True
                Timer5.Start()
                MsgBox(ex.ToString + " : Restart")
            End If
        End Try
    End Sub

    Public Function Get_Cmodule() As String
        Return C_module.Text
    End Function

End Class

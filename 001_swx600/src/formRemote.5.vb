' Talks to the remote unit over the form's socket and then loads the unit's reply into the form.
' Reset_ESC sends ESC bytes until the unit echoes ESC CR LF, reconnecting the socket after
' repeated silence, and returns 0, 1 or 2. Para_Rcv sends one U06F/U request, cuts fixed-position
' status fields out of the reply, realigns and checksums 128 parameter records, and fills the
' pcfile, rtfile and mfolder arrays from marker-delimited lists. Para_Set reads those arrays,
' LnCurFold and the version fields to fill labels and lists, so it depends on Para_Rcv having run
' first. Failures are reported through shared fields such as tout_err_msg, ether_msg and
' com_check_flag rather than through exceptions.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Partial Friend Class formRemote
    Inherits System.Windows.Forms.Form
    '2003/09/24

    Public Function Reset_ESC() As Short
        ' Returns 1 when the unit answers an ESC with ESC CR LF, 2 when it answers with error text
        ' containing "%", and 0 when no attempt is acknowledged or the dummy receive fails.
        ' Busy_flag is set to 1 before each BufferClear, Send and Receive call.
        Dim Busy_flag As Short

        Dim Temp_Send As String

        Dim i As Integer

        Dim recv_buf As String
        Dim RESET_TIME As Short
        Dim LLL As Boolean

        Dim RESET_RETRY As Integer
        Dim Reset_Flag As Short

        Temp_Send = ""
        recv_buf = ""

        ' In dummy mode a failed Dummy_Recv ends the call with 0 and keeps the text before "%" as
        ' the error, leaving the timers untouched. A successful Dummy_Recv falls through to the
        ' real reset sequence.
        If Dummy_Cmd_Flag = True Then
            LLL = Dummy_Recv(Temp_Send)
            If LLL = False Then
                tout_err_msg = Microsoft.VisualBasic.Left(Temp_Send, InStr(Temp_Send, "%") - 1)
                Reset_ESC = 0
                Exit Function
            End If
        End If

        'Time Out Timer Reset
        RESET_TIME = CShort(CStr(GetSetting("SWX600", "TIMEOUT", "RESET", "5000")))
        If RESET_TIME <= 0 Then
            RESET_TIME = 5000
        End If

        'Time Out Timer Save
        SaveSetting("SWX600", "TIMEOUT", "RESET", CStr(RESET_TIME))

        ' Timer2 and Timer3 are changed only for the reset exchange. They are put back to half of
        ' TIME_OUT_SEC and all of TIME_OUT_SEC on both the "%" exit and the normal exit.
        Timer2.Interval = RESET_TIME

        Timer3.Interval = 800

        ' From here on a runtime error skips to the next statement. For example, a failed CInt
        ' leaves RESET_RETRY at 0, which the following check replaces with the default.
        On Error Resume Next
        ' FUNC 45 has its own retry count (default 10), separate from every other action (default
        ' 5), and each count is stored under its own registry value.
        If File_ACT = "FUNC 45" Then
            RESET_RETRY = CInt(GetSetting("SWX600", "RESET_RETRY", "FUNC45", "10"))
            If RESET_RETRY <= 0 Then
                RESET_RETRY = 10
            End If
            SaveSetting("SWX600", "RESET_RETRY", "FUNC45", CStr(RESET_RETRY))
        Else
            RESET_RETRY = CInt(GetSetting("SWX600", "RESET_RETRY", "NORMAL", "5"))
            If RESET_RETRY <= 0 Then
                RESET_RETRY = 5
            End If
            SaveSetting("SWX600", "RESET_RETRY", "NORMAL", CStr(RESET_RETRY))
        End If

        Null_flag = False
        Reset_Flag = 0

        ' Each attempt clears the buffer, sends a single ESC (character 27) and reads up to 3
        ' characters.
        For i = 1 To RESET_RETRY
            Busy_flag = 1
            BufferClear(Busy_flag)
            recv_buf = ""
            Busy_flag = 1

            Call Send(Busy_flag, ChrW(27))
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(10)

            Busy_flag = 1
            Call Receive(Busy_flag, 3, recv_buf)

            System.Windows.Forms.Application.DoEvents()
            ' Only ESC, CR, LF as the first three characters counts as an acknowledgement. Any
            ' other reply falls through to the error and reconnect checks.
            If Len(recv_buf) >= 3 AndAlso Asc(Mid(recv_buf, 1, 1)) = 27 And Asc(Mid(recv_buf, 2, 1)) = 13 And Asc(Mid(recv_buf, 3, 1)) = 10 Then
                Reset_Flag = 1
                Exit For
            End If
            System.Windows.Forms.Application.DoEvents()
            ' A reply containing "%" is an error report from the unit, and the part before "%" is
            ' kept. For example, a reply of "ABC%" gives "ABC".
            If InStr(recv_buf, "%") Then
                tout_err_msg = Microsoft.VisualBasic.Left(recv_buf, InStr(recv_buf, "%") - 1)
                Reset_ESC = 2

                Timer2.Interval = CInt(TIME_OUT_SEC / 2)
                Timer3.Interval = CInt(TIME_OUT_SEC)

                Exit Function
            End If

            ' From the fourth attempt on, every empty reply closes the TCP connection and
            ' reconnects. With the default of 5 retries this happens on attempts 4 and 5.
            If recv_buf = "" And i > 3 Then
                System.Threading.Thread.Sleep(100)
                WinSock1(socket_no).Close()

                over_min = 0
                ' The wait loop below ends only when the socket connects, when time_out becomes
                ' True, or when the socket reports an error. time_out is cleared here so that a
                ' stale value cannot end the wait early, and Timer1 allows 20 seconds.
                Timer1.Interval = 20000

                time_out = False

                Timer1.Enabled = True

                WinSock1(socket_no).Protocol = WinSock.sckTCPProtocol

                '2003/09/25
                WinSock1(socket_no).RemoteHost = cmbAddress.Text
                ' The port box is read as hexadecimal, so "1F90" gives port 8080.
                WinSock1(socket_no).RemotePort = Val("&h" & cmbPort.Text)
                Connect_Type = 2
                WinSock1(socket_no).Connect()

                ' DoEvents keeps socket and timer events running while this loop polls CtlState.
                Do While True
                    System.Windows.Forms.Application.DoEvents()
                    If WinSock1(socket_no).CtlState = WinSock.sckConnected Then
                        Exit Do
                    End If

                    ' A timeout or socket error abandons the remaining attempts and jumps to
                    ' tout10 with recv_buf empty, so the 110 message is set.
                    If time_out = True Then
                        Timer1.Enabled = False
                        GoTo tout10
                    End If
                    If WinSock1(socket_no).CtlState = WinSock.sckError Then
                        Timer1.Enabled = False
                        GoTo tout10
                    End If
                Loop

                Timer1.Enabled = False
            End If
            System.Windows.Forms.Application.DoEvents()
        Next i

tout10:
        ' Only an empty last reply sets the 110 message. A non-empty reply without an
        ' acknowledgement returns 0 and leaves tout_err_msg as it was.
        If recv_buf = "" Then
            tout_err_msg = "110:Can not Connected to NETIMPRESS. 01"
        Else
        End If
        Reset_ESC = Reset_Flag

        Timer2.Interval = CInt(TIME_OUT_SEC / 2)
        Timer3.Interval = CInt(TIME_OUT_SEC)

        Exit Function
    End Function

    ''' <summary>
    ''' Returns True only after the reply is parsed, all 128 checksums match and the three lists are
    ''' read. Any runtime error, including a bad hex digit or an empty reply, jumps to ErrPoint.
    ''' </summary>
    Public Function Para_Rcv() As Boolean
        On Error GoTo ErrPoint

        Dim Temp_Recv As String
        Dim rcvstr As String
        Dim lPos As Integer
        Dim lPos2 As Integer

        Temp_Recv = ""

        Temp_Recv = Command_SendA("U06F" & Chr(13) & "U" & Chr(13))
        If Temp_Recv = "" Then
            GoTo ErrPoint
        End If

        ' A "%" means the unit rejected the request. This exit sets ether_msg ":08" but skips the
        ' timeout message that ErrPoint would set.
        If InStr(Temp_Recv, "%") Then
            ether_msg = ":08"
            com_check_flag = False
            Para_Rcv = False
            Exit Function
        End If

        ' Fields are cut out by 1-based position, so every offset assumes a fixed header layout.
        ' The current folder takes characters 91-602 and the parameter block starts at 603.
        E_ParaChr.e_hard = Mid(Temp_Recv, 15, 4)
        AFX_FPGA_Ver = Mid(Temp_Recv, 19, 4)

        AFX_SerialNo = Mid(Temp_Recv, 23, 10)

        Probe_channel = Mid(Temp_Recv, 33, 4)

        Probe_firm_Ver = Mid(Temp_Recv, 37, 4)
        Probe_FPGA_Ver = Mid(Temp_Recv, 41, 4)

        ProbeSerialNo = Mid(Temp_Recv, 45, 10)

        E_ParaChr.e_soft = Mid(Temp_Recv, 55, 4)
        BackLight = Mid(Temp_Recv, 59, 4)
        E_ParaChr.e_difference_time = Mid(Temp_Recv, 63, 6)
        E_ParaChr.e_system_time = Mid(Temp_Recv, 69, 12)

        SerialNo = Mid(Temp_Recv, 81, 10)
        LnCurFold = Mid(Temp_Recv, 91, 512)

        lPos = 0
        ' The parameter block holds up to 128 records of 68 characters each: 66 hex characters
        ' followed by CR LF.
        rcvstr = Mid(Temp_Recv, 603, 68 * 128)
        ' Realigns the block on the first CR LF at position 67 or later: the 68 characters ending
        ' with that CR LF become the first record, and anything before them is dropped. With two
        ' stray leading characters, the CR LF is found at 69, the first record starts at 3, and
        ' the two characters are cut off.
        Do
            lPos = lPos + 1
            If Mid(rcvstr, lPos, 1) = Chr(13) And Mid(rcvstr, lPos + 1, 1) = Chr(10) _
                And lPos >= 67 Then
                rcvstr = Mid(rcvstr, lPos - 66, 68) & Microsoft.VisualBasic.Right(rcvstr, Len(rcvstr) - lPos - 1)
                Exit Do
            End If
            If lPos >= Len(rcvstr) Then
                Exit Do
            End If
        Loop

        Dim j As Integer
        For i As Integer = 1 To 128
            Dim parastr As String = Mid(rcvstr, (i - 1) * 68 + 1, 66)
            Dim checksum_val As Integer = 0
            ' Each record holds 33 hex bytes. The first 32 are summed, and the two's complement of
            ' the sum's low byte must equal the 33rd. For example, a sum of 0x1234 becomes 0x12CB
            ' after Xor, 0x12CC after adding 1 and 0xCC after And, since 0x34 + 0xCC = 0x100.
            For j = 1 To 32
                Dim ival As String = "&h" & Mid(parastr, (j - 1) * 2 + 1, 2)
                checksum_val = checksum_val + CShort(ival)
            Next j

            checksum_val = checksum_val Xor &HFF
            checksum_val = checksum_val + 1
            checksum_val = checksum_val And &HFF
            ' j is 33 after the loop, so this reads characters 65-66, the checksum byte.
            Dim rcvval As String = "&h" & Mid(parastr, (j - 1) * 2 + 1, 2)
            If checksum_val <> CShort(rcvval) Then

                ' One bad record fails the whole read with ether_msg ":03" and leaves M_ParaAll
                ' unchanged.
                ether_msg = ":03"
                Para_Rcv = False
                com_check_flag = False
                Exit Function
            End If
        Next i

        M_ParaAll.ParaAll = rcvstr

        ' The arrays are cleared first because Para_Set stops listing at the first empty entry.
        ' Without this, names from an earlier, longer list would remain after the new ones.
        Array.Clear(pcfile, 0, pcfile.Length)
        Array.Clear(rtfile, 0, rtfile.Length)
        Array.Clear(mfolder, 0, mfolder.Length)

        Dim lStartPos, lEndPos As Integer
        Dim tmpFileList As String
        ' Adding 19 skips the 17-character marker and the two characters after it. The list ends
        ' where the end marker starts.
        lStartPos = InStr(Temp_Recv, "/YIM-FILE-LIST S/") + 19
        lEndPos = InStr(Temp_Recv, "/YIM-FILE-LIST E/")

        tmpFileList = Mid(Temp_Recv, lStartPos, lEndPos - lStartPos)
        lPos2 = 1
        lPos = 0
        ' Each pass cuts off one line up to vbCrLf, stores it trimmed, and advances lPos2 by the
        ' line length plus 2. The loop ends once that offset reaches the end marker.
        Do While True
            If lStartPos + lPos2 >= lEndPos Then
                Exit Do
            End If
            If lPos >= 2048 Then
                ' A 2049th entry fails the call in command mode, with FileFolder_Full set.
                ' Otherwise a message box is shown and only the first 2048 names are kept.
                If command_mode > 0 Then
                    FileFolder_Full = "206:Current Module File Full"
                    com_check_flag = False
                    Para_Rcv = False
                    ether_msg = ":08"
                    Exit Function
                Else
                    MessageBox.Show("206:Current Module File Full." & vbCrLf & _
                               "Some Files are not Displayed." & vbCrLf & _
                               "Please Purge some Files.", _
                               "Communication Check", _
                               MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Do
                End If

            End If
            Dim chkpos As Integer
            chkpos = InStr(tmpFileList, vbCrLf)
            pcfile(lPos) = Trim(Microsoft.VisualBasic.Left(tmpFileList, chkpos - 1))
            tmpFileList = Microsoft.VisualBasic.Right(tmpFileList, Len(tmpFileList) - chkpos - 1)
            lPos2 = lPos2 + chkpos + 1
            lPos = lPos + 1
        Loop

        ' The root file list is parsed the same way into rtfile. Adding 20 skips the 18-character
        ' marker and two more characters.
        lStartPos = InStr(Temp_Recv, "/ROOT-FILE-LIST S/") + 20
        lEndPos = InStr(Temp_Recv, "/ROOT-FILE-LIST E/")
        tmpFileList = Mid(Temp_Recv, lStartPos, lEndPos - lStartPos)
        lPos2 = 1
        lPos = 0
        Do While True
            If lStartPos + lPos2 >= lEndPos Then
                Exit Do
            End If
            If lPos >= 2048 Then
                If command_mode > 0 Then
                    FileFolder_Full = "205:Control File Full"
                    com_check_flag = False
                    Para_Rcv = False
                    ether_msg = ":08"
                    Exit Function
                Else
                    MessageBox.Show("205:Control File Full." & vbCrLf & _
                               "Some Files are not Displayed." & vbCrLf & _
                               "Please Purge some Files.", "Communication Check", _
                               MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Do
                End If
            End If
            Dim chkpos As Integer
            chkpos = InStr(tmpFileList, vbCrLf)
            rtfile(lPos) = Trim(Microsoft.VisualBasic.Left(tmpFileList, chkpos - 1))
            tmpFileList = Microsoft.VisualBasic.Right(tmpFileList, Len(tmpFileList) - chkpos - 1)
            lPos2 = lPos2 + chkpos + 1
            lPos = lPos + 1
        Loop

        ' The folder list is parsed the same way into mfolder. Adding 15 skips the 13-character
        ' marker and two more characters.
        lStartPos = InStr(Temp_Recv, "/FOLD-LIST S/") + 15
        lEndPos = InStr(Temp_Recv, "/FOLD-LIST E/")
        tmpFileList = Mid(Temp_Recv, lStartPos, lEndPos - lStartPos)
        lPos2 = 1
        lPos = 0
        Do While True
            If lStartPos + lPos2 >= lEndPos Then
                Exit Do
            End If
            If lPos >= 2048 Then
                If command_mode > 0 Then
                    FileFolder_Full = "204:YIM Folder Full"
                    com_check_flag = False
                    Para_Rcv = False
                    ether_msg = ":08"
                    Exit Function
                Else
                    MessageBox.Show("204:YIM Folder Full." & vbCrLf & _
                               "Some Folders are not Displayed." & vbCrLf & _
                               "Plese Purge some Folders.", _
                               "Communication Check", _
                               MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Do
                End If

            End If
            Dim chkpos As Integer
            chkpos = InStr(tmpFileList, vbCrLf)
            mfolder(lPos) = Trim(Microsoft.VisualBasic.Left(tmpFileList, chkpos - 1))
            tmpFileList = Microsoft.VisualBasic.Right(tmpFileList, Len(tmpFileList) - chkpos - 1)
            lPos2 = lPos2 + chkpos + 1
            lPos = lPos + 1
        Loop

        Dim version As String = Str(Val(Microsoft.VisualBasic.Left(E_ParaChr.e_soft, 2))) & "." & Microsoft.VisualBasic.Right(E_ParaChr.e_soft, 2)

        Para_Rcv = True
        Exit Function

ErrPoint:
        ' An unsupported-command message is kept and clears Para_Rcv_Flag. Any other failure is
        ' reported as a timeout, and both cases set ":08" and return False.
        If tout_err_msg = "999:Unsupported Command." Then
            Para_Rcv_Flag = False
        Else
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If
        ether_msg = ":08"
        com_check_flag = False
        Para_Rcv = False
    End Function

    ''' <summary>
    ''' Rebuilds the form from the state left by Para_Rcv and from the M_ParaChr fields. It first
    ''' blanks and disables the controls, then re-enables them in steps, and the module checks near
    ''' the end override earlier settings. On Error Resume Next lets the remaining steps run if one
    ''' fails.
    ''' </summary>
    Public Sub Para_Set()
        Dim ii As Integer
        Dim Buff As String
        Dim Moto As String = ""

        On Error Resume Next

        P_Moji1K.Moto4K = vbNullString
        ' Joins the first 64 characters of each of the 128 M_Para66 entries, giving up to 8192
        ' characters.
        For ii = 0 To 127
            Buff = Microsoft.VisualBasic.Left(M_Para66(ii), 64)
            Moto = Moto & Buff
        Next ii
        P_Moji1K.Moto4K = Moto

        '--- ALL DISABLE ---
        Label58.Text = vbNullString
        Label58.Enabled = False
        Label59.Text = vbNullString
        Label59.Enabled = False
        Label29.Text = vbNullString
        Label29.Enabled = False

        FUNC_93.Enabled = False

        All_Delete.Enabled = False
        BufferRAM_Init.Enabled = False
        BufferRAM_Init.BackColor = System.Drawing.SystemColors.Control
        SUM_MODE.Enabled = False
        SUM_MODE.BackColor = System.Drawing.SystemColors.Control
        Verify_MODE.Enabled = False
        Verify_MODE.BackColor = System.Drawing.SystemColors.Control
        Command4.Enabled = False
        Command5.Enabled = False
        If File_ACT <> "FUNC 61" Then
            Command6.Enabled = False
        End If

        Command10.Enabled = False

        ld_chk.Enabled = False
        cmdReadLicence.Enabled = False
        cmdAddLicence.Enabled = False

        C_module.BackColor = System.Drawing.SystemColors.Control

        C_module.Text = vbNullString

        exec_ymn.Enabled = False

        Frame27.Enabled = False
        Frame28.Enabled = False
        Frame29.Enabled = False

        R_list.Items.Clear()

        R_load.Enabled = False
        R_save.Enabled = False
        R_purge.Enabled = False
        R_all_del.Enabled = False
        sd_format.Enabled = False

        ' The folder name read by Para_Rcv becomes the module shown in C_module.
        E_ParaChr.e_c_module = LnCurFold

        '--- Normal ENABLE ---
        Label58.Enabled = True
        Label59.Enabled = True

        Label29.Enabled = True

        ' Versions are shown as major.minor. For example, an e_soft of "0123" gives Str(Val("01"))
        ' = " 1", so the label reads " 1.23", with the leading space that Str adds.
        Label58.Text = Str(Val(Microsoft.VisualBasic.Left(E_ParaChr.e_soft, 2))) & "." & Microsoft.VisualBasic.Right(E_ParaChr.e_soft, 2)
        Label59.Text = Str(Val(Microsoft.VisualBasic.Left(E_ParaChr.e_hard, 2))) & "." & Microsoft.VisualBasic.Right(E_ParaChr.e_hard, 2)
        Label29.Text = ByteToMoji(M_ParaChr.s_version_no)

        FUNC_93.Enabled = True

        Command4.Enabled = True
        Command5.Enabled = True
        If M_ParaChr.s_spase_2 <> "00020000" Then
            Command6.Enabled = True
        End If

        BufferRAM_Init.Items.Clear()
        BufferRAM_Init.Items.Add("KEEP")
        BufferRAM_Init.Items.Add("CLEAR")

        BufferRAM_Init.Enabled = False
        BufferRAM_Init.BackColor = System.Drawing.SystemColors.Control

        SUM_MODE.Items.Clear()
        SUM_MODE.Items.Add(" 8/ 8bit")
        SUM_MODE.Items.Add("16/16bit")
        SUM_MODE.Items.Add(" 8/16bit")

        Verify_MODE.Items.Clear()
        Verify_MODE.Items.Add("FULL READ")
        Verify_MODE.Items.Add("SUM READ")

        BufferRAM_Init.Enabled = True
        BufferRAM_Init.BackColor = System.Drawing.SystemColors.Window
        SUM_MODE.Enabled = True
        SUM_MODE.BackColor = System.Drawing.SystemColors.Window
        Verify_MODE.Enabled = True
        Verify_MODE.BackColor = System.Drawing.SystemColors.Window

        All_Delete.Enabled = True

        Command10.Enabled = True
        cmdReadLicence.Enabled = True
        ld_chk.Enabled = True

        frmTreeView.RootAdd("AFM700")

        Frame27.Enabled = True

        cmdReadLicence.Enabled = True
        cmdAddLicence.Enabled = True

        cmdTime.Enabled = True
        cmdLogSetting.Enabled = True
        cmdProbeSelect.Enabled = True
        cmdDIOFilter.Enabled = True

        '20080911
        cmdSaveLog.Enabled = True
        cmdSaveAllLog.Enabled = True
        cmdPurgeLog.Enabled = True
        cmdPurgeAllLog.Enabled = True

        PC_file.Items.Clear()
        ' Each list is filled up to its first empty entry, which relies on Para_Rcv clearing the
        ' arrays before parsing.
        For ii = 0 To 2048

            If pcfile(ii) = vbNullString Then
                Exit For
            Else
                PC_file.Items.Add(pcfile(ii))
            End If
        Next

        C_module.Text = ByteToMoji(E_ParaChr.e_c_module)
        ' FromOle reads &HFFFF00 as BGR, which gives cyan.
        C_module.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF00)

        exec_ymn.Enabled = True

        Frame28.Enabled = True
        Frame29.Enabled = True

        R_load.Enabled = True
        R_save.Enabled = True
        R_purge.Enabled = True
        R_all_del.Enabled = True
        sd_format.Enabled = True

        M_list.Items.Clear()
        For ii = 0 To 2048

            If mfolder(ii) = vbNullString Then
                Exit For
            ElseIf Microsoft.VisualBasic.Right(UCase(mfolder(ii)), 4) = ".YIM" Then
                M_list.Items.Add(mfolder(ii))
            End If
        Next

        R_list.Items.Clear()

        For ii = 0 To 2048

            If rtfile(ii) = vbNullString Then
                Exit For
            Else
                R_list.Items.Add(rtfile(ii))
            End If
        Next
        Sort_Tvw()

        ' Command6, Command10 and the Command13 buttons get their final state here. With no module
        ' they are all disabled, and when the MCU reads "CM UNDEFINED" only Command6 stays
        ' enabled.
        If C_module.Text <> vbNullString Then
            Command6.Enabled = True
            If ByteToMoji(M_ParaChr.s_mcu) = "CM UNDEFINED" Then
                Command10.Enabled = False
                Command13_ALL.Enabled = False
                Command13_Single.Enabled = False

            Else
                Command10.Enabled = True
                Command13_ALL.Enabled = True
                Command13_Single.Enabled = True
            End If
        Else
            Command6.Enabled = False
            Command10.Enabled = False
            Command13_ALL.Enabled = False
            Command13_Single.Enabled = False
        End If

        ' Without a usable module, tab 5 is selected and tabs 1-3 and Command4/5 are disabled.
        ' Otherwise the tree view buttons and file load/save are enabled.
        If C_module.Text = vbNullString Then
            SSTab1.SelectedIndex = 5
            SSTab1.TabPages.Item(1).Enabled = False
            SSTab1.TabPages.Item(2).Enabled = False
            SSTab1.TabPages.Item(3).Enabled = False
            Command4.Enabled = False
            Command5.Enabled = False

        Else
            If ByteToMoji(M_ParaChr.s_mcu) = "CM UNDEFINED" Then
                SSTab1.SelectedIndex = 5
                SSTab1.TabPages.Item(1).Enabled = False
                SSTab1.TabPages.Item(2).Enabled = False
                SSTab1.TabPages.Item(3).Enabled = False
                Command4.Enabled = False
                Command5.Enabled = False
            Else
                frmTreeView.cmdAllView.Enabled = True
                frmTreeView.cmdFind.Enabled = True
                file_load.Enabled = True
                file_save.Enabled = True

            End If
        End If

        ' An e_soft of "9999" selects tab_disp(1), resets iEDIT and moves to tab 5. Any other
        ' value uses tab_disp(2).
        If E_ParaChr.e_soft = "9999" Then
            tab_disp(1)
            iEDIT = 0
            SSTab1.SelectedIndex = 5
        Else
            tab_disp(2)
        End If

        exec_ymn.Text = "Execute YMN"
    End Sub
End Class

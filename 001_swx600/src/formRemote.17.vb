' Drives the remote-control form: it switches its controls on or off, filters keystrokes for its
' text boxes, sends short text commands to the connected device and builds a hex-encoded file
' header with a checksum. Device replies are read as text, where "%" marks an error and "[C]" or
' "[D]" marks completion. univ_cmd_exec sends a universal command. In command_mode 255 it polls
' WinSock1 until a marker arrives or time_out is set; in other modes it returns at once. In that
' case the reply comes later through IRQ_Data, which univ_cmd_exec_END reads.
' univ_cmd_exec_Timeout is the time-out end, and both ends share command_mode, EVENT_STATUS,
' Dummy_Cmd_Flag, command_err and the UNIV_opt fields.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class formRemote
	Inherits System.Windows.Forms.Form
	
    'CHANGED TO WinSock.dll (Array WinSock())

    'TOOLBAR CONTROL ROUTINE
    Public Sub Key_onoff(ByRef onoff As Short)

        ' Only a value of 1 enables. Any other value takes the disable branch, which also turns
        ' off the find and all-view buttons whatever Comm_Err holds.
        If onoff = 1 Then

            _Option1_0.Enabled = True
            _Option1_1.Enabled = True
                             
            'TAB Enable
            SSTab1.Enabled = True
            Command8.Enabled = True

            ' The send, cancel, backlight, save, exec and find buttons are enabled only while
            ' Comm_Err is 0. Otherwise they keep their previous state.
            If Comm_Err = 0 Then

                ' An e_soft of "9999" keeps sending, cancelling and saving off but still allows
                ' the backlight button.
                If E_ParaChr.e_soft = "9999" Then
                    ALL_SEND.Enabled = False
                      CANCEL.Enabled = False
                    cmdBacklight.Enabled = True
                    HD_To_Save.Enabled = False
                Else
                    ALL_SEND.Enabled = True
                      CANCEL.Enabled = True
                    cmdBacklight.Enabled = True
                    HD_To_Save.Enabled = True

                End If

                exec_ymn.Enabled = True
                frmTreeView.cmdFind.Enabled = True
                'ENABLE FIND
                frmTreeView.cmdAllView.Enabled = True
            End If
                     
            Menu_Go.Enabled = True
            
            ' Select Case 1 always matches Case 1, so the address, port and memo combos are
            ' enabled whenever onoff is 1.
            Select Case 1
                Case 1
                    cmbAddress.Enabled = True
                    cmbPort.Enabled = True
                    cmbMemo.Enabled = True
                Case Else
            End Select
            frmTreeView.NodeEnabled = True
        Else

            _Option1_0.Enabled = False
            _Option1_1.Enabled = False
                             
            'TAB Disable
            SSTab1.Enabled = False
            Command8.Enabled = False
            ALL_SEND.Enabled = False
            CANCEL.Enabled = False
            Menu_Go.Enabled = False
                 
            cmdBacklight.Enabled = False
            HD_To_Save.Enabled = False
            exec_ymn.Enabled = False
            cmbAddress.Enabled = False
            cmbMemo.Enabled = False
            cmbPort.Enabled = False
            frmTreeView.NodeEnabled = False
            frmTreeView.cmdAllView.Enabled = False
            frmTreeView.cmdFind.Enabled = False
            'DISABLE FIND'
        End If


    End Sub

    Public Sub Para_Set_Temp()
        Dim BuffTemp, Moto_Next As String
        Dim Moto_Para4K As String

        Moto_Next = ""
        P_Moji1K.Moto4K = ""
        ' Takes the first 64 characters of each of the 128 entries, for at most 8192 characters.
        ' Shorter entries add fewer characters and are not padded, so every later entry moves to
        ' an earlier position.
        For cnt2 As Integer = 0 To 127
            Moto_Next = Strings.Left(M_Para66(cnt2), 64)
            Moto_Para4K = Moto_Para4K & Moto_Next
        Next
        P_Moji1K.Moto4K = Moto_Para4K
        ' P_Moji1K.Moto4K and Temp_Para.Moto4K end up with the same concatenated string.
        Temp_Para.Moto4K = P_Moji1K.Moto4K
    End Sub

    'ADDRESS INRTERNAL DEVICE NAME 'HOST ADDRESS' format 0000-ff
    Public Function data1_chk(ByRef Key As Short) As Short
        ' Each data*_chk filter returns the key code and also writes it back through ByRef. A
        ' rejected key becomes 0 with a beep, and 8 (backspace) is always allowed. This one takes
        ' hex digits: 'b' (98) becomes 66 'B', while 'g' upper-cases to 'G', which lies past "F",
        ' so it is rejected.
        Dim D_Data1 As String
        D_Data1 = UCase(Chr(Key))
        If ((D_Data1 >= "0") And (D_Data1 <= "9")) Or ((D_Data1 >= "A") And (D_Data1 <= "F")) Or Key = 8 Then
            ' Subtracting the 32-code gap between 'a' and 'A' folds a–f to upper case.
            If Key >= Asc("a") And Key <= Asc("f") Then Key = Key - (Asc("a") - Asc("A"))
        Else
            Key = 0
            Beep()
        End If
        data1_chk = Key
    End Function

    'File Name
    Public Function data2_chk(ByRef Key As Short) As Short
        Dim D_Data1 As String
        D_Data1 = UCase(Chr(Key))
        ' Takes letters, digits and backspace. Lower-case letters stay as typed because the inner
        ' If does nothing.
        If ((D_Data1 >= "0") And (D_Data1 <= "9")) Or ((D_Data1 >= "A") And (D_Data1 <= "Z")) Or Key = 8 Then

            If Key >= Asc("a") And Key <= Asc("z") Then
            End If

        Else
            Key = 0
            Beep()
        End If
        data2_chk = Key
    End Function

    'UNIVERSAL COMMAND
    Public Function data2a_chk(ByRef Key As Short) As Short
        Dim D_Data1 As String
        D_Data1 = UCase(Chr(Key))

        ' Same as data2_chk, plus 46 ('.').
        If ((D_Data1 >= "0") And (D_Data1 <= "9")) Or ((D_Data1 >= "A") And (D_Data1 <= "Z")) Or (Key = 8) Or (Key = 46) Then
            If Key >= Asc("a") And Key <= Asc("z") Then
            End If
        Else
            Key = 0
            Beep()
        End If
        data2a_chk = Key
    End Function

    'WDT Time
    Public Function data3_chk(ByRef Key As Short) As Short
        Dim D_Data1 As String
        D_Data1 = UCase(Chr(Key))
        ' Digits, backspace and 46 ('.') only.
        If ((D_Data1 >= "0") And (D_Data1 <= "9")) Or (Key = 8) Or (Key = 46) Then
        Else
            Key = 0
            Beep()
        End If
        data3_chk = Key
    End Function


    '"HEATER" ON/OFF
    Public Function data4_chk(ByRef Key As Short) As Short
        Dim D_Data1 As String
        D_Data1 = UCase(Chr(Key))
        ' Only '0', '1' and backspace pass.
        If ((D_Data1 >= "0") And (D_Data1 <= "1")) Or (Key = 8) Then
        Else
            Key = 0
            Beep()
        End If
        data4_chk = Key
    End Function

    'ERR Message
    Public Function data5_chk(ByRef Key As Short) As Short
        Dim D_Data1 As String
        D_Data1 = UCase(Chr(Key))

        ' Letters, digits and backspace, plus 45 ('-') and 95 ('_').
        If ((D_Data1 >= "0") And (D_Data1 <= "9")) Or ((D_Data1 >= "A") And (D_Data1 <= "Z")) Or (Key = 8) Or (Key = 45) Or (Key = 95) Then

            If Key >= Asc("a") And Key <= Asc("z") Then
            End If
        Else
            Key = 0
            Beep()
        End If
        data5_chk = Key
    End Function


    'TCL MUTI,EB(0V) SETTING CHECK
    Public Function data6_chk(ByRef Key As Short) As Short
        Dim D_Data1 As String
        D_Data1 = UCase(Chr(Key))

        ' Same as data5_chk, plus 92 ('\') and 58 (':').
        If ((D_Data1 >= "0") And (D_Data1 <= "9")) Or ((D_Data1 >= "A") And (D_Data1 <= "Z")) Or (Key = 8) Or (Key = 45) Or (Key = 95) Or (Key = 92) Or (Key = 58) Then

            If Key >= Asc("a") And Key <= Asc("z") Then
            End If
        Else
            Key = 0
            Beep()
        End If
        data6_chk = Key
    End Function

    'IP Address
    Public Function data7_chk(ByRef Key As Short) As Short
        Dim D_Data1 As String
        D_Data1 = UCase(Chr(Key))

        ' Letters, digits and backspace, plus 45 ('-') only.
        If ((D_Data1 >= "0") And (D_Data1 <= "9")) Or ((D_Data1 >= "A") And (D_Data1 <= "Z")) Or (Key = 8) Or (Key = 45) Then

            If Key >= Asc("a") And Key <= Asc("z") Then
            End If
        Else
            Key = 0
            Beep()
        End If
        data7_chk = Key
    End Function

    Private Sub WDT_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles WDT.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Turning '.' into 0 before data3_chk makes the WDT box refuse a decimal point, although
        ' data3_chk itself allows one, so only digits and backspace get through.
        If KeyAscii = 46 Then KeyAscii = 0
        KeyAscii = data3_chk(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        ' Marking the event handled stops a rejected key from reaching the text box.
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub WDT_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles WDT.Leave
        ' Normalises the entry through Val: "007" becomes "7", "" becomes "0" and "12ab" becomes
        ' "12".
        WDT.Text = CStr(Val(WDT.Text))
    End Sub

    '電源投入時、途中で電源OFF等でコマンドアボートしたとき　 YSM　U098で一応チェックする版
    Public Sub Check_YSM_main()
        'YSM Checking
        Dim SRecv1 As String
        Dim retValue As DialogResult

        ' Any runtime error jumps to L1 and is reported like an empty reply.
        On Error GoTo L1

        ' When Reset_ESC returns 0 the routine ends quietly, with no message and no cursor change.
        If Remote.Reset_ESC() = 0 Then Exit Sub

        SRecv1 = Command_Send3("U098" & vbCr & "U" & vbCr)
        If SRecv1 = "" Then
            GoTo L1
        End If

        ' A "%" in the reply ends the check here, without the second escape reset.
        If InStr(SRecv1, "%") <> 0 Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' After a clean reply, the escape reset runs again only while Dummy_Cmd_Flag is False.
        If Dummy_Cmd_Flag = False Then Reset_ESC()
        Exit Sub
L1:
        ' The default time-out text is used only when no message was set earlier. Non-interactive
        ' modes (command_mode > 0) store it in command_err instead of showing a dialog.
        If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            retValue = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
    End Sub

    'E0 SETTING
    Public Function FUNCE0_Set() As Boolean
        Dim SRecv As String

        ' The result is True only when the reset succeeds and the reply is non-empty and has no
        ' "%".
        If Reset_ESC() = 0 Then GoTo L0:

        SRecv = Command_SendA("U0E0" & vbCr & "U" & vbCr)
        If SRecv = "" Then GoTo L0
        If InStr(SRecv, "%") Then GoTo L0

        FUNCE0_Set = True
        Exit Function

L0:
        FUNCE0_Set = False

    End Function

    Public Sub iEdit_set()
        ' Marks editing as active and remembers the tab that was selected at the time.
        iEDIT = 1
        iEDIT_P = CShort(SSTab1.SelectedIndex)
    End Sub


    'HEADER FILE MAKE
    Public Function Header_Make(ByRef data As String, ByRef filename As String) As String
        Dim Header_main, header_size As String
        Dim Work, ch_asc, DT_SUM, All_SUM As Integer
        Dim FileSize As Double
        Dim FLAG As Boolean
        ' data is the full file path, and the size and modification time are read from the file
        ' itself.
        FileSize = FileLen(data)

        DT_SUM = Len(data)
        ' filename is ByRef and is overwritten with the upper-cased text after the last backslash
        ' (or the platform's "/" under Mono); with neither the caller's value is used as passed.
        For Work = DT_SUM To 1 Step -1
            If Mid(data, Work, 1) = "\" Or Mid(data, Work, 1) = IO.Path.DirectorySeparatorChar Then
                filename = UCase(Mid(data, Work + 1))
                Exit For
            End If
        Next
        FLAG = False
        ' Header text is the name, then " yyyy/MM/dd HH:mm:ss " (the "\/" gives a literal slash),
        ' then the size padded to 16 digits. "A.TXT" therefore gives 5 + 21 + 16 = 42 characters.
        Header_main = filename & Format(FileDateTime(data), " yyyy\/MM\/dd HH:mm:ss ") & Format(FileSize, "0000000000000000")

        All_SUM = 0
        Header_size = ""
        DT_SUM = Len(Header_main)
        ' Each character's code is added to the sum and appended as two hex digits. Right keeps
        ' only the low byte.
        For Work = 1 To DT_SUM
            ch_asc = Asc(Mid(Header_main, Work, 1))
            All_SUM = All_SUM + ch_asc

            Header_size = Header_size & Strings.Right("00" & Hex(ch_asc), 2)

        Next
        All_SUM = All_SUM + 1
        ' -1 Xor x is the bitwise complement, so the result is -(sum + 2). For a sum of 100 that
        ' is -102, Hex gives "FFFFFF9A", and "9A" is kept below.
        All_SUM = -1 Xor All_SUM

        ' The output is one line: a length byte (header characters + 2, so 42 gives "2C"), then
        ' "01", then the hex bytes, the checksum byte and CRLF. Right keeps only the low byte if
        ' the length passes 253.
        Header_main = Strings.Right("00" & Hex(DT_SUM + 2), 2) & "01" & Header_size & _
           Strings.Right("00" & Hex(All_SUM), 2) & vbCrLf
        Header_Make = Header_main

    End Function


    Public Function univ_cmd_exec(ByRef cmd_file As String, ByRef res_file As String, ByRef opt1 As String, ByRef opt2 As String, ByRef Univ_Mode As Short) As Boolean
        Dim SendCmd, RecvData1, Err_Msg As String
        Dim RecvData2, Tx_data1, Tx_data2 As String
        Dim SendCmd_Length, RecvData_Length, RecvData_Ptr1, RecvData_Ptr2, RecvData_Ptr3, RecvData_Ptr4 As Short
        Dim Res, Res1, Res2, Res3, Res4, Length As Short

        ' Cleared first so that a failing call leaves no stale mode for univ_cmd_exec_END to use.
        UNIV_Univ_mode = 0

        univ_cmd_exec = False

        Dim UNIV_Header, UNIV_ascii As Boolean
        Tx_data1 = ""
        Tx_data2 = ""

        ' Dummy_Cmd_Flag is set by an earlier "[D]" reply, so that pending reply is collected
        ' first. On failure, the text before "%" is reported and the call fails.
        If Dummy_Cmd_Flag = True Then

            UNIV_Header = Dummy_Recv(Tx_data1)
            If UNIV_Header = False Then
                If command_mode > 0 Then
                    command_err = Strings.Left(Tx_data1, InStr(Tx_data1, "%") - 1)
                Else
 'SYS ERR
                    MessageBox.Show(Strings.Left(Tx_data1, InStr(Tx_data1, "%") - 1), "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                System.Threading.Thread.Sleep(500)
                Call BufferClear(1)
                opt1 = ""
                opt2 = ""

                univ_cmd_exec = False	 'ERROR
                Exit Function
            End If

        End If

        ' Checks for an 8.3 name of 1–12 characters. "ABCDEFGHI.TX" (dot at 10) and "ABC.TEXT"
        ' (4-character extension) are rejected, and a dot in first place skips the base and
        ' extension test.
        If Len(cmd_file) >= 1 And Len(cmd_file) <= 12 Then
            If InStr(cmd_file, ".") Then
                If InStr(cmd_file, ".") <> 1 And (InStr(cmd_file, ".") > 9 Or (Len(cmd_file) - InStr(cmd_file, ".")) > 3) Then
                    Res = 1
                    Err_Msg = "001:COMMAND FILE NOT FOUND %"   'COMMAND_FILE NOT FOUND
                    GoTo L3
                End If
            Else
                If Len(cmd_file) > 8 Then
                    Res = 1
                    Err_Msg = "001:COMMAND FILE NOT FOUND %"   'COMMAND_FILE NOT FOUND
                    GoTo L3
                End If
            End If
        Else
            Res = 1
            Err_Msg = "001:COMMAND FILE NOT FOUND %"   'COMMAND_FILE NOT FOUND
            GoTo L3
        End If

        ' The result file name gets the same 8.3 check, with its own error text.
        If Len(res_file) >= 1 And Len(res_file) <= 12 Then
            If InStr(res_file, ".") Then
                If InStr(res_file, ".") <> 1 And (InStr(res_file, ".") > 9 Or (Len(res_file) - InStr(res_file, ".")) > 3) Then
                    Res = 1
                    Err_Msg = "63:NEW FILE ERR %"  'file name err
                    GoTo L3
                End If
            Else
                If Len(res_file) > 8 Then
                    Res = 1
                    Err_Msg = "63:NEW FILE ERR %"  'file name err
                    GoTo L3
                End If
            End If

        Else
            Res = 1
            Err_Msg = "63:NEW FILE ERR %"  'file name err
            GoTo L3
        End If

        ' When the list holds exactly 2048 names, the call goes on only if res_file is already one
        ' of them. The loop leaving Length equal to Count means no match was found.
        If PC_file.Items.Count = 2048 Then

            For Length = 0 To PC_file.Items.Count - 1
                If PC_file.Items(Length).ToString = res_file Then

                    Exit For
                End If
            Next

            If Length = PC_file.Items.Count Then
                Err_Msg = "206:Current Module File Full"
                Res = 1
                GoTo L3

            End If

        End If

        ' When both options are empty, the plain V00 form is forced, and the caller's Univ_Mode
        ' becomes 0 through ByRef.
        If (opt1 = "" And opt2 = "") Then
            Univ_Mode = 0
        End If

        ' The command text is upper-cased and ends with CR, "V", CR. V01 adds the two options
        ' after the file names.
        SendCmd = "V00" & UCase(cmd_file) & " " & UCase(res_file) & vbCr & "V" & vbCr
        If Univ_Mode <> 0 Then
            SendCmd = "V01" & UCase(cmd_file) & " " & UCase(res_file) & " " & UCase(opt1) & " " & UCase(opt2) & vbCr & "V" & vbCr
        End If

        ' Order matters: clear the buffer, send the dummy command, reset with escape, clear again,
        ' then send. A failed reset stops the call before anything is sent.
        Call BufferClear(1)
        Res = 0
        Dummy_Cmd()

        Res = Reset_ESC()
        If Res = 0 Then
            Res = 1
            Err_Msg = "110:Can not Connected to NETIMPRESS. 00" & " %"
            GoTo L3
        End If

        Call BufferClear(1)

        Res = Command_Send2A(SendCmd)
        If Res <> 0 Then
            ' The device's unsupported-command text is mapped to error 121, and any other failure
            ' keeps tout_err_msg.
            If tout_err_msg = "999:Unspported Command." Then
                Err_Msg = "121:Command Not Support %"
            Else
                Err_Msg = tout_err_msg & "%"
            End If
            Res = 1
            GoTo L3
        End If

        ' A "[C]" in the immediate reply means the command already finished, so the end handler
        ' runs now and nothing is left to wait for.
        If InStr(cmdsend2rcvdata, "[C]") Then
            IRQ_Flag = False
            Timer1.Enabled = False
            Call univ_cmd_exec_END()
            univ_cmd_exec = True
            Exit Function
        End If

        ' In every mode except 255 the reply is left to arrive through IRQ_Data. EVENT_STATUS
        ' moves to 71 only from the idle value 0, and the mode is saved for univ_cmd_exec_END.
        If command_mode <> 255 Then
            IRQ_Data = ""
            If EVENT_STATUS = 0 Then

                EVENT_STATUS = 71
            End If
            IRQ_Flag = True
            UNIV_Univ_mode = Univ_Mode
            univ_cmd_exec = True
        End If
        ' Timer1 ticks every 60000 ms, and over_min is seeded from Time_Out_Set_Dev minus one. The
        ' L0 loop watches the time_out flag.
        over_min = Time_Out_Set_Dev - 1
        Timer1.Interval = 60000
        time_out = False
        Timer1.Enabled = True

        Err_Msg = ""

        ' Only command_mode 255 stays here and polls. Every other mode returns True now.
        If command_mode = 255 Then
            GoTo L2
        End If
        Exit Function

L0:

        ' DoEvents lets the timer and socket events run while this loop spins.
        System.Windows.Forms.Application.DoEvents()
        If time_out = True Then
            Timer1.Enabled = False
            'LIVE_RESPON
            Err_Msg = "111:NETIMPRESS Time Out 01" & " %"
            GoTo L1
        End If

        ' Socket read errors are ignored from here on, and whatever arrives is added to Err_Msg.
        On Error Resume Next

        If WinSock1(socket_no).BytesReceived > 0 Then
            WinSock1(socket_no).GetData(RecvData2, 0, -1)
            Err_Msg = Err_Msg & RecvData2
        End If

        Call System.Windows.Forms.Application.DoEvents()

        Res1 = 0
        ' Any "]" or "%" leaves the loop. If L1 then finds none of "[C]", "[D]" or "%", L2 returns
        ' here, so polling goes on until one of them arrives or time_out is set.
        If InStr(Err_Msg, "]") Then Res1 = 1
        If InStr(Err_Msg, "%") Then Res1 = 2

        If Res1 <> 0 Then GoTo L1

        GoTo L0

L1:

        If InStr(Err_Msg, "[C]") Or InStr(Err_Msg, "%") Or InStr(Err_Msg, "[D]") Then
            ' "@" is sent on channel 1 whenever a final marker is present.
            Length = Send(1, "@")
        End If

        If InStr(Err_Msg, "[D]") Then
            ' Setting the flag makes the next univ_cmd_exec begin with Dummy_Recv.
            Dummy_Cmd_Flag = True
        End If

        Res1 = InStr(Err_Msg, "[C]")
        Res2 = InStr(Err_Msg, "[D]")
        Res3 = InStr(Err_Msg, "%")

        If Res1 <> 0 Or Res3 <> 0 Or Res2 <> 0 Then

            Timer1.Enabled() = False
            Res4 = InStr(Err_Msg, "[C]")

            ' "[C]" or "[D]" means success, because Res is still 0 from the Command_Send2A check.
            If Res4 <> 0 Or Res2 <> 0 Then
                If Univ_Mode <> 0 Then
                    ' opt1 is the reply up to the first space, opt2 runs from there to "[C]" (or
                    ' "[D]" when no "[C]" came); both reach the caller through ByRef.
                    Length = InStr(Err_Msg, " ")
                    ' For example, "OK 1234[C]" gives opt1 "OK" and opt2 "1234". Without a space,
                    ' both options keep their values.
                    If Length Then
                        opt1 = Strings.Left(Err_Msg, Length - 1)
                        opt2 = Mid(Err_Msg, Length + 1, If(Res4 <> 0, Res4, Res2) - Length - 1)
                    End If
                End If
                GoTo L3
            Else
                Res3 = InStr(Err_Msg, "%")
                If Res3 Then
                    Res = 1
                    GoTo L3
                End If
            End If

        End If


L2:

        GoTo L0
L3:
        ' On error, the last character of Err_Msg is dropped to form command_err, which is shown
        ' only in interactive mode. Then the device is reset, the buffer is cleared after a pause,
        ' and the options are emptied.
        If Res Then
            command_err = Strings.Left(Err_Msg, Len(Err_Msg) - 1)
            If command_mode = 0 Then

                Dim retValue As DialogResult
                retValue = MessageBox.Show(command_err, "NETIMPRESS Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If


            Call Reset_ESC()
            System.Threading.Thread.Sleep(500)

            Call BufferClear(1)
            opt1 = ""
            opt2 = ""
            univ_cmd_exec = False
        Else

            univ_cmd_exec = True
        End If



        ' Batch modes move 71 to 255 and 81 to 82. Interactive mode returns to 0, and command_mode
        ' is then cleared on every exit through here.
        If command_mode > 0 Then
            If EVENT_STATUS = 71 Then
                EVENT_STATUS = 255
            End If

            If EVENT_STATUS = 81 Then
                EVENT_STATUS = 82
            End If

        Else
            EVENT_STATUS = 0
        End If
        command_mode = 0
        Exit Function

    End Function


    'Univ_cmd 
    Public Sub univ_cmd_exec_END()
        Dim RecvData, Err_Msg As String
        Dim Res1, Res2, Res3, Res4, Length, Res As Short
        Dim Dsp_Adr As String
        Dim RecvData_V As String

        Dim Recv_Mode As Short
        ' The reply comes from cmdsend2rcvdata when univ_cmd_exec already received "[C]", and from
        ' IRQ_Data otherwise. IRQ_Data is emptied once it has been taken.
        If 0 < Len(cmdsend2rcvdata) Then
            RecvData_V = cmdsend2rcvdata
        Else
            RecvData_V = ""
            RecvData_V = IRQ_Data
            IRQ_Data = ""
        End If

        Recv_Mode = 0

        ' "@" is sent here whether or not the reply holds a marker.
        Length = Send(1, "@")

        If InStr(RecvData_V, "[D]") Then
            Dummy_Cmd_Flag = True
        End If

        Res1 = InStr(RecvData_V, "[C]")
        Res2 = InStr(RecvData_V, "[D]")
        Res3 = InStr(RecvData_V, "%")

        ' The reply is parsed as in univ_cmd_exec, but the mode comes from UNIV_Univ_mode and the
        ' results go to UNIV_opt1 and UNIV_opt2.
        If Res1 <> 0 Or Res3 <> 0 Or Res2 <> 0 Then

            Res4 = InStr(RecvData_V, "[C]")

            If Res4 <> 0 Or Res2 <> 0 Then
                If UNIV_Univ_mode <> 0 Then
                    Length = InStr(RecvData_V, " ")
                    If Length Then
                        UNIV_opt1 = Strings.Left(RecvData_V, Length - 1)
                        UNIV_opt2 = Mid(RecvData_V, Length + 1, If(Res4 <> 0, Res4, Res2) - Length - 1)
                    End If
                End If
            Else
                Res3 = InStr(RecvData_V, "%")
                If Res3 Then
                    Res = 1
                End If

            End If
        Else
        End If

        ' Res is 1 only when "%" appears without "[C]" or "[D]", so a reply with no marker at all
        ' is taken as success.
        If Res Then
            command_err = Strings.Left(RecvData_V, Len(RecvData_V) - 1)
            Dim retValue1 As DialogResult
            If command_mode = 0 Then
                retValue1 = MessageBox.Show(command_err, "NETIMPRESS Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            Call Reset_ESC()
            System.Threading.Thread.Sleep(500)

            Call BufferClear(1)
            UNIV_opt1 = ""
            UNIV_opt2 = ""

        End If

        ' The buffer is kept when a "[D]" reply has set Dummy_Cmd_Flag.
        If Dummy_Cmd_Flag = False Then Call BufferClear(1)

        If command_mode > 0 Then
            If EVENT_STATUS = 71 Then EVENT_STATUS = 255
            If EVENT_STATUS = 81 Then
                EVENT_STATUS = 82
            End If
        Else
            EVENT_STATUS = 0
        End If
        command_mode = 0
        IRQ_Data = ""

        ' Unlocks the universal-command inputs, then restores the cursor and hides that form.
        univ_cmd.Text1.Enabled = True
        univ_cmd.Text2.Enabled = True
        univ_cmd.Text3.Enabled = True
        univ_cmd.Text4.Enabled = True
        univ_cmd.exec.Enabled = True
        univ_cmd.cancel.Enabled = True

        Me.Cursor = System.Windows.Forms.Cursors.Default

        univ_cmd.Hide()

    End Sub


    Public Sub univ_cmd_exec_Timeout()
        Dim Length, Res As Short
        ' Runs the same end-of-command steps as univ_cmd_exec_END, but always as a failure with
        ' the time-out text.
        Timer1.Enabled = False

        command_err = "111:NETIMPRESS Time Out 01"
        If command_mode = 0 Then
            Dim retValue As DialogResult
            retValue = MessageBox.Show(command_err, "NETIMPRESS Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Call Reset_ESC()
        System.Threading.Thread.Sleep(500)

        Call BufferClear(1)
        UNIV_opt1 = ""
        UNIV_opt2 = ""

        ' When Dummy_Cmd_Flag is False the buffer is cleared a second time.
        If Dummy_Cmd_Flag = False Then Call BufferClear(1)

        If command_mode > 0 Then
            If EVENT_STATUS = 71 Then EVENT_STATUS = 255
            If EVENT_STATUS = 81 Then EVENT_STATUS = 82
            ' Only this path also moves status 91 to 255.
            If EVENT_STATUS = 91 Then EVENT_STATUS = 255
        Else
            EVENT_STATUS = 0
        End If
        command_mode = 0
        IRQ_Data = ""

        ' The inputs are unlocked again, but unlike univ_cmd_exec_END this path leaves the
        ' univ_cmd form shown.
        univ_cmd.Text1.Enabled = True
        univ_cmd.Text2.Enabled = True
        univ_cmd.Text3.Enabled = True
        univ_cmd.Text4.Enabled = True
        univ_cmd.exec.Enabled = True
        univ_cmd.cancel.Enabled = True

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

End Class

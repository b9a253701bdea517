' Event handlers for the remote form that drive the connected device over a socket: FPGA, firmware
' and probe updates, serial-number reads and dialogs, the block-config dialog, the address, port
' and memo combos, and pinging the address. The routines share form-wide state. command_mode is
' the busy gate: 0 means idle, and each update stage sets its own value. Com_flag decides whether
' an error is shown in a box or left in command_err for a caller, and Ex_exec_flg is set around
' each call into File and FUNC123. An update uploads the file, polls with DoEvents until
' command_mode is back to 0, sends one command, waits while the link drops and returns, then
' purges the uploaded file; failures jump to com_err_set, which reports, calls Reset_ESC and
' purges only once the upload succeeded. The serial readers share one pattern: Reset_ESC, one
' command, a "%" in the reply marks an error, and an empty return value means success.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Text
Imports System.IO

Partial Friend Class formRemote
    Inherits System.Windows.Forms.Form

    'ping関連のメンバ

    Sub cmdPldUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPldUpdate.Click
        ' The button only supplies a caption and an *.HWL filter; all of the work is in
        ' Update_Execute.
        Call Update_Execute("FPGA Update", "Update Files(*.HWL)|*.HWL")
    End Sub

    ''' <summary>
    ''' The FPGA update and the firmware update (cmdFirmUpdate): the chosen file is stored on
    ''' NETIMPRESS, "U0BE" makes it update itself from the file and restart, the link is opened
    ''' again and the file purged. caption names the job in its dialogs, filter the files offered.
    ''' </summary>
    Private Sub Update_Execute(ByVal caption As String, ByVal filter As String)
        Dim file_name As String
        Dim result As String
        Dim temp_file As String
        Dim ret As Short
        Dim para_ok As Boolean
        Dim ans As MsgBoxResult
        Dim bret As Boolean
        Dim scw As Boolean
        Dim sccmdbuf As String
        Dim command_mode_temp As Integer
        Dim rcv_data As String
        ' default_time is the number of Timer6 ticks the wait loop runs after the update command,
        ' and modify_time is how many ticks before its end the socket is closed; both are chosen
        ' from the hardware value below.
        Dim default_time As Long = 220
        Dim modify_time As Long = 22
        Dim bookmark As Boolean = True
        ' Timer6 stays off until the wait stage, which zeroes WaitCnt before restarting it.
        Timer6.Enabled = False


        Dim ver_chk As Boolean
        Dim cur_ver As Integer
        ' e_hard is parsed as hexadecimal, so "1717" gives 5911 and selects the 55-tick wait with
        ' a 15-tick margin, while "1716" gives 5910 and keeps 220 and 22.
        If Convert.ToInt32(E_ParaChr.e_hard, 16) >= 5911 Then
            default_time = 55
            modify_time = 15
        Else
            default_time = 220
            modify_time = 22
        End If
        para_ok = False

        ' Only an idle form (0) or a caller that set 190 and put the path in command_str may
        ' start. command_mode_temp keeps that entry value so it can be restored after
        ' reconnecting.
        If command_mode <> 0 And command_mode <> 190 Then
            MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        command_mode_temp = command_mode

        ' Interactive start: command_mode -1 marks the form busy while the dialog is open, and the
        ' chosen folder becomes update_file so the next dialog opens there; Cancel jumps to
        ' Err_End, which re-enables the tab and clears command_mode.
        If command_mode = 0 Then
            bret = False
            ConfigurationTab_Enable(bret)
            command_mode = -1
            Dim openFileDialog1 As New OpenFileDialog()
            openFileDialog1.InitialDirectory = update_file
            openFileDialog1.Filter = filter
            openFileDialog1.FilterIndex = 0
            openFileDialog1.Title = caption & ".  File Select"
            If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                file_name = openFileDialog1.FileName
                update_file = System.IO.Path.GetDirectoryName(file_name)
            Else
                GoTo Err_End
            End If
        Else
            file_name = command_str
        End If

        Me.Cursor = Cursors.WaitCursor


        Call Key_onoff(0)
        ' Upload stage: command_mode 1232 and Ex_exec_flg are set before File.FUNC43_EXECUTE2,
        ' which gets the path through func43_file; only a return of 1 goes on to the wait loop.
        command_mode = 1232
        command_err = ""
        command_str = UCase(file_name)
        Ex_exec_flg = True
        File_ACT = "FUNC 43"
        func43_file = file_name
        ret = File.FUNC43_EXECUTE2()
        If ret = 1 Then
' Busy-wait: DoEvents lets pending events run until one of them sets command_mode back to 0, after
' which command_err tells whether the upload succeeded.
dec43_ret:
            If command_mode <> 0 Then
                Application.DoEvents()
                GoTo dec43_ret
            End If
        Else
            ' The upload error is appended, so any text already in tout_err_msg stays in front of
            ' it.
            tout_err_msg = tout_err_msg & vbCrLf & "Update File Upload ERROR" & func43_file
            GoTo com_err_set
        End If
        Ex_exec_flg = False


        ' The upload's own error is reported (and the device reset) at com_err_set.
        If command_err <> "" Then
            tout_err_msg = command_err
            GoTo com_err_set
        End If

        ' From here the file is on the device. com_err_set falls through to Err_end2, which purges
        ' the file only when this flag is set, so earlier failures purge nothing.
        para_ok = True
        ' Command_Send2A's result is compared with 0 under Option Strict Off; any non-zero value
        ' goes to com_err_set with whatever tout_err_msg holds, or the default timeout text.
        sccmdbuf = "U0BE" & vbCr & "U" & vbCr
        result = Command_Send2A(sccmdbuf)
        If result <> 0 Then
            GoTo com_err_set
        End If

        ' Wait stage: with WaitCnt at 0 and Timer6 running, the loop below ends after default_time
        ' ticks; the pf2 caption treats a tick as one second.
        WaitCnt = 0
        Timer6.Enabled = True
        Dim pf2 As File2
        pf2 = New File2
        pf2.ProgressBar1.Style = ProgressBarStyle.Continuous
        pf2.Show()
        pf2.Text = "Updating(Wait for " & default_time & " seconds)"
        pf2.ProgressBar1.Value = 0
        ' Text already captured by Command_Send2A starts the reply buffer and is cleared, so a
        ' later command does not see it again.
        If cmdsend2rcvdata <> "" Then
            rcv_data = cmdsend2rcvdata
            cmdsend2rcvdata = ""
        Else
            rcv_data = ""
        End If
        Dim temp As String
        temp = ""
        Dim cl As Integer
        cl = 0
        Dim time_over As Boolean
        time_over = True
        ' While cl is 0 the socket is polled and its data accumulated; a "%" anywhere in the reply
        ' ends the update as an error, with the reply itself as the message. Once cl is 2 the loop
        ' only counts down.
        Do Until (WaitCnt >= default_time)
            If cl = 0 Then
                If (WinSock1(socket_no).BytesReceived > 0) Then
                    WinSock1(socket_no).GetData(temp, 0, -1)
                    rcv_data = rcv_data & temp
                    If InStr(rcv_data, "%") <> 0 Then
                        cl = 2
                        ret = 1
                        ' Before jumping to the error exit, one character is sent through Send,
                        ' and the progress form and Timer6 are stopped so neither keeps running.
                        temp = Chr(&H40)
                        bret = Send(ret, temp)
                        pf2.Close()
                        Timer6.Enabled = False
                        tout_err_msg = rcv_data
                        GoTo com_err_set
                    End If
                End If
                ' After default_time - modify_time ticks (55 - 15 = 40 with the short timing) the
                ' socket is closed once, guarded by time_over, and polling stops; the remaining
                ' ticks pass before Connect is tried.
                If WaitCnt > default_time - modify_time Then
                    If time_over Then
                        cl = 2
                        time_over = False
                        WinSock1(socket_no).Close()

                    End If
                End If
            End If
            Application.DoEvents()
            ' Progress is the elapsed fraction of ticks: with default_time 55, WaitCnt 11 gives
            ' 20. The caption shows the ticks left.
            pf2.ProgressBar1.Value = (WaitCnt / default_time) * 100
            pf2.Text = "Updating(Wait For " & System.Math.Truncate(default_time - WaitCnt) & " seconds)"
            Application.DoEvents()
        Loop
        pf2.ProgressBar1.Value = 100
        pf2.Close()
        Timer6.Enabled = False
        ' The socket is reconnected while command_mode is 40, and then command_mode returns to its
        ' entry value (0 or 190) until the purge sets 248.
        command_mode = 40
        bookmark = True

        WinSock1(socket_no).Connect()

        command_mode = command_mode_temp

        ' Purge stage: the name from get_file_name goes into FUNC123's filename box with mode
        ' "Purge", and its OK handler is invoked directly, as if the user had confirmed it.
        temp_file = get_file_name(file_name)

        command_mode = 248
        command_str = UCase(temp_file)
        command_err = ""
        Ex_exec_flg = True
        FUNC123.filename.Text = command_str
        FUNC123.MODE.Text = "Purge"
        FUNC123.FL_OK_Click(Nothing, New System.EventArgs())
        Ex_exec_flg = False
        ' A purge failure is shown only when Com_flag is False, otherwise it stays in command_err.
        ' The success path then jumps over the error block, so the file is purged once.
        If command_err <> "" Then
            If Com_flag = False Then
                ret = MessageBox.Show(command_err, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
            End If
        Else
            If Com_flag = False Then
            Else
            End If
        End If
        GoTo Err_End
com_err_set:
        ' Shared error exit: an empty tout_err_msg gets the default timeout text; with Com_flag
        ' True it is stored in command_err for a caller, otherwise shown, and Reset_ESC runs
        ' either way.
        If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        If Com_flag = True Then
            command_err = tout_err_msg
            Call Reset_ESC()
        Else
            ret = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call Reset_ESC()
        End If
Err_end2:
        ' This purge repeats the success-path purge and then calls Reset_ESC again; its own
        ' command_err is not reported here.
        If para_ok = True Then
            temp_file = get_file_name(file_name)
            command_mode = 248
            command_str = UCase(temp_file)
            Ex_exec_flg = True
            FUNC123.filename.Text = command_str
            FUNC123.MODE.Text = "Purge"
            FUNC123.FL_OK_Click(Nothing, New System.EventArgs())
            Ex_exec_flg = False
            Call Reset_ESC()
        End If
Err_End:
        ' Every path ends here: input and the configuration tab are re-enabled, EVENT_STATUS and
        ' command_mode return to 0 so the form is idle again, and the cursor is restored.
        Call Key_onoff(1)
        bret = True
        ConfigurationTab_Enable(bret)
        EVENT_STATUS = 0
        command_mode = 0

        Me.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Follows the same upload, command, reconnect and purge stages as Update_Execute, but sends
    ''' U120, waits a fixed 25 seconds with Thread.Sleep, checks the link with COMM_TEST_GO and
    ''' restores Com_flag on exit.
    ''' </summary>
    Sub cmdProbeUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProbeUpdate.Click
        Dim result As String
        Dim tmp_str As String
        Dim ret As Short
        Dim loop_cnt As Integer
        Dim file_name As String
        Dim para_ok As Boolean
        Dim com_buf As Integer
        Dim bookmark As Boolean = True
        ' Com_flag is saved because it is forced to True below, and Err_End puts the caller's
        ' value back.
        Dim com_flag_before As Boolean = Com_flag

        para_ok = False
        ' Here the accepted non-idle entry value is 1232; with it, the path comes from command_str
        ' instead of a dialog.
        If command_mode <> 0 And command_mode <> 1232 Then
            MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If command_mode = 0 Then
            Call ConfigurationTab_Enable(False)
            command_mode = -1
            ' Using disposes the dialog on every exit from the block, including the GoTo Err_End
            ' on cancel.
            Using openFileDialog1 As New OpenFileDialog()
                openFileDialog1.InitialDirectory = update_file
                openFileDialog1.Filter = "PHX Update Files(*.*)|*.*"
                openFileDialog1.FilterIndex = 0
                openFileDialog1.Title = "PHX Update File Select"
                If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    file_name = openFileDialog1.FileName
                    update_file = System.IO.Path.GetDirectoryName(file_name)
                Else
                    GoTo Err_End
                End If
            End Using
        Else
            file_name = command_str
        End If

        Me.Cursor = Cursors.WaitCursor


        Call Key_onoff(0)
        command_mode = 1232
        command_err = ""
        command_str = UCase(file_name)
        Ex_exec_flg = True
        File_ACT = "FUNC 43"
        func43_file = file_name
        ret = File.FUNC43_EXECUTE2()
        If ret = 1 Then
dec43_ret:
            If command_mode <> 0 Then
                Application.DoEvents()
                GoTo dec43_ret
            End If
        Else
            tout_err_msg = "Update File Upload ERROR" & func43_file
            GoTo com_err_set
        End If
        Ex_exec_flg = False


        If command_err <> "" Then
            tout_err_msg = command_err
            GoTo com_err_set
        End If
        para_ok = True

        com_buf = 0
        ' Com_flag is True from here to the end of the routine, so later failures are stored in
        ' command_err instead of being shown.
        If Com_flag = False Then
            Com_flag = True
        Else
        End If

        ' Command_SendA returns the reply text. An empty reply clears tout_err_msg, so com_err_set
        ' substitutes the default timeout text.
        tmp_str = "U120" & vbCr & "U" & vbCr
        result = Command_SendA(tmp_str)
        If result = "" Then
            tout_err_msg = result
            GoTo com_err_set
        End If

Err_Test1:

        ' A reply containing "[C]" closes the socket and waits 25 one-second sleeps (loopcnt 0
        ' through 24) before COMM_TEST_GO is tried; DoEvents keeps the window responsive between
        ' sleeps.
        If InStr(result, "[C]") > 0 Then
            WinSock1(socket_no).Close()
            If Com_flag = False Then
                Dim pf2 As File2
                Dim loopcnt As Integer
                loopcnt = 0
                pf2 = New File2
                pf2.ProgressBar1.Style = ProgressBarStyle.Continuous
                pf2.Show()
                pf2.Text = "Updating(Wait for " & (25 - loopcnt) & " seconds)"
                pf2.ProgressBar1.Value = 0
                loopcnt = 0
                Do
                    System.Threading.Thread.Sleep(1000)
                    pf2.Text = "Updating(Wait for " & (25 - loopcnt) & " seconds)"
                    Application.DoEvents()
                    ' The bar reaches 100 on the last pass: loopcnt 24 gives (25 / 25) * 100.
                    pf2.ProgressBar1.Value = ((loopcnt + 1) / 25) * 100
                    loopcnt = loopcnt + 1
                Loop While loopcnt <= 24
                pf2.Close()
            Else
                Dim loopcnt As Integer
                loopcnt = 0
                Do
                    System.Threading.Thread.Sleep(1000)
                    Application.DoEvents()
                    loopcnt = loopcnt + 1
                Loop While loopcnt <= 24
            End If
        End If
        ' A "%" is checked after the "[C]" wait, so an error reply that also contains "[C]" still
        ' waits first.
        If InStr(result, "%") > 0 Then
            tout_err_msg = result


            GoTo com_err_set
        End If

        command_mode = 40
        ' COMM_TEST_GO must return 1 to show the device answers again; otherwise the failure goes
        ' through com_err_set and Err_end2, which purges the uploaded file.
        ret = COMM_TEST_GO()
        If ret <> 1 Then
            If Com_flag = False Then
                MsgBox("Cann't communicate with NETIMPRESS." & vbCr &
                         "Turn off the NETIMPRESS power and turn it on." & vbCr &
                         "Then try to connect again,", vbOKOnly, "Error")
                tout_err_msg = "Cann't communicate with NETIMPRESS."
            Else
                tout_err_msg = "Cann't communicate with NETIMPRESS."
            End If
            GoTo com_err_set
        End If

        ' com_buf is still 0, so command_mode is cleared before the purge sets 248.
        command_mode = com_buf

        Dim temp_file As String

        temp_file = get_file_name(file_name)


        command_mode = 248
        command_str = UCase(temp_file)
        command_err = ""
        Ex_exec_flg = True
        FUNC123.filename.Text = command_str
        FUNC123.MODE.Text = "Purge"
        FUNC123.FL_OK_Click(Nothing, New System.EventArgs())
        Ex_exec_flg = False
        If command_err <> "" Then
            If Com_flag = False Then
                ret = MessageBox.Show(command_err, "Probe Update", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                tout_err_msg = "Cann't communicate with NETIMPRESS. PurgeFailed"
            End If
        Else
            If Com_flag = False Then
            Else
            End If
        End If
        ' para_ok is cleared after the purge so Err_end2 cannot purge again, and GoTo Err_End
        ' skips the error block.
        para_ok = False
        GoTo Err_End
com_err_set:
        If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        If Com_flag = True Then
            command_err = tout_err_msg
            Call Reset_ESC()
        Else
            ' With Com_flag False, a positive command_mode (an update stage was running) stores
            ' the error instead of showing it; a box appears only when command_mode is 0 or less.
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                ret = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Call Reset_ESC()
        End If
Err_end2:
        If para_ok = True Then
            ' The error-path purge waits two seconds first; its failure goes into tout_err_msg
            ' when fromDLL is True, or into a box otherwise.
            System.Threading.Thread.Sleep(2000)
            temp_file = get_file_name(file_name)
            command_mode = 248
            command_str = UCase(temp_file)
            Ex_exec_flg = True
            FUNC123.filename.Text = command_str
            FUNC123.MODE.Text = "Purge"
            FUNC123.FL_OK_Click(Nothing, New System.EventArgs())
            If command_err <> "" Then
                If fromDLL = True Then
                    If tout_err_msg <> "" Then
                        tout_err_msg = "Cann't communicate with NETIMPRESS. Purge Failed"
                    Else
                        tout_err_msg = tout_err_msg & " Cann't Connect with NETIMPRESS. Purge Failed"
                    End If
                Else
                    ret = MessageBox.Show(command_err, "Probe Update", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            Ex_exec_flg = False
            para_ok = False
            Call Reset_ESC()
        End If
Err_End:
        ' Com_flag goes back to the value saved on entry, whatever path led here.
        Com_flag = com_flag_before
        Call Key_onoff(1)
        Call ConfigurationTab_Enable(True)
        command_mode = 0

        Me.Cursor = Cursors.Default

    End Sub


    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick

        ' Each tick adds one to WaitCnt, and at 1000 it returns to 0; the update wait ends at
        ' default_time, which is at most 220.
        If WaitCnt < 1000 Then
            WaitCnt = WaitCnt + 1
        Else
            WaitCnt = 0
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Frmb24 As frm_BlockConfig
        Dim ret As DialogResult

        Frmb24 = New frm_BlockConfig()


        ' With Opt1_Data 0 the device is reset and its parameters read, and the block dialog opens
        ' only if M_ParaChr.s_code equals Temp_Para.s_code after Para_Set_Temp. Any other
        ' Opt1_Data opens the dialog without contacting the device. OK leads to iEdit_set.
        If Opt1_Data = 0 Then

            If Reset_ESC() = 1 Then
                If Para_Rcv() = False Then
                    ret = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    Para_Set_Temp()
                    If M_ParaChr.s_code = Temp_Para.s_code Then
                        Frmb24.StartPosition = FormStartPosition.CenterParent
                        ret = Frmb24.ShowDialog()
                        If ret = Windows.Forms.DialogResult.OK Then
                            Call iEdit_set()
                        End If
                    Else
                        ret = MessageBox.Show("Warning" & vbCrLf &
                                      "Irregular parameters !" & vbCrLf &
                                      "This parameter pack can not be used" & vbCrLf &
                                      "with the Definition Program in NETIMPRESS", "Para Set to NETIMPRESS",
                                      MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            Else
                ret = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else

            Frmb24.StartPosition = FormStartPosition.CenterParent
            ret = Frmb24.ShowDialog()
            If ret = Windows.Forms.DialogResult.OK Then
                Call iEdit_set()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns "" on success with AFX_SerialNo set. Otherwise it returns error text: tout_err_msg
    ''' when Reset_ESC gives 0 or no reply arrives, or else the reply up to its "%".
    ''' </summary>
    Function AFX_Hard_Serial() As String
        Dim result As Object
        Dim CDResult As String
        Dim tmp_str As String

        result = Reset_ESC()
        If result = 0 Then
            GoTo Err_Set
        End If

csGetIP_ERR:
        tmp_str = "U100" & vbCr & "U" & vbCr

        CDResult = Command_SendA(tmp_str)
        If Len(CDResult) <= 0 Then
            Call Reset_ESC()
            AFX_Hard_Serial = tout_err_msg
            AFX_SerialNo = ""
            GoTo Err_End
        End If

        If InStr(CDResult, "%") Then

            Call Reset_ESC()
            ' The returned error is the text before the first "%": a reply "E5%x" returns "E5".
            AFX_Hard_Serial = VB.Left(CDResult, InStr(CDResult, "%") - 1)
            AFX_SerialNo = ""
            GoTo Err_End
        End If
        ' The serial is the reply minus its last three characters, so "ABCDEFGH" gives "ABCDE".
        AFX_SerialNo = VB.Left(CDResult, Len(CDResult) - 3)
        AFX_Hard_Serial = ""
        GoTo Err_End
Err_Set:
        If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        AFX_Hard_Serial = tout_err_msg
Err_End:
    End Function

    ''' <summary>
    ''' Same pattern as AFX_Hard_Serial with U101, storing the result in ProbeSerialNo.
    ''' </summary>
    Function Probe_Hard_Serial() As String
        Dim result As String
        Dim CDResult As String
        Dim tmp_str As String
        Dim Response() As Byte
        Dim ProbeSerial As String
        Dim i As Integer

        result = Reset_ESC()
        If result = 0 Then
            GoTo Err_Set
        End If

csGetIP_ERR:
        tmp_str = "U101" & vbCr & "U" & vbCr

        CDResult = Command_SendA(tmp_str)
        If Len(CDResult) <= 0 Then
            Call Reset_ESC()
            Probe_Hard_Serial = tout_err_msg
            ProbeSerialNo = ""
            GoTo Err_End
        End If

        If InStr(CDResult, "%") Then

            Call Reset_ESC()
            Probe_Hard_Serial = VB.Left(CDResult, InStr(CDResult, "%") - 1)
            ProbeSerialNo = ""
            GoTo Err_End
        End If
        ' The trimmed reply is read as hexadecimal and stored in decimal: "1F4" followed by three
        ' characters gives "500". Text that is not hexadecimal makes Convert.ToInt32 throw.
        ProbeSerial = VB.Left(CDResult, Len(CDResult) - 3)
        i = Convert.ToInt32(ProbeSerial, 16)
        ProbeSerialNo = System.Convert.ToString(i)
        Probe_Hard_Serial = ""
        GoTo Err_End
Err_Set:
        If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        Probe_Hard_Serial = tout_err_msg
Err_End:
    End Function
    ''' <summary>
    ''' Same pattern as AFX_Hard_Serial with U0AD, also writing the serial to Lblhardserial. A "%"
    ''' error clears the label, while an empty reply leaves it unchanged.
    ''' </summary>
    Function Hard_Serial() As String
        Dim result As String
        Dim CDResult As String
        Dim tmp_str As String

        result = Reset_ESC()
        If result = 0 Then
            GoTo Err_Set
        End If

csGetIP_ERR:
        tmp_str = "U0AD" & vbCr & "U" & vbCr

        CDResult = Command_SendA(tmp_str)
        If Len(CDResult) <= 0 Then
            Call Reset_ESC()
            Hard_Serial = tout_err_msg
            AFX_SerialNo = ""
            GoTo Err_End
        End If

        If InStr(CDResult, "%") Then

            Call Reset_ESC()
            Hard_Serial = VB.Left(CDResult, InStr(CDResult, "%") - 1)
            AFX_SerialNo = ""
            Lblhardserial.Text = ""
            GoTo Err_End
        End If
        AFX_SerialNo = VB.Left(CDResult, Len(CDResult) - 3)
        Lblhardserial.Text = AFX_SerialNo
        Hard_Serial = ""
        GoTo Err_End
Err_Set:
        If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        Hard_Serial = tout_err_msg
Err_End:
    End Function
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim t As Type
        Dim asm As System.Reflection.Assembly
        Dim asmName As System.Reflection.AssemblyName

        ' Writes the assembly display name and type name for remote_class12 to the console and
        ' shows the assembly name in a box.
        t = GetType(remote_class12)

        ' Get the Assembly that the class was loaded from.
        asm = t.Assembly

        ' Display the assembly name and version information.
        Console.WriteLine("The FullName property (also called the display name) of...")
        Console.WriteLine("...the currently executing assembly:")
        Console.WriteLine(t.Assembly.FullName)
        Console.WriteLine(t.FullName)
        Console.WriteLine(t)

        MessageBox.Show(GetType(remote_class12).Assembly.FullName)
    End Sub

    Private Sub SetHardSerial_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles SetHardSerial.Click
        Dim sres As String
        ' Any non-zero command_mode refuses to start. -1 marks the form busy, and
        ' Set_Serial_Number_exec sets it back to 0 after its dialog.
        If command_mode <> 0 Then

            sres = MsgBox("Other command executing." & vbCrLf & "NETIMPRRESS is busy.", MsgBoxStyle.Critical, "NETIMPRRESS ERROR")
            Exit Sub
        End If
        command_mode = -1
        Dim num As String = "CF2"
        Call Set_Serial_Number_exec(num)

    End Sub

    Private Sub SetSDSerial_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles SetSDSerial.Click
        Dim sres As String
        If command_mode <> 0 Then
            sres = MsgBox("Other command executing." & vbCrLf & "NETIMPRRESS is busy.", MsgBoxStyle.Critical, "NETIMPRRESS ERROR")
            Exit Sub
        End If
        command_mode = -1
        Dim num As String = "CF3"
        Call Set_Serial_Number_exec(num)
    End Sub
    Public Function Set_Serial_Number_exec(ByRef cmd As String) As Boolean
        Dim row As Integer
        Dim command_text As String
        Dim result As Object
        Dim formSerial As frmSerialSet
        Dim tmp As String
        tmp = ""
        On Error GoTo Para_Set_Err
        ' For "CF3" or "CF2" the serial dialog opens modally with that code; command_mode returns
        ' to 0 and tab index 4 of Remote.SSTab1 is selected, giving True without a device command
        ' here.
        If cmd = "CF3" Then
            formSerial = New frmSerialSet("CF3")
            formSerial.ShowDialog()
            command_mode = 0
            Remote.SSTab1.SelectedIndex = 4
            GoTo Err_End
        Else
            If cmd = "CF2" Then
                formSerial = New frmSerialSet("CF2")
                formSerial.ShowDialog()
                command_mode = 0
                Remote.SSTab1.SelectedIndex = 4
                GoTo Err_End
            End If
        End If

' Any other code only resets the link, and Reset_ESC must return exactly 1.
para_get0:
        result = Remote.Reset_ESC()
        If result <> 1 Then
            GoTo Para_Set_Err
        End If

        GoTo Err_End

Para_Set_Err:
        ' Runtime errors also arrive here through On Error. A positive command_mode stores the
        ' message in command_err, otherwise a box shows it, and the result is False.
        If command_mode > 0 Then
            command_err = "Serial Number Setting Error"
        Else
            MsgBox("Serial Number Setting Error", vbCritical, "Serial Number Setting")
        End If


        Set_Serial_Number_exec = False
        Exit Function
Err_End:


        Set_Serial_Number_exec = True
    End Function

    Private Sub cmbAddress_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbAddress.SelectedIndexChanged
        ' The three combos are parallel lists: row i of address, memo and port belong together, so
        ' selecting an address moves the other two to the same row.
        cmbMemo.SelectedIndex = cmbAddress.SelectedIndex
        cmbPort.SelectedIndex = cmbAddress.SelectedIndex
    End Sub

    Private Sub cmbPort_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmbPort.Leave
        Dim index As Integer
        index = 0
        If cmbAddress.SelectedIndex <> -1 Then
            index = cmbAddress.SelectedIndex
        End If
        ' The port is zero-padded and cut to its last four characters: "80" becomes "0080" and
        ' "12345" becomes "2345". The result replaces the port item at the selected address's row,
        ' or row 0 when none is selected.
        cmbPort.Text = VB.Right("00000000" & cmbPort.Text, 4)
        cmbPort.Items.Item(index) = cmbPort.Text
    End Sub

    Private Sub cmbPort_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbPort.KeyPress
        Dim key_code As Short
        key_code = Asc(eventArgs.KeyChar)
        ' data1_chk decides each typed character. A return of 0 discards the key; any other value
        ' replaces the typed character.
        key_code = data1_chk(key_code)
        eventArgs.KeyChar = Chr(key_code)
        If key_code = 0 Then
            eventArgs.Handled = True
        End If


    End Sub


    '*****************************************************************************************************************
    '****	コンボボックスで入力される文字列は最後の「入力文字列」で入力されたときのものである。
    Private Sub cmbMemo_Leave(sender As System.Object, e As System.EventArgs) Handles cmbMemo.Leave

    End Sub

    '*****************************************************************************************************************
    '****	矢印キーによるスクロールを禁止
    Private Sub cmbMemo_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbMemo.KeyDown
        ' Blocking Up and Down keeps the memo row from moving on its own, since only a cmbAddress
        ' selection realigns the three lists.
        If (e.KeyCode = Keys.Down) Or (e.KeyCode = Keys.Up) Then
            e.Handled = True
        End If
    End Sub

    '*****************************************************************************************************************
    '****	矢印キーによるスクロールを禁止
    Private Sub cmbPort_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbPort.KeyDown
        ' The same applies to the port list, whose row must stay aligned with cmbAddress.
        If (e.KeyCode = Keys.Down) Or (e.KeyCode = Keys.Up) Then
            e.Handled = True
        End If
    End Sub

    Public Function Try_NewFunction() As String
        Dim Test_Value As String
        Dim result As Object

        ' After a successful Reset_ESC it returns a fixed text and sets NewValue to 0. If
        ' Reset_ESC gives 0, it returns the error text, with the default timeout message when none
        ' is set.
        result = Reset_ESC()
        If result = 0 Then
            GoTo Err_Set
        End If

        Test_Value = "Fight KESTREL"


        Try_NewFunction = Test_Value
        NewValue = &H0
        GoTo Err_End
Err_Set:
        If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        Try_NewFunction = tout_err_msg
Err_End:

    End Function
    Private Sub ping_start_Click(sender As System.Object, e As System.EventArgs) Handles ping_start.Click

        ' The start button stays disabled until Ping_PingCompleted runs, so one asynchronous ping
        ' is pending at a time. Each press sends an echo to cmbAddress.Text with TTL 64,
        ' fragmentation disallowed, a 32-byte payload of "A" and a 10000 ms timeout.
        ping_start.Enabled = False
        ping_cancel.Enabled = True

        ' The Ping is created once and kept in mainPing, so the completion handler is attached
        ' only once, however often the button is pressed.
        If mainPing Is Nothing Then
            mainPing = New Ping()
            AddHandler mainPing.PingCompleted, AddressOf Ping_PingCompleted
        End If

        'ピングオプション作成
        Dim po As New PingOptions(64, True)
        'ピング送信データ作成
        Dim buf As Byte() = Encoding.ASCII.GetBytes(New String("A"c, 32))
        'ピング非同期送信
        mainPing.SendAsync(cmbAddress.Text, 10000, buf, po, Nothing)
    End Sub

    Private Sub ping_cancel_Click(sender As System.Object, e As System.EventArgs) Handles ping_cancel.Click
        If mainPing IsNot Nothing Then
            ' Cancelling still raises PingCompleted with Cancelled set, which logs the cancel and
            ' re-enables the start button.
            mainPing.SendAsyncCancel()
        End If
    End Sub

    Private Sub Ping_PingCompleted(sender As Object, e As PingCompletedEventArgs)
        'キャンセル
        If e.Cancelled Then
            logwindow.AppendText("Pingがキャンセルされました。")
        ElseIf Not e.Error Is Nothing Then
            logwindow.AppendText("エラー:" + e.[Error].Message)
        Else

            ' On success the log line shows the replying address, payload length, round-trip
            ' milliseconds and TTL.
            If e.Reply.Status = IPStatus.Success Then
                logwindow.AppendText(ControlChars.CrLf + "Reply from=" + e.Reply.Address.ToString() & ControlChars.CrLf & "  bytes=" & e.Reply.Buffer.Length & "  time=" & e.Reply.RoundtripTime & "ms  TTL=" & e.Reply.Options.Ttl)
            Else
                logwindow.AppendText(ControlChars.CrLf + "Ping送信に失敗。")

                ' The failed status is cast to Ping_Error_Code and named with Enum.GetName, which
                ' yields Nothing for a value the enum does not define, leaving only the number and
                ' colon.
                Dim _pingError As [Ping_Error_Code] = CType(e.Reply.Status, [Ping_Error_Code])
                Dim ErrCode As String = [Enum].GetName(GetType([Ping_Error_Code]), _pingError)

                logwindow.AppendText(ControlChars.CrLf & CInt(e.Reply.Status) & ":" & ErrCode)

            End If
        End If
        ' The buttons swap back on every outcome, including cancel and error.
        ping_start.Enabled = True
        ping_cancel.Enabled = False
    End Sub

    Private Sub cmbPOFF_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbPOFF.SelectedIndexChanged
        ' iEdit_set runs before D_POFF takes the newly selected item.
        Call iEdit_set()
        D_POFF = cmbPOFF.SelectedItem
    End Sub

End Class

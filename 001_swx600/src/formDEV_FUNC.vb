' Runs one device function, captioned E.P.R, COPY, ERASE, READ, BLANK or PROGRAM, on a remote unit
' over Remote's socket and reports how it ended. The Shown handler builds command and caption
' tables indexed by Remote.Dev_mode, then calls Func_Exec to send the command. When command_mode
' is 30 to 35, Func_Exec polls the socket itself. Otherwise it stores the first reply in IRQ_Data
' and sets EVENT_STATUS 11 for Dev_End, which takes IRQ_Data as its starting reply. Both finishers
' scan replies for the markers [C], [D] and "%", read any [SUM or [WSUM checksum into command_sum,
' and report through command_err when command_mode is positive or through a message box otherwise.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Threading.Thread

Partial Friend Class formDEV_FUNC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the Dev_mode captured when the form is shown. It selects the cmd and sCap entries and
    ''' stays set after Remote.Dev_mode is cleared, so the finishers can still read the caption.
    ''' </summary>
    Private iMODE As Short
    ''' <summary>
    ''' The tables are filled in the Shown handler and indexed 1 to 6 by mode; element 0 is left
    ''' empty. sMES holds per-mode step names, at most four per mode.
    ''' </summary>
    Dim cmd(6) As String, sMES(6, 5) As String, sCap(6) As String

    ''' <summary>
    ''' Resumes after a recoverable "%" reply that Data_Disp showed. Both buttons are disabled again
    ''' so only one continuation is pending, and the one-minute Remote.Timer1 is re-armed with
    ''' time_out cleared, as Func_Exec does before waiting. Buffer 1 is cleared and a single space
    ''' is sent on it; the wait loop that showed the error picks up the next reply.
    ''' </summary>
    Private Sub Dev_Next_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DEV_NEXT.Click
        On Error Resume Next
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        DEV_NEXT.Enabled = False
        DEV_OK.Enabled = False
        over_min = Time_Out_Set_Dev - 1
        Remote.Timer1.Interval = 60000
        time_out = False
        Remote.Timer1.Enabled = True
        Call BufferClear(1)
        Call Send(1, " ")
    End Sub

    ''' <summary>
    ''' Setting Dev_mode to 0 makes the polling loops in Func_Exec and Dev_End leave on their next
    ''' pass. Reset_ESC is then called before the form closes.
    ''' </summary>
    Private Sub DEV_OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DEV_OK.Click
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        Remote.Dev_mode = 0
        Remote.Reset_ESC()
        Cursor = System.Windows.Forms.Cursors.Default
        Me.Close()
    End Sub

    Public Sub DEV_FUNC_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Each command is two carriage-return-terminated parts: the mode's own command followed by
        ' a bare "V". Func_Exec sends the whole string in one Command_Send2A call.
        cmd(1) = "VF" & Chr(13) & "V" & Chr(13)
        cmd(2) = "V8" & Chr(13) & "V" & Chr(13)
        cmd(3) = "VC" & Chr(13) & "V" & Chr(13)
        cmd(4) = "VE" & Chr(13) & "V" & Chr(13)
        cmd(5) = "V9" & Chr(13) & "V" & Chr(13)
        cmd(6) = "VD" & Chr(13) & "V" & Chr(13)
        '
        sMES(1, 1) = "ERASING"
        sMES(1, 2) = "BLANK CHECKING"
        sMES(1, 3) = "PROGRAMMING"
        sMES(1, 4) = "READ CHECKING"
        sMES(2, 1) = "COPYING"
        sMES(2, 2) = "READ CHECKING"
        sMES(3, 1) = "ERASING"
        sMES(3, 2) = "BLANK CHECKING"
        sMES(4, 1) = "READ CHECKING"
        sMES(5, 1) = "BLANK CHECKING"
        sMES(6, 1) = "ERASING"
        sMES(6, 2) = "BLANK CHECKING"
        sMES(6, 3) = "PROGRAMMING"
        '
        sCap(1) = "E.P.R"
        sCap(2) = "COPY"
        sCap(3) = "ERASE"
        sCap(4) = "READ"
        sCap(5) = "BLANK"
        sCap(6) = "PROGRAM"
        ' Remote.Dev_mode must already hold a value from 1 to 6 here, since it indexes sCap now
        ' and cmd in Func_Exec.
        iMODE = Remote.Dev_mode
        Me.Text = sCap(iMODE)
        ' Func_Exec runs inside the Shown event, so the form is visible while it waits; the
        ' DoEvents calls in its loop keep the buttons responsive.
        Call Func_Exec()
    End Sub

    ''' <summary>
    ''' Sends the mode's command and waits for the result. Reset_ESC must return non-zero first, and
    ''' a Command_Send2A result of 1 aborts after another reset. Only when command_mode is 30 to 35
    ''' does this method poll the socket; otherwise it hands the reply so far to Dev_End and returns
    ''' at once.
    ''' </summary>
    Public Sub Func_Exec()
        Dim iSTEP As Short, siERR As Short, sDATA As String, sERRES As String
        Dim i As Short, dbfinal As Short, ypos As Short
        Dim sw_pass As Short, chk_pass As Short, sum_on As Short
        Dim buff_ness As Object
        Dim s_W As Short, s_B As Short, s_SL As Short, s_SW As Short, s_LOT As Short, s_FC As Short
        Dim yen As Boolean
        Dim i_POINT As Integer, jp As String
        Dim work_recv As String
        Dim sum_WK As Integer
        Dim ans As System.Windows.Forms.DialogResult

        Const s_L As String = "<"                                           'for copy system
        Const s_S As String = "[C]"                                         'correct
        Const sPER As String = "%"                                          'error
        Const sAST As String = "[D]"                                        'dummy command

        On Error Resume Next

        Cursor = System.Windows.Forms.Cursors.WaitCursor
        iSTEP = 1
        sum_on = 0
        sDATA = ""
        ' command_sum is shared and cleared before each command, so a reply without a checksum
        ' leaves it at 0.
        command_sum = 0

        DEV_NM.Text = sCap(iMODE)

        If Remote.Reset_ESC = 0 Then                    '((make sure socket open and cleared buffer))
            Exit Sub
        End If

        ' "DEV" marks a device function as running; both time-out paths set KA_Exec_Type back to
        ' "NRM".
        KA_Exec_Type = "DEV"

        If Remote.Command_Send2A(cmd(iMODE)) = 1 Then
            Call Remote.Reset_ESC()
            Exit Sub
        End If

        ' Text that arrived during Command_Send2A is left in cmdsend2rcvdata. It becomes the start
        ' of the reply and is cleared so it is not used twice.
        If cmdsend2rcvdata <> "" Then
            sDATA = cmdsend2rcvdata
            cmdsend2rcvdata = ""
        Else
            sDATA = ""
        End If

        ' Arms the one-minute Remote.Timer1 with time_out cleared; the loop below leaves through
        ' TOUT_ERR1 once time_out turns True.
        over_min = Time_Out_Set_Dev - 1
        Remote.Timer1.Interval = 60000
        time_out = False
        Remote.Timer1.Enabled = True

        If (command_mode >= 30) And (command_mode <= 35) Then
NEXT_LOOP1:
            command_sum = 0
            ' i_POINT becomes 1 when the reply holds "]" and 2 when it holds "%". Until then the
            ' loop only sleeps, pumps events and appends socket bytes to sDATA.
            i_POINT = 0                                 'set wait point

FUNC_WAIT:

            '<<<<<<-------- Sleep Function --------->>>>>>
            Call Sleep(Sleep_Time)
            '<<<<<<-------- Sleep Function --------->>>>>>
            System.Windows.Forms.Application.DoEvents()

            ' Dev_mode 0, set by the OK button or elsewhere, makes the method return without
            ' closing the form or reporting anything.
            If Remote.Dev_mode = 0 Then Exit Sub

            If time_out = True Then                         '((check timeout))
                Remote.Timer1.Enabled = False
                GoTo TOUT_ERR1
            End If

            If Remote.WinSock1(socket_no).BytesReceived > 0 Then                          'data arrival check
                work_recv = ""
                Remote.WinSock1(socket_no).GetData(work_recv, 0, -1)
                sDATA = sDATA + work_recv
            End If
            System.Windows.Forms.Application.DoEvents()

            If InStr(sDATA, "]") <> 0 Then i_POINT = 1
            If InStr(sDATA, "%") <> 0 Then i_POINT = 2
            If i_POINT = 0 Then GoTo FUNC_WAIT          '((loop until buffer arrived))

            '<<<<<<---- Dev mode=0(Timeout or Escape) Chk ---->>>>>>
            If Remote.Dev_mode = 0 Then Exit Sub

            ' With DBG_FFG set, an "@" is sent on port 1 whenever any of the three markers is
            ' seen.
            If InStr(sDATA, s_S) <> 0 Or InStr(sDATA, sPER) <> 0 Or InStr(sDATA, sAST) <> 0 Then                           'correct or error or dummy command
                yen = True
                If DBG_FFG = False Then
                    yen = True
                Else
                    yen = Send(1, "@")
                End If
            End If

            ' A further "@" is sent in debug mode when a copy (Dev_mode 2) returns [C], e_soft
            ' begins "043" and the device code read through ByteToMoji equals one specific value.
            If InStr(sDATA, s_S) <> 0 And Remote.Dev_mode = 2 And VB.Left(E_ParaChr.e_soft, 3) = "043" Then
                If Remote.ByteToMoji(M_ParaChr.s_code) = "FH219S1" Then
                    If DBG_FFG = False Then
                        yen = True
                    Else
                        yen = Send(1, "@")
                    End If
                End If
            End If


            s_W = InStr(sDATA, s_S)
            s_SL = InStr(sDATA, sAST)
            s_SW = InStr(sDATA, sPER)           'Error Mark

            ' [D] is recorded in the shared Dummy_Cmd_Flag; at the end it also suppresses the
            ' final Reset_ESC.
            If s_SL <> 0 Then
                Dummy_Cmd_Flag = True
            End If

            ' A reply with "]" but none of the three markers goes back to NEXT_LOOP1 without
            ' clearing sDATA, so later bytes are appended to it.
            If s_W <> 0 Or s_SW <> 0 Or s_SL <> 0 Then                          'check the control letter arraival
                Remote.Timer1.Enabled = False

                s_B = InStr(sDATA, "[PASS]")                                    'characteor "[PASS]" check
                If s_B <> 0 Then chk_pass = chk_pass - 1
                s_LOT = InStr(sDATA, "[SUM")                                    'charactor "[SUM" check
                If s_LOT <> 0 Then
                    sum_on = 1
                    ' The checksum is the hex text right after the tag. For "[SUM1A2B]", Mid
                    ' starts four characters past "[SUM", takes "1A2B", and Val("&H1A2B") gives
                    ' 6699. [WSUM uses eight digits instead, and wins if both tags appear because
                    ' it is parsed second.
                    command_sum = Val("&H" + Mid(sDATA, InStr(sDATA, "[SUM") + 4, 4))
                End If
                s_FC = InStr(sDATA, "[WSUM")                                    'charactor "[WSUM" check
                If s_FC <> 0 Then
                    sum_on = 2
                    command_sum = Val("&H" + Mid(sDATA, InStr(sDATA, "[WSUM") + 5, 8))
                End If

                s_W = InStr(sDATA, s_S)
                ' [C] or [D] counts as success even when "%" is also present.
                If s_W <> 0 Or s_SL <> 0 Then GoTo FUNC_FIN                        '[C] exist?
                s_SW = InStr(sDATA, sPER)
                If s_SW <> 0 Then
                    ' A "%" without "CONT" is a final error. A leading [SUM, [WSUM or [PASS] block
                    ' is cut off by fixed lengths of 11, 16 or 8 characters so the message starts
                    ' after it. siERR = 1 makes FUNC_FIN report the remaining text.
                    If InStr(sDATA, "CONT") = 0 Then
                        If InStr(sDATA, "[SUM") <> 0 Then sum_on = 1 : sDATA = VB.Right(sDATA, Len(sDATA) - 11)
                        If InStr(sDATA, "[WSUM") <> 0 Then sum_on = 2 : sDATA = VB.Right(sDATA, Len(sDATA) - 16)
                        If InStr(sDATA, "[PASS]") <> 0 Then sDATA = VB.Right(sDATA, Len(sDATA) - 8)
                        siERR = 1
                        GoTo FUNC_FIN
                    End If
                End If

                ' A "%" with "CONT" is recoverable. Under a positive command_mode, the fixed code
                ' 120 is returned and the function ends without siERR. Otherwise the address
                ' fields are shown and the loop keeps waiting until the user presses Next or OK.
                If s_SW <> 0 Then
                    '<<<< for using N command to Syste >>>>
                    If command_mode > 0 Then
                        command_err = "120:Device function error."
                        GoTo FUNC_FIN
                    End If
                    '<<<< for using N command to Syste >>>>
                    Call Data_Disp(sDATA)                                       'error
                    DEV_NEXT.Enabled = True
                    DEV_OK.Enabled = True
                    DEV_NEXT.Focus()
                    Cursor = System.Windows.Forms.Cursors.Default
                    sDATA = ""
                    GoTo NEXT_LOOP1
                End If
            Else
                GoTo NEXT_LOOP1                                                'loop next
            End If
        Else
            ' On this path the reply so far goes into IRQ_Data, and Device_Type records the mode.
            ' EVENT_STATUS 11 together with IRQ_Flag marks a pending device function, which
            ' Dev_End later completes.
            If sDATA <> "" Then
                IRQ_Data = sDATA
            Else
                IRQ_Data = ""
            End If
            Device_Type = Remote.Dev_mode
            EVENT_STATUS = 11
            IRQ_Flag = True
            ' When the reply already holds [C] or "%", another_Trig_DataArrival is set and
            ' ChkArraval is called on the socket at once rather than waiting for more bytes.
            If InStr(IRQ_Data, s_S) <> 0 Or InStr(IRQ_Data, sPER) <> 0 Then
                another_Trig_DataArrival = True
                Remote.WinSock1(socket_no).ChkArraval()
            End If
            Exit Sub
        End If

FUNC_FIN:
        ' Dev_mode is cleared before closing. Me.Close does not end this method, so the reporting
        ' below still runs afterwards.
        Remote.Dev_mode = 0
        Beep()
        Me.Close()                                          'complete close device function
        If siERR = 1 Then
            If command_mode > 0 Then
                ' Left with Len - 1 drops the reply's final character, so "abc" would be reported
                ' as "ab".
                command_err = VB.Left(sDATA, Len(sDATA) - 1)
            Else
                Beep()
                ans = MessageBox.Show(VB.Left(sDATA, Len(sDATA) - 1), "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If           'OK disp
        Else                                                'complete disp
            ' After a successful COPY, the file name in Remote.C_file and its tooltip are cleared.
            If sCap(iMODE) = "COPY" And (s_W <> 0 Or s_SL <> 0) Then Remote.C_file.Text = "" : Remote.ToolTip1.SetToolTip(Remote.C_file, "")
        End If
        ' Reset_ESC is skipped when the reply was a [D] dummy command.
        If s_SL = 0 Then
            Call Remote.Reset_ESC()                        '((N00000000;0 send))
        End If
        Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub

' Reached when time_out turns True. A message already placed in tout_err_msg is kept, and code 111
' is used only when it is empty.
TOUT_ERR1:
        KA_Exec_Type = "NRM"
        If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            Beep()
            ans = MessageBox.Show(tout_err_msg, "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)     'timeout error disp
        End If
        Cursor = System.Windows.Forms.Cursors.Default
        Me.Close()
    End Sub

    ''' <summary>
    ''' Splits the bracketed part of an error reply into the three display boxes, using fixed
    ''' offsets from the first "[". For "[123456 AB01]" the brackets are 12 apart, so Dev_adr gets
    ''' "123456", Dev_AF gets "AB" and Dev_ROM gets "01", and the character at offset 7 is skipped.
    ''' For "[123456]" the gap is 7, so only the address is shown and the other two boxes are
    ''' blanked.
    ''' </summary>
    Public Sub Data_Disp(ByRef data As String)
        Dim strI As Short, strE As Short

        Const s_A As String = "["
        Const s_E As String = "]"

        strI = InStr(data, s_A)
        strE = InStr(data, s_E)

        If strE - strI > 8 Then
            Dev_adr.Text = Mid(data, strI + 1, 6)
            Dev_AF.Text = Mid(data, strI + 8, 2)
            Dev_ROM.Text = Mid(data, strI + 10, 2)
        Else
            Dev_adr.Text = Mid(data, strI + 1, 6)
            Dev_AF.Text = ""
            Dev_ROM.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Finishes a function that Func_Exec left on its event path. The first pass (top_Flg True)
    ''' skips the wait and judges IRQ_Data as it stands. Later passes poll the socket like Func_Exec
    ''' but with no time_out check, and runtime errors go to Err_End. At the end, EVENT_STATUS moves
    ''' from 11 to 12 for a command_mode caller or to 0 otherwise, and command_mode is reset.
    ''' </summary>
    Public Sub Dev_End()
        Dim i As Short, s_K As Object, dbfinal As Short, dbchk As Short, s_W As Short
        Dim s_B As Short, s_LOT As Short, s_FC As Short
        Dim yen As Boolean, sDATA As String
        Dim top_Flg As Boolean, sum_on As Short, s_SW As Short, sum_sv As String
        Dim s_SL As Short
        Dim i_POINT As Integer, jp As String
        Dim work_recv As String
        Dim sum_WK As Integer
        Dim chk_pass As Short, siERR As Short
        Dim ans As System.Windows.Forms.DialogResult

        Const s_A As String = "["
        Const s_E As String = "]"
        Const s_L As String = "<"                                           'for copy system
        Const s_S As String = "[C]"                                         'correct
        Const sPER As String = "%"                                          'error
        Const sAST As String = "[D]"                                        'dummy command

        On Error GoTo Err_End

        ' IRQ_Data is cleared once taken, so the same reply is not judged twice.
        sDATA = IRQ_Data
        IRQ_Data = ""
        top_Flg = True
        sum_on = 0
        sum_sv = ""
NEXT_LOOP:
        command_sum = 0
        i_POINT = 0                                 'set wait point
FUNC_WAIT:
        If top_Flg = False Then                         '((if command sending, device is always busy status))

            '<<<<<<-------- Sleep Function --------->>>>>>
            Call Sleep(Sleep_Time)
            '<<<<<<-------- Sleep Function --------->>>>>>
            System.Windows.Forms.Application.DoEvents()

            ' A cleared Dev_mode also clears Device_Type and jumps straight to the status reset at
            ' FUNC_FIN2, with no report.
            If Remote.Dev_mode = 0 Then
                Device_Type = Remote.Dev_mode
                GoTo FUNC_FIN2
            End If

            If Remote.WinSock1(socket_no).BytesReceived > 0 Then
                work_recv = ""
                Remote.WinSock1(socket_no).GetData(work_recv, 0, -1)
                sDATA = sDATA + work_recv
            End If
            System.Windows.Forms.Application.DoEvents()

            If InStr(sDATA, s_E) <> 0 Then i_POINT = 1
            If InStr(sDATA, sPER) <> 0 Then i_POINT = 2
            If i_POINT = 0 Then GoTo FUNC_WAIT          '((loop until buffer arrived))
        End If

        ' Device_Type 0 ends the method without any report, even on the first pass.
        If Device_Type = 0 Then Exit Sub

        ' Unlike Func_Exec, the debug "@" is sent on every pass here, whether or not a marker
        ' arrived.
        yen = True
        If DBG_FFG = False Then
            yen = True
        Else
            yen = Send(1, "@")
        End If

        s_W = InStr(sDATA, s_S)                                         'correct charactor check
        s_SL = InStr(sDATA, sAST)                                       'dummy command
        s_SW = InStr(sDATA, sPER)                                       'error characteor check

        If s_SL <> 0 Then
            Dummy_Cmd_Flag = True
        End If

        If s_W <> 0 Or s_SW <> 0 Or s_SL <> 0 Then                     'buffer available

            s_B = InStr(sDATA, "[PASS]")                                'charactor "[PASS]" check
            If s_B <> 0 Then chk_pass = chk_pass - 1
            s_LOT = InStr(sDATA, "[SUM")                                'charactor "[SUM" check
            If s_LOT <> 0 Then
                sum_on = 1
                command_sum = Val("&H" + Mid(sDATA, InStr(sDATA, "[SUM") + 4, 4))
                ' sum_sv keeps the checksum as eight hex characters for the finish message:
                ' "[SUM1A2B]" gives "00001A2B", and a [WSUM value is kept as received.
                sum_sv = "0000" + Mid(sDATA, InStr(sDATA, "[SUM") + 4, 4)
            End If
            s_FC = InStr(sDATA, "[WSUM")                                 'charactor "[WSUM" check
            If s_FC <> 0 Then
                sum_on = 2
                command_sum = Val("&H" + Mid(sDATA, InStr(sDATA, "[WSUM") + 5, 8))
                sum_sv = Mid(sDATA, InStr(sDATA, "[WSUM") + 5, 8)
            End If

            s_W = InStr(sDATA, s_S)                                             'correct command charactor check
            ' The empty branch is the success case; [C] or [D] falls through to FUNC_FIN.
            If s_W <> 0 Or s_SL <> 0 Then
            Else
                s_SW = InStr(sDATA, sPER)                                       'error characteor check
                If s_SW <> 0 Then
                    If InStr(sDATA, "CONT") = 0 Then
                        ' This uses the same fixed-length stripping as Func_Exec, and siERR = 1
                        ' makes FUNC_FIN report what remains.
                        If InStr(sDATA, "[SUM") <> 0 Then sum_on = 1 : sDATA = VB.Right(sDATA, Len(sDATA) - 11)
                        If InStr(sDATA, "[WSUM") <> 0 Then sum_on = 2 : sDATA = VB.Right(sDATA, Len(sDATA) - 16)
                        If InStr(sDATA, "[PASS]") <> 0 Then sDATA = VB.Right(sDATA, Len(sDATA) - 8)
                        siERR = 1
                        GoTo FUNC_FIN
                    Else
                        '<<<< for using N command to Syste >>>>
                        If command_mode > 0 Then
                            command_err = "120:Device function error."
                            GoTo FUNC_FIN
                        Else
                            '<<<< for using N command to Syste >>>>
                            Call Data_Disp(sDATA)                                   'error
                            DEV_NEXT.Enabled = True
                            DEV_OK.Enabled = True
                            DEV_NEXT.Focus()
                            Cursor = System.Windows.Forms.Cursors.Default
                            sDATA = ""
                            ' From here top_Flg is False, so the next pass waits for new socket
                            ' data instead of judging the empty buffer again.
                            top_Flg = False
                            GoTo NEXT_LOOP
                        End If
                    End If
                End If
            End If
        Else
            ' A reply with no [C], [D] or "%" is kept, and waiting goes on.
            top_Flg = False
            GoTo NEXT_LOOP
        End If
FUNC_FIN:
        Remote.Dev_mode = 0
        Beep()
        Me.Close()                                                          'complete close device function
        If siERR = 1 Then
            If command_mode > 0 Then
                command_err = VB.Left(sDATA, Len(sDATA) - 1)
            Else
                Beep()
                ans = MessageBox.Show(VB.Left(sDATA, Len(sDATA) - 1), "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If           'OK disp
        Else
            If sCap(iMODE) = "COPY" And (s_W <> 0 Or s_SL <> 0) Then
                Remote.C_file.Text = ""
                Remote.ToolTip1.SetToolTip(Remote.C_file, "")
            End If
            ' Only runs with command_mode not positive get a completion box. It adds "SUM = " and
            ' sum_sv when a checksum tag was seen.
            If command_mode <= 0 Then
                If sum_on <> 0 Then
                    System.Windows.Forms.MessageBox.Show(sCap(iMODE) & " is finished." & vbCrLf & "SUM = " & sum_sv, "Device Function", MessageBoxButtons.OK, MessageBoxIcon.Information)     'complete disp
                Else
                    System.Windows.Forms.MessageBox.Show(sCap(iMODE) & " is finished.", "Device Function", MessageBoxButtons.OK, MessageBoxIcon.Information)     'complete disp
                End If
            End If
        End If
        If s_SL = 0 Then
            Call Remote.Reset_ESC()                        '((N00000000;0 send))
        End If
        Cursor = System.Windows.Forms.Cursors.Default
        ' EVENT_STATUS moves to 12 only if it is still 11; runs without a positive command_mode
        ' return it to 0.
        If command_mode > 0 Then
            If EVENT_STATUS = 11 Then EVENT_STATUS = 12
        Else
            EVENT_STATUS = 0
        End If

        command_mode = 0
        Exit Sub

' Any runtime error lands here and is reported with the time-out text, then falls into the status
' reset at FUNC_FIN2.
Err_End:
        KA_Exec_Type = "NRM"
        If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            Beep()
            ans = MessageBox.Show(tout_err_msg, "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)     'timeout error disp
        End If
        Cursor = System.Windows.Forms.Cursors.Default
FUNC_FIN2:
        If command_mode > 0 Then
            If EVENT_STATUS = 11 Then EVENT_STATUS = 12
        Else
            EVENT_STATUS = 0
        End If
        command_mode = 0
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ends a pending device function on time-out. It stops Remote.Timer1, always sets code 111 as
    ''' tout_err_msg and reports it through command_err or a message box. It also drops any pending
    ''' IRQ_Data and applies the same EVENT_STATUS and command_mode reset as Dev_End before closing
    ''' the form.
    ''' </summary>
    Public Sub Dev_Timeout()
        Dim ans As System.Windows.Forms.DialogResult

        Remote.Timer1.Enabled = False
        tout_err_msg = "111:NETIMPRESS Time Out 01"
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            Beep()
            ans = MessageBox.Show(tout_err_msg, "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If           'timeout error disp
        Cursor = System.Windows.Forms.Cursors.Default
        IRQ_Data = ""
        If command_mode > 0 Then
            If EVENT_STATUS = 11 Then EVENT_STATUS = 12
        Else
            EVENT_STATUS = 0
        End If
        command_mode = 0
        Me.Close()
    End Sub
End Class

' Drives a remote unit over a socket with a text command protocol: send a command, verify its
' echo, then collect the reply until a terminator, an error marker or a timeout. Command_Send2A is
' the shared base step, and it leaves any bytes that arrive after the echo in cmdsend2rcvdata for
' the calling function. Command_SendA and Command_Send3 block and poll for the end of the reply,
' while Command_Send3_start only sends the command and arms Timer1, leaving Command_Send3_End or
' Command_Send3_Timeout to finish the exchange through IRQ_Data. The methods share several values:
' Dummy_Cmd_Flag, which is set when "[D]" is seen and makes later commands consult Dummy_Recv
' first, along with tout_err_msg, command_err and the Timer1/time_out/over_min timeout state.
' Para_Get, SD_Serial, ln_on_send and the one-character mode commands are built on these
' primitives.
Imports System.Threading

Imports System.Security.Cryptography
Imports System.Math
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class formRemote
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends &amp;H15, reads a length-prefixed parameter block and unpacks it into address, type,
    ''' code and module fields and the F5 text boxes; it returns False if any receive fails or if
    ''' Reset_ESC returns 0.
    ''' </summary>
    Public Function Para_Get() As Boolean

        Call BufferClear(TXRXSIZE_1M)

        Dim rcdata As String
        rcdata = ""
        tout_err_msg = ""

        Dim k As Short
        Dim cnt As Short
        Dim scnt As Short
        Dim wdata As String
        Dim asn_s As String
        Dim se As String
        Dim hvs As Boolean
        Dim ec_m As String
        Dim ec_ms As String
        Dim rcv_ok As Boolean
        Dim nak_pos As Short

        k = TXRXSIZE_1M
        Call Send(k, Chr(&H15))
        ' Everything before the echoed &H15 is discarded, and any characters after it in the same
        ' read are kept as the start of the block.
        Do
            k = TXRXSIZE_1M
            rcv_ok = Receive(k, 1, rcdata)
            If rcv_ok = False Then GoTo EG1
            nak_pos = InStr(rcdata, Chr(&H15))
        Loop Until nak_pos <> 0
        ' When Null_flag is True a zero byte is sent after each receive stage of the block.
        If Null_flag = True Then
            k = TXRXSIZE_1M
            Call Send(k, Chr(0))
        End If

        wdata = Strings.Right(rcdata, Len(rcdata) - nak_pos)
        ' The block starts with an 8-digit hex length, so if fewer than 8 characters came with the
        ' &H15, exactly the missing number is read.
        If Len(wdata) < 8 Then
            k = TXRXSIZE_1M
            cnt = 8 - Len(wdata)
            rcv_ok = Receive(k, cnt, rcdata)
            If rcv_ok = False Then GoTo EG1
            wdata = wdata + rcdata
            If Null_flag = True Then
                k = TXRXSIZE_1M
                Call Send(k, Chr(0))
            End If
        End If
        ' cnt is the body length given in hex, for example "0000005E" gives 94; subtracting what
        ' is already held makes the next Receive request only the remainder.
        cnt = Val("&H" & Mid(wdata, 1, 8))
        wdata = Strings.Right(wdata, Len(wdata) - 8)

        k = TXRXSIZE_1M
        cnt = cnt - Len(wdata)
        rcv_ok = Receive(k, cnt, rcdata)
        If rcv_ok = False Then GoTo EG1
        wdata = wdata + rcdata

        ' The body has a fixed layout: 1-8 base address, 9-16 max address, 17-20 and 21-24
        ' versions, 25 type letter, 26 one character, 27 onward code bytes, 47 onward module name,
        ' 79-86 and 87-94 output offsets.
        M_ParaChr.s_mcu_first = Mid(wdata, 1, 8)

        MIN_adr = Mid(wdata, 1, 8)
        MAX_adr = Mid(wdata, 9, 8)
        E_ParaChr.e_hard = Mid(wdata, 17, 4)
        E_ParaChr.e_soft = Mid(wdata, 21, 4)
        se = Mid(wdata, 25, 1)
        If se = "P" Then E_ParaChr.e_type = "50"
        If se = "D" Then E_ParaChr.e_type = "44"
        If se = "C" Then E_ParaChr.e_type = "43"
        ec_m = Mid(wdata, 26, 1)

        asn_s = ""
        scnt = 0
        Do
            ' The scan stops only at a NUL or at the end of the data, not after 20 characters.
            ' Each character becomes unpadded hex, so "AB" gives "4142", and that value is then
            ' right-filled with "0" up to 40 digits; a longer result is left as it is.
            If Mid(wdata, 27 + scnt, 1) = "" OrElse Hex(Asc(Mid(wdata, 27 + scnt, 1))) = "0" Then
                Exit Do
            Else
                If (scnt = 0) Then
                    asn_s = Hex(Asc(Mid(wdata, 27 + scnt, 1)))
                Else
                    asn_s = asn_s & Hex(Asc(Mid(wdata, 27 + scnt, 1)))
                End If
            End If
            scnt = scnt + 1
        Loop
        cnt = 40 - Len(asn_s)
        For scnt = 1 To cnt
            asn_s = asn_s & "0"
        Next
        M_ParaChr.s_code = asn_s

        asn_s = ""
        ec_ms = ""
        scnt = 0
        Do
            ' Holds the module name twice: as plain text for C_module, and as hex digits
            ' right-filled with "0" up to 64 digits for e_c_module.
            If Mid(wdata, 47 + scnt, 1) = "" OrElse Hex(Asc(Mid(wdata, 47 + scnt, 1))) = "0" Then
                Exit Do
            Else
                If (scnt = 0) Then
                    asn_s = Mid(wdata, 47 + scnt, 1)
                    ec_ms = Hex(Asc(Mid(wdata, 47 + scnt, 1)))
                Else
                    asn_s = asn_s & Mid(wdata, 47 + scnt, 1)
                    ec_ms = ec_ms & Hex(Asc(Mid(wdata, 47 + scnt, 1)))
                End If
            End If
            scnt = scnt + 1
        Loop
        cnt = 64 - Len(ec_ms)
        For scnt = 1 To cnt
            ec_ms = ec_ms & "0"
        Next
        C_module.Text = asn_s
        E_ParaChr.e_c_module = ec_ms

        hvs = False
        M_ParaChr.s_out_first = Mid(wdata, 79, 8)
        M_ParaChr.s_out_last = Mid(wdata, 87, 8)
        Dim l1 As Int64

        ' The output offsets are relative to the base address, so each one is added to it and the
        ' last 8 hex digits are kept, for example 00100000 + 00000200 gives 00100200; a carry past
        ' 8 digits is dropped.
        l1 = CInt64("&H" & M_ParaChr.s_mcu_first)

        F_F5_F.Text = Strings.Right("00000000" & Hex(CInt64("&H" & M_ParaChr.s_out_first) + l1), 8)

        F_F5_L.Text = Strings.Right("00000000" & Hex(CInt64("&H" & M_ParaChr.s_out_last) + l1), 8)


        BA_F5_F.Text = F_F5_F.Text
        BA_F5_L.Text = F_F5_L.Text

        com_check_flag = False

        ' The fields above are already filled when Reset_ESC is called, so a 0 result reports
        ' failure without undoing them.
        If (Reset_ESC() = 0) Then GoTo EG1


        Return True

EG1:

        com_check_flag = False

        Return False

    End Function

    ''' <summary>
    ''' Returns "" and sets SerialNo on success; on failure it returns the error text and clears
    ''' SerialNo.
    ''' </summary>
    Public Function SD_Serial() As String


        Dim wk_s As String

        If (Reset_ESC() = 0) Then GoTo EG1

        wk_s = Command_SendA("U0AE" & vbCr & "U" & vbCr)

        ' An empty reply means Command_SendA hit a timeout or a send error, and tout_err_msg
        ' already holds its message.
        If Len(wk_s) <= 0 Then
            Reset_ESC()
            SD_Serial = tout_err_msg
            SerialNo = ""
            Exit Function

        End If
        ' "%" marks an error reply from the unit, and the text before it is the message.
        If InStr(wk_s, "%") <> 0 Then
            Reset_ESC()
            SD_Serial = Strings.Left(wk_s, InStr(wk_s, "%") - 1)
            SerialNo = ""
            Exit Function


        End If
        ' The last three characters of the reply are the terminator and are removed to leave the
        ' serial number.
        SerialNo = Strings.Left(wk_s, Len(wk_s) - 3)
        SD_Serial = ""
        Exit Function
EG1:
        If tout_err_msg = "" Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If
        SD_Serial = tout_err_msg
        SerialNo = ""
        Return SD_Serial


    End Function
    ''' <summary>
    ''' Sends "~" and makes sure LnCurFold holds 512 characters of reply after the echo, trimmed;
    ''' LnCurFold is trimmed even when the read fails.
    ''' </summary>
    Public Function ln_on_send() As Short
        Dim WKV_S As String
        Dim rst As Short
        Dim rcv_ok As Boolean

        Dim rvi As Short, rdlen As Short


        ln_on_send = RET_NOERR

        WKV_S = "~"
        rst = Command_Send2A(WKV_S)
        If Null_flag = True Then
            rvi = TXRXSIZE_1M
            WKV_S = Chr(0)
            Call Send(rvi, WKV_S)
        End If
        If rst = RET_NOERR Then
            ' Bytes that came in behind the echo count toward the 512, so only the shortfall is
            ' read; 512 or more are used as they are.
            If Len(cmdsend2rcvdata) < 512 Then
                rdlen = 512 - Len(cmdsend2rcvdata)
                rvi = TXRXSIZE_1M

                rcv_ok = Receive(rvi, rdlen, LnCurFold)
                If rcv_ok = True Then
                    LnCurFold = cmdsend2rcvdata & LnCurFold
                Else
                    tout_err_msg = "111:NETIMPRESS Time Out 01"

                End If
            Else
                LnCurFold = cmdsend2rcvdata
                rcv_ok = True

            End If

        Else
            rcv_ok = False
        End If
        If rcv_ok = True Then
            ln_on_send = RET_NOERR
        Else
            ln_on_send = RET_ERR1
        End If
        LnCurFold = Trim(LnCurFold)
        Exit Function

    End Function
    ''' <summary>
    ''' Sends "|" and keeps FileFolder_List_Flag in step with whether the unit accepted it.
    ''' </summary>
    Private Function FileFolderList_Mode() As Short


        Dim o As Short

        o = Command_Send2A("|")
        If o = RET_NOERR Then
            FileFolder_List_Flag = True
            Return RET_NOERR
        Else
            FileFolder_List_Flag = False
            Return RET_ERR1
        End If

    End Function
    ''' <summary>
    ''' Sends "}" and folds any failure from Command_Send2A into RET_ERR1.
    ''' </summary>
    Public Function over_64m_on_send() As Short
        Dim WKV_S As Short


        over_64m_on_send = RET_NOERR

        WKV_S = Command_Send2A("}")

        If WKV_S <> RET_NOERR Then
            GoTo EG1
        End If
        Exit Function
EG1:
        over_64m_on_send = RET_ERR1
        Exit Function

    End Function



    ''' <summary>
    ''' Sends a command and accumulates the raw reply, including its terminator, until "[C]", "%" or
    ''' "[D]" appears or Timer1 reports a timeout; it returns "" on timeout or error.
    ''' </summary>
    Public Function Command_SendA(ByRef command As String) As String
        Dim k As Short
        Dim rst As Boolean
        Dim revdata As String
        Dim CP_ As Short
        Dim rp As Short
        Dim WKSF As String
        Dim WKS As String
        Dim k_k As Integer
        Dim buf(4096) As Byte
        Dim cnts As Decimal
        Dim recvcntd As Decimal
        Dim bgps As Short
        Dim STX_Chr As String = "<"
        Dim ETX_Chr As String = "[C]"
        Dim DLE_Chr As String = "%"
        Dim DC2_Chr As String = "[D]"
        KA_Exec_Type = "FUN"

        On Error GoTo EG1


        revdata = ""

        ' When a previous reply contained "[D]", Dummy_Recv is checked first, and only a failing
        ' result ends the call here, with "" for the timeout text and the raw text otherwise.
        If Dummy_Cmd_Flag = True Then
            rst = Dummy_Recv(revdata)
            If rst = False Then
                If (revdata = "111:NETIMPRESS Time Out 01%") Then
                    Command_SendA = ""
                Else
                    Command_SendA = revdata
                    ' An error goes to command_err when command_mode is positive or fromDLL is
                    ' True; in other cases it is shown in a message box.
                    If (command_mode > 0) Then
                        command_err = Strings.Left(revdata, InStr(revdata, "%") - 1)
                    Else
                        If fromDLL = True Then
                            command_err = Strings.Left(revdata, InStr(revdata, "%") - 1)
                        Else
                            MessageBox.Show(Strings.Left(revdata, InStr(revdata, "%") - 1), "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    End If
                    Command_SendA = revdata
                End If
                tout_err_msg = Strings.Left(revdata, InStr(revdata, "%") - 1)
                Exit Function
            End If
        End If
        Call BufferClear(TXRXSIZE_1M)

        ' The expected reply size, used only for the progress bar, is three characters per address
        ' in the F5 range, for example 00000000 to 00000100 gives 768. The "&H0" prefix turns an
        ' empty box into 0.
        cnts = (CInt64("&H0" & F_F5_L.Text) - CInt64("&H0" & F_F5_F.Text)) * 3
        recvcntd = cnts

        File.ProgressBar1.Value = 0
        WKS = ""
        WKSF = ""
        If (Command_Send2A(command) = RET_ERR1) Then GoTo EG1

        ' The loop ends only on a terminator or when time_out is True; nothing in this function
        ' sets time_out to True, and each arrival of data rearms the timer.
        over_min = Time_Out_Set_Fun - 1

        Timer1.Interval = 60000
        time_out = False
        Timer1.Enabled = True



        bgps = 0

        Do While (True)

            WKSF = ""
            If WinSock1(socket_no).BytesReceived >= 1 Then
                WinSock1(socket_no).GetData(WKSF, 0, -1)
            End If


            ' Characters that Command_Send2A received after the echo are placed in front of the
            ' first socket read, and this happens once.
            If Len(cmdsend2rcvdata) <> 0 Then
                WKSF = cmdsend2rcvdata & WKSF
                cmdsend2rcvdata = ""
            End If
            If Len(WKSF) > 0 Then

                Timer1.Enabled = False
                WKS = WKS & WKSF


                If InStr(WKS, ETX_Chr) <> 0 Or InStr(WKS, DLE_Chr) <> 0 Or InStr(WKS, DC2_Chr) <> 0 Then
                    Exit Do

                End If

                cnts = Len(WKS)
                ' With a zero estimate, the first chunk's length becomes the total, so the bar
                ' starts near 100.
                If (recvcntd = 0) Then
                    recvcntd = cnts
                End If


                If (File_ACT = "FUNC 42") Then

                    ' The percent is received over expected, for example 384 of 768 gives 50. The
                    ' bar only moves when the new value is at least two points above the last one
                    ' shown, and it is capped at 100.
                    CP_ = Convert.ToInt16((cnts / recvcntd) * 100)
                    If bgps + 1 < CP_ Then
                        If ((CP_ > 100)) Then
                            File.ProgressBar1.Value = 100
                        Else
                            File.ProgressBar1.Value = CP_
                        End If
                        bgps = CP_
                    End If


                End If
                over_min = Time_Out_Set_Fun - 1

                Timer1.Interval = 60000
                time_out = False
                Timer1.Enabled = True
            End If

            If time_out = True Then
                Timer1.Enabled = False

                Exit Do
            End If

        Loop

        ' InStr returns positions, and any non-zero Or result counts as True; "@" is sent only
        ' when DBG_FFG is set.
        If InStr(WKS, ETX_Chr) Or InStr(WKS, DLE_Chr) Or InStr(WKS, DC2_Chr) Then
            If DBG_FFG = True Then
                k = TXRXSIZE_1M
                rst = Send(k, "@")
            Else
                rst = True
            End If
        End If
        ' "[D]" makes every later command function consult Dummy_Recv before it sends.
        If InStr(WKS, "[D]") <> 0 Then

            Dummy_Cmd_Flag = True

        End If
        Timer1.Enabled = False

        k = TXRXSIZE_1M
        ' A count of 0 asks Receive for whatever is left so that it joins the returned text.
        rp = 0
        If Receive(k, rp, WKSF) = True Then
            WKS = WKS & WKSF
        End If


        If time_out = True Then
            WKS = ""
            tout_err_msg = "111:NETIMPRESS Time Out 01"

        Else


            ' An error reply is still returned in full after Reset_ESC, so callers can search it
            ' for "%".
            If InStr(WKS, "%") <> 0 Then
                If (command_mode > 0) Then
                    command_err = Strings.Left(WKS, InStr(WKS, "%") - 1)
                Else
                    If fromDLL = True Then
                        command_err = Strings.Left(WKS, InStr(WKS, "%") - 1)
                    Else
                        k_k = MessageBox.Show(Strings.Left(WKS, InStr(WKS, "%") - 1), "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
                Reset_ESC()
            End If

            If (File_ACT = "FUNC 42") Then

                File.ProgressBar1.Value = 100

            End If
            Command_SendA = WKS
            Exit Function
        End If

' Reached when Command_Send2A fails or when On Error catches a runtime error; a message that is
' already set is kept.
EG1:

        If tout_err_msg = "" Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If
        Command_SendA = ""


        Exit Function

    End Function

    ''' <summary>
    ''' Sends data, reads back the echo and keeps the rest in cmdsend2rcvdata. It returns RET_NOERR
    ''' or RET_ERR1, and the internal codes RET_ERR2 and RET_ERR3 only choose the text for
    ''' tout_err_msg.
    ''' </summary>
    Public Function Command_Send2A(ByRef data As String) As Short
        Dim rspA As Boolean
        Dim wkA, wkD As String
        Dim revdata As String

        Dim k As Short
        Dim timercnt As Short
        Dim rp As Short
        Dim err_flag As Boolean = False

        Dim STX_Chr As String
        Dim ETX_Chr As String
        Dim DLE_Chr As String
        Dim DC2_Chr As String

        STX_Chr = "<"
        ETX_Chr = "[C]"
        DLE_Chr = "%"
        DC2_Chr = "[D]"


        If KA_Exec_Type <> "DEV" Then
            KA_Exec_Type = "FUN"
        End If

        wkA = ""
        wkD = ""
        If (Dummy_Cmd_Flag = True) Then
            rspA = Dummy_Recv(wkA)
            If (rspA = False) Then
                tout_err_msg = Strings.Left(wkA, InStr(wkA, "%") - 1)
                Return RET_ERR1
            End If

        End If
        Call BufferClear(TXRXSIZE_1M)
        Command_Send2A = RET_NOERR
        cmdsend2rcvdata = ""
        timercnt = 1
        revdata = ""


        k = TXRXSIZE_1M
        rspA = Send(k, data)

        If rspA = False Then
            Command_Send2A = RET_ERR1
            GoTo EG1
        End If



        Dim Wk_data As String
        Dim LasBuf As Int32
        Wk_data = data
        LasBuf = 0

        ' Each carriage return is expected back as CR-LF, so "U0AE" & vbCr & "U" & vbCr (7
        ' characters) is expected as a 9-character echo.
        Wk_data = Replace(data, vbCr, vbCrLf)

        LasBuf = Wk_data.Length

        Do
            k = TXRXSIZE_1M
            rp = LasBuf

            ' After the call, LasBuf takes back whatever count Receive leaves in rp, and that
            ' count is the echo length used below.
            rspA = Receive(k, rp, wkD)
            LasBuf = rp

            If rspA = False Then
                Command_Send2A = RET_ERR1
                GoTo EG1
            End If


            revdata = revdata & wkD

            ' Until enough characters have arrived, it waits 100 ms and reads again; then the echo
            ' must match exactly, or the unit is reset and the call fails.
            If LasBuf > revdata.Length Then
                Threading.Thread.Sleep(100)
            Else
                If Strings.Left(revdata, LasBuf) = Wk_data Then
                    revdata = Strings.Right(revdata, revdata.Length - LasBuf)
                    Exit Do
                Else
                    Command_Send2A = RET_ERR1
                    Reset_ESC()
                    GoTo EG1
                End If

            End If

        Loop

        ' "%" in the text after the echo is an error reply, and its message is that text without
        ' the last character; "<" marks an unsupported command.
        If (InStr(revdata, DLE_Chr) <> 0) Then
            If DBG_FFG = True Then
                k = TXRXSIZE_1M
                rspA = Send(k, "@")
            Else
                rspA = True
            End If
            Command_Send2A = RET_ERR3
            Reset_ESC()
        Else

            If (InStr(revdata, STX_Chr) <> 0) Then

                Command_Send2A = RET_ERR2
                Reset_ESC()
            Else

                cmdsend2rcvdata = revdata

            End If
        End If

EG1:
        Dim ei As Short
        ' Every failure is returned as RET_ERR1, so callers tell the cause apart only through
        ' tout_err_msg.
        If Command_Send2A <> RET_NOERR Then
            ei = Command_Send2A
            Select Case ei
                Case RET_ERR1
                    tout_err_msg = "111:NETIMPRESS Time Out 01"
                Case RET_ERR2
                    tout_err_msg = "999:Unsupported Command."
                Case RET_ERR3
                    tout_err_msg = Strings.Left(revdata, Len(revdata) - 1)
            End Select
            Command_Send2A = RET_ERR1
        End If
        Exit Function


    End Function

    ''' <summary>
    ''' Works like Command_SendA but reads one character at a time and stops at "]" or "%"; it shows
    ''' no progress and has no fromDLL route.
    ''' </summary>
    Public Function Command_Send3(ByRef command As String) As String
        KA_Exec_Type = "FUN"
        Dim rs As Boolean
        Dim wkD As String
        wkD = ""
        If (Dummy_Cmd_Flag = True) Then
            rs = Dummy_Recv(wkD)
            If (rs = False) Then
                If (wkD = "111:NETIMPRESS Time Out 01%") Then
                    Command_Send3 = ""
                Else
                    If (command_mode > 0) Then
                        command_err = Strings.Left(wkD, InStr(wkD, "%") - 1)
                    Else
                        MessageBox.Show(Strings.Left(wkD, InStr(wkD, "%") - 1), "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Command_Send3 = wkD
                End If
                tout_err_msg = Strings.Left(wkD, InStr(wkD, "%") - 1)
                Exit Function
            End If
        End If

        Dim revdata As String
        Dim res As DialogResult
        Dim End_s As String
        Dim STX_Chr As String
        Dim ETX_Chr As String
        Dim DLE_Chr As String
        Dim DC2_Chr As String

        Call BufferClear(TXRXSIZE_1M)

        Dim rdata As String

        If (Command_Send2A(command) = RET_ERR1) Then GoTo EG1

        rdata = cmdsend2rcvdata

        over_min = Time_Out_Set_Fun - 1

        Timer1.Interval = 60000
        time_out = False
        Timer1.Enabled = True

        End_s = "]"
        STX_Chr = "<"
        ETX_Chr = "[C]"
        DLE_Chr = "%"
        DC2_Chr = "[D]"

        Do


            ' The check runs before each read, so characters that Command_Send2A left behind can
            ' end the loop at once.
            If InStr(rdata, End_s) <> 0 Or InStr(rdata, DLE_Chr) <> 0 Or time_out = True Then
                Timer1.Enabled = False
                Exit Do
            End If


            revdata = ""
            ' The timer is rearmed only when a character actually arrives.
            If Receive(TXRXSIZE_1M, 1, revdata) = True Then
                Timer1.Enabled = False
                rdata = rdata & revdata

                over_min = Time_Out_Set_Fun - 1

                Timer1.Interval = 60000
                time_out = False
                Timer1.Enabled = True
            End If
        Loop
        If InStr(rdata, ETX_Chr) <> 0 Or InStr(rdata, DLE_Chr) <> 0 Or InStr(rdata, DC2_Chr) <> 0 Then
            If DBG_FFG = True Then
                rs = Send(TXRXSIZE_1M, "@")
            Else
                rs = True
            End If

        End If

        If InStr(rdata, "[D]") <> 0 Then

            Dummy_Cmd_Flag = True

        End If

        Timer1.Enabled = False
        revdata = ""
        If Receive(TXRXSIZE_1M, 0, revdata) = True Then
            rdata = rdata & revdata
        End If



        ' On timeout the code falls through to EG1, so the function returns "" with the timeout
        ' message set.
        If time_out = True Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        Else


            If InStr(rdata, "%") <> 0 Then
                If (command_mode > 0) Then
                    command_err = Strings.Left(rdata, InStr(rdata, "%") - 1)
                Else
                    res = MessageBox.Show(Strings.Left(rdata, InStr(rdata, "%") - 1), "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' For commands starting with "U0FF", an error shown in a box also sets
                    ' command_err to "RET_ERR".
                    If (Strings.Left(command, 4) = "U0FF") Then
                        command_err = "RET_ERR"
                    End If
                End If
                Reset_ESC()
            End If

            Command_Send3 = rdata
            Exit Function

        End If

EG1:

        Command_Send3 = ""

        Exit Function
    End Function
    ''' <summary>
    ''' Starts an exchange without waiting for it: it sends the command, arms Timer1 and sets
    ''' IRQ_Flag, and the reply is later completed by Command_Send3_End or Command_Send3_Timeout.
    ''' </summary>
    Public Function Command_Send3_start(ByRef command As String) As Boolean
        Dim revdata As String
        Dim ret As Boolean

        Dim STX_Chr As String
        Dim ETX_Chr As String
        Dim DLE_Chr As String
        Dim DC2_Chr As String

        STX_Chr = "<"
        ETX_Chr = "[C]"
        DLE_Chr = "%"
        DC2_Chr = "[D]"


        KA_Exec_Type = "FUN"

        revdata = ""
        Command_Send3_End_Data = ""

        If (Dummy_Cmd_Flag = True) Then
            ret = Dummy_Recv(revdata)
            If ret = False Then
                If (revdata = "111:NETIMPRESS Time Out 01%") Then
                    tout_err_msg = revdata

                Else
                    If (command_mode > 0) Then
                        command_err = Strings.Left(revdata, InStr(revdata, "%") - 1)
                    Else
                        MessageBox.Show(Strings.Left(revdata, InStr(revdata, "%") - 1), "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Command_Send3_End_Data = revdata
                End If
                ' This overwrites the assignment above, so tout_err_msg keeps only the text before
                ' "%".
                tout_err_msg = Strings.Left(revdata, InStr(revdata, "%") - 1)
                GoTo EG1
            End If
        End If


        Call BufferClear(TXRXSIZE_1M)
        If (Command_Send2A(command) = RET_ERR1) Then GoTo EG1

        over_min = Time_Out_Set_Fun - 1

        Timer1.Interval = 60000
        time_out = False
        Timer1.Enabled = True

        ' Characters that arrived behind the echo seed IRQ_Data, and if they already hold "[C]",
        ' ChkArraval is called so arrival handling runs without waiting for new socket data.
        If cmdsend2rcvdata <> "" Then
            IRQ_Data = cmdsend2rcvdata
            IRQ_Flag = True
            Command_Send3_start = True
            cmdsend2rcvdata = ""
            If InStr(IRQ_Data, ETX_Chr) <> 0 Then
                another_Trig_DataArrival = True
                WinSock1(socket_no).ChkArraval()
            End If
        Else
            IRQ_Data = ""
            IRQ_Flag = True
            Command_Send3_start = True

        End If
        Exit Function
EG1:
        ' On failure KA_Exec_Type is put back to "NRM", so no asynchronous completion is treated
        ' as pending.
        KA_Exec_Type = "NRM"

        Command_Send3_start = False
        Exit Function

    End Function
    ''' <summary>
    ''' Completes a Command_Send3_start exchange from IRQ_Data and applies the same "[D]" and "%"
    ''' handling as the blocking functions; the result is left in Command_Send3_End_Data.
    ''' </summary>
    Public Sub Command_Send3_End()
        Dim RecData As String
        Dim ret As Boolean
        Dim res As DialogResult

        RecData = ""
        RecData = IRQ_Data
        IRQ_Data = ""

        ' Unlike the blocking functions, "@" is sent whenever DBG_FFG is set, without checking for
        ' a terminator.
        If DBG_FFG = True Then
            ret = Send(TXRXSIZE_1M, "@")
        Else
            ret = True
        End If

        If InStr(RecData, "[D]") <> 0 Then

            Dummy_Cmd_Flag = True

        End If

        If InStr(RecData, "%") <> 0 Then
            If (command_mode > 0) Then
                command_err = Strings.Left(RecData, InStr(RecData, "%") - 1)
            Else
                res = MessageBox.Show(Strings.Left(RecData, InStr(RecData, "%") - 1), "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            Reset_ESC()
        End If

        IRQ_Data = ""
        Command_Send3_End_Data = RecData
    End Sub
    ''' <summary>
    ''' Ends a pending Command_Send3_start exchange on timeout by clearing its data and calling the
    ''' completion routine selected by EVENT_STATUS; values other than 31, 41 and 51 only reset
    ''' state.
    ''' </summary>
    Public Sub Command_Send3_Timeout()


        Timer1.Enabled = False

        tout_err_msg = "111:NETIMPRESS Time Out 01"
        IRQ_Data = ""
        Command_Send3_End_Data = ""

        Select Case EVENT_STATUS
            Case 31
                formPurgeLogFile.exec_cmd_end()
            Case 41
                Call FUNC_2_ClickEnd()
            Case 51
                Call D_File.D_Purge_ClickEnd()

        End Select
        KA_Exec_Type = "NRM"
    End Sub
End Class

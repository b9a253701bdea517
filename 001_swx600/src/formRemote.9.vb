' Uploads a file to the remote side over the connection used by Send and Receive, in one of four
' ways. Pro_Send and Pro_Send_start stream the raw file in 950-character pieces after the U041
' command. Cm_Bin_Send sends a header and then the whole file as bytes after U046. Cm_Send turns
' the file into checksummed hex text records after U045. Incoming text is checked for '%' while
' sending, and the text before the first '%' becomes the error message, which goes to command_err
' when command_mode is above zero and to a message box otherwise. All of them share file number 1,
' Timer1, time_out, over_min and File.ProgressBar1, so they must not overlap.
Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Imports Microsoft.Win32

Partial Class formRemote
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナーで必要です。"
#End Region

    ''' <summary>
    ''' Streams the file named by data and then blocks, pumping UI messages, until the reply holds
    ''' ']' or '%' or time_out is set. Reply text builds up in i and file pieces are read into o. A
    ''' '%' reply is reported and ends in Reset_ESC, a timeout or failed send ends at L1, and a
    ''' reply with ']' and no '%' returns without any message.
    ''' </summary>
    Public Sub Pro_Send(ByRef data As String)
        On Error GoTo L1
        Dim data_max As Integer = 950
        Dim i, o As String
        Dim Pre_Size, Sum_Size, Cur_Size As Integer
        Dim Pre_Pro, KK As Short
        Dim buf As String = ""
        Dim buf_len As Integer
        Dim wa_cr As Boolean
        Dim Ki As DialogResult
        Dim s As String

        ' The U041 command must be accepted before any data goes out. A result of 1 from
        ' Command_Send2A means it was not, and the exchange is reset before the failure is
        ' reported.
        s = "U041" & vbCr & "U" & vbCr
        If Command_Send2A(s) = 1 Then
            Call Reset_ESC()
            GoTo L1
        End If

        ' The file size is used only to scale the progress bar. An empty file never enters the
        ' read loop, so the division below never sees zero.
        buf_len = FileLen(data)
        File.ProgressBar1.Style = ProgressBarStyle.Continuous
        File.ProgressBar1.Value = 0
        File.ProgressBar1.Visible = True

        Pre_Size = 0
        i = ""
        o = ""

        FileOpen(1, data, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
        While Not EOF(1)
            o = InputString(1, data_max)
            If o <> "" Then
                Application.DoEvents()
                ' Text the remote side has already sent is collected before each piece, so an
                ' error it reports mid-transfer stops the upload instead of being found only at
                ' the end.
                Call Receive(1, 0, buf)
                If Len(buf) > 0 Then
                    i = i + buf
                    Pre_Pro = InStr(i, "%")
                    If Pre_Pro <> 0 Then
                        wa_cr = True
                        ' '@' acknowledges the reply, and its result is not checked.
                        If Send(1, "@") = 0 Then
                        End If
                        If command_mode > 0 Then
                            ' Only the text before the first '%' is kept, so a reply "E12%" gives
                            ' "E12".
                            command_err = Strings.Left(i, InStr(i, "%") - 1)
                        Else
                            Beep()
                            Ki = MessageBox.Show(Strings.Left(i, InStr(i, "%") - 1), "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            command_err = Strings.Left(i, InStr(i, "%") - 1)
                        End If
                        FileClose(1)
                        GoTo Reset_Send_End
                    End If
                End If
                If Send(1, o) = False Then
                    FileClose(1)
                    GoTo L1
                End If
                Cur_Size = Cur_Size + Len(o)
                ' Cur_Size starts at zero. The bar moves only when more than one byte has gone
                ' since the last update: after a 950-byte piece Pre_Size is 950, and a final
                ' 1-byte piece (951 not less than 951) leaves the bar unchanged.
                If Pre_Size + 1 < Cur_Size Then
                    File.ProgressBar1.Value = (Cur_Size / buf_len) * 100
                    Pre_Size = Cur_Size
                End If
            End If
        End While
        FileClose(1)

        ' This arms the reply wait, with Timer1 at 60 seconds and over_min reloaded from
        ' Time_Out_Set_Fun minus one. time_out is only cleared here, so the loop relies on other
        ' code setting it while DoEvents runs.
        over_min = Time_Out_Set_Fun - 1
        Timer1.Interval = 60000
        time_out = False
        Timer1.Enabled = True
        While True
            Application.DoEvents()

            ' InStr positions are combined with bitwise Or, so any non-zero position counts as
            ' found. A reply collected during the upload is already in i, so this check can end
            ' the loop on its first pass.
            If InStr(i, "]") Or InStr(i, "%") Or time_out Then
                If InStr(i, "]") Or InStr(i, "%") Then
                    wa_cr = True
                    Call Send(1, "@")
                End If
                If InStr(i, "[D]") Then
                    Dummy_Cmd_Flag = True
                End If
                Timer1.Enabled = False
                Exit While
            End If
            ' Each received chunk restarts the full wait, so the timeout counts from the last
            ' received text, not from the end of the upload.
            If Receive(1, 1, buf) = True Then
                Timer1.Enabled = False
                i = i + buf
                over_min = Time_Out_Set_Fun - 1
                Timer1.Interval = 60000
                time_out = False
                Timer1.Enabled = True
            End If
        End While
        Timer1.Enabled = False
        ' A timeout only records its message here and then falls through into L1, which reports
        ' it. The success case leaves through Exit Sub before reaching L1.
        If time_out Then
            tout_err_msg = "111:" & "NETIMPRESS Time Out 01"

        ElseIf InStr(i, "%") Then
            If command_mode > 0 Then
                command_err = Strings.Left(i, InStr(i, "%") - 1)
            Else
                Beep()
                Ki = MessageBox.Show(Strings.Left(i, InStr(i, "%") - 1), "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                command_err = Strings.Left(i, InStr(i, "%") - 1)
            End If
            GoTo Reset_Send_End
        Else
            Exit Sub
        End If

' This is the common failure exit. The file is closed again in case the jump came from inside the
' read loop, and the generic timeout text is used only when no other message was recorded.
L1:
        FileClose(1)
        If tout_err_msg = "" Then tout_err_msg = "111:" & "NETIMPRESS Time Out 01"

        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            Ki = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            command_err = tout_err_msg
        End If
        Exit Sub

        '******************* TOCAL COD ***************************************************

Reset_Send_End:
        ' This line is reached only after a '%' reply, and the sub ends whatever Reset_ESC
        ' returns.
        If Reset_ESC() = 1 Then Exit Sub

    End Sub
    ''' <summary>
    ''' Uploads like Pro_Send but does not wait for the final reply. After the last piece it arms
    ''' Timer1, clears IRQ_Data and sets IRQ_Flag, then returns 1. Here i holds the file piece and o
    ''' the collected reply, the reverse of Pro_Send. It returns 0 after a refused command, a failed
    ''' send or a file error, and also after a '%' reply, because that path exits without assigning
    ''' a result.
    ''' </summary>
    Public Function Pro_Send_start(ByRef data As String) As Integer
        On Error GoTo L1
        Dim datamax As Long = 950
        Dim i, o, codstr As String
        Dim DataLen As Long
        Dim codflg As Short
        Dim codestr As String
        Dim wa_cr As Boolean
        Dim Ki As DialogResult
        Dim Pre_Size, Sum_Size, Cur_Size As Long

        codstr = "U041" & vbCr & "U" & vbCr
        If Command_Send2A(codstr) = 1 Then
            Call Reset_ESC()
            GoTo L1
        End If

        DataLen = FileLen(data)
        File.ProgressBar1.Style = ProgressBarStyle.Continuous
        File.ProgressBar1.Value = 0
        File.ProgressBar1.Visible = True
        Pre_Size = 0
        o = ""
        i = ""

        FileOpen(1, data, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
        While Not EOF(1)
            i = InputString(1, datamax)
            If i <> "" Then
                Application.DoEvents()
                codestr = ""
                Call Receive(1, 0, codestr)
                If Len(codestr) > 0 Then
                    o = o + codestr
                    codflg = InStr(o, "%")
                    If codflg <> 0 Then
                        wa_cr = True
                        Call Send(1, "@")
                        If command_mode > 0 Then
                            command_err = Strings.Left(o, InStr(o, "%") - 1)
                        Else
                            Beep()
                            Ki = MessageBox.Show(Strings.Left(o, InStr(o, "%") - 1), "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            command_err = Strings.Left(o, InStr(o, "%") - 1)
                        End If
                        FileClose(1)
                        ' A '%' reply resets and returns directly, without passing through L1.
                        Call Reset_ESC()
                        Exit Function
                    End If
                End If
                If Send(1, i) = False Then
                    FileClose(1)
                    GoTo L1
                End If
                Sum_Size = Sum_Size + Len(i)
                If Pre_Size + 1 < Sum_Size Then
                    File.ProgressBar1.Value = (Sum_Size / DataLen) * 100
                    Pre_Size = Sum_Size
                End If
            End If
        End While
        FileClose(1)

        over_min = Time_Out_Set_Fun - 1
        Timer1.Interval = 60000
        time_out = False
        Timer1.Enabled = True
        ' IRQ_Data is emptied before IRQ_Flag is raised, so later reply text starts from nothing.
        ' The timer armed just above keeps running after the function returns.
        IRQ_Data = ""
        IRQ_Flag = True
        Pro_Send_start = 1
        Exit Function

L1:
        FileClose(1)
        If tout_err_msg = "" Then tout_err_msg = "111:" & "NETIMPRESS Time Out 01"
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            Ki = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            command_err = tout_err_msg
        End If
        Pro_Send_start = 0
    End Function
    ''' <summary>
    ''' Sends the file as raw bytes after the U046 command and a header from Header_Make, then waits
    ''' for the reply. On success it leaves command mode and runs Comm_Test_Click. Unlike Pro_Send,
    ''' the data is written straight to WinSock1(socket_no), and each write waits for
    ''' winsock_complete.
    ''' </summary>
    Public Sub Cm_Bin_Send(ByRef data As String)
        Dim s As String
        Dim Pre_Size, Cur_Size, Sum_Size As Integer
        Dim Pre_Pro, KK As Short
        Dim ESC As Char
        Dim wa_cr As Boolean
        Dim Ki As DialogResult
        Dim DataLen As Integer
        Dim i, h, o, m As String
        Dim buf As String
        Dim buf_len As Integer
        Dim work() As Byte
        Dim wa_sum As Integer
        Dim wa, wa_ND As String
        Dim wa_bin() As Byte
        Dim FF, FP As Boolean

        ReDim wa_bin(15)
        On Error GoTo L1

        wa = ""
        ' Reset_ESC must return non-zero before the command is sent, and 0 goes straight to L1.
        If Reset_ESC() = 0 Then
            GoTo L1
        End If
        ' The file is opened and closed once only to test access. If FileOpen fails, FP is still
        ' True when On Error reaches L1, so the message becomes '101:File access error.' instead
        ' of the timeout text.
        FP = True
        FileOpen(1, data, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
        FileClose(1)
        FP = False

        s = "U046" & vbCr & "U" & vbCr
        If Command_Send2A(s) = 1 Then
            Call Reset_ESC()
            GoTo L1
        End If

        DataLen = FileLen(data)
        ' The header returned by Header_Make goes out through Send before any file data.
        wa_ND = Header_Make(data, wa)
        '　ヘッダー作成

        '　ヘッダー転送
        If Send(1, wa_ND) = False Then   ' 送信単位修正
            GoTo L1
        End If

        File.ProgressBar1.Style = ProgressBarStyle.Continuous
        File.ProgressBar1.Value = 0
        File.ProgressBar1.Visible = True
        Pre_Size = 0
        ' Text left in cmdsend2rcvdata by the command exchange becomes the start of the reply and
        ' is cleared, so a ']' or '%' received there is not lost.
        If cmdsend2rcvdata <> "" Then
            i = cmdsend2rcvdata
            cmdsend2rcvdata = ""
        Else
            i = ""
        End If
        m = ""
        o = ""
        ' The buffer is the size of the whole file, so the first FileGet normally reads all of it
        ' and the loop body runs once.
        ReDim work(DataLen - 1)
        wa_sum = DataLen
        FileOpen(1, data, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
        While Not EOF(1)
            FileGet(1, work)
            Application.DoEvents()
            buf = ""
            Call Receive(1, 0, buf)
            If Len(buf) > 0 Then
                i = i + buf
                Pre_Pro = InStr(i, "%")
                If Pre_Pro <> 0 Then
                    wa_cr = True
                    s = "@"
                    If Send(1, s) = 0 Then
                    End If
                    If command_mode > 0 Then
                        command_err = Strings.Left(i, InStr(i, "%") - 1)
                    Else
                        Beep()
                        Ki = MessageBox.Show(Strings.Left(i, InStr(i, "%") - 1), "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        command_err = Strings.Left(i, InStr(i, "%") - 1)
                    End If
                    FileClose(1)
                    GoTo Reset_Cm_Send
                End If
            End If

            over_min = Time_Out_Set_Fun - 1
            Timer1.Interval = 60000
            time_out = False
            Timer1.Enabled = True
            ' winsock_complete is cleared before SendData, and the wait ends when it becomes True
            ' or time_out is set. A timeout closes the file and fails through L1 with the timeout
            ' message.
            winsock_complete = False      ' 受信完了フラグOFF
            WinSock1(socket_no).SendData(work)    ' 送信単位修正
            While True
                If winsock_complete = True Or (time_out = True) Then
                    Timer1.Enabled = False
                    Exit While
                End If
                Application.DoEvents()
            End While
            If time_out Then
                FileClose(1)
                tout_err_msg = "111:" & "NETIMPRESS Time Out 01"
                GoTo L1
            End If

            Sum_Size = Sum_Size + work.Length
            If Pre_Size + 1 < Sum_Size Then
                File.ProgressBar1.Value = (Sum_Size / DataLen) * 100
                Pre_Size = Sum_Size
            End If
        End While
        ' Reads 16 bytes from byte position &HFFFD (65533) of the file into wa_bin, after the data
        ' has gone out.
        FileGet(1, wa_bin, CInt("&HFFFD"))

        FileClose(1)

        over_min = Time_Out_Set_Fun - 1
        Timer1.Interval = 60000
        time_out = False
        Timer1.Enabled = True
        While True
            Application.DoEvents()
            If InStr(i, "]") Or InStr(i, "%") Or time_out Then
                Timer1.Enabled = False
                Exit While
            End If
            buf = ""

            If Receive(1, 1, buf) = True Then
                Timer1.Enabled = False
                i = i + buf
                over_min = Time_Out_Set_Fun - 1
                Timer1.Interval = 60000
                time_out = False
                Timer1.Enabled = True
            End If
        End While

        Timer1.Enabled = False
        ' Here '@' is sent after the wait loop has ended, not inside it as in Pro_Send.
        If InStr(i, "]") Or InStr(i, "%") Then
            wa_cr = True
            s = "@"
            If Send(1, s) = 0 Then
            End If
        End If

        If InStr(i, "[D]") Then Dummy_Cmd_Flag = True   ' ダムーディータ

        ' A timeout falls through into L1 after setting its message. Unlike Pro_Send, a '%' shown
        ' in a message box does not also set command_err.
        If time_out Then
            tout_err_msg = "111:" & "NETIMPRESS Time Out 01"

        ElseIf InStr(i, "%") Then
            If command_mode > 0 Then
                command_err = Strings.Left(i, InStr(i, "%") - 1)
            Else
                Beep()
                Ki = MessageBox.Show(Strings.Left(i, InStr(i, "%") - 1), "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            GoTo Reset_Cm_Send
        Else
            h = Hex(wa_bin(0)) & "." & Hex(wa_bin(1))

            ' On success command mode is cleared and the connection test runs with Comm_Test as
            ' sender.
            command_mode = 0
            Connect_Mode_CheckIP = False
            Call Comm_Test_Click(Comm_Test, New System.EventArgs)
            Exit Sub
        End If

L1:  ' ファイル処理関係のエラー
        FileClose(1)
        ' FP is True only if the failure came from the access test above.
        If FP = True Then
            tout_err_msg = "101:File access error."
        End If
        If tout_err_msg = "" Then tout_err_msg = "111:" & "NETIMPRESS Time Out 01"
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            Ki = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Exit Sub

        '******************* TOCAL COD ***************************************************

Reset_Cm_Send:
        Call Reset_ESC()
    End Sub
    ''' <summary>
    ''' Sends the file as text records after the U045 command and a header. Every 253 bytes become
    ''' one data record, any shorter rest becomes one last data record, and a closing record carries
    ''' the number of data records. Incoming text is checked for '%' before each record. After the
    ''' closing record it waits for ']' or '%', and on success pauses ten seconds before leaving
    ''' command mode and running Comm_Test_Click.
    ''' </summary>
    Public Sub Cm_Send(ByRef data As String)
        Dim s As String
        Dim Pre_Size, Cur_Size, Sum_Size As Integer
        Dim Pre_Pro, KK As Short
        Dim ESC As Char
        Dim wa_cr As Boolean
        Dim wa_send_num, wa_send_no, wa_cmd_buf_end As Integer
        Dim wa_cmd_buf_loop, wa_send_len, wa_send_increase As Integer
        Dim wa_send_total, wa_page_no As Integer
        Dim Ki As DialogResult
        Dim bin_len As Integer
        Dim charchr As Double
        Dim wa3F, h, o, tmp, data_no As String
        Dim i As String
        Dim work1 As Byte
        Dim work() As Byte

        ReDim work(1023)
        On Error GoTo L1
        tmp = ""
        data_no = ""
        i = ""

        If Reset_ESC() = 0 Then
            GoTo L1
        End If

        s = "U045" & vbCr & "U" & vbCr
        If Command_Send2A(s) = 1 Then
            Call Reset_ESC()
            GoTo L1
        End If

        bin_len = FileLen(data)    ' ライン数取得
        ' This estimates the characters to send, for the progress bar: two hex digits per byte
        ' plus 8 percent. A 10000-byte file gives 21600, and the bar is capped at 100 if the real
        ' count runs over.
        charchr = (bin_len * 2) * 1.08 ' ＥＳＣ数の増加を計算して追加
        Sum_Size = 0

        File.ProgressBar1.Style = ProgressBarStyle.Continuous
        File.ProgressBar1.Value = 0
        File.ProgressBar1.Visible = True

        wa3F = Header_Make(data, tmp)
        'ヘッダー作成　

        Sum_Size = Sum_Size + Len(wa3F)

        '　ヘッダー転送
        If Send(1, wa3F) = False Then   ' 送信単位修正
            GoTo L1
        End If

        FileOpen(1, data, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
        wa_cmd_buf_loop = 0
        wa_cmd_buf_end = 0
        wa3F = ""
        wa_page_no = 0
        ' 前０２＋データ　＋　後　＋　ＣＲＬＦ
        While Not EOF(1)
            ' The last piece shrinks the buffer to the bytes left, as in File_bin_Send: a read past
            ' the end of the file fails.
            If bin_len < 1024 Then ReDim work(bin_len - 1)
            FileGet(1, work)
            ' wa_send_num is the number of bytes to encode from this block: 1024, or whatever
            ' remains. bin_len counts down by it, so a 2500-byte file is read as 1024, 1024 and
            ' 452.
            If bin_len > 1024 Then
                wa_send_num = 1024
            Else
                wa_send_num = bin_len
            End If

            For wa_send_no = 1 To wa_send_num
                work1 = work(wa_send_no - 1)
                ' wa_cmd_buf_end counts bytes over the whole file, and wa3F and the sum carry over
                ' between blocks, so one record can span two 1024-byte reads.
                wa_cmd_buf_end = wa_cmd_buf_end + 1
                wa_cmd_buf_loop = wa_cmd_buf_loop + work1
                wa3F = wa3F & Strings.Right("00" & Hex(work1), 2)
                ' A full record is length FF (253 plus 2), type 02, the data as hex, a checksum
                ' and CR LF. The checksum adds 2 to the byte sum, inverts every bit with -1 Xor
                ' and keeps the low byte. For example, bytes 01 02 sum to 3, then 5, then -6,
                ' whose hex FFFFFFFA ends in FA.
                If wa_cmd_buf_end Mod 253 = 0 Then
                    wa_cmd_buf_loop = wa_cmd_buf_loop + 2
                    wa_cmd_buf_loop = -1 Xor wa_cmd_buf_loop
                    wa3F = "FF02" & wa3F & Strings.Right("00" & Hex(wa_cmd_buf_loop), 2) & vbCrLf

                    wa_page_no = wa_page_no + 1

                    ' A '%' found before a record is sent jumps to Error_Check while the file is
                    ' still open.
                    Call Receive(1, 0, data_no)
                    If Len(data_no) > 0 Then
                        i = i & data_no
                        KK = InStr(i, "%")
                        If KK <> 0 Then GoTo Error_Check
                    End If

                    Sum_Size = Sum_Size + Len(wa3F)
                    If Send(1, wa3F) = False Then   ' 送信単位修正
                        GoTo L1
                    End If

                    ' Sum_Size includes the header and framing, so this percentage can pass 100,
                    ' hence the cap.
                    wa_send_increase = ((Sum_Size / charchr) * 100)
                    If wa_send_increase <> Pre_Size Then
                        If wa_send_increase > 100 Then
                            File.ProgressBar1.Value = 100
                        Else
                            File.ProgressBar1.Value = wa_send_increase
                        End If
                        Pre_Size = wa_send_increase
                    End If
                    wa_cmd_buf_loop = 0
                    wa3F = ""
                End If
            Next wa_send_no
            bin_len = bin_len - wa_send_num
        End While

        ' 送信中　残り処理
        If wa3F <> "" Then
            ' The rest, fewer than 253 bytes, gets a length field of its byte count plus 2. A
            ' 300-byte file leaves 47 bytes, written with length 31 (hex of 49). When the size is
            ' an exact multiple of 253, wa3F is empty and no such record is sent.
            wa_cmd_buf_loop = wa_cmd_buf_loop + 2
            wa_cmd_buf_loop = -1 Xor wa_cmd_buf_loop
            wa3F = Strings.Right("00" & Hex(wa_cmd_buf_end Mod 253 + 2), 2) & "02" & wa3F & Strings.Right("00" & Hex(wa_cmd_buf_loop), 2) & vbCrLf
            wa_page_no = wa_page_no + 1

            Call Receive(1, 0, data_no)
            If Len(data_no) > 0 Then
                i = i + data_no
                KK = InStr(i, "%")
                If KK <> 0 Then GoTo Error_Check
            End If

            Sum_Size = Sum_Size + Len(wa3F)
            If Send(1, wa3F) = False Then   ' 送信単位修正
                GoTo L1
            End If
            wa_cmd_buf_loop = 0
            wa3F = ""
        End If

        FileClose(1)

        wa_cmd_buf_loop = 0
        wa3F = ""

        ' The closing record holds the record count as the ASCII characters of its hex form, type
        ' 03, and a checksum of those characters plus 3. Five records give '5' (byte 35), and 53
        ' plus 3 is 56, inverted to -57, so the record is 030335C7 followed by CR LF.
        tmp = Hex(wa_page_no)
        wa_send_total = Len(tmp)
        For wa_send_no = 1 To wa_send_total
            work1 = Asc(Mid$(tmp, wa_send_no, 1))
            wa_cmd_buf_loop = wa_cmd_buf_loop + work1
            wa3F = wa3F & Strings.Right("00" & Hex(work1), 2)
        Next wa_send_no

        wa_cmd_buf_loop = wa_cmd_buf_loop + 3
        wa_cmd_buf_loop = -1 Xor wa_cmd_buf_loop
        wa3F = Strings.Right("00" & Hex(wa_send_total + 2), 2) & "03" & wa3F & Strings.Right("00" & Hex(wa_cmd_buf_loop), 2) & vbCrLf

        Call Receive(0 + 1, 0, data_no)
        If Len(data_no) > 0 Then
            i = i & data_no
            KK = InStr(i, "%")
            If KK <> 0 Then GoTo Error_Check
        End If

        Sum_Size = Sum_Size + Len(wa3F)
        If Send(1, wa3F) = False Then   ' 送信単位修正
            GoTo L1
        End If

        File.ProgressBar1.Value = 100

        over_min = Time_Out_Set_Fun - 1
        Timer1.Interval = 60000
        time_out = False
        Timer1.Enabled = True
        While True
            Application.DoEvents()

            If InStr(i, "]") Or InStr(i, "%") Or time_out Then
                Timer1.Enabled = False
                Exit While
            End If
            If Receive(0 + 1, 1, data_no) = True Then
                Timer1.Enabled = False
                i = i & data_no
                over_min = Time_Out_Set_Fun - 1
                Timer1.Interval = 60000
                time_out = False
                Timer1.Enabled = True
            End If
        End While
        Timer1.Enabled = False
        ' '%' is checked before time_out, so an error reply wins even if the timer also ran out.
        If InStr(i, "%") Then GoTo Error_Check
        If time_out = True Then
            tout_err_msg = "111:" & "NETIMPRESS Time Out 01"
            GoTo L1
        Else
            ' Thread.Sleep blocks the calling thread for ten seconds, and no messages are pumped
            ' during it.
            Threading.Thread.Sleep(10000)
            command_mode = 0
            Connect_Mode_CheckIP = False
            ' After the connection test, execution falls into Error_Check, which closes file
            ' number 1 again and exits because i has no '%'.
            Call Comm_Test_Click(Comm_Test, New System.EventArgs)
        End If

' This label is reached on a '%' seen mid-transfer, after the final wait, or by falling through
' from success, and only the '%' case reports and resets. As in Cm_Bin_Send, the message box case
' leaves command_err unchanged.
Error_Check:
        FileClose(1)  ' ファイルクローズ
        If InStr(i, "%") Then
            If command_mode > 0 Then
                command_err = Strings.Left(i, InStr(i, "%") - 1)
            Else
                Beep()
                Ki = MessageBox.Show(Strings.Left(i, InStr(i, "%") - 1), "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            GoTo Reset_Cm_Send
        End If
        Exit Sub
' File and send failures end here, using the generic timeout text when no other message was
' recorded.
L1:  ' ファイル処理関係のエラー
        FileClose(1)

        If tout_err_msg = "" Then tout_err_msg = "111:" & "NETIMPRESS Time Out 01"
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            Ki = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Exit Sub

        '******************* TOCAL COD ***************************************************

Reset_Cm_Send:
        ' Reached only from Error_Check after a '%' reply.
        Call Reset_ESC()
    End Sub

End Class

' Pulls files from a NETIMPRESS device over the shared Remote.WinSock1 socket and writes them to a
' local folder, in a mode chosen by the shared File_ACT value: one definition program or log file,
' a folder tree named "*.YIM", or all log files. File_RW_Click sends the device command, checks a
' hex-encoded header, streams the body into a temporary file from tmp_file_open, and then copies
' all but its last three bytes to the destination. FB8_Command handles multi-entry transfers as a
' cycle of header line, acknowledgement and data, using Get_Header and IsPathInFolder to decode
' each entry path and keep it inside the target folder. Each wait loop polls the shared time_out
' flag and re-arms Remote.Timer1 after every read. Errors go to the shared command_err in command
' mode and to a message box otherwise.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Text

Friend Class formNETIMPRESSFile
	Inherits System.Windows.Forms.Form
	
	Dim iSelect As Short
	''' <summary>
	''' Set by NETIMPRESSFile_Load when FCA3_Exec cannot fetch the log list;
	''' NETIMPRESSFile_Activated then closes the form once it is shown.
	''' </summary>
	Dim Unload_Flag As Boolean
	
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CANCEL.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' Tries the names GetTempPath &amp; "\remote" &amp; Str(CreateTime + i) &amp; ".tmp" for i = 0
	''' to 128 and returns the first one Dir reports as absent. Str puts a leading space before
	''' non-negative numbers, so a sum of 5 gives "remote 5.tmp". The file is only named here;
	''' callers open it. If all 129 names exist, the bare name "remote999.tmp" is returned, which
	''' resolves against the current directory.
	''' </summary>
	Public Function tmp_file_open() As String
		Dim i, cnt As Short
		Dim WK_PATHS As String
		cnt = 0
		WK_PATHS = ""
		For i = 0 To 128
			WK_PATHS = GetTempPath() & "\remote" & Str(CreateTime + i) & ".tmp"
			If Dir(WK_PATHS) = vbNullString Then
				cnt = 1
				Exit For
			End If
		Next 
		If cnt = 1 Then
			tmp_file_open = WK_PATHS
		Else
			tmp_file_open = "remote999.tmp"
		End If
	End Function
	
	''' <summary>
	''' Runs a single-file save for FUNC 44, FUNC 4B and FUNC CA4, and hands FUNC B8 and SAVE ALL
	''' LOG to their own routines. The order is: choose the folder and name, require a definition
	''' program and an openable target, send the command, skip two LF-terminated lines, check the
	''' header, stream the body into a temp file, wait for a reply ending in "]", then copy the temp
	''' file to the destination. Runtime errors jump to File_RW_Click_Err, which resumes at the QQQ
	''' cleanup.
	''' </summary>
	Public Sub File_RW_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles File_RW.Click
        Dim Rbuf() As Byte
        Dim rcount As Double
        Dim w_offset_en As Long
        Dim rptbl() As Byte
        Dim W_FILE, W_DIR As String
        Dim ret As Boolean
        Dim c_msg, tyube As String
        Dim W_BK(2) As Byte
        '00_for error
        On Error GoTo File_RW_Click_Err
        Dim tmp_w_fna, R_FILE As String
        Dim mb As System.Windows.Forms.DialogResult
        Dim ios_code, tmp_file, W_BL2, w_data, W_HEX, ANS As String
        Dim end_flg As Boolean
        Dim size, rcv_length As Long
        Dim w_size As UInteger
        Dim w_dln As Double
        Dim Rcv_Mode, W_BL, W_WW, Rcv_wlen As UInteger
        Dim Buffer_Size As UInteger = buf_size_from_reg
        Dim w_offset_st, w_rec_St, k As Long
        ' sb records which file numbers are open: 0 none, 1 the temp file, 2 the destination as
        ' well. The QQQ cleanup closes only those.
        Dim sb As Short = 0
        Dim Rcv_Len As UInteger = 0
        Dim W_ST As UInteger = 0

        ios_code = ""

        ' These two modes share the dialog but not this transfer, so they leave before any control
        ' state is changed.
        If File_ACT = "FUNC B8" Then
            FB8_Execute()
            Return
        ElseIf File_ACT = "SAVE ALL LOG" Then
            Save_AllLogFiles()
            Exit Sub
        End If

        c_msg = ""
        W_FILE = ""
        W_DIR = ""
        R_FILE = ""
        tmp_file = ""
        '01_File set
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Dummy_Cmd_Flag is set near the end of an earlier transfer when the middle of the temp
        ' file's three trailing bytes is "D". Dummy_Recv then runs first. On failure the text
        ' before the first "%" of its message is reported and the form closes.
        If Dummy_Cmd_Flag Then
            ret = Dummy_Recv(c_msg)
            If Not ret Then
                If command_mode > 0 Then
                    command_err = Microsoft.VisualBasic.Left(c_msg, InStr(c_msg, "%") - 1)
                Else
                    MessageBox.Show(Microsoft.VisualBasic.Left(c_msg, InStr(c_msg, "%") - 1), "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Cursor = System.Windows.Forms.Cursors.Default
                Me.Close()
                Exit Sub
            End If
        End If

        ' The folder is remembered in func44_file so the next Load shows it again.
        If File_ACT = "FUNC 44" Then
            func44_file = SavePath.Text
            W_FILE = Text1.Text
            If SavePath.Text = "\" Then
                W_DIR = Microsoft.VisualBasic.Left(SavePath.Text, Len(SavePath.Text) - 1)
            Else
                W_DIR = SavePath.Text
            End If
        End If
        ' ".CM" is appended unless the name already ends with it in any letter case. The folder
        ' comes from func4B_file with one trailing backslash dropped, so "C:\cm\" becomes "C:\cm"
        ' and the later W_DIR & "\" & name has a single separator.
        If File_ACT = "FUNC 4B" Then
            If Microsoft.VisualBasic.Right(UCase(File.Text1.Text), 3) <> ".CM" Then File.Text1.Text = File.Text1.Text & ".CM"
            W_FILE = File.Text1.Text
            If VB.Right(func4B_file, 1) = "\" Then
                W_DIR = Microsoft.VisualBasic.Left(func4B_file, Len(func4B_file) - 1)
            Else
                W_DIR = func4B_file
            End If
        End If
        ' The folder is remembered in funcCA4_file, which NETIMPRESSFile_Load and Save_AllLogFiles
        ' share; one trailing backslash is dropped as for FUNC 4B.
        If File_ACT = "FUNC CA4" Then
            funcCA4_file = SavePath.Text
            W_FILE = Text1.Text
            If VB.Right(SavePath.Text, 1) = "\" Then
                W_DIR = Microsoft.VisualBasic.Left(SavePath.Text, Len(SavePath.Text) - 1)
            Else
                W_DIR = SavePath.Text
            End If
        End If

        '02_Definition Program Check
        File_RW.Enabled = False
        ' The buttons stay disabled for the transfer. The early exits that leave the dialog open
        ' re-enable them.
        CANCEL.Enabled = False
        ' A definition program must be selected in Remote.C_module, unless Ex_exec_flg is set or
        ' the mode is FUNC CA4. In command mode only command_err is set and the form stays open.
        If Remote.C_module.Text = "" And Ex_exec_flg = False And File_ACT <> "FUNC CA4" Then
            If command_mode > 0 Then
                command_err = "200:Definition Program Undefined."
            Else
                MessageBox.Show("200:Definition Program Undefined", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Cursor = System.Windows.Forms.Cursors.Default
                Me.Close()
            End If
            File_RW.Enabled = True
            CANCEL.Enabled = True
            Exit Sub
        End If

        ' An empty name is only refused interactively; command mode takes the name from
        ' command_str just below.
        If W_FILE = "" And command_mode <= 0 Then
            Cursor = System.Windows.Forms.Cursors.Default
            MessageBox.Show("File Name ?", "File Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
            File_RW.Enabled = True
            CANCEL.Enabled = True
            Exit Sub
        End If

        '03_File Exist Check
        tmp_w_fna = "test"
        ' In command mode command_str is a full path, split at its last backslash. For
        ' "C:\out\A.DAT", R_FILE becomes "A.DAT", and for FUNC 44 and FUNC CA4 the folder becomes
        ' "C:\out", which is copied into the text boxes.
        If command_mode > 0 Then
            R_FILE = command_str
            w_size = Len(command_str)
            For w_dln = w_size To 1 Step -1
                If Microsoft.VisualBasic.Mid(command_str, CInt(w_dln), 1) = "\" Then
                    R_FILE = Microsoft.VisualBasic.Mid(command_str, CInt(w_dln + 1))
                    Exit For
                End If
            Next
            If File_ACT = "FUNC 44" Or File_ACT = "FUNC CA4" Then
                SavePath.Text = Microsoft.VisualBasic.Left(command_str, CInt(w_dln - 1))
                Text1.Text = R_FILE
                W_DIR = Microsoft.VisualBasic.Left(command_str, CInt(w_dln - 1))
                W_FILE = R_FILE
            End If
        Else
            ' The overwrite question is asked only interactively; command mode replaces an
            ' existing file without asking.
            If Dir(W_DIR & "\" & W_FILE) <> vbNullString Then
                mb = MessageBox.Show(W_DIR & "\" & W_FILE & vbCr & "Over Write ?", "File Save", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                If mb = Windows.Forms.DialogResult.Cancel Then
                    Cursor = System.Windows.Forms.Cursors.Default
                    File_RW.Enabled = True
                    CANCEL.Enabled = True
                    Exit Sub
                End If
            End If
        End If

        '04_Define File Open Check 210*
        Dim open_test_file As String = ""
        ' FUNC 4B tests the name typed in File.Text1, the other modes this form's Text1. If
        ' FileSave_OpenCheck refuses the path, the form closes with error 101 before anything is
        ' sent.
        If File_ACT = "FUNC 44" Then
            open_test_file = W_DIR & "\" & Text1.Text
        ElseIf File_ACT = "FUNC 4B" Then
            open_test_file = W_DIR & "\" & File.Text1.Text
        ElseIf File_ACT = "FUNC CA4" Then
            open_test_file = W_DIR & "\" & Text1.Text
        End If
        If FileSave_OpenCheck(open_test_file) = False Then
            If command_mode > 0 Then
                command_err = "101:File access error."
            Else
                MessageBox.Show("101:File access error.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Cursor = System.Windows.Forms.Cursors.Default
            Me.Close()
            Exit Sub
        End If

        '05_Send IOS
        If File_ACT = "FUNC 44" Then
            ' Ex_exec_flg picks between the two FUNC 44 command codes; the optSaveArea buttons
            ' toggle it. Each command is the code, the file name, CR, "U" and CR.
            If Ex_exec_flg Then
                ios_code = "U4D3" & W_FILE & vbCr & "U" & vbCr
            Else
                ios_code = "U04A" & W_FILE & vbCr & "U" & vbCr
            End If
        End If
        If File_ACT = "FUNC 4B" Then
            ios_code = "U04C" & W_FILE & vbCr & "U" & vbCr
        End If
        If File_ACT = "FUNC CA4" Then
            ios_code = "UCA4" & W_FILE & vbCr & "U" & vbCr
        End If
        ' Arms the shared timeout: over_min is reloaded from Time_Out_Set_Fun, time_out is
        ' cleared, and Timer1 runs at 60 seconds. The same four steps recur after every read, so
        ' the timeout counts from the last data received.
        over_min = Time_Out_Set_Fun - 1
        Remote.Timer1.Interval = 60000
        time_out = False
        Remote.Timer1.Enabled = True
        ' winsock_complete is cleared before the send, so the wait below only ends on a completion
        ' that arrives after this command.
        winsock_complete = False

        ' If Reset_ESC returns 0, QQQ is reached while tmp_file is still empty, which reports
        ' "110:Can not Connected".
        If Remote.Reset_ESC() = 0 Then
            GoTo QQQ
        End If
        Remote.WinSock1(socket_no).SendData(ios_code)

        '06_after ios_command_check
        Do Until winsock_complete = True Or time_out = True
            System.Windows.Forms.Application.DoEvents()
        Loop
        Remote.Timer1.Enabled = False

        ' A timeout here reaches QQQ before any temp file exists. The user sees the 110 connection
        ' message, and tout_err_msg keeps "Time Out 00".
        If time_out = True Then
            tmp_w_fna = ""
            tout_err_msg = "111:NETIMPRESS Time Out 00"
            GoTo QQQ
        End If

        System.Windows.Forms.Application.DoEvents()

        '07_定義プログラム書き出し用ファイルのオープン
        tmp_file = tmp_file_open()

        ' The temp file is opened on fixed file number 1, locked against other readers and writers
        ' for the whole receive.
        FileOpen(1, tmp_file, OpenMode.Binary, OpenAccess.Write, OpenShare.LockReadWrite)
        sb = 1
        over_min = Time_Out_Set_Fun - 1
        Remote.Timer1.Interval = 60000
        time_out = False
        Remote.Timer1.Enabled = True

        System.Windows.Forms.Application.DoEvents()
        '08_Read Open Check 210*
        Rcv_Mode = 0
        ' Rcv_Mode drives the receive: 0 and 1 count LF bytes, 2 assembles and checks the header,
        ' and 3 or more appends body data. Rcv_Len holds the number of header bytes already
        ' collected in tyube.
        rcv_length = 0
        size = 0
        tyube = ""
        ANS = ""
        Rcv_Len = 0
        W_BL = 0
        ProgressBar1_NETIMPRESS.Style = ProgressBarStyle.Continuous
        ProgressBar1_NETIMPRESS.Value = 0
        ProgressBar1_NETIMPRESS.Visible = True

        Do
            ' The socket is read only when no header fragment is pending. With Rcv_Len of 2 or
            ' more, the bytes from the previous pass are processed first without a new read.
            If Rcv_Len < 2 Then
                System.Windows.Forms.Application.DoEvents()
                rcount = Remote.WinSock1(socket_no).BytesReceived
                If rcount <> 0 Then
                    ReDim Rbuf(CUInt(rcount - 1))
                    Remote.WinSock1(socket_no).GetData(Rbuf, 0, -1)
                End If
            End If
            ' The timer is stopped while a read is processed and re-armed at the end of the pass.
            If rcount <> 0 Or Rcv_Len >= 2 Then
                Remote.Timer1.Enabled = False
                Select Case Rcv_Mode
                    Case 0 To 1

                        ' Counts LF bytes until two have been seen. Every byte after the second LF
                        ' in the same read is appended to tyube and counted in Rcv_Len, and W_ST
                        ' marks where they start. Example: in a 20-byte read whose second LF is at
                        ' index 7, W_ST is 8 and Rcv_Len is 12.
                        For w_dln = 0 To CUInt(rcount - 1)
                            If Rcv_Mode >= 2 Then
                                tyube = tyube & Microsoft.VisualBasic.Chr(Rbuf(w_dln))
                                Rcv_Len += 1
                            End If

                            If Rbuf(w_dln) = 10 Then
                                If Rcv_Mode < 2 Then
                                    Rcv_Mode += 1
                                    If Rcv_Mode >= 2 Then
                                        '読込開始位置
                                        W_ST = w_dln + 1
                                    End If
                                End If
                            End If
                        Next

                        ' The bytes after the second LF are copied into rptbl. Once two or more
                        ' are present, W_BL takes the header length from the first two hex
                        ' characters, so "0A" gives 10.
                        If Rcv_Len Then

                            '00_バッファの切り出し
                            ReDim rptbl(CUInt(Rcv_Len - 1))
                            Array.Copy(Rbuf, W_ST, rptbl, 0, Rcv_Len)

                            If Rcv_Len >= 2 Then
                                W_BL = Val("&H" & Microsoft.VisualBasic.Left(tyube, 2))
                            End If
                        End If

                    ' Case 2 either takes the fragment left in tyube by the previous pass, or
                    ' appends the new read to rptbl and rebuilds W_BL2 from all bytes gathered so
                    ' far. This lets a header split across reads be checked as a whole.
                    Case 2
                        W_BL2 = ""
                        If Rcv_Len >= 2 Then
                            Rcv_Len = 0
                            W_BL2 = tyube
                        Else
                            If IsNothing(rptbl) Then
                                ReDim rptbl(CUInt(rcount - 1))
                                Array.Copy(Rbuf, 0, rptbl, 0, Rbuf.Length)
                            Else
                                Array.Resize(rptbl, rptbl.Length + Rbuf.Length)
                                Rbuf.CopyTo(rptbl, rptbl.Length - Rbuf.Length)
                            End If

                            rcount = rptbl.Length

                            For w_dln = 0 To CUInt(rcount - 1)
                                W_BL2 = W_BL2 & Microsoft.VisualBasic.Chr(rptbl(w_dln))
                            Next
                            If W_BL2.Length > 2 Then
                                W_BL = Val("&H" & Microsoft.VisualBasic.Left(W_BL2, 2))
                            End If
                        End If

                        ' From here rcount counts every header-side byte held in rptbl, including
                        ' any body bytes that came in the same reads.
                        rcount = rptbl.Length
                        tyube = ""

                        ' A "%" in the header text (up to its LF: data may follow in the same
                        ' read) means the device sent an error. The message shown is the text
                        ' before the "%".
                        If InStr(Split(W_BL2, vbLf)(0), "%") <> 0 Then
                            ' On a device error "@" is sent, the text before "%" is reported, the
                            ' temp file is deleted, the link is reset with Reset_ESC and the form
                            ' closes. This branch treats only command_mode above 1 as command
                            ' mode.
                            ret = Send(1, "@")
                            If command_mode > 1 Then
                                command_err = Microsoft.VisualBasic.Left(W_BL2, InStr(W_BL2, "%") - 1)
                            Else
                                mb = MessageBox.Show(Microsoft.VisualBasic.Left(W_BL2, InStr(W_BL2, "%") - 1), "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                            FileClose(1)
                            If Dir(tmp_file) <> "" Then
                                Kill(tmp_file)
                            End If
                            Remote.Reset_ESC()
                            Cursor = System.Windows.Forms.Cursors.Default
                            Me.Close()
                            Exit Sub
                        End If

                        W_WW = 0
                        R_FILE = ""
                        w_data = ""
                        Rcv_wlen = 0
                        ' Header layout: two hex characters giving W_BL, W_BL - 1 hex pairs of
                        ' payload, a checksum pair, then two more bytes, so 2 * W_BL + 4 bytes in
                        ' all. Example: W_BL = 5 needs 14 bytes, with payload pairs at positions
                        ' 3, 5, 7 and 9 and the checksum at 11. Until that many bytes are held,
                        ' the header is kept and more is read.
                        If rcount >= (W_BL * 2) + 4 Then
                            Rcv_Mode += 1

                            For w_dln = 1 To W_BL - 1

                                ' Each payload pair is added to W_WW for the checksum. A pair of
                                ' "20" ends a field, and Rcv_wlen counts fields up to 3. Field 0
                                ' builds R_FILE and field 3 the decimal size text; fields 1 and 2
                                ' are read but not kept. Bytes of 32 or less, the separators
                                ' included, are never added to the text.
                                W_HEX = Microsoft.VisualBasic.Mid(W_BL2, CInt(((w_dln - 1) * 2) + 3), 2)
                                W_WW = CInt(W_WW + Val("&H" & W_HEX))

                                If W_HEX = "20" Then
                                    If Rcv_wlen < 3 Then
                                        Rcv_wlen = Rcv_wlen + 1
                                    End If
                                End If

                                Select Case Rcv_wlen
                                    Case 0
                                        If Val("&H" & W_HEX) > 32 Then
                                            R_FILE = R_FILE & Microsoft.VisualBasic.Chr(Val("&H" & W_HEX))
                                        End If

                                    'File size
                                    Case 3
                                        If Val("&H" & W_HEX) > 32 Then
                                            w_data = w_data & Microsoft.VisualBasic.Chr(CUInt(Val("&H" & W_HEX)))
                                        End If
                                End Select

                            Next

                            ' And binds tighter than Xor, so this is (W_WW And &HFF) Xor &HFF, the
                            ' inverted low byte of the sum. Example: a sum of &H1234 keeps &H34,
                            ' which becomes &HCB.
                            W_WW = W_WW And &HFF Xor &HFF

                            ' After the For loop w_dln equals W_BL, so this Mid reads the pair
                            ' right after the payload, which is the checksum.
                            If W_WW <> Val("&H" & Microsoft.VisualBasic.Mid(W_BL2, CInt(((w_dln - 1) * 2) + 3), 2)) Then
                                Remote.Reset_ESC()
                                If command_mode > 1 Then
                                    command_err = "133:Format error."
                                Else
                                    mb = MessageBox.Show("133:Format error.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End If
                                FileClose(1)

                                If Dir(tmp_file) <> "" Then
                                    Kill(tmp_file)
                                End If
                                Cursor = System.Windows.Forms.Cursors.Default
                                Me.Close()
                                Exit Sub
                            End If

                            ' Apart from FUNC 4B, which saves under the user's name rather than
                            ' R_FILE, the device-supplied name must resolve inside W_DIR. A name
                            ' such as "..\x" therefore ends with error 133 before anything is
                            ' written.
                            If File_ACT <> "FUNC 4B" And Not IsPathInFolder(W_DIR, W_DIR & "\" & R_FILE) Then
                                Remote.Reset_ESC()
                                If command_mode > 1 Then
                                    command_err = "133:Format error."
                                Else
                                    mb = MessageBox.Show("133:Format error.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End If
                                FileClose(1)

                                If Dir(tmp_file) <> "" Then
                                    Kill(tmp_file)
                                End If
                                R_FILE = ""
                                Cursor = System.Windows.Forms.Cursors.Default
                                Me.Close()
                                Exit Sub
                            End If

                            ' size is the decimal size text plus the three trailing bytes that
                            ' every body carries, so "1000" gives 1003.
                            size = Val(w_data) + 3
                            ' Body bytes that arrived with the header start at offset 2 * W_BL +
                            ' 4; they are written one at a time and counted in rcv_length.
                            If rcount > (W_BL * 2) + 4 Then
                                rcv_length = rcount - ((W_BL * 2) + 4)
                                'Same Stream Buffer
                                For w_dln = (W_BL * 2) + 4 To CLng(rcount - 1)
                                    FilePut(1, rptbl(w_dln))
                                Next

                                ' If fewer than size bytes have arrived, reading continues with
                                ' Rcv_Mode now at 3. Exactly size bytes ends the receive, and the
                                ' whole of rptbl is decoded as Shift-JIS so its end can be tested
                                ' for "]". More than size is a format error.
                                If rcv_length < size Then

                                ElseIf rcv_length = size Then
                                    end_flg = False
                                    ANS = System.Text.Encoding.GetEncoding("sjis").GetString(rptbl)

                                    If ANS.EndsWith("]") Then
                                        ret = Send(1, "@")
                                        end_flg = True
                                    End If
                                    Exit Do

                                Else
                                    Remote.Reset_ESC()
                                    If command_mode > 1 Then
                                        command_err = "133:Format error."
                                    Else
                                        mb = MessageBox.Show("133:Format error.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    End If
                                    FileClose(1)

                                    If Dir(tmp_file) <> "" Then
                                        Kill(tmp_file)
                                    End If
                                    Cursor = System.Windows.Forms.Cursors.Default
                                    Me.Close()
                                    Exit Sub
                                End If
                            End If

                        Else
                            tyube = W_BL2
                        End If

                    Case Else
                        ' Each later read is appended whole. The bar reaches 50 when the body is
                        ' complete, because rcv_length is halved; the copy phase later fills 50 to
                        ' 100. Example: 501 of 1003 bytes shows 24.
                        FilePut(1, Rbuf)
                        rcv_length = rcv_length + rcount

                        ProgressBar1_NETIMPRESS.Value = CInt(rcv_length / 2 / size * 100)
                        '読込が終わったか？
                        If rcv_length >= size Then
                            '読み取りが終わったということ
                            If rcv_length = size Then

                                ' Only the final read is decoded. If it ends with "]", "@" is sent
                                ' and the second wait loop is skipped.
                                end_flg = False
                                ANS = System.Text.Encoding.GetEncoding("sjis").GetString(Rbuf)
                                If ANS.EndsWith("]") Then
                                    ret = Send(1, "@")
                                    end_flg = True
                                End If
                                Exit Do
                            Else
                                Remote.Reset_ESC()
                                If command_mode > 1 Then
                                    command_err = "133:Format error."
                                Else
                                    mb = MessageBox.Show("133:Format error.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End If
                                FileClose(1)

                                If Dir(tmp_file) <> "" Then
                                    Kill(tmp_file)
                                End If
                                Cursor = System.Windows.Forms.Cursors.Default
                                Me.Close()
                                Exit Sub
                            End If
                        End If

                End Select

                ' Re-arm the timeout after each processed read, so an active transfer never times
                ' out however long it runs.
                over_min = Time_Out_Set_Fun - 1
                Remote.Timer1.Interval = 60000
                time_out = False
                Remote.Timer1.Enabled = True
            End If

            ' A timeout during the body reaches QQQ with the temp file named, so the temp file and
            ' any partial destination are removed and "Time Out 01" is reported.
            If time_out = True Then
                tmp_w_fna = ""
                tout_err_msg = "111:NETIMPRESS Time Out 01"
                GoTo QQQ
            End If
        Loop

        over_min = Time_Out_Set_Fun - 1
        Remote.Timer1.Interval = 60000
        time_out = False
        Remote.Timer1.Enabled = True
        ' If "]" has not arrived yet, more replies are gathered into ANS. "@" is sent after every
        ' read, and the loop ends once the accumulated text ends with "]".
        Do Until end_flg
            System.Windows.Forms.Application.DoEvents()
            rcount = Remote.WinSock1(socket_no).BytesReceived
            If rcount <> 0 Then
                Remote.Timer1.Enabled = False
                ReDim Rbuf(CUInt(rcount - 1))
                Remote.WinSock1(socket_no).GetData(Rbuf, 0, -1)
                ANS = ANS & System.Text.Encoding.GetEncoding("sjis").GetString(Rbuf)
                If ANS.EndsWith("]") Then
                    ret = Send(1, "@")
                    Exit Do
                End If
                ret = Send(1, "@")
                over_min = Time_Out_Set_Fun - 1
                Remote.Timer1.Interval = 60000
                time_out = False
                Remote.Timer1.Enabled = True
            End If
            If time_out = True Then
                tmp_w_fna = ""
                tout_err_msg = "111:NETIMPRESS Time Out 01"
                GoTo QQQ
            End If
        Loop

        '06-1_Define File Read Success
        Remote.Timer1.Enabled = False

        ' The temp file is closed and its real length is taken. PB_maximum, half the body count,
        ' is the bar offset left by the receive phase.
        FileClose(1)
        size = FileLen(tmp_file)
        Dim PB_maximum As Long
        PB_maximum = CLng(rcv_length / 2)
        w_rec_St = 0

        ' Copies all but the last three bytes of the temp file to the destination, and reads those
        ' three into W_BK. Example with Buffer_Size 4096 and size 10000: two full chunks leave
        ' 1808, the last chunk is 1805 bytes, and 4096 + 4096 + 1805 = 9997 bytes are written. If
        ' 1 to 4 bytes over Buffer_Size remain, they go into one final chunk larger than
        ' Buffer_Size.
        If size > 3 Then
            w_offset_st = size
            ReDim Rbuf(Buffer_Size - 1)

            '07_Write File Open
            FileOpen(1, tmp_file, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
            ' FUNC 4B saves under the user's name; the other modes use the name sent in the
            ' header.
            If File_ACT = "FUNC 4B" Then
                R_FILE = W_FILE
            End If

            ' An existing destination is deleted first, because a Binary FileOpen writes over a
            ' file without truncating it, and a longer old file would keep its tail.
            If Dir(W_DIR & "\" & R_FILE) <> vbNullString Then
                Kill(W_DIR & "\" & R_FILE)
            End If

            FileOpen(2, W_DIR & "\" & R_FILE, OpenMode.Binary, OpenAccess.Write, OpenShare.LockReadWrite)
            sb = 2
            'size分のデータを読込
            Do
                If (w_offset_st - Buffer_Size) > 4 Then
                    w_offset_en = w_offset_en + Buffer_Size
                    w_offset_st = w_offset_st - Buffer_Size
                    FileGet(1, Rbuf)
                Else
                    If w_offset_st = 0 Then Exit Do
                    w_offset_en = w_offset_en + w_offset_st
                    ReDim Rbuf(w_offset_st - 3 - 1)
                    w_offset_st = 0
                    FileGet(1, Rbuf)
                    FileGet(1, W_BK)
                End If
                FilePut(2, Rbuf)

                ' W_BK holds the trailing bytes only after the last chunk has been read, so the
                ' "D" test is meaningful on that pass.
                If Chr(W_BK(1)) = "D" Then
                    Dummy_Cmd_Flag = True
                End If
                If (w_rec_St + 1) < w_offset_en Then
                    ' k adds the copied half to the receive half. Example: size 10000, PB_maximum
                    ' 5000 and 4096 bytes copied give (2048 + 5000) / 10000 * 100, which truncates
                    ' to 70.
                    k = CLng(Fix(((w_offset_en / 2) + PB_maximum) / size * 100))
                    If k < ProgressBar1_NETIMPRESS.Maximum Then
                        ProgressBar1_NETIMPRESS.Value = k
                    Else
                        ProgressBar1_NETIMPRESS.Value = 100
                        Exit Do
                    End If
                    w_rec_St = w_offset_en

                Else
                    Exit Do
                End If
            Loop
            ProgressBar1_NETIMPRESS.Value = 100
            FileClose(2)
            FileClose(1)

        Else
            ' A temp file of exactly three bytes has no content but is still checked for the "D"
            ' marker. For a file of three bytes or fewer an empty destination file is created.
            If size = 3 Then
                FileOpen(1, tmp_file, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
                FileGet(1, W_BK)
                FileClose(1)
                If Chr(W_BK(1)) = "D" Then
                    Dummy_Cmd_Flag = True
                End If
            End If

            If File_ACT = "FUNC 4B" Then
                R_FILE = W_FILE
            End If

            If Dir(W_DIR & "\" & R_FILE) <> vbNullString Then
                Kill(W_DIR & "\" & R_FILE)
            End If

            FileOpen(2, W_DIR & "\" & R_FILE, OpenMode.Binary, OpenAccess.Write, OpenShare.LockReadWrite)
            FileClose(2)
        End If

        If Dir(tmp_file) <> vbNullString Then
            Kill(tmp_file)
        End If

        Cursor = System.Windows.Forms.Cursors.Default

        Me.Close()
        Exit Sub

QQQ:
        '  ファイルが開けなかったとき
        On Error Resume Next
        ' QQQ runs under On Error Resume Next, so each cleanup step is attempted even if an
        ' earlier one fails.
        ProgressBar1_NETIMPRESS.Visible = False
        If sb > 0 Then
            FileClose(1)
        End If
        If sb > 1 Then
            FileClose(2)
        End If

        ' With a temp file named, the failure came during or after the receive: the temp file and
        ' any partial destination are deleted, and tout_err_msg is reported, or "116:File Name
        ' Error" when it is empty. With no temp file, the connection failed before the receive and
        ' "110" is reported.
        If tmp_file <> "" Then
            If Dir(tmp_file) <> vbNullString Then
                Kill(tmp_file)
            End If
            If tmp_w_fna <> "" Then
                If command_mode > 0 Then
                    command_err = "101:File access error."
                Else
                    w_dln = MessageBox.Show(W_DIR & "\" & R_FILE & vbCrLf & " is not accessible.", "Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                ' The partial destination is removed only when a file name was actually obtained.
                If Dir(W_DIR & "\" & R_FILE) <> vbNullString And R_FILE <> "" Then
                    Kill(W_DIR & "\" & R_FILE)
                End If
                If tout_err_msg = "" Then
                    tout_err_msg = "116:File Name Error"
                End If
                If command_mode > 0 Then
                    command_err = tout_err_msg
                Else
                    mb = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Else
            '012*
            If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
            If command_mode > 0 Then
                command_err = "110:Can not Connected to NETIMPRESS. 01"
            Else
                mb = MessageBox.Show("110:Can not Connected to NETIMPRESS. 01", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
        End If

        Cursor = System.Windows.Forms.Cursors.Default
        Me.Close()
        Exit Sub

File_RW_Click_Err:
        ' Clearing tmp_w_fna makes QQQ handle a runtime error like a timeout and report it through
        ' tout_err_msg.
        tmp_w_fna = ""
        Resume QQQ

    End Sub
	
	''' <summary>
	''' Compact layout used for the log and YIM modes: the save-area options are hidden, the form is
	''' resized to 398 by 300, and the name, folder, buttons and progress bar are moved up.
	''' </summary>
	Private Sub NETIMPRESSFILE_Form_Change()
		fraSaveArea.Visible = False
		Me.Size = New System.Drawing.Size(398, 300)

		Label1.Top = 146
		Text1.Top = 139
		Label3.Top = 175
		SavePath.Top = 168
		File_RW.Top = 220
		CANCEL.Top = 220
		ProgressBar1_NETIMPRESS.Top = 200
	End Sub
	
	Private Sub NETIMPRESSFile_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		' Load cannot close the form directly, so it sets Unload_Flag and the form closes on its
		' first activation.
		If Unload_Flag Then
			Me.Close()
		End If
	End Sub

	''' <summary>
	''' Prepares the dialog for the mode in File_ACT. FUNC B8 uses FB8_FormLoad. The log modes fetch
	''' the device's log list, and the other modes copy the list already shown in Remote. The folder
	''' last used for the mode is then restored.
	''' </summary>
	Public Sub NETIMPRESSFile_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim ret_bool As Boolean
        Dim ret_code As Integer
        Dim List_Ar(2047) As String


        Unload_Flag = False

        If File_ACT = "FUNC B8" Then
            FB8_FormLoad()
            Return
        End If

        Randomize()

        ' Text1 can be edited only when the registry value REMOTE\Basic\UNIV_CMD is "1"; otherwise
        ' names come only from the list.
        If GetSetting("REMOTE", "Basic", "UNIV_CMD", "0") = "1" Then
            Text1.ReadOnly = False
        Else
            Text1.ReadOnly = True
        End If

        '00_Basic Setup
        If Ex_exec_flg = False Then
            Me.Text = "File name (File Copy from DOS Area to HD)"
            ProgressBar1_NETIMPRESS.Visible = False

        End If

        If File_ACT = "FUNC CA4" Then
            Me.Text = "Save Log File"
            ProgressBar1_NETIMPRESS.Visible = False
        End If

        If File_ACT = "SAVE ALL LOG" Then
            Me.Text = "Save All Log Files"
            ProgressBar1_NETIMPRESS.Visible = False
        End If

		'11_Files List
		On Error Resume Next
		List1.Items.Clear()
		If Err.Number Then
			Err.Clear()
			List1.Items.Clear()
		End If

        ' For the log modes the list is fetched from the device only interactively (command_mode
        ' below 0) or when command_disp is set. It is filled until the first empty slot or 2048
        ' entries. A failed fetch sets Unload_Flag.
        If File_ACT = "FUNC CA4" Or File_ACT = "SAVE ALL LOG" Then
            NETIMPRESSFILE_Form_Change()
            If command_mode < 0 Or command_disp = True Then

                Array.Clear(List_Ar, 0, List_Ar.Length)

                ret_bool = FCA3_Exec(List_Ar)
                If ret_bool = False Then
                    Unload_Flag = True
                    Exit Sub
                End If

                Dim r As Double = 0.0
                Do
                    If List_Ar(r) = "" Then
                        Exit Do
                    Else
                        List1.Items.Add(List_Ar(r))
                    End If
                    r += 1
                Loop Until r > 2047

            End If

            If File_ACT = "SAVE ALL LOG" Then
                Text1.Text = "All Files"
                Text1.ReadOnly = True
            End If
        Else
            ' Ex_exec_flg chooses between Remote.PC_file and Remote.R_list as the source, matching
            ' the FUNC 44 command code chosen in File_RW_Click.
            If Ex_exec_flg = False Then
                For ret_code = 1 To Remote.PC_file.Items.Count
                    List1.Items.Add(Remote.PC_file.Items(ret_code - 1).ToString)
                Next
            Else
                For ret_code = 1 To Remote.R_list.Items.Count
                    List1.Items.Add(Remote.R_list.Items(ret_code - 1).ToString)
                Next
            End If
        End If

		File_RW.Enabled = True
		CANCEL.Enabled = True
        If func44_file <> "" And File_ACT = "FUNC 44" Then
            FolderBrowserDialog1.SelectedPath = func44_file
            SavePath.Text = func44_file
        End If
        ' FUNC CA4 and SAVE ALL LOG share funcCA4_file, so either mode reopens on the folder the
        ' other last used.
        If funcCA4_file <> "" And (File_ACT = "FUNC CA4" Or File_ACT = "SAVE ALL LOG") Then
            FolderBrowserDialog1.SelectedPath = funcCA4_file
            SavePath.Text = funcCA4_file
        End If

	End Sub


  Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    If File_ACT <> "SAVE ALL LOG" Then
      Text1.Text = List1.Items(List1.SelectedIndex).ToString
    End If
  End Sub

  ''' <summary>
  ''' Sets up the dialog for a YIM folder save: the title and label change, the list is filled from
  ''' Remote.M_list, the folder saved by FB8_Exec is restored, and the bar is switched to marquee
  ''' style because the total size is not known in advance.
  ''' </summary>
  Private Sub FB8_FormLoad()

    Me.Text = "Save YIM Folder"
    Label1.Text = "Folder Name"

    On Error Resume Next
    If Err.Number Then
      Err.Clear()
      FolderBrowserDialog1.RootFolder = CType(App.DirectoryPath & "\", Environment.SpecialFolder)
    End If

    List1.Items.Clear()
    For i As Short = 0 To Remote.M_list.Items.Count - 1
      List1.Items.Add(Remote.M_list.Items(i).ToString)
    Next i

    File_RW.Enabled = True
    CANCEL.Enabled = True

    If funcB8_folder <> "" Then
      FolderBrowserDialog1.RootFolder = CType(funcB8_folder, Environment.SpecialFolder)
      SavePath.Text = funcB8_folder
    End If

    NETIMPRESSFILE_Form_Change()

    ProgressBar1_NETIMPRESS.Style = ProgressBarStyle.Marquee
    ProgressBar1_NETIMPRESS.MarqueeAnimationSpeed = 25

    ProgressBar1_NETIMPRESS.Visible = False

    Return

  End Sub

  ''' <summary>
  ''' Checks the folder and name, asks before overwriting an existing YIM folder, runs FB8_Exec and
  ''' closes the form. Any non-empty result is an error text.
  ''' </summary>
  Private Sub FB8_Execute()
    Dim FB8_Result As String

    Cursor = System.Windows.Forms.Cursors.WaitCursor
    File_RW.Enabled = False
    CANCEL.Enabled = False

    ' The empty-name check applies only to interactive use (command_mode below 0).
    If command_mode < 0 Then

      If Text1.Text = "" Then
        Call MessageBox.Show("Folder Name ?", "File YIM Folder", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Cursor = System.Windows.Forms.Cursors.Default
        File_RW.Enabled = True
        CANCEL.Enabled = True
        Return
      End If

    End If

    Dim FolderName As String

    Dim FolderPath As String

    ' Command mode takes the YIM name from command_str and the parent folder from command_str2,
    ' and mirrors them into the text boxes.
    If command_mode > 0 Then
      FolderName = command_str
      FolderPath = command_str2
    Else
      FolderName = Text1.Text
      FolderPath = SavePath.Text
    End If

    ' The parent folder must already exist; otherwise the result is 123 and the dialog stays open.
    If Dir(FolderPath, FileAttribute.Directory) = vbNullString Then

      If command_mode > 0 Then
        command_err = "123:Folder Path Error"
      Else
        Call MessageBox.Show("123:Folder Path Error", "YIM Folder Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If

      Cursor = System.Windows.Forms.Cursors.Default
      File_RW.Enabled = True
      CANCEL.Enabled = True
      Return
    Else
      If command_mode > 0 Then
        Text1.Text = command_str
        SavePath.Text = FolderPath
      End If

    End If

    Dim YIMPath As String
    ' Joins the parent and name with exactly one backslash, so both "C:\a" and "C:\a\" with
    ' "X.YIM" give "C:\a\X.YIM".
    If Microsoft.VisualBasic.Right(FolderPath, 1) = "\" Then
      YIMPath = FolderPath & FolderName
    Else
      YIMPath = FolderPath & "\" & FolderName
    End If

    ' Dir with the Directory attribute also matches plain files. GetAttr therefore separates an
    ' existing folder, which may be overwritten after a prompt, from a file of the same name,
    ' which is refused with 124.
    If Dir(YIMPath, FileAttribute.Directory) <> vbNullString Then
      If (GetAttr(YIMPath) And FileAttribute.Directory) = FileAttribute.Directory Then
        If command_mode < 0 Then
          Dim mb As System.Windows.Forms.DialogResult = MessageBox.Show(YIMPath & vbCr & "Over Write ?", "YIM Folder Save", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
          If mb = Windows.Forms.DialogResult.Cancel Then
            Cursor = System.Windows.Forms.Cursors.Default
            File_RW.Enabled = True
            CANCEL.Enabled = True
            Return
          End If
        End If
      Else

        If command_mode > 0 Then
          command_err = "124:YIM Folder Name Error"
        Else
          Call MessageBox.Show("124:YIM Folder Name Error", "YIM Folder Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Cursor = System.Windows.Forms.Cursors.Default
        File_RW.Enabled = True
        CANCEL.Enabled = True
        Return
      End If
    End If

    FB8_Result = FB8_Exec(FolderName, FolderPath)

    Cursor = System.Windows.Forms.Cursors.Default
    File_RW.Enabled = True
    CANCEL.Enabled = True

    If FB8_Result <> "" Then

      If command_mode > 0 Then
        command_err = FB8_Result
      Else
        Call MessageBox.Show(FB8_Result, "YIM Folder Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If

    End If

    Me.Close()

  End Sub


  ''' <summary>
  ''' Requires the name to end in ".YIM", remembers the parent in funcB8_folder, creates the YIM
  ''' folder if needed and runs FB8_Command into it. Returns "" on success or the error text.
  ''' </summary>
  Private Function FB8_Exec(ByRef strfoldername As String, ByRef strfolderpath As String) As String

    Dim funcB8_ret As String

    If Microsoft.VisualBasic.Right(strfoldername, 4) <> ".YIM" Then
      funcB8_ret = "124:YIM Folder Name Error"
    Else

      funcB8_folder = strfolderpath

      Dim YIMPath As String
      If VB.Right(strfolderpath, 1) = "\" Then
        YIMPath = strfolderpath & strfoldername
      Else
        YIMPath = strfolderpath & "\" & strfoldername
      End If

      If Dir(YIMPath, FileAttribute.Directory) = vbNullString Then

        MkDir(YIMPath)

      End If

      Dim YIM_Ret As String
      YIM_Ret = FB8_Command(strfoldername, YIMPath)

      ' On failure the whole YIMPath tree is deleted, including anything that was there before the
      ' call. Errors from the delete are ignored.
      If YIM_Ret <> "" Then
        On Error Resume Next
        funcB8_ret = YIM_Ret
        IO.Directory.Delete(YIMPath, True)
      Else
        funcB8_ret = ""
      End If

    End If

    Return funcB8_ret

  End Function

  ''' <summary>
  ''' Receives a tree of entries from the device into strfolderpath. ProgressStatus 0 waits for the
  ''' echo of the command, 1 collects one header line, 2 marks a complete header, and 3 receives a
  ''' file body into a temp file. A reply of "[C]" ends with "" and a "%" reply ends with its text.
  ''' Every exit runs Chk_First_Err or FB8_Command_Err, which close the temp file and reset the
  ''' link.
  ''' </summary>
  Public Function FB8_Command(ByRef strfoldername As String, ByRef strfolderpath As String) As String

    Dim fno, W_KIO, w_mode As Short
    Dim w_dl, w_offset_en, w, i, j As Double
    Dim w_code, TEMP_DIR As String
    Dim send_flg As Boolean
    Dim yimdata, Rfoldername As String
    Dim yimWork As String = ""
    Dim ProgressStatus As Short
    Dim YIMbuf(), tmpbuf() As Byte
    Dim W_BUF As String
    Dim YIM_HD_SIZE As Double

    On Error GoTo FB8_Command_Err

    If Remote.Reset_ESC = 0 Then
      FB8_Command = "110:Can not Connected to NETIMPRESS. 01"
      Exit Function
    End If

    ' The command is the code "U0B8", the folder name, CR, "U" and CR, sent through Send on
    ' channel 1.
    w_code = "U0B8" & strfoldername & vbCr & "U" & vbCr
    send_flg = Send(1, w_code)
    If send_flg = False Then
      FB8_Command = "111:NETIMPRESS Time Out 00"
      Remote.Reset_ESC()
      Exit Function
    End If

    ' Each file body goes first to a fresh temp file on a FreeFile number and is copied into place
    ' only when complete.
    TEMP_DIR = tmp_file_open()

    fno = FreeFile()

    FileOpen(fno, TEMP_DIR, OpenMode.Binary, OpenAccess.Write, OpenShare.LockReadWrite)

    over_min = Time_Out_Set_Fun - 1
    Remote.Timer1.Interval = 60000
    time_out = False
    Remote.Timer1.Enabled = True
    ProgressStatus = 0

    w_offset_en = 0
    W_KIO = 1
    yimdata = ""
    W_BUF = ""

    ProgressBar1_NETIMPRESS.Style = ProgressBarStyle.Marquee
    ProgressBar1_NETIMPRESS.MarqueeAnimationSpeed = 25
    ProgressBar1_NETIMPRESS.Visible = True

    ' w_code is rebuilt with LF after each CR, because the echo is matched against this form while
    ' the command was sent without LFs.
    w_code = "U0B8" & strfoldername & vbCr & vbLf & "U" & vbCr & vbLf

Loop2:
    System.Windows.Forms.Application.DoEvents()

    ' Loop2 polls the socket, takes whatever has arrived, and walks it with w as the index of the
    ' next unprocessed byte.
    YIM_HD_SIZE = Remote.WinSock1(socket_no).BytesReceived
    If YIM_HD_SIZE > 0 Then
      Remote.Timer1.Enabled = False
      ReDim YIMbuf(YIM_HD_SIZE - 1)
      Remote.WinSock1(socket_no).GetData(YIMbuf, 0, -1)

      w = 0
      Do
        Select Case ProgressStatus
          Case 0

            ' W_KIO is the 1-based index of the next expected echo character. Bytes that do not
            ' match are skipped without resetting it, and the whole echo moves to status 1.
            For i = 0 To YIM_HD_SIZE - 1
              If YIMbuf(i) = Asc(Mid(w_code, W_KIO, 1)) Then
                W_KIO = W_KIO + 1
              End If

              If W_KIO > Len(w_code) Then
                W_KIO = 1
                ProgressStatus = 1

                Exit For
              End If


              ' A "%" (byte 37) before the echo completes marks an error; the bytes of this read
              ' before it become the result.
              If YIMbuf(i) = 37 Then

                For j = 0 To i - 1
                  yimdata = yimdata & Chr(YIMbuf(j))
                Next j

                FB8_Command = yimdata

                send_flg = Send(1, "@")

                GoTo Chk_First_Err
              End If
            Next i

            w = i + 1

          Case 1

            ' W_KIO = 2 means the previous read ended on a CR, so the first byte here is tested
            ' for the LF that completes the header line.
            If W_KIO = 2 Then

              If YIMbuf(w) = 10 Then
                ProgressStatus = 2
                w = w + 1
              Else
                W_KIO = 1
                W_BUF = W_BUF & vbCr & Chr(YIMbuf(w))

              End If

            Else

              ' Header characters are gathered into W_BUF until CR LF. A CR that is the last byte
              ' of the read sets W_KIO to 2, so the LF can be checked in the next read.
              For i = w To YIM_HD_SIZE - 1

                If YIMbuf(i) = 13 Then
                  If i = YIM_HD_SIZE - 1 Then
                    W_KIO = 2
                    w = i + 1
                    Exit For
                  Else
                    If YIMbuf(i + 1) = 10 Then
                      ProgressStatus = 2
                      w = i + 2
                      Exit For
                    End If
                  End If
                Else
                  W_BUF = W_BUF & Chr(YIMbuf(i))
                  w = w + 1
                End If
              Next i

            End If


            ' "[C]" ends the transfer with ""; the path through Chk_First_Err also runs Reset_ESC
            ' on success.
            If InStr(W_BUF, "[C]") Then
              send_flg = Send(1, "@")
              FB8_Command = ""
              GoTo Chk_First_Err
            ElseIf InStr(W_BUF, "%") Then
              FB8_Command = Microsoft.VisualBasic.Left(W_BUF, InStr(W_BUF, "%") - 1)
              send_flg = Send(1, "@")
              GoTo Chk_First_Err
            Else
              If ProgressStatus = 2 Then

                yimWork = ""
                Rfoldername = ""

                ' Get_Header decodes the line into the entry kind, relative path, date and size; a
                ' checksum mismatch gives 133.
                send_flg = Get_Header(W_BUF, w_mode, yimWork, Rfoldername, w_dl)

                If send_flg = False Then
                  FB8_Command = "133:Format error."
                  GoTo Chk_First_Err
                End If

                ' The entry path is appended to strfolderpath with no separator added, and the
                ' result must resolve inside strfolderpath, so an entry holding ".." that leaves
                ' the folder ends the transfer with 133.
                If Not IsPathInFolder(strfolderpath, strfolderpath & yimWork) Then
                  FB8_Command = "133:Format error."
                  GoTo Chk_First_Err
                End If

                ' Mode 1 is a folder: it is created if missing, an existing file of that name is
                ' an error, and a CR acknowledges it before the next header is read.
                If w_mode = 1 Then

                  If Dir(strfolderpath & yimWork, FileAttribute.Directory) = vbNullString Then
                    MkDir(strfolderpath & yimWork)
                  ElseIf (GetAttr(strfolderpath & yimWork) And FileAttribute.Directory) <> FileAttribute.Directory Then
                    FB8_Command = "125:kakunin YIM Folder Save Error."
                    MsgBox("125: kakunin YIM Folder Save Error.")
                    GoTo Chk_First_Err
                  End If

                  send_flg = Send(1, vbCr)
                  If send_flg = False Then
                    FB8_Command = "111:NETIMPRESS Time Out 01"
                    GoTo Chk_First_Err
                  End If

                  ProgressStatus = 1

                Else
                  ' Mode 0 is a file of w_dl bytes, received in status 3.
                  ProgressStatus = 3
                End If

                ' Cleared so that the next header line starts empty and echo matching starts from
                ' its first character.
                W_BUF = ""
                W_KIO = 1

              End If
            End If

          Case 3

            ' w = 0 means the read holds body bytes only and is written whole. Otherwise only the
            ' bytes from w on are body.
            If w = 0 Then
              FilePut(fno, YIMbuf)
              w_offset_en = w_offset_en + YIM_HD_SIZE
              w = YIM_HD_SIZE
            Else
              ' tmpbuf is sized two elements too many and trimmed after filling, leaving exactly
              ' the bytes from w on. Example: 100 bytes with w = 30 give tmpbuf(71), trimmed to
              ' tmpbuf(69), which is bytes 30 to 99.
              ReDim tmpbuf(CInt(YIM_HD_SIZE - w + 1))
              For i = 0 To YIM_HD_SIZE - w - 1
                tmpbuf(i) = YIMbuf(w + i)
              Next i

              ReDim Preserve tmpbuf(UBound(tmpbuf) - 2)

              FilePut(fno, tmpbuf)
              w_offset_en = w_offset_en + YIM_HD_SIZE - w
              w = YIM_HD_SIZE
            End If

            ' The body must end exactly at w_dl. A read that runs past it is a format error, so
            ' the next header must come in a later read than the last body bytes.
            If w_offset_en >= w_dl Then

              If w_offset_en > w_dl Then
                FB8_Command = "133:Format error."
                GoTo Chk_First_Err
              End If

              ' A CR acknowledges the file. The temp file is copied over any existing target and
              ' deleted, and a new temp file is opened for the next entry.
              send_flg = Send(1, vbCr)

              FileClose(fno)
              System.IO.File.Copy(TEMP_DIR, strfolderpath & yimWork, True)
              Kill(TEMP_DIR)


              If send_flg = False Then
                FB8_Command = "111:NETIMPRESS Time Out 01"
                GoTo Chk_First_Err
              End If

              ProgressStatus = 1

              w_offset_en = 0
              TEMP_DIR = tmp_file_open()
              fno = FreeFile()
              FileOpen(fno, TEMP_DIR, OpenMode.Binary, OpenAccess.Write, OpenShare.LockReadWrite)

            End If

        End Select

        over_min = Time_Out_Set_Fun - 1

        ' The inner Do repeats until all bytes of this read are used, since one read can hold the
        ' end of a header and the start of a body.
        If YIM_HD_SIZE <= w Then
          Exit Do
        End If

      Loop

      ' The timer is re-armed only after a read, so the timeout counts from the last data
      ' received.
      Remote.Timer1.Enabled = True
    End If

    If time_out = True Then
      FB8_Command = "111:NETIMPRESS Time Out 01"
      GoTo Chk_First_Err
    End If

    GoTo Loop2

FB8_Command_Err:

    ' Any runtime error returns "125:YIM Folder Save Error." after the same cleanup as below, and
    ' deletes the temp file if it exists.
    On Error Resume Next
    ProgressBar1_NETIMPRESS.Visible = False
    Remote.Timer1.Enabled = False
    FileClose(fno)
    FB8_Command = "125:YIM Folder Save Error."

    If TEMP_DIR <> "" Then
      If Dir(TEMP_DIR) <> vbNullString Then
        Kill(TEMP_DIR)
      End If
    End If

    Remote.Reset_ESC()
    Exit Function

Chk_First_Err:

    ' Shared exit for "[C]", device errors and format errors. The result has already been set, and
    ' the open temp file is closed and deleted.
    ProgressBar1_NETIMPRESS.Visible = False
    Remote.Reset_ESC()
    Remote.Timer1.Enabled = False
    FileClose(fno)
    If Dir(TEMP_DIR) <> vbNullString Then
      Kill(TEMP_DIR)
    End If

    Exit Function

  End Function

  ''' <summary>
  ''' Parses one header line: four characters give the mode (0 file, 1 folder), then space-separated
  ''' fields whose hex pairs are character codes. A file header holds path, date, size text and
  ''' checksum; a folder header holds path and checksum. Returns False on any mismatch or runtime
  ''' error.
  ''' </summary>
  Private Function Get_Header(ByRef strdata As String, ByRef intmode As Short, ByRef strPath As String, ByRef strDate As String, ByRef dblsize As Double) As Boolean

    Dim wdata As String
    Dim sw_dl, i As Short
    Dim w_ret As String
    Dim File_SizeH As String

    On Error GoTo Err_Get_Header

    wdata = strdata

    strPath = ""
    strDate = ""

    If Microsoft.VisualBasic.Left(wdata, 4) = "3030" Then
      intmode = 0
    ElseIf Microsoft.VisualBasic.Left(wdata, 4) = "3031" Then
      intmode = 1
    Else
      GoTo Err_Get_Header
    End If

    wdata = Microsoft.VisualBasic.Right(wdata, Len(wdata) - 4)

    ' Each pair of hex digits becomes one character, so the field "2F61" gives "/a".
    w_ret = Microsoft.VisualBasic.Left(wdata, InStr(wdata, " ") - 1)
    For i = 0 To Len(w_ret) - 1 Step 2
      strPath = strPath & Microsoft.VisualBasic.Chr(Val("&H" & Microsoft.VisualBasic.Mid(w_ret, i + 1, 2)))
    Next

    wdata = Microsoft.VisualBasic.Right(wdata, Len(wdata) - InStr(wdata, " "))

    If intmode = 0 Then
      w_ret = Microsoft.VisualBasic.Left(wdata, InStr(wdata, " ") - 1)
      For i = 0 To Len(w_ret) - 1 Step 2
        strDate = strDate & Microsoft.VisualBasic.Chr(Val("&H" & Microsoft.VisualBasic.Mid(w_ret, i + 1, 2)))
      Next

      wdata = Microsoft.VisualBasic.Right(wdata, Len(wdata) - InStr(wdata, " "))

      dblsize = 0
      File_SizeH = ""

      w_ret = Microsoft.VisualBasic.Left(wdata, InStr(wdata, " ") - 1)
      For i = 0 To Len(w_ret) - 1 Step 2
        File_SizeH = File_SizeH & Microsoft.VisualBasic.Chr(Val("&H" & Microsoft.VisualBasic.Mid(w_ret, i + 1, 2)))
      Next
      ' The decoded size is decimal text, converted to a number by implicit conversion under
      ' Option Strict Off.
      dblsize = File_SizeH

      ' The checksum byte is two hex pairs, each the code of one hex digit; the first digit is
      ' multiplied by 16 and the second added.
      sw_dl = Val("&H" & Microsoft.VisualBasic.Chr(CInt("&H" & Microsoft.VisualBasic.Mid(wdata, InStr(wdata, " ") + 1, 2)))) * 16 + Val("&H" & Microsoft.VisualBasic.Chr(CInt("&H" & Microsoft.VisualBasic.Mid(wdata, InStr(wdata, " ") + 3, 2))))

    Else
      dblsize = 0
      sw_dl = Val("&H" & Microsoft.VisualBasic.Chr(CInt("&H" & Microsoft.VisualBasic.Mid(wdata, 1, 2)))) * 16 + Val("&H" & Microsoft.VisualBasic.Chr(CInt("&H" & Microsoft.VisualBasic.Mid(wdata, 3, 2))))
    End If

    ' Adds the code of every character except the last four. sw_dl is a Short, so a sum past 32767
    ' overflows into Err_Get_Header and returns False.
    For i = 1 To Len(strdata) - 4
      sw_dl = sw_dl + Asc(Mid(strdata, i, 1))
    Next

    ' The line is valid when the total is 255 mod 256. Example: characters summing to 496 need a
    ' checksum of 15, since 511 mod 256 is 255.
    If sw_dl Mod 256 = 255 Then
    Else
      GoTo Err_Get_Header
    End If

    Return True

Err_Get_Header:

    Return False

  End Function

  ''' <summary>
  ''' Asks the device for its log list through Remote.Command_SendA and fills strlogfile with up to
  ''' 2048 trimmed names. Returns False after a connection, timeout or format error, or silently
  ''' when the reply holds "%".
  ''' </summary>
  Public Function FCA3_Exec(ByRef strlogfile() As String) As Boolean

    Dim s As String

    On Error GoTo LogFile_Err

    If Remote.Reset_ESC = 0 Then
      If command_mode > 0 Then
        command_err = "110:Can not Connected to NETIMPRESS. 01"
      Else
        Call MessageBox.Show("110:Can not Connected to NETIMPRESS. 01", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
      Return False
    End If

    Dim word_d As String = "UCA3" & vbCr & "U" & vbCr

    Dim wdata As String = Remote.Command_SendA(word_d)

    If wdata = "" Then
      If command_mode > 0 Then
        command_err = tout_err_msg
      Else
        Call MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
      Return False
    End If

    ' A reply holding "%" returns False with no message or command_err.
    If InStr(wdata, "%") Then
      Return False
    End If

    If InStr(wdata, "/LOG-FILE-LIST S/") = 0 Or InStr(wdata, "/LOG-FILE-LIST E/") = 0 Then
      If command_mode > 0 Then
        command_err = "126:Log file access error."
      Else
        Call MessageBox.Show("126:Log file access error.", "Log file save", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
      Return False
    End If

    Dim lcnt As Double = 0

    ' The list starts 19 characters after the start marker (the 17-character marker plus two). It
    ' holds 257-character records: a 255-character name field and two characters skipped. Example:
    ' 600 characters give two names, and the remaining 86 are dropped.
    s = Microsoft.VisualBasic.Right(wdata, Len(wdata) - InStr(wdata, "/LOG-FILE-LIST S/") + 1 - 19)
    s = Microsoft.VisualBasic.Left(s, InStr(s, "/LOG-FILE-LIST E/") - 1)

    Do
      If Len(s) < 257 Then
        Exit Do
      End If

      strlogfile(lcnt) = Trim(Microsoft.VisualBasic.Left(s, 255))
      s = Microsoft.VisualBasic.Mid(s, 258)

      lcnt += 1

      If lcnt >= 2048 Then
        Exit Do
      End If
    Loop

    Return True

LogFile_Err:

    If command_mode > 0 Then
      command_err = "126:Log file access error."
    Else
      Call MessageBox.Show("126:Log file access error.", "Log file save", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End If
    Return False

  End Function

  ''' <summary>
  ''' Saves every log file by running FB8_Command with the name "Log" into the chosen folder. The
  ''' folder is remembered in funcCA4_file, and the form closes on success.
  ''' </summary>
  Public Function Save_AllLogFiles() As Boolean

    Dim LogExec As Boolean = False
    Dim SaveLogFile As String

    Cursor = System.Windows.Forms.Cursors.WaitCursor
    File_RW.Enabled = False
    CANCEL.Enabled = False

    If command_mode > 0 Then
      SaveLogFile = command_str
    Else
      SaveLogFile = SavePath.Text
    End If

    ' Only interactive use warns, when any file named in List1 already exists in the folder.
    If command_mode < 0 Then
      If Check_FileExistence(SaveLogFile) = True Then
        Dim mb As System.Windows.Forms.DialogResult = MessageBox.Show("Over Write ?", "Save Log File", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        If mb = Windows.Forms.DialogResult.Cancel Then
          Remote.Reset_ESC()
          File_RW.Enabled = True
          CANCEL.Enabled = True
          LogExec = False
          Cursor = System.Windows.Forms.Cursors.Default
          GoTo Save_AllLogFiles_Exit
        End If
      End If
    End If

    ' The folder must exist; otherwise the result is 123, the link is reset and the dialog stays
    ' open.
    If Dir(SaveLogFile, FileAttribute.Directory) = vbNullString Then
      If command_mode < 0 Then
        Call MessageBox.Show("123:Folder Path Error", "Save Log File", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Else
        command_err = "123:Folder Path Error"
      End If
      LogExec = False
      Remote.Reset_ESC()
      File_RW.Enabled = True
      CANCEL.Enabled = True
      Cursor = System.Windows.Forms.Cursors.Default
    Else
      funcCA4_file = SaveLogFile

      Dim LogCommand As String = "Log"
      Dim FB8_Result As String = ""

      FB8_Result = FB8_Command(LogCommand, SaveLogFile)

      If FB8_Result <> "" Then
        ' A 125 folder-save error from FB8_Command is reported as the log error 126.
        If Microsoft.VisualBasic.InStr(FB8_Result, "125") <> 0 Then
          FB8_Result = "126:Log file access error."
        End If

        If command_mode < 0 Then
          Call MessageBox.Show(FB8_Result, "Save Log File", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
          command_err = FB8_Result
        End If

        File_RW.Enabled = True
        CANCEL.Enabled = True
        LogExec = False
        Cursor = System.Windows.Forms.Cursors.Default
      Else
        Cursor = System.Windows.Forms.Cursors.Default
        Me.Close()
      End If

    End If

Save_AllLogFiles_Exit:

    Return LogExec
  End Function


  ''' <summary>
  ''' Returns True when strTarget, after ".." is resolved, is strBase or lies under it. Any path
  ''' GetFullPath cannot resolve lands in the Catch and gives False. Example: base "C:\data" with
  ''' target "C:\data\..\x" resolves to "C:\x" and fails.
  ''' </summary>
  Private Function IsPathInFolder(ByVal strBase As String, ByVal strTarget As String) As Boolean
    Try
      ' The base always ends in exactly one backslash, so "C:\data2" does not pass as being inside
      ' "C:\data". ".." is resolved first, and the comparison ignores case.
      ' GetFullPath gives the platform's separator ("\" on Windows, "/" under Mono).
      Dim sep As Char = IO.Path.DirectorySeparatorChar
      Dim basePath As String = IO.Path.GetFullPath(strBase & "\").TrimEnd(sep) & sep
      Dim fullPath As String = IO.Path.GetFullPath(strTarget)
      Return fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase) OrElse (fullPath.TrimEnd(sep) & sep).Equals(basePath, StringComparison.OrdinalIgnoreCase)
    Catch
      Return False
    End Try
  End Function

  ''' <summary>
  ''' True if any name listed in List1 exists as a file in strPath; the overwrite prompt in
  ''' Save_AllLogFiles relies on it.
  ''' </summary>
  Private Function Check_FileExistence(ByRef strPath As String) As Boolean
    Dim i As Short
    For i = 0 To List1.Items.Count - 1
      If Dir(strPath & "\" & List1.Items(i).ToString, FileAttribute.Normal) <> vbNullString Then
        Return True
      End If
    Next i
    Return False
  End Function

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    Dim dlg As Integer

    dlg = FolderBrowserDialog1.ShowDialog()
    ' A ShowDialog result of 1 is DialogResult.OK; any other result leaves the folder unchanged.
    If dlg = 1 Then
      SavePath.Text = FolderBrowserDialog1.SelectedPath
    End If
  End Sub

  Private Sub optSaveArea_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSaveArea_1.CheckedChanged
    ' Choosing this area makes FUNC 44 use the "U4D3" command and lists Remote.R_list.
    Ex_exec_flg = True
    List1.Items.Clear()
    For i As Integer = 0 To Remote.R_list.Items.Count - 1
      List1.Items.Add(Remote.R_list.Items(i).ToString)
    Next i
  End Sub

  Private Sub optSaveArea_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSaveArea_0.CheckedChanged
    ' Choosing this area makes FUNC 44 use the "U04A" command and lists Remote.PC_file.
    Ex_exec_flg = False
    List1.Items.Clear()
    For i As Integer = 0 To Remote.PC_file.Items.Count - 1
      List1.Items.Add(Remote.PC_file.Items(i).ToString)
    Next i
  End Sub


  Private Sub TextBox1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SavePath.DragEnter

    ' Only file drops are accepted on the folder box.
    If e.Data.GetDataPresent(DataFormats.FileDrop) Then
      ' Drag & Drop中のドロップデータがファイルの場合、処理を継続してもよい場合はコピーとする
      e.Effect = DragDropEffects.Copy
    Else
      ' ファイル以外の場合を示す処理
      e.Effect = DragDropEffects.None
    End If

  End Sub

  Private Sub TextBox1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SavePath.DragDrop

    ' Only the first dropped item is used: a folder is taken as is, and for a file its containing
    ' folder is taken.
    Dim Snachod As String = e.Data.GetData(DataFormats.FileDrop)(0)

    If (GetAttr(Snachod) And FileAttribute.Directory) = FileAttribute.Directory Then

      SavePath.Text = Snachod

    Else

      SavePath.Text = IO.Path.GetDirectoryName(Snachod)

    End If

  End Sub

  Private Sub List1_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged
    ' In SAVE ALL LOG mode Text1 stays "All Files" whatever is selected.
    If File_ACT <> "SAVE ALL LOG" Then
      Text1.Text = List1.Text
    End If
  End Sub

  ''' <summary>
  ''' Asks the device for its YIM file list and stores each CR LF-terminated, trimmed entry in both
  ''' the shared pcfile array and strlogfile, stopping after 2048 entries. Errors are reported like
  ''' FCA3_Exec, and a "%" reply returns False silently.
  ''' </summary>
  Public Function F971_Exec(ByRef strlogfile() As String) As Boolean

    On Error GoTo FilesList_Err

    If Remote.Reset_ESC = 0 Then
      If command_mode > 0 Then
        command_err = "110:Can not Connected to NETIMPRESS. 01"
      Else
        Call MessageBox.Show("110:Can not Connected to NETIMPRESS. 01", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
      Return False
    End If

    Dim word_d As String = "U971" & vbCr & "U" & vbCr

    Dim wdata As String = Remote.Command_SendA(word_d)

    If wdata = "" Then
      If command_mode > 0 Then
        command_err = tout_err_msg
      Else
        Call MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
      Return False
    End If

    If InStr(wdata, "%") Then
      Return False
    End If

    If InStr(wdata, "/YIM-FILE-LIST S/") = 0 Or InStr(wdata, "/YIM-FILE-LIST E/") = 0 Then
      If command_mode > 0 Then
        command_err = "126:Current file access error."
      Else
        Call MessageBox.Show("126:Current file access error.", "Current file save", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
      Return False
    End If

    Dim lcnt As Double = 0
    Dim tmp_file_list As String
    Dim rtn_location As Integer
    Dim res_location As Long
    ' The list starts 19 characters after the 17-character start marker.
    Dim res_loc_st As Long = InStr(wdata, "/YIM-FILE-LIST S/") + 19
    Dim res_loc_end As Long = InStr(wdata, "/YIM-FILE-LIST E/")

    tmp_file_list = Microsoft.VisualBasic.Mid(wdata, res_loc_st, res_loc_end - res_loc_st)

    rtn_location = 1

    res_location = 0

    Do
      ' rtn_location tracks how far the list has been consumed, and the loop stops once at most
      ' one character remains before the end marker.
      If res_loc_st + rtn_location >= res_loc_end Then
        Exit Do ';読込終了
      End If
      If res_location >= 2048 Then
        If command_mode > 0 Then
          FileFolder_Full = "206:Current Module File Full"
          Return False
        End If
        Call MessageBox.Show("206:Current Module File Full." & vbCr & vbLf _
      & "Some Files are not Displayed." & vbCr & vbLf & "Please Purge some Files", "File List", MessageBoxButtons.OK, MessageBoxIcon.Error)

      End If

      Dim endcodeloc As Long
      endcodeloc = InStr(tmp_file_list, vbCr & vbLf)

      ' Each entry ends at the next CR LF; consumption then moves past it and its two terminator
      ' characters.
      pcfile(res_location) = Trim(Microsoft.VisualBasic.Left(tmp_file_list, endcodeloc - 1))
      strlogfile(lcnt) = pcfile(res_location)

      tmp_file_list = Microsoft.VisualBasic.Mid(tmp_file_list, endcodeloc + 2)
      lcnt += 1

      If lcnt >= 2048 Then
        Exit Do
      End If
      rtn_location = rtn_location + endcodeloc + 1
      res_location += 1
    Loop

    Return True

FilesList_Err:

    If command_mode > 0 Then
      command_err = "126:Current file access error."
    Else
      Call MessageBox.Show("126:Current file access error.", "Current file save", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End If

    Return False


  End Function
  ''' <summary>
  ''' Same as F971_Exec for the root file list, whose 18-character marker puts the list 20
  ''' characters after its start.
  ''' </summary>
  Public Function F972_Exec(ByRef strlogfile() As String) As Boolean

    On Error GoTo RootList_Err

    If Remote.Reset_ESC = 0 Then
      If command_mode > 0 Then
        command_err = "110:Can not Connected to NETIMPRESS. 01"
      Else
        Call MessageBox.Show("110:Can not Connected to NETIMPRESS. 01", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
      Return False
    End If

    Dim word_d As String = "U972" & vbCr & "U" & vbCr

    Dim wdata As String = Remote.Command_SendA(word_d)

    If wdata = "" Then
      If command_mode > 0 Then
        command_err = tout_err_msg
      Else
        Call MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
      Return False
    End If

    If InStr(wdata, "%") Then
      Return False
    End If

    If InStr(wdata, "/ROOT-FILE-LIST S/") = 0 Or InStr(wdata, "/ROOT-FILE-LIST E/") = 0 Then
      If command_mode > 0 Then
        command_err = "126:Root file access error."
      Else
        Call MessageBox.Show("126:Root file access error.", "Root file save", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
      Return False
    End If

    Dim lcnt As Double = 0
    Dim tmp_file_list As String
    Dim rtn_location As Integer
    Dim res_location As Long
    Dim res_loc_st As Long = InStr(wdata, "/ROOT-FILE-LIST S/") + 20
    Dim res_loc_end As Long = InStr(wdata, "/ROOT-FILE-LIST E/")

    tmp_file_list = Microsoft.VisualBasic.Mid(wdata, res_loc_st, res_loc_end - res_loc_st)

    rtn_location = 1

    res_location = 0

    Do
      If res_loc_st + rtn_location >= res_loc_end Then
        Exit Do ';読込終了
      End If

      If res_location >= 2048 Then
        If command_mode > 0 Then
          FileFolder_Full = "206:ROOT File Full"
          Return False
        End If
        Call MessageBox.Show("206:ROOT File Full." & vbCr & vbLf _
      & "Some Files are not Displayed." & vbCr & vbLf & "Please Purge some Files", "File List", MessageBoxButtons.OK, MessageBoxIcon.Error)

      End If

      Dim endcodeloc As Long
      endcodeloc = InStr(tmp_file_list, vbCr & vbLf)

      pcfile(res_location) = Trim(Microsoft.VisualBasic.Left(tmp_file_list, endcodeloc - 1))
      strlogfile(lcnt) = pcfile(res_location)

      tmp_file_list = Microsoft.VisualBasic.Mid(tmp_file_list, endcodeloc + 2)
      lcnt += 1

      If lcnt >= 2048 Then
        Exit Do
      End If
      rtn_location = rtn_location + endcodeloc + 1
      res_location += 1
    Loop

    Return True

RootList_Err:

    If command_mode > 0 Then
      command_err = "126:Root file access error."
    Else
      Call MessageBox.Show("126:Root file access error.", "Root file save", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End If

    Return False

  End Function

  ''' <summary>
  ''' Copies the module names from Remote.M_list into strlogfile, or the single entry "NO MODULES"
  ''' when the list is empty, and sets Remote.SSTab1 back to the tab it had on entry. Always returns
  ''' True unless a runtime error reaches the handler.
  ''' </summary>
  Public Function YIM_GET_Exec(ByRef strlogfile() As String) As Boolean

    Dim lcnt As Double = 0
    Dim i As Long
    Dim flag As Boolean
    Dim SaveAreaNo As Integer

    SaveAreaNo = Remote.SSTab1.SelectedIndex

    On Error GoTo YIMFolderCopy_Err

    If Remote.M_list.Items.Count <> 0 Then
      For i = 0 To Remote.M_list.Items.Count - 1
        strlogfile(lcnt) = Remote.M_list.Items(i).ToString
        lcnt += 1
      Next i
    Else
      strlogfile(lcnt) = "NO MODULES"
    End If

    flag = True

    Remote.SSTab1.SelectedIndex = SaveAreaNo
    Return flag

YIMFolderCopy_Err:

    If command_mode > 0 Then
      command_err = "126:Root file access error."
    Else
      Call MessageBox.Show("126:Root file access error.", "Root file save", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End If

    Return False

  End Function


End Class

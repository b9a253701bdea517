' Runs universal command files. It first locates one command file, or a family of up to sixteen
' numbered variants, and checks the result log file. It then parses each command file's S-record
' lines into a page-by-column string table and hands that table to exec_univ_cmd. Parsing checks
' each record's checksum and hex content, then enforces a fixed order of command types by tracking
' the previous type, and pulls in referenced data files from the command file's folder. The
' module-level list univcmd_file and the counter Univcmdfile_Cnt are shared: search_univ_file
' fills the list and get_univ_cmd reads the entry the counter points at, so the list must be
' filled and the counter reset before parsing.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class formRemote
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True when every found command file was parsed and executed, or as soon as
    ''' EVENT_STATUS reads 91 after a file, in which case Reset_ESC2 is not called. Helpers report
    ''' failure as a non-empty numbered message; intcnt records that such a message exists, so the
    ''' error path keeps it instead of substituting the generic 801 text.
    ''' </summary>
    Public Function new_univ_cmd_exec(ByRef cmd_file As String, ByRef res_file As String) As Boolean

        Dim strMsg As String
        Dim intcnt As Short
        Dim temp As DialogResult
        ' Table for one command file: the first index is the page row (0-63) and the second the
        ' column; get_univ_cmd puts the page header in column 0, the page/line record in column 1
        ' and data records from column 2 onward.
        Dim univcmd_buf(63, 255) As String

        On Error GoTo errHand

        ' Reset before the search because get_univ_cmd picks its file from
        ' univcmd_file(Univcmdfile_Cnt); the counter advances together with i, so pass i reads
        ' entry i.
        Univcmdfile_Cnt = 0

        intcnt = 0
        ' Cleared so names from an earlier call cannot remain; the loop below stops at the first
        ' empty entry.
        Array.Clear(univcmd_file, 0, univcmd_file.Length)
        strMsg = search_univ_file(cmd_file)
        If strMsg <> "" Then
            intcnt = 1
            ' The error path drops the last character of strMsg before storing it in command_err,
            ' so every message built here gets this suffix.
            strMsg = strMsg & " %"
            GoTo errHand
        End If

        If check_log_file(res_file) = False Then
            intcnt = 1
            strMsg = "802:LOG FILE ERROR %"
            GoTo errHand
        Else
            Univcmd_Log = res_file
        End If

        Dim i As Short
        For i = 0 To 15

            If univcmd_file(i) = "" Then
                Exit For
            End If

            ' Cleared for each file so cells left by a longer previous file do not reach
            ' exec_univ_cmd.
            Array.Clear(univcmd_buf, 0, univcmd_buf.Length)

            strMsg = get_univ_cmd(univcmd_buf)
            If strMsg <> "" Then
                intcnt = 1
                strMsg = strMsg & " %"
                GoTo errHand
            End If

            strMsg = exec_univ_cmd(univcmd_buf)
            If strMsg <> "" Then
                intcnt = 1
                strMsg = strMsg & " %"
                GoTo errHand
            End If

            Univcmdfile_Cnt = Univcmdfile_Cnt + 1

            ' Status 91 ends the run early with success; any remaining files are not parsed or
            ' executed.
            If EVENT_STATUS = 91 Then
                Return True
            End If
        Next

        Reset_ESC2()
        Return True

errHand:
        ' intcnt stays 0 only when a runtime error jumped here, so the generic 801 text replaces
        ' whatever strMsg held.
        If intcnt = 0 Then
            strMsg = "801:UNIV COMMAND EXEC ERROR %"
        End If

        command_err = VB.Left(strMsg, Len(strMsg) - 1)
        ' A message box appears only when command_mode is 0; otherwise the text is left in
        ' command_err for the caller.
        If command_mode = 0 Then
            temp = MessageBox.Show(command_err, "NETIMPRESS Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Cleanup runs Reset_ESC, pauses 500 ms, then calls BufferClear with 1.
        Reset_ESC()
        Threading.Thread.Sleep(500)
        Dim Number As Short = 1
        BufferClear(Number)

        new_univ_cmd_exec = False

        ' EVENT_STATUS becomes 255 on failure in command mode and 0 otherwise; command_mode is
        ' cleared in both cases.
        If command_mode > 0 Then
            EVENT_STATUS = 255
        Else
            EVENT_STATUS = 0
        End If
        command_mode = 0

        Exit Function

    End Function
    ''' <summary>
    ''' Fills univcmd_file and returns an empty string on success or a numbered error text. A name
    ''' with no dot is treated as a stem: files stem.YU0 to stem.YUF are listed in ascending hex
    ''' order of their last character, whatever order Dir returns them in. A name with a dot must
    ''' exist as given and becomes the only entry.
    ''' </summary>
    Private Function search_univ_file(ByRef cmd_file As String) As String

        Dim fix_pattern(15) As Boolean

        On Error GoTo errHand

        search_univ_file = ""
        Dim pat_file As String
        Dim sPath As String
        Dim i As Short
        Dim fg_exist As Boolean
        Dim intcnt As Short

        intcnt = 0

        For i = 0 To 15
            fix_pattern(i) = False
        Next i

        If check_pathname(cmd_file) = False Then
            search_univ_file = "001:COMMAND FILE NOT FOUND"
            Exit Function
        End If

        sPath = get_file_name(cmd_file)
        If sPath = "" Then
            search_univ_file = "001:COMMAND FILE NOT FOUND"
            Exit Function
        End If

        ' The dot test looks at the name part only, so dots in folder names do not count.
        If InStr(sPath, ".") = 0 Then

            ' With ReadOnly and Hidden, Dir also returns files carrying those attributes; each
            ' later Dir() call yields the next match until it returns an empty string.
            pat_file = Dir(cmd_file & ".YU?", vbReadOnly Or vbHidden)
            fg_exist = False

            i = 0
            Do While pat_file <> ""

                ' Val of "&H" plus a non-hex character is 0, so the extra test for a literal "0"
                ' keeps YU0 while rejecting letters such as G; for example YUA sets
                ' fix_pattern(10).
                If Val("&H" & VB.Right(pat_file, 1)) <> 0 _
                    Or VB.Right(pat_file, 1) = "0" Then

                    fix_pattern(Val("&H" & VB.Right(pat_file, 1))) = True
                    fg_exist = True

                End If
                pat_file = Dir()
            Loop

            If fg_exist = False Then
                search_univ_file = "001:COMMAND FILE NOT FOUND"
                Exit Function
            Else
                intcnt = 0
                ' Example: matches YU3, YU0 and YUA produce entries YU0, YU3 and YUA in that
                ' order, and the remaining entries stay empty.
                For i = 0 To 15

                    If fix_pattern(i) = True Then
                        univcmd_file(intcnt) = cmd_file & ".YU" & Hex(i)
                        intcnt = intcnt + 1

                    End If
                Next i
            End If
        Else
            If Dir(cmd_file, vbReadOnly Or vbHidden) = "" Then
                search_univ_file = "001:COMMAND FILE NOT FOUND"
                Exit Function
            End If

            univcmd_file(0) = cmd_file
        End If

        Exit Function

errHand:
        ' Only runtime errors reach here; the 001 cases exit earlier with their own text.
        search_univ_file = "800:COMMAND FILE CHECK ERROR"

    End Function
    ''' <summary>
    ''' Parses the file at univcmd_file(Univcmdfile_Cnt) into univcmd_buf. Returns an empty string
    ''' on success, "102" for a format violation, or "800" for a runtime error such as an index
    ''' beyond 63 pages or 255 columns. j is the current page row, k the next free data column, and
    ''' past_cmdtype the previous command record, which decides which record types may follow.
    ''' </summary>
    Private Function get_univ_cmd(ByRef univcmd_buf(,) As String) As String

        On Error GoTo errCheck
        Dim file_no As Short
        Dim strLine As String
        Dim strAddr As String = ""
        Dim strdata As String = ""
        Dim j As Short = 0
        Dim k As Short = 2
        Dim m As Short
        ' tmp_data holds the contents of a data file loaded by 0011 or 0012 until the next 0001 or
        ' 0002 record appends them.
        Dim tmp_data As String = ""
        ' fg_save is True only right after a 0004, 0006 or 00FF record; the file must end in that
        ' state or it is rejected.
        Dim fg_save As Boolean
        Dim file_path As String
        Dim rec_type As Short = 0
        Dim ret_code As Short
        Dim univ_cmd_cnt As Short = 0
        Dim frm_buf As String
        Dim frm_idx As Short = 0
        Dim past_cmdtype As String


        fg_save = False
        ' Set by 00FF; any addressed record after it is a format error.
        Dim checkOff As Boolean = False

        past_cmdtype = ""

        file_path = univcmd_file(Univcmdfile_Cnt)

        file_no = FreeFile()

        ' LockWrite keeps other processes from writing the file while it is read.
        FileOpen(file_no, file_path, OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)

        Do Until EOF(file_no)
            strLine = LineInput(file_no)

            ' rec_type is passed ByRef and counts S1, S2 and S3 records for the final count check.
            ret_code = get_univ_srec(strLine, strAddr, strdata, rec_type)


            If ret_code = -1 Then
                GoTo errHand
            ElseIf ret_code = 5 Then
                ' An S5 record carries the expected data-record count in its address field; the
                ' trailing "&" makes Val read it as a Long hex literal. strAddr is cleared so the
                ' count is not also treated as a command.
                univ_cmd_cnt = Val("&H" & strAddr & "&")
                strAddr = ""
            End If

            '0000dataCrLf => ASC Line End 
            '00011990CrLf => Form Feed & Modem Dial 
            '0011dataCrLf => ASC Data File Send 
            '0002dataCrLf => IMP Data Send(Only IMP) 
            '0012dataCrLf => IMP Data File Send(Only IMP) 
            '0003xxxx => Binary Send 
            '0004xxxx => CheckSUM send(Newpage Header)
            '0005xxxx => DATA CheckSUM(Previous Data) 
            '0006xxxx => DATA CheckSUM(Newpage Header) 
            '0013xxaabbccdd => Page Number & Line Number 
            '00FF => EOJ 

            If strAddr <> "" Then
                If checkOff = True Then
                    GoTo errHand
                End If

                ' Only the last four address characters select the command, so the wider addresses
                ' of S2 and S3 records map to the same types.
                Select Case VB.Right(strAddr, 4)
                    Case "0000"

                        ' 0000 needs at least 32 data characters and must be the first data record
                        ' on its page (k = 2).
                        If Len(strdata) < 32 Then
                            GoTo errHand
                        ElseIf k <> 2 Then
                            GoTo errHand
                        ElseIf past_cmdtype = "#0005" Then
                            GoTo errHand
                        Else

                            univcmd_buf(j, k) = "#0000" & strdata
                            k = k + 1
                            past_cmdtype = "#0000"
                            fg_save = False


                        End If

                    Case "0001"

                        If past_cmdtype = "#0002" _
                            Or past_cmdtype = "#0005" _
                            Or past_cmdtype = "#0012" _
                            Or past_cmdtype = "#0021" Then
                            GoTo errHand
                        ElseIf Len(strdata) > 16 Then
                            GoTo errHand
                        Else
                            frm_buf = strdata & tmp_data
                            ' Pads with "0" to a multiple of 16; for example, 10 characters with
                            ' no pending file gives 10 Mod 16 = 10, so 6 zeros are added for 16.
                            If Len(frm_buf) Mod 16 <> 0 Then
                                frm_buf = frm_buf & New String("0", 16 - (Len(frm_buf) Mod 16))

                            End If

                            univcmd_buf(j, k) = "#0001" & frm_buf
                            k = k + 1
                            tmp_data = ""
                            past_cmdtype = "#0001"
                            fg_save = False
                        End If

                    Case "0011"

                        If past_cmdtype = "#0002" _
                            Or past_cmdtype = "#0005" _
                            Or past_cmdtype = "#0011" _
                            Or past_cmdtype = "#0012" _
                            Or past_cmdtype = "#0021" Then
                            GoTo errHand
                        Else


                            ' The data field is a hex-encoded file name in the command file's
                            ' folder; an empty result, including an empty file, counts as a format
                            ' error.
                            tmp_data = open_univ_datafile(strdata, file_path)
                            If tmp_data = "" Then
                                GoTo errHand
                            Else
                                past_cmdtype = "#0011"
                                fg_save = False
                            End If

                        End If

                    Case "0021" '#0021: HEX DATA (Control characters)
                        If past_cmdtype = "#0001" _
                            Or past_cmdtype = "#0002" _
                            Or past_cmdtype = "#0005" _
                            Or past_cmdtype = "#0011" _
                            Or past_cmdtype = "#0012" Then
                            GoTo errHand
                        Else
                            ' Only the marker is stored; this record's data field is not kept.
                            univcmd_buf(j, k) = "#0021"
                            k = k + 1
                            past_cmdtype = "#0021"
                            fg_save = False
                        End If


                    Case "0002"

                        If past_cmdtype <> "#0001" _
                            And past_cmdtype <> "#0003" _
                            And past_cmdtype <> "#0012" _
                            And past_cmdtype <> "#0021" Then
                            GoTo errHand

                        Else

                            ' Appends any file contents loaded by a preceding 0012, then clears
                            ' them.
                            univcmd_buf(j, k) = "#0002" & strdata & tmp_data
                            k = k + 1
                            tmp_data = ""
                            past_cmdtype = "#0002"
                            fg_save = False
                        End If

                    Case "0012"
                        If past_cmdtype <> "#0001" _
                        And past_cmdtype <> "#0003" _
                        And past_cmdtype <> "#0021" Then
                            GoTo errHand
                        Else

                            tmp_data = open_univ_datafile(strdata, file_path)
                            If tmp_data = "" Then
                                GoTo errHand
                            Else
                                past_cmdtype = "#0012"
                                fg_save = False
                            End If
                        End If

                    Case "0003"

                        If past_cmdtype <> "#0002" _
                            And past_cmdtype <> "#0003" Then
                            GoTo errHand
                        ElseIf Len(strdata) Mod 16 <> 0 Then
                            GoTo errHand
                        Else

                            univcmd_buf(j, k) = "#0003" & strdata
                            k = k + 1
                            past_cmdtype = "#0003"
                            fg_save = False
                        End If

                    Case "0004"
                        If past_cmdtype <> "#0003" _
                            And past_cmdtype <> "#0013" _
                            And past_cmdtype <> "#0021" Then
                            GoTo errHand
                        Else
                            ' Closes the page: the header goes into column 0 of the current row,
                            ' frm_idx remembers the last filled column, and k restarts at 2 for
                            ' the next page.
                            univcmd_buf(j, 0) = "#0004" & strdata
                            j = j + 1
                            frm_idx = k - 1
                            k = 2
                            past_cmdtype = "#0004"
                            fg_save = True

                        End If

                    Case "0005"

                        If past_cmdtype <> "#0004" Then
                            GoTo errHand
                        ElseIf Len(strdata) <> 16 Then
                            GoTo errHand
                        Else
                            ' Written to the page just closed (row j - 1), right after its last
                            ' data column; 0006 then uses the next column. Example: data in
                            ' columns 2-4 gives frm_idx 4, so 0005 lands in column 5 and 0006 in
                            ' column 6.
                            univcmd_buf(j - 1, frm_idx + 1) = "#0005" & strdata
                            frm_idx = frm_idx + 1
                            past_cmdtype = "#0005"
                            fg_save = False
                        End If

                    Case "0006"
                        If past_cmdtype <> "#0005" Then
                            GoTo errHand
                        ElseIf Len(strdata) <> 16 Then
                            GoTo errHand
                        Else
                            univcmd_buf(j - 1, frm_idx + 1) = "#0006" & strdata
                            frm_idx = frm_idx + 1
                            past_cmdtype = "#0006"
                            fg_save = True

                        End If

                    Case "0013"
                        If past_cmdtype <> "#0003" _
                            And past_cmdtype <> "#0013" _
                            And past_cmdtype <> "#0021" Then
                            GoTo errHand
                        ElseIf Len(strdata) <> 8 Then
                            GoTo errHand
                            'Page Length Error
                        Else
                            ' The second byte of the 8-character field must be 0 to F; a repeated
                            ' 0013 on the same page overwrites column 1.
                            m = Val("&H" & Mid(strdata, 3, 2))
                            If m > 15 Then
                                GoTo errHand
                            Else
                                univcmd_buf(j, 1) = "#0013" & strdata
                                past_cmdtype = "#0013"
                                fg_save = False

                            End If
                        End If

                    Case "00FF"

                        If past_cmdtype <> "#0004" And past_cmdtype <> "#0006" Then
                            GoTo errHand
                        Else
                            ' Stored in column 0 of row j, the row after the last closed page,
                            ' because 0004 already advanced j.
                            univcmd_buf(j, 0) = "#00FF"
                            fg_save = True
                            past_cmdtype = "#00FF"
                            checkOff = True
                        End If

                End Select

            End If


        Loop

        FileClose(file_no)

        If fg_save = False Then
            GoTo errHand
        End If

        ' Succeeds when the data-record count matches the S5 count, or when the file had no S5
        ' record; a mismatch falls into errHand.
        If rec_type = univ_cmd_cnt Or univ_cmd_cnt = 0 Then
            get_univ_cmd = ""
            Exit Function
        End If


errHand:
        FileClose(file_no)
        get_univ_cmd = "102:File format error."

        Exit Function

errCheck:
        FileClose(file_no)
        get_univ_cmd = "800:COMMAND FILE CHECK ERROR"

    End Function
    ''' <summary>
    ''' Returns the record type digit (0-3, 5, 7-9), 99 for an empty line, or -1 for an invalid
    ''' record. For S1, S2 and S3 it splits out an address of 4, 6 or 8 hex characters and the data
    ''' between the address and the 2-character checksum, and adds one to intcnt. Example:
    ''' "S1070000AABBCCDDEA" yields address "0000" and data "AABBCCDD".
    ''' </summary>
    Private Function get_univ_srec(ByRef strLine As String, ByRef strAddr As String, ByRef strdata As String, ByRef intcnt As Short) As Short

        'S00FADA01800000000000000000006C
        'S1200000000000000000000000000104
        'S902000001F7
        'S5033E06

        'S70500000000FA

        On Error GoTo errHand

        strAddr = ""
        strdata = ""

        If Len(strLine) = 0 Then
            get_univ_srec = 99
            Exit Function
        End If

        If check_srec(strLine) = False Then
            GoTo errHand
        End If

        Select Case Mid(strLine, 2, 1)
            Case "0"
                'S0

            Case "1"
                strAddr = Mid(strLine, 5, 4)
                strdata = Mid(strLine, 9, Len(strLine) - 10)
                intcnt = intcnt + 1

            Case "2"
                strAddr = Mid(strLine, 5, 6)
                strdata = Mid(strLine, 11, Len(strLine) - 12)
                intcnt = intcnt + 1

            Case "3"
                strAddr = Mid(strLine, 5, 8)
                strdata = Mid(strLine, 13, Len(strLine) - 14)
                intcnt = intcnt + 1

            Case "5"

                ' The S5 field width follows the line length: 10, 12 or 14 characters give 4, 6 or
                ' 8 address digits.
                If Len(strLine) = 10 Then
                    strAddr = Mid(strLine, 5, 4)
                ElseIf Len(strLine) = 12 Then
                    strAddr = Mid(strLine, 5, 6)
                ElseIf Len(strLine) = 14 Then
                    strAddr = Mid(strLine, 5, 8)
                Else
                    GoTo errHand
                End If
            ' The S7, S8 and S9 terminators are accepted only with their exact length and an
            ' all-zero address.
            Case "7"

                '32bit Header End
                If Len(strLine) <> 14 Then
                    GoTo errHand
                End If

                If Mid(strLine, 5, 8) <> "00000000" Then
                    GoTo errHand
                End If

            Case "8"

                '24bit Header End
                If Len(strLine) <> 12 Then
                    GoTo errHand
                End If

                If Mid(strLine, 5, 6) <> "000000" Then
                    GoTo errHand
                End If

            Case "9"

                '16bit Header End
                If Len(strLine) <> 10 Then
                    GoTo errHand
                End If


                If Mid(strLine, 5, 4) <> "0000" Then
                    GoTo errHand
                End If

            ' S4, S6 and any other type digit are rejected.
            Case Else
                GoTo errHand

        End Select

        Return Val(Mid(strLine, 2, 1))

errHand:
        get_univ_srec = -1
    End Function
    ''' <summary>
    ''' Accepts a line only if it starts with "S", every later character is a hex digit, its length
    ''' equals 2 × count byte + 4, and the bytes from the count through the checksum add up to FF
    ''' modulo 256.
    ''' </summary>
    Private Function check_srec(ByRef strdata As String) As Boolean

        On Error GoTo errHand

        If VB.Left(strdata, 1) <> "S" Then
            GoTo errHand
        End If

        If Len(strdata) < 10 Then
            GoTo errHand
        End If

        Dim buflen As Short
        Dim checksum As Short
        Dim i As Short
        buflen = Val("&H" & Mid(strdata, 3, 2))

        ' Example: "S9030000FC" has count 3, so its length must be 3 × 2 + 4 = 10.
        If Len(strdata) <> (buflen * 2) + 4 Then
            GoTo errHand
        End If


        For i = 2 To Len(strdata)
            ' Val returns 0 for a non-hex character, so a 0 result that did not come from "0"
            ' marks a bad character.
            If (Val("&H" & Mid(strdata, i, 1)) = 0 _
            And Mid(strdata, i, 1) <> "0") Then
                GoTo errHand
            End If
        Next

        checksum = 0
        ' i runs from 0 to buflen, covering the count byte plus buflen bytes; for "S9030000FC" the
        ' sum is 03 + 00 + 00 + FC = FF.
        For i = 0 To buflen
            checksum = checksum + Val("&H" & Mid(strdata, (i * 2) + 3, 2))
            checksum = checksum Mod 256
        Next i

        If (checksum <> 255) Then
            GoTo errHand
        End If

        check_srec = True

        Exit Function

errHand:
        check_srec = False
    End Function
    ''' <summary>
    ''' Returns the joined lines of a data file whose name is given as hex pairs in strdata and
    ''' which lies in the folder of strfilepath. Returns an empty string when the folder, the name
    ''' or the file cannot be resolved.
    ''' </summary>
    Private Function open_univ_datafile(ByRef strdata As String, ByRef strfilepath As String) As String

        'data read function(IMP line)


        On Error GoTo errHand

        open_univ_datafile = ""

        Dim data_path As String = ""
        Dim idx As Short

        ' Scans backwards for the last backslash, so data_path keeps the folder with its trailing
        ' separator.
        For idx = Len(strfilepath) To 1 Step -1
            If (Mid(strfilepath, idx, 1) = "\") Then
                data_path = VB.Left(strfilepath, idx)
                Exit For
            End If
        Next

        If data_path = "" Then
            Exit Function
        End If

        Dim int_file_no As Short
        Dim str_cnt As Short
        Dim file_buf As String
        Dim strbuf As String
        Dim base_dir As String = System.IO.Path.GetFullPath(data_path)


        For str_cnt = 0 To Len(strdata) / 2 - 1
            ' Each hex pair becomes one character of the name; for example "4142" appends "AB".
            data_path = data_path & Chr(Val("&H" & Mid(strdata, (str_cnt * 2) + 1, 2)))
        Next
        ' The resolved path must still begin with the command file's folder, so a name containing
        ' ".." that leads outside it yields an empty result.
        If Not System.IO.Path.GetFullPath(data_path).StartsWith(base_dir, StringComparison.OrdinalIgnoreCase) Then
            Exit Function
        End If
        'Data File Read
        If Dir(data_path, vbNormal) = "" Then
            Exit Function
        End If
        file_buf = ""

        int_file_no = FreeFile()


        FileOpen(int_file_no, data_path, OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)

        Do Until EOF(int_file_no)

            strbuf = LineInput(int_file_no)

            ' Lines are joined without separators, because LineInput strips line endings.
            file_buf = file_buf & strbuf
        Loop

        FileClose(int_file_no)


        open_univ_datafile = file_buf


        Exit Function

errHand:
        FileClose(int_file_no)
        open_univ_datafile = ""

    End Function

End Class

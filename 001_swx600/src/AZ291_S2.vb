' Checks and converts an S-format or HEX-format text file through the external az291_s2_form_chk
' routine, passing data through module-level globals. A caller sets gl_OldFile, then calls
' AZ291_S2_mk. That function builds the output names from the application directory, the current
' date and time and the e_ip value, reads the logging mode from the registry, and skips the DLL
' for .bin input. Results come back as the Boolean return, gl_ConvFlag, the two output flags and
' the message in command_err. On failure, any output files that were created are deleted.
Option Strict Off
Option Explicit On

Module AZ291_S2
    '
    ' Global parameters
    '
    Public gl_OldFile As String                         ' Convert original  path & filename
    Public gl_NewFile As String                         ' Converted result path & filename
    Public gl_TmpFile As String                         ' Converetd temp file path & filename
    ''' <summary>
    ''' True only after the DLL routine has been called, so it stays False when a .bin input is
    ''' passed through unconverted.
    ''' </summary>
    Public gl_ConvFlag As Boolean
    ''' <summary>
    ''' gl_Output0 and gl_Output1 are always set together from the registry OUT value.
    ''' </summary>
    Public gl_Output0 As Boolean
    Public gl_Output1 As Boolean

    '
    ' Call original dll form_chk
    '
    Declare Function az291_s2_form_chk Lib "az291_s2_dll" (ByVal in_bstr As String, ByVal out0_bstr As String, ByVal out1_bstr As String, ByRef err_lne As Integer, ByRef err_cnt As Integer, ByRef err_dat As Integer) As Short
    '
    ' Wrote S2 format check & convert program (Call original dll format_chk)
    '
    Public Function AZ291_S2_mk() As Boolean

        Dim stat As Short
        Dim i As Short
        Dim dt_date As Date
        Dim dt_time As Date
        Dim date_wk As String
        Dim time_wk As String
        Dim ip_wk As String
        Dim file_wk As String       ' path & filename without suffix
        Dim log_out As String       ' log file output  "0"=none, "1"=out
        Dim err_lne As Integer      ' Error line
        Dim err_cnt As Integer      ' Error First character
        Dim err_dat As Integer      ' Error Data
        Dim strm_wk As String
        Dim strm_wk2 As String

        ' Reset first so a .bin early return does not report a conversion left over from a
        ' previous call.
        gl_ConvFlag = False
        '
        ' Make New filename & temp filename
        '
        dt_date = Today()
        dt_time = TimeOfDay()
        date_wk = Format(dt_date, "yyyyMMdd")
        ' "HH" is the 24-hour hour.
        time_wk = Format(dt_time, "HHmmss")

        ' The base name looks like <appdir>\yyyyMMdd_HHmmss, so two calls within the same second
        ' produce the same names.
        file_wk = App.DirectoryPath & "\" & date_wk & "_" & time_wk

        ip_wk = ""
        ' Reads e_ip as four two-digit hex pairs and writes each one as a zero-padded three-digit
        ' decimal, so "C0A80001" becomes "192168000001".
        For i = 0 To 3
            ip_wk = ip_wk & Right$("000" & Val("&H" & Mid$(E_ParaChr.e_ip, i * 2 + 1, 2)), 3)
        Next i
        file_wk = file_wk & "_" & ip_wk

        gl_NewFile = file_wk & "_0.tmp"

        ' Only "0" and "1" are handled. Any other value, including the default "10", leaves
        ' gl_TmpFile and both output flags as they were before the call.
        log_out = GetSetting("SWX600", "AZ291_S2", "OUT", CStr(10))
        If log_out = "0" Then
            ' None
            gl_TmpFile = "NULL___"
            gl_Output0 = False
            gl_Output1 = False
        ElseIf log_out = "1" Then
            ' Out
            gl_TmpFile = file_wk & "_1.tmp"
            gl_Output0 = True
            gl_Output1 = True
        End If

        ' If Original file is *.bin then return
        If Len(gl_OldFile) >= 4 Then
            ' A .bin input is reported as success without calling the DLL. gl_NewFile is still
            ' named but is not created here.
            If UCase(Right$(gl_OldFile, 4)) = ".BIN" Then
                AZ291_S2_mk = True
                Exit Function
            End If
        End If

        ' S2 format convert
        gl_ConvFlag = True
        ' err_lne, err_cnt and err_dat are passed ByRef so the DLL can fill them in. They are read
        ' only to build the error messages below.
        stat = az291_s2_form_chk(gl_OldFile, gl_NewFile, gl_TmpFile, err_lne, err_cnt, err_dat)

        If stat = 0 Then
            AZ291_S2_mk = True
            ' Cleared on success so callers see no stale message from an earlier failure.
            command_err = ""
        Else
            AZ291_S2_mk = False
            ' "+" binds tighter than "&", so the status is offset numerically before it is joined
            ' to the text. For example, stat 21 gives "221:S FORMAT ERR ...".
            Select Case stat
                Case 1
                    command_err = stat + 200 & ":FILE OPEN ERR"
                Case 2
                    command_err = stat + 200 & ":FILE OPEN ERR"
                Case 3
                    command_err = stat + 200 & ":FILE OPEN ERR"

                Case 4
                    command_err = stat + 200 & ":FILE CLOSE ERR"
                Case 5
                    command_err = stat + 200 & ":FILE CLOSE ERR"
                Case 6
                    command_err = stat + 200 & ":FILE CLOSE ERR"

                Case 7
                    command_err = stat + 200 & ":FILE ACCESS ERR"
                Case 8
                    command_err = stat + 200 & ":FILE ACCESS ERR"
                Case 9
                    command_err = stat + 200 & ":FILE ACCESS ERR"

                Case 21
                    command_err = stat + 200 & ":S FORMAT ERR [S did not check. The " & err_cnt & " character of the " & err_lne & " line.]"
                Case 22
                    command_err = stat + 200 & ":S FORMAT ERR [Record type is field bad. The " & err_cnt & " character of the " & err_lne & " line.]"
                Case 23
                    command_err = stat + 200 & ":S FORMAT ERR [Data size field is bad. The " & err_cnt & " character of the " & err_lne & " line.]"
                Case 24
                    command_err = stat + 200 & ":S FORMAT ERR [Address field is bad. The " & err_cnt & " character of the " & err_lne & " line.]"
                Case 25
                    ' The hex value is left-padded and then cut to its last four digits, so
                    ' err_dat 26 shows as "001A". Values above FFFF lose their high digits.
                    strm_wk = "0000" & Hex(err_dat)
                    strm_wk2 = Right$(strm_wk, 4)
                    command_err = stat + 200 & ":S FORMAT ERR [S5 count field(=" & strm_wk2 & ") mismatch. The " & err_cnt & " character of the " & err_lne & " line.]"
                Case 26
                    ' Two-digit form of the checksum: err_dat 300 gives Hex "12C", then "0012C",
                    ' then "2C".
                    strm_wk = "00" & Hex(err_dat)
                    strm_wk2 = Right$(strm_wk, 2)
                    command_err = stat + 200 & ":S FORMAT ERR [SUM field(=" & strm_wk2 & ") mismatch. The " & err_cnt & " character of the " & err_lne & " line.]"

                Case 41
                    command_err = stat + 200 & ":HEX FORMAT ERR [: did not check. The " & err_cnt & " character of the " & err_lne & " line.]"
                Case 42
                    command_err = stat + 200 & ":HEX FORMAT ERR [Record type field is bad. The " & err_cnt & " character of the " & err_lne & " line.]"
                Case 43
                    command_err = stat + 200 & ":HEX FORMAT ERR [Record type field is bad. The " & err_cnt & " character of the " & err_lne & " line.]"
                Case 44
                    command_err = stat + 200 & ":HEX FORMAT ERR [Address field is bad. The " & err_cnt & " character of the " & err_lne & " line.]"
                Case 45
                    strm_wk = "00" & Hex(err_dat)
                    strm_wk2 = Right$(strm_wk, 2)
                    command_err = stat + 200 & ":HEX FORMAT ERR [SUM field(=" & strm_wk2 & ") mismatch. The " & err_cnt & " character of the " & err_lne & " line.]"
                Case 46
                    command_err = stat + 200 & ":HEX FORMAT ERR [Data size field is bad. The " & err_cnt & " character of the " & err_lne & " line.]"

                Case 61
                    command_err = stat + 200 & ":FORMAT ERR [Data is bad. The " & err_cnt & " character of the " & err_lne & " line.]"
                Case 62
                    command_err = stat + 200 & ":FORMAT ERR [Crlf is bad. The " & err_cnt & " character of the " & err_lne & " line.]"
                Case 63
                    command_err = stat + 200 & ":FORMAT ERR [Ctl-Z is bad. The " & err_cnt & " character of the " & err_lne & " line.]"
                Case 64
                    command_err = stat + 200 & ":FORMAT ERR [The " & err_cnt & " character of the " & err_lne & " line.]"

                Case Else
                    command_err = stat + 200 & ":ERR UNKNOWN"
            End Select
            ' 異常時は作成ファイルの削除
            If Dir(gl_NewFile, FileAttribute.Normal) <> "" Then
                Kill(gl_NewFile)
            End If
            ' When logging is off, this looks for a file literally named "NULL___".
            If Dir(gl_TmpFile, FileAttribute.Normal) <> "" Then
                Kill(gl_TmpFile)
            End If
        End If

    End Function

End Module

' Handles two kinds of device exchange on the remote form: finishing a file transfer, and a
' byte-level memory edit session. File_bin_Send_end and File_bin_Send_Timeout both use the shared
' IRQ_Data reply. They report errors into command_err when command_mode is non-zero, or in a
' message box otherwise, and both finish through File.FUNC43_EXECUTE_END. EDIT_ON_EXECUTE and
' EDIT_DISP_ONLY request a memory dump and parse its Intel HEX or S-record lines into EDIT_List
' rows: an 8-digit address, two spaces, then data hex from column 11. UPDOWN, DT_READ and DT_SET
' read or write one byte through EDIT_Addr, ED_DT and ED_ROM, and DT_DISP patches the matching
' row. PC_Card switches the edit controls on or off together with Edit_Flag.
Imports System.Threading
Partial Friend Class formRemote
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the reply to a file send has arrived. On Error routes both runtime exceptions and
    ''' explicit failures to end_err, so the caller always gets FUNC43_EXECUTE_END and an emptied
    ''' IRQ_Data.
    ''' </summary>
    Public Sub File_bin_Send_end()
        On Error GoTo end_err

        Dim Receive_str1 As String
        Dim result As DialogResult
        Dim x As Integer
        Dim FileName As String = ""
        Dim Found As Boolean

        ' Takes the reply and clears the shared buffer at once, so later traffic cannot be mixed
        ' into this one.
        Receive_str1 = IRQ_Data
        IRQ_Data = ""

        Dim bRS232 As Boolean = True
        Dim iCh As Short = 1

        ' Sends "@" on channel 1 before the reply is examined. The send result b is not checked.
        Dim sData1 As String = "@"
        ' send data tx text
        Dim b As Boolean = Send(iCh, sData1)

        ' Only raises Dummy_Cmd_Flag. Nothing in this method clears it.
        If InStr(Receive_str1, "[D]") <> 0 Then Dummy_Cmd_Flag = True

        ' Text before the first "%" is the device's error message. For example, "E12 busy%" yields
        ' "E12 busy". After reporting it, the method still continues below.
        If InStr(Receive_str1, "%") <> 0 Then
            If command_mode > 0 Then
                command_err = Microsoft.VisualBasic.Left$(Receive_str1, InStr(Receive_str1, "%") - 1)
            Else
                Beep()
                result = MessageBox.Show(Microsoft.VisualBasic.Left$(Receive_str1, InStr(Receive_str1, "%") - 1), "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Reset_ESC()
        End If

        ' In most modes func_97 does the follow-up work, and a False result is treated like a
        ' timeout. Modes 323 and 1488 instead register the stored file name in the PC list and the
        ' tree.
        If command_mode <> 323 And command_mode <> 1488 Then
            If Not func_97() Then GoTo end_err
        Else
            ' The name the device stored the file under, as Header_Make put it in the header.
            Header_Make(func43_file, FileName)
            ' Linear search that keeps PC_file free of duplicate names. A name that is already
            ' listed adds nothing to the tree either.
            For x = 0 To PC_file.Items.Count - 1
                If PC_file.Items(x).ToString = FileName Then
                    Found = True
                    Exit For
                End If
            Next
            If Not Found Then
                PC_file.Items.Add(FileName)
                ' In command_disp mode the node for C_module.Text is selected first. The new entry
                ' then goes under the root when Ex_exec_flg is set, and under that folder
                ' otherwise.
                If command_disp Then
                    frmTreeView.SelectedNode = frmTreeView.GetFolderNode(C_module.Text)
                    If Ex_exec_flg Then
                        Add_TvwNode(frmTreeView.RootNode, 0, FileName)
                    Else
                        With frmTreeView
                            Add_TvwNode(.SelectedNode, 0, FileName)
                        End With
                    End If
                Else
                    Add_TvwNode(frmTreeView.RootNode, 0, FileName)
                End If
            End If
        End If

        File.FUNC43_EXECUTE_END()
        IRQ_Data = ""
        Exit Sub

end_err:
        ' A message set earlier (for example by a failed exchange) takes priority. The generic
        ' timeout text is only a fallback.
        If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        If command_mode > 0 Then
            ' FileFolder_Full is used once: it replaces the timeout text in command_err and is
            ' then cleared so it cannot affect a later call.
            If FileFolder_Full <> "" Then
                command_err = FileFolder_Full
                FileFolder_Full = ""
            Else
                command_err = tout_err_msg
            End If
        Else
            result = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        File.FUNC43_EXECUTE_END()
        IRQ_Data = ""

    End Sub


    ''' <summary>
    ''' Called when no reply arrived in time. It stops Timer1 so the timeout cannot fire twice, then
    ''' reports and finishes the transfer the same way as the error path above.
    ''' </summary>
    Public Sub File_bin_Send_Timeout()
        Dim result2 As DialogResult
        Timer1.Enabled = False
        tout_err_msg = "111:NETIMPRESS Time Out 01"

        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            result2 = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        File.FUNC43_EXECUTE_END()
        IRQ_Data = ""

    End Sub


    ''' <summary>
    ''' Sends data and copies the addressed byte from the reply into the edit boxes. It returns True
    ''' only when the reply contains "[". An empty reply shows the timeout box; a reply without "["
    ''' returns False silently.
    ''' </summary>
    Public Function UPDOWN(ByRef data As String, Optional ByVal ELA As Boolean = False) As Boolean
        Dim r_D As String
        Dim r_Addr As String
        Dim r_DT As String
        Dim result As DialogResult
        UPDOWN = False

        ' 使用している間、カーソルをビジー状態にする
        Me.Cursor = Cursors.WaitCursor

        Dim RTN As String = Command_Send4(data)
        If RTN = "" Then GoTo err
        If InStr(RTN, "[") <> 0 Then
            ' r_D starts at "[", giving the layout "[AAAAAA DDRR": address in chars 2-7, data in
            ' 9-10, second byte in 11-12. Example: "[0012A4 5AFF" gives address 0012A4, ED_DT 5A,
            ' ED_ROM FF.
            r_D = Mid$(RTN, InStr(RTN, "["))

            If ELA Then
                r_Addr = Trim$(Mid$(r_D, 2, 6))
                ' The trimmed address is zero-padded to 6 digits, then prefixed with the first two
                ' characters of F_F0_F and cut to 8. Example: "12A4" with F_F0_F "01..." gives
                ' "010012A4".
                r_Addr = Microsoft.VisualBasic.Right$("00000000" & r_Addr, 6)
                ' Only the extended-linear case (ELA True) upper-cases the address. This matches
                ' the hex-normalised upper address built in EDIT_ON_EXECUTE.
                r_Addr = Microsoft.VisualBasic.Right$(Microsoft.VisualBasic.Left$(F_F0_F.Text, 2) & r_Addr, 8).ToUpper
                EDIT_Addr.Text = r_Addr

                r_DT = Mid$(r_D, 9, 2)
                ED_DT.Text = r_DT
                r_DT = Mid$(r_D, 11, 2)
                ED_ROM.Text = r_DT
                UPDOWN = True

            Else
                r_Addr = Trim$(Mid$(r_D, 2, 6))
                r_Addr = Microsoft.VisualBasic.Right$("00000000" & r_Addr, 6)
                r_Addr = Microsoft.VisualBasic.Right$(Microsoft.VisualBasic.Left$(F_F0_F.Text, 2) & r_Addr, 8)
                EDIT_Addr.Text = r_Addr

                r_DT = Mid$(r_D, 9, 2)
                ED_DT.Text = r_DT
                r_DT = Mid$(r_D, 11, 2)
                ED_ROM.Text = r_DT
                UPDOWN = True
            End If
        End If
        iEDIT = 0
        Exit Function

err:
        If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        result = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        iEDIT = 0

    End Function


    ''' <summary>
    ''' EDIT_mode 0 clears and disables every edit control, but only when Edit_Flag is set, so
    ''' repeated calls do nothing. Any other value enables them and sets Edit_Flag.
    ''' </summary>
    Public Sub PC_Card(ByRef EDIT_mode As Short)

        If EDIT_mode = 0 Then
            If Edit_Flag Then
                EDIT_OFF.Enabled = False
                EDIT_Addr.Text = ""
                EDIT_Addr.Enabled = False
                ED_DT.Text = ""
                ED_DT.Enabled = False
                ED_ROM.Text = ""
                ED_ROM.Enabled = False
                DT_WRITE.Enabled = False
                UP.Enabled = False
                DOWN.Enabled = False
                EDIT_UP.Enabled = False
                EDIT_DOWN.Enabled = False
                EDIT_List.Items.Clear()
                EDIT_List.Enabled = False
                Edit_Flag = False
                Label13.Enabled = False
                Label14.Enabled = False
                Label44.Enabled = False
            End If
        Else
            EDIT_OFF.Enabled = True
            EDIT_Addr.Enabled = True
            ED_DT.Enabled = True
            ED_ROM.Enabled = True
            DT_WRITE.Enabled = True
            UP.Enabled = True
            DOWN.Enabled = True
            EDIT_UP.Enabled = True
            EDIT_DOWN.Enabled = True
            EDIT_List.Enabled = True
            Edit_Flag = True
            Label13.Enabled = True
            Label14.Enabled = True
            Label44.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Writes data1 into the EDIT_List row that holds address data2. It returns -1 when a byte was
    ''' replaced and 0 when the list is empty, no row matches, or the row is too short.
    ''' </summary>
    Public Function DT_DISP(ByRef data1 As String, ByRef data2 As String) As Short
        Dim Dx As Short = 0
        Dim y As Short = CShort(EDIT_List.Items.Count)
        If y < 1 Then Return 0

        DT_DISP = 0
        ' Rows start on 16-byte boundaries, so the row key is the address with its last hex digit
        ' set to 0. Example: "0100123A" gives key "01001230" and Dx = &HA = 10. The byte then sits
        ' at column 11 + 10*2 = 31.
        Dim line2 As String = Microsoft.VisualBasic.Left$(data2, 7) & "0"
        For x As Integer = 0 To y - 1
            Dim find As String = Microsoft.VisualBasic.Left$(EDIT_List.Items(x).ToString, 8)
            If find = line2 Then
                Dx = CShort(Val("&H" & Microsoft.VisualBasic.Right$(data2, 1)))
                Dim List1 As String = EDIT_List.Items(x).ToString
                Dim DT1 As String = Mid$(List1, 11 + Dx * 2, 2)
                ' An empty DT1 means the row ends before that column (a short final record). The
                ' row is then left unchanged.
                If DT1 <> "" Then
                    Mid$(List1, 11 + Dx * 2, 2) = data1
                    EDIT_List.Items(x) = List1
                    EDIT_List.TopIndex = x
                    DT_DISP = -1
                End If
                ' Setting x past the bound ends the loop after the first matching row.
                x = y
            End If
        Next

    End Function


    ''' <summary>
    ''' Writes ED_DT to the address in EDIT_Addr, then shows the device's follow-up reply in the
    ''' edit boxes and patches the listed copy of the written byte. Reset_ESC returning 0 or an
    ''' empty reply shows the timeout box. A "%" reply exits without a message.
    ''' </summary>
    Public Sub DT_SET()
        Dim result As DialogResult
        Dim RTN As String
        Dim Word1 As String
        Dim Disp_DT As String
        Dim Disp_Addr As String
        Dim Error_Flag As Boolean = False

        ' 使用している間、カーソルをビジー状態にする
        Me.Cursor = Cursors.WaitCursor

        If Reset_ESC() = 0 Then
            Error_Flag = True
            GoTo Err1
        End If

        RTN = Command_Send4(EDIT_Addr.Text & vbCr & ED_DT.Text)

        If RTN = "" Then
            Error_Flag = True
            GoTo Err1
        End If

        If InStr(RTN, "%") <> 0 Then GoTo Err1


        ' Pauses 400 ms between sending the data and the confirming carriage return.
        Thread.Sleep(400)

        RTN = Command_Send4(vbCr)

        If RTN = "" Then
            Error_Flag = True
            GoTo Err1
        End If

        If InStr(RTN, "%") <> 0 Then GoTo Err1
        ' Captures the typed address and value now, because the parsing below overwrites both text
        ' boxes with the reply's contents.
        Disp_DT = ED_DT.Text
        Disp_Addr = EDIT_Addr.Text

        Dim i As Integer
        ' Keeps only the last bracketed entry, the 13 characters ending at the final "]". In that
        ' "[AAAAAA DDRR]" form, "]" is at 13, the address at 2-7, data at 9-10 and the second byte
        ' at 11-12.
        For i = Len(RTN) To 1 Step -1
            If Mid$(RTN, i, 1) = "]" Then
                RTN = Mid$(RTN, i - 12, 13)
                Exit For
            End If
        Next

        Word1 = Mid$(RTN, InStr(RTN, "[") + 1, 6)

        Dim iRTNCntr As Short = CShort(Len(RTN))

        ' After the trim above, "]" is at position 13, so this re-reads the address from positions
        ' 2-7, the same characters as the "[" based read.
        For i = iRTNCntr To 1 Step -1
            If Mid$(RTN, i, 1) = "]" Then
                Word1 = Mid$(RTN, i - 11, 6)
                Exit For
            End If
        Next

        Word1 = Trim$(Word1)

        Word1 = Microsoft.VisualBasic.Strings.Right("00000000" & Word1, 6)

        Word1 = Microsoft.VisualBasic.Strings.Right(Microsoft.VisualBasic.Strings.Left(F_F0_F.Text, 2) & Word1, 8)
        EDIT_Addr.Text = Word1
        ED_DT.Text = Mid$(RTN, InStr(RTN, "[") + 8, 2)

        ED_ROM.Text = Mid$(RTN, InStr(RTN, "[") + 10, 2)

        iRTNCntr = CShort(Len(RTN))
        ' Again takes data and second byte relative to the final "]" (positions 9 and 11 of the
        ' trimmed entry).
        For i = iRTNCntr To 1 Step -1
            If Mid$(RTN, i, 1) = "]" Then
                ED_DT.Text = Mid$(RTN, i - 4, 2)
                ED_ROM.Text = Mid$(RTN, i - 2, 2)
                Exit For
            End If
        Next

        ' Updates the dump list with the value that was written, at the address it was written to.
        result = DT_DISP(Disp_DT, Disp_Addr)

        ED_DT.Focus()

' Reached on success as well. Error_Flag limits the message to failed exchanges, and the cursor is
' restored on every path.
Err1:
        If Error_Flag Then
            If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
            result = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' 元のカーソルに戻す
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reads the byte at EDIT_Addr into ED_DT and ED_ROM, then scrolls EDIT_List to the row holding
    ''' that address. Failures follow the same rules as DT_SET.
    ''' </summary>
    Public Sub DT_READ()
        Dim result As DialogResult
        Dim X3 As UInteger
        Dim RTN As String
        Dim Word1 As String

        Dim Error_Flag As Boolean = False

        ' 使用している間、カーソルをビジー状態にする
        Me.Cursor = Cursors.WaitCursor

        If Reset_ESC() = 0 Then
            Error_Flag = True
            GoTo Err1
        End If

        RTN = Command_Send4(EDIT_Addr.Text & vbCr)

        If RTN = "" Then
            Error_Flag = True
            GoTo Err1
        End If

        If InStr(RTN, "%") <> 0 Then GoTo Err1
        Word1 = Mid$(RTN, InStr(RTN, "[") + 1, 6)

        X3 = CUInt(ED_DT.SelectionStart)
        ED_DT.SelectionStart = CInt(X3)

        ED_DT.Text = Mid$(RTN, InStr(RTN, "[") + 8, 2)

        ED_ROM.Text = Mid$(RTN, InStr(RTN, "[") + 10, 2)

        Dim z As UInteger = CUInt(EDIT_List.Items.Count)
        ' Row key as in DT_DISP: the first 7 digits of the address plus "0".
        Dim compare As String = Mid$(EDIT_Addr.Text, 1, 7) & "0"

        If z >= 1 Then
            For y As UInteger = 0 To z - 1
                Dim compare2 As String = Mid$(EDIT_List.Items(CInt(y)).ToString, 1, 8)

                If compare2 = compare Then
                    EDIT_List.TopIndex = CInt(y)
                    ' Setting y to z ends the loop at the first matching row.
                    y = z
                End If
            Next
        End If

        If ED_DT.Enabled Then ED_DT.Focus()

Err1:
        If Error_Flag Then
            If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
            result = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' 元のカーソルに戻す
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Opens an edit session. It fetches a dump, fills EDIT_List, and loads the first address
    ''' EDIT_ST into the edit boxes. It returns True only if UPDOWN succeeded and the connection
    ''' check at the end passes. Every path that gets past the first Reset_ESC check ends in the
    ''' shared cleanup.
    ''' </summary>
    Public Function EDIT_ON_EXECUTE() As Boolean

        Dim result As DialogResult
        Dim Reply As String
        Dim Reply1 As String
        Dim x As Short
        Dim LineLen As Short
        Dim i As Short
        Dim Buff_st As String
        Dim Buff_ed As String
        Dim d As String
        Dim h As Short
        Dim g As String
        Dim ofst As String

        Dim match_flg As Boolean = False

        ' 使用している間、カーソルをビジー状態にする
        Me.Cursor = Cursors.WaitCursor

        EDIT_ON_EXECUTE = False
        d = ""
        EDIT_ON.Enabled = False

        If Reset_ESC() = 0 Then
            ' The not-connected message is routed to the buffer-area warning via h = 1. Any other
            ' reset failure is reported as is and returns at once with the controls disabled.
            If tout_err_msg = "110:Can not Connected to NETIMPRESS. 01" Then
                h = 1
                GoTo ErrGoTo1
            Else
                MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                PC_Card(0)

                EDIT_ON.Enabled = True
                EDIT_ON_EXECUTE = False
                ' 元のカーソルに戻す
                Me.Cursor = Cursors.Default
                Exit Function
            End If
        End If

        h = 0

        ' Without an active session nothing is fetched, but the cleanup below still runs.
        If Not Edit_Flag Then
            GoTo Edit_End5
        End If

        Reply1 = "U042" & vbCr & "U" & vbCr


        Reply = Command_SendA(Reply1)

        If Len(Reply) = 0 Then
            h = 1

            GoTo ErrGoTo1

        End If


        ' "%" marks a device-side error. Only EDIT_OFF is re-enabled here; the cleanup sets the
        ' rest.
        If InStr(Reply, "%") <> 0 Then

            Beep()
            EDIT_OFF.Enabled = True


            GoTo Edit_End5
        End If


        '////////////// Hex Line Parse  //////////////////////////

        If oFormat.SelectedIndex = 0 Then
            ' Format 0 is Intel HEX, which ends at the end-of-file record. Otherwise the reply is
            ' S-records, ending at an S9 record.
            LineLen = 45
            ofst = ":00000001FF"
        Else
            LineLen = 44
            ofst = "S9030000FC"
        End If


        i = 1
        ' Buff_ed holds the upper four hex digits of the address. It starts at 0000 until an
        ' extended-address record changes it.
        Buff_ed = "0000"

        x = InStr(Reply, vbLf)
        EDIT_List.Items.Clear()

        While 0 <= 1
            Application.DoEvents()

            ' Splits off one LF-terminated line. The last two characters are dropped as the CR LF
            ' line ending.
            Buff_st = Mid$(Reply, 1, x)
            Reply = Mid$(Reply, x + 1)
            x = InStr(Reply, vbLf)

            Buff_st = Microsoft.VisualBasic.Left$(Buff_st, Len(Buff_st) - 2)
            If InStr(Buff_st, ofst) <> 0 Then
                Exit While
            End If
            If oFormat.SelectedIndex = 0 Then
                ' Type 04 (extended linear address): the 4 digits at chars 10-13 become the upper
                ' address. Round-tripping them through bytes gives an upper-case form. match_flg
                ' later makes UPDOWN upper-case its address too.
                If Mid$(Buff_st, 8, 2) = "04" Then

                    Dim hexString As String = Mid$(Buff_st, 10, 4)
                    Dim numByte As Integer = 0
                    Dim sCnt As Integer = 0
                    Dim hexValue As Integer = System.Convert.ToInt32(hexString, 16)

                    Dim Binary(Len(hexString) / 2 - 1) As Byte

                    For numByte = 1 To Len(hexString) Step 2
                        Binary(sCnt) = CByte("&H" & Mid$(hexString, numByte, 2))
                        sCnt = sCnt + 1
                    Next

                    Buff_ed = BitConverter.ToString(Binary).Replace("-", String.Empty)
                    match_flg = True

                    ' Address records do not produce a row, so they skip the insert and leave i
                    ' unchanged.
                    GoTo Next_Record1
                End If

                If Mid$(Buff_st, 8, 2) = "02" Then
                    ' Type 02 (extended segment): a segment value is multiplied by 16, so the
                    ' upper four digits are "000" plus its first digit. Example: segment 2000
                    ' means base 0x20000 and gives "0002".
                    Buff_ed = "000" & Mid$(Buff_st, 10, 1)
                    GoTo Next_Record1
                End If

                If Mid$(Buff_st, 8, 2) = "01" Then
                    Exit While
                End If


                ' Data record ":LLAAAATT...": the row is the upper address, the 4-digit address at
                ' chars 4-7, two spaces, then LL*2 data characters. Example: ":10123400..." with
                ' Buff_ed 0001 gives "00011234  " followed by 32 hex digits.
                d = Buff_ed & Mid$(Buff_st, 4, 4) & Space$(2) & Mid$(Buff_st, 10, Val("&H" & Mid$(Buff_st, 2, 2)) * 2)
            Else
                ' In S-records the count (chars 3-4) also covers address and checksum. S1, S2 and
                ' S3 carry 2-, 3- and 4-byte addresses, so their data byte counts are count-3, -4
                ' and -5. Each address is padded to 8 digits.
                If Mid$(Buff_st, 2, 1) = "1" Then
                    g = "0000" & Mid$(Buff_st, 5, 4)
                    d = g & Space$(2) & Mid$(Buff_st, 9, (Val("&H" & Mid$(Buff_st, 3, 2)) - 3) * 2)
                End If
                If Mid$(Buff_st, 2, 1) = "2" Then
                    g = "00" & Mid$(Buff_st, 5, 6)
                    d = g & Space$(2) & Mid$(Buff_st, 11, (Val("&H" & Mid$(Buff_st, 3, 2)) - 4) * 2)
                End If
                If Mid$(Buff_st, 2, 1) = "3" Then
                    g = Mid$(Buff_st, 5, 8)
                    d = g & Space$(2) & Mid$(Buff_st, 13, (Val("&H" & Mid$(Buff_st, 3, 2)) - 5) * 2)
                End If
            End If
            ' Because i grows only for inserted rows, this always appends to the end of the list.
            EDIT_List.Items.Insert(i - 1, d)

            Buff_st = Microsoft.VisualBasic.Left$(Buff_st & Space$(100), LineLen - 2) & vbCrLf

            i = i + 1
Next_Record1:
        End While

        Reset_ESC()

        Reply = EDIT_ST & vbCr
        ' Loads the first address into the edit boxes. If that fails, the session controls are
        ' shut off before cleanup.
        If Not UPDOWN(Reply, match_flg) Then
            PC_Card(0)
            GoTo Edit_End6
        End If

        EDIT_ON_EXECUTE = True
ErrGoTo1:
        If h = 1 Then
            result = MessageBox.Show("NETIMPRESS Time Out" & vbCr & vbCr & "Buffer Area Address (FUNC F5) might be broken." & vbCr & vbCr & "Please check Buffer Area Address (FUNC F5).", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            GoTo Edit_End6
        End If

Edit_End5:
Edit_End6:

        'Delay
        Dim i1 As Integer
        For i1 = 1 To 1000
            System.Windows.Forms.Application.DoEvents()
        Next

        ' Only while the socket is in state 7 are the saved E_OLD_ST and E_OLD_ED resent through
        ' FUNC_F5_SEND. In any other state the session is closed and the function returns False.
        If WinSock1(socket_no).CtlState = 7 Then
            If Not FUNC_F5_SEND(E_OLD_ST, E_OLD_ED) Then
                result = MessageBox.Show("NETIMPRESS Time Out" & vbCr & vbCr & "Buffer Area Address (FUNC F5) might be broken." & vbCr & vbCr & "Please check Buffer Area Address (FUNC F5).", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            PC_Card(0)
            EDIT_ON_EXECUTE = False
        End If

        EDIT_ON.Enabled = True
        ' Resyncs the edit controls with the final Edit_Flag, because earlier paths may have
        ' disabled them.
        If Edit_Flag Then
            PC_Card(1)
        Else
            PC_Card(0)
        End If

        ' 元のカーソルに戻す
        Me.Cursor = Cursors.Default

    End Function


    ''' <summary>
    ''' Refreshes EDIT_List from a new dump without touching the session, the edit boxes or the
    ''' socket. An empty reply is reported to command_err in command mode, or in a message box
    ''' otherwise. A "%" reply leaves the list as it was.
    ''' </summary>
    Public Sub EDIT_DISP_ONLY()
        Dim ofst As String
        Dim Reply As String
        Dim Reply1 As String
        Dim x As Short
        Dim i As Short
        Dim Buff_st As String
        Dim d As String
        Dim g As String
        Dim Addr As String
        Dim MaxCnt As Short

        ' 使用している間、カーソルをビジー状態にする
        Me.Cursor = Cursors.WaitCursor

        Reply1 = "U042" & vbCr & "U" & vbCr
        Reply = Command_SendA(Reply1)

        If Reply = "" Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' 元のカーソルに戻す
            Me.Cursor = Cursors.Default
            Exit Sub

        End If

        If InStr(Reply, "%") <> 0 Then
            ' 元のカーソルに戻す
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        '////////////// Hex Line Parse  //////////////////////////

        If oFormat.SelectedIndex = 0 Then
            x = 45
            ofst = ":00000001FF"
        Else
            x = 44
            ofst = "S9030000FC"
        End If

        i = 1

        MaxCnt = CShort(InStr(Reply, vbLf))
        EDIT_List.Items.Clear()

        ' Here d holds the upper address. Unlike EDIT_ON_EXECUTE, a type 04 value is copied as
        ' received, without upper-casing.
        d = "0000"
        While 0 <= 1

            Application.DoEvents()
            Buff_st = Mid$(Reply, 1, MaxCnt)
            Reply = Mid$(Reply, MaxCnt + 1)
            MaxCnt = CShort(InStr(Reply, vbLf))
            Buff_st = Microsoft.VisualBasic.Left$(Buff_st, Len(Buff_st) - 2)

            If InStr(Buff_st, ofst) <> 0 Then Exit While

            ' g is reset for each record, so an S-record of another type inserts an empty row.
            g = ""
            If oFormat.SelectedIndex = 0 Then
                If Mid$(Buff_st, 8, 2) = "04" Then
                    d = Mid$(Buff_st, 10, 4)
                    GoTo Next_Record4
                End If

                If Mid$(Buff_st, 8, 2) = "02" Then
                    d = "000" & Mid$(Buff_st, 10, 1)
                    GoTo Next_Record4
                End If

                If Mid$(Buff_st, 8, 2) = "01" Then
                    Exit While
                End If

                g = d & Mid$(Buff_st, 4, 4) & Space$(2) & Mid$(Buff_st, 10, Val("&H" & Mid$(Buff_st, 2, 2)) * 2)
            Else

                If Mid$(Buff_st, 2, 1) = "1" Then
                    Addr = "0000" & Mid$(Buff_st, 5, 4)
                    g = Addr & Space$(2) & Mid$(Buff_st, 9, (Val("&H" & Mid$(Buff_st, 3, 2)) - 3) * 2)
                End If
                If Mid$(Buff_st, 2, 1) = "2" Then
                    Addr = "00" & Mid$(Buff_st, 5, 6)
                    g = Addr & Space$(2) & Mid$(Buff_st, 11, (Val("&H" & Mid$(Buff_st, 3, 2)) - 4) * 2)
                End If
                If Mid$(Buff_st, 2, 1) = "3" Then
                    Addr = Mid$(Buff_st, 5, 8)
                    g = Addr & Space$(2) & Mid$(Buff_st, 13, (Val("&H" & Mid$(Buff_st, 3, 2)) - 5) * 2)
                End If
            End If
            ' Rows get the same layout as in EDIT_ON_EXECUTE, so DT_DISP and DT_READ can locate
            ' bytes in either listing.
            EDIT_List.Items.Insert(i - 1, g)

            Buff_st = Microsoft.VisualBasic.Left$(Buff_st & Space$(100), x - 2) & vbCrLf

            i = i + 1
Next_Record4:
        End While

        Reset_ESC()

        ' 元のカーソルに戻す
        Me.Cursor = Cursors.Default
    End Sub


End Class

' Provides the target-parameter checks, button and field handling, flash erase-block lookup, and
' end and timeout handling for a send command on this form. CHK_Tgt1 runs its field checks in a
' fixed order, returns a nonzero code for the first failure and shows it in a message box.
' BLOCK_ARA and BLOCK_ARA_SUB turn a hex address into the start or end of the erase block that
' holds it, using the G_BAS/G_BSZ rows. The end and timeout handlers share IRQ_Data, command_mode,
' command_err and tout_err_msg. Every path through them ends with File.FUNC41_EXECUTE_END.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class formRemote
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 0 when every field passes, otherwise a code: 2 TVcc, 3 first address, 4 last
    ''' address, 5 buffer or ROM block, 6 MCU clock, 8 WDT, 9 to 12 CAN IDs. A last-address failure
    ''' (k=4) does not stop the checks after it, so a later failure replaces its code and message.
    ''' </summary>
    Public Function CHK_Tgt1() As Short
        Dim k As Short
        Dim errmsg As String = ""
        Dim i As Integer
        Dim Data0 As Long
        Dim Data1 As Long
        Dim a As DialogResult
        ' Hex fields are parsed by prefixing "&h" and passing the text to CInt64, the same form
        ' used on every address and size below. Data1 is the upper limit FFFFFFFF.
        Data0 = CInt64("&h" & (F_D6_F.Text))
        Data1 = CInt64("&hFFFFFFFF")
        ' Val reads the leading number, so an empty field gives 0 and fails the 0.1 to 4.5 range.
        If Val(TVcc.Text) < 0.1 Or Val(TVcc.Text) > 4.5 Then
            k = 2
            errmsg = "TVcc Threshold"
        ElseIf Data0 > Data1 Then
            k = 3
            errmsg = "Flash ROM First Address"
        Else
            ' The last address must lie between the first address and FFFFFFFF.
            If CInt64("&h" & (F_D6_S.Text)) < Data0 Or CInt64("&h" & (F_D6_S.Text)) > Data1 Then
                k = 4
                errmsg = "Flash ROM Last Address"
            End If
            ' These buffer-area bounds are compared as text against MIN_adr and MAX_adr, and the
            ' first bound must not be above the last.
            If BA_F5_F.Text < MIN_adr Or BA_F5_F.Text > MAX_adr Then
                k = 5
                errmsg = "Buffer Area(FUNC F5) Data"
            ElseIf BA_F5_L.Text < MIN_adr Or BA_F5_L.Text > MAX_adr Then
                k = 5
                errmsg = "Buffer Area(FUNC F5) Data"
            ElseIf BA_F5_F.Text > BA_F5_L.Text Then
                k = 5
                errmsg = "Buffer Area(FUNC F5) Data"
            Else
                ' Checks the 14 ROM block rows. A row with an address needs no size check when its
                ' size is blank or 00000000. A row with a size but no address is an error. The
                ' GoTo statements jump straight to the message at chk_end.
                For i = 0 To 13
                    If G_BAS(i).Text <> "" Then
                        If G_BSZ(i).Text <> "00000000" And G_BSZ(i).Text <> "" Then
                            If i = 0 Then
                                ' Row 0 is accepted if it equals F_D6_F, or F_D6_F plus the first
                                ' 8 characters of erase-block entry 0. For example, with F_D6_F
                                ' 00010000 and an entry starting 00002000, either 00010000 or
                                ' 00012000 passes.
                                If CInt64("&h" & (G_BAS(i).Text)) <> CInt64("&h" & (Microsoft.VisualBasic.Left(M_ParaChr.s_erase_block(i), 8))) + CInt64("&h" & (F_D6_F.Text)) Then
                                    If CInt64("&h" & (G_BAS(i).Text)) <> CInt64("&h" & (F_D6_F.Text)) Then
                                        k = 5
                                        errmsg = "ROM Block Address"
                                        GoTo chk_end
                                    End If
                                Else
                                End If
                            ElseIf G_BAS(i - 1).Text <> "" Then
                                ' Above the previous row, an address is rejected only when it
                                ' matches the erase-block-derived address and that address lies
                                ' past the last address. Any other row must lie inside the range
                                ' from the first address to the last.
                                If CInt64("&h" & (G_BAS(i).Text)) > CInt64("&h" & (G_BAS(i - 1).Text)) Then
                                    If CInt64("&h" & (G_BAS(i).Text)) = (CInt64("&h" & (Microsoft.VisualBasic.Left(M_ParaChr.s_erase_block(i), 8))) + CInt64("&h" & (F_D6_F.Text))) Then
                                        If (CInt64("&h" & (Microsoft.VisualBasic.Left(M_ParaChr.s_erase_block(i), 8))) + CInt64("&h" & (F_D6_F.Text))) > CInt64("&h" & (F_D6_S.Text)) Then
                                            k = 5
                                            errmsg = "ROM Block Address"
                                            GoTo chk_end
                                        End If
                                    Else
                                    End If
                                Else
                                    If CInt64("&h" & (G_BAS(i).Text)) < CInt64("&h" & (F_D6_F.Text)) Or CInt64("&h" & (G_BAS(i).Text)) > CInt64("&h" & (F_D6_S.Text)) Then
                                        k = 5
                                        errmsg = "ROM Block Address"
                                        GoTo chk_end
                                    End If
                                End If
                            Else
                            End If
                            ' The block size must divide the span to the next row. For the last
                            ' filled row it must divide the span to the end of ROM.
                            If i < 13 Then
                                If G_BAS(i + 1).Text = "" Then
                                    If ((CInt64("&h" & (G_BAS(i).Text)) - CInt64("&h" & (G_BAS(0).Text))) + CInt64("&h" & (F_D6_F.Text))) Mod CInt64("&h" & (G_BSZ(i).Text)) <> 0 Then
                                        k = 5
                                        errmsg = "ROM Block Size"
                                        GoTo chk_end
                                    End If
                                ElseIf (CInt64("&h" & (G_BAS(i + 1).Text)) - CInt64("&h" & (G_BAS(i).Text))) Mod CInt64("&h" & (G_BSZ(i).Text)) <> 0 Then
                                    k = 5
                                    errmsg = "ROM Block Size"
                                    GoTo chk_end
                                Else
                                End If
                            Else
                                ' Row 13 is measured inclusively to the last address. Start
                                ' 00010000, last 0001FFFF and size 00001000 give 0x10000 Mod
                                ' 0x1000 = 0, which passes.
                                If (CInt64("&h" & (F_D6_S.Text)) - CInt64("&h" & (G_BAS(i).Text)) + 1) Mod CInt64("&h" & (G_BSZ(i).Text)) <> 0 Then
                                    k = 5
                                    errmsg = "ROM Block Size"
                                    GoTo chk_end
                                End If
                            End If
                        End If
                    ElseIf G_BSZ(i).Text <> "00000000" And G_BSZ(i).Text <> "" Then
                        k = 5
                        errmsg = "ROM Block Address"
                        GoTo chk_end
                    End If
                Next i
                ' The MCU clock must be 0.1 to 99.9 and the WDT period 1 to 200, both read with
                ' Val.
                If Val(MCU_Freq.Text) < 0.1 Or Val(MCU_Freq.Text) > 99.9 Then
                    k = 6
                    errmsg = "MCU Clock Frequency"
                ElseIf Val(WDT.Text) < 1 Or Val(WDT.Text) > 200 Then
                    k = 8
                    errmsg = "WDT Clock Period"
                Else
                    ' Only CAN and CAN-FD check IDs; any other interface type passes here.
                    Select Case TgtInterfaceType.SelectedItem
                        Case "CAN"
                            If (TxCANID.Text = "") Then
                                k = 9
                                errmsg = "TxCANID"
                            ElseIf (Convert.ToUInt32(TxCANID.Text, 16) > 2047) And (TXIDExSet.Checked = False) Or (Convert.ToUInt32(TxCANID.Text, 16) > 536870911) And (TXIDExSet.Checked = True) Then
                                k = 10
                                errmsg = "TxCANID"
                                'Add 06/12/15
                            ElseIf RxCANID.Text = "" Then
                                k = 11
                                errmsg = "RxCANID"
                            ElseIf (Convert.ToUInt32(RxCANID.Text, 16) > 2047) And (RXIDExSet.Checked = False) Or (Convert.ToUInt32(RxCANID.Text, 16) > 536870911) And (RXIDExSet.Checked = True) Then
                                k = 12
                                errmsg = "RxCANID"
                            End If
                            'Add 06/12/18 For CAN-FD
                        Case "CAN-FD"
                            If (TxCANID.Text = "") Then
                                k = 9
                                errmsg = "TxCANID"
                            ElseIf (Convert.ToUInt32(TxCANID.Text, 16) > 2047) And (TXIDExSet.Checked = False) Or (Convert.ToUInt32(TxCANID.Text, 16) > 536870911) And (TXIDExSet.Checked = True) Then
                                k = 10
                                errmsg = "TxCANID"
                            ElseIf (RxCANID.Text = "") Then
                                k = 11
                                errmsg = "RxCANID"
                            ElseIf (Convert.ToUInt32(RxCANID.Text, 16) > 2047) And (RXIDExSet.Checked = False) Or (Convert.ToUInt32(RxCANID.Text, 16) > 536870911) And (RXIDExSet.Checked = True) Then
                                k = 12
                                errmsg = "RxCANID"
                            End If
                            'Add End
                        Case Else
                    End Select
                End If
            End If
        End If


' All failures meet here. Any nonzero k counts as True and triggers the message.
chk_end:
        If k Then a = MessageBox.Show(errmsg & Chr(13) & "Data Error", "Irregal parameter", MessageBoxButtons.OK, MessageBoxIcon.Error)

        CHK_Tgt1 = k
    End Function
    ''' <summary>
    ''' Uses the same convention as CHK_Tgt1: a nonzero result means a message has already been
    ''' shown.
    ''' </summary>
    Public Function CHK_Apl() As Short
        Dim k As Short
        Dim errmsg As String = ""

chk_end:
        If k Then
            Dim a As DialogResult = MessageBox.Show(errmsg & Chr(13) & "Data Error", "Irregal parameter", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        CHK_Apl = k
    End Function
    Public Function CHK_Trsf() As Short
        Dim k As Integer
        Dim errmsg As String = ""

        CHK_Trsf = k
    End Function
    ''' <summary>
    ''' Each edit handler on this form calls iEdit_set after the change, as here.
    ''' </summary>
    Private Sub SUM_MODE_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SUM_MODE.SelectedIndexChanged
        iEdit_set()
    End Sub
    ''' <summary>
    ''' Each flag enables its button when nonzero and disables it when zero. The copy button also
    ''' needs a nonempty C_module and frmTreeView.GetNodeType(Nothing) = 0, otherwise it stays
    ''' disabled whatever disp3 says.
    ''' </summary>
    Public Sub folder_disp(ByRef disp0 As Short, ByRef disp1 As Short, ByRef disp2 As Short, ByRef disp3 As Short, ByRef disp4 As Short, ByRef disp5 As Short)

        If disp0 Then
            Select_YIM_Button.Enabled = True
        Else
            Select_YIM_Button.Enabled = False
        End If
        If disp1 Then
            Create_YIM_Button.Enabled = True
        Else
            Create_YIM_Button.Enabled = False
        End If
        If disp2 Then
            Delete_YIM_Button.Enabled = True
        Else
            Delete_YIM_Button.Enabled = False
        End If
        If C_module.Text <> "" Then
            If frmTreeView.GetNodeType(Nothing) = 0 Then
                If disp3 Then
                    Copy_YIM_Button.Enabled = True
                Else
                    Copy_YIM_Button.Enabled = False
                End If
            Else
                Copy_YIM_Button.Enabled = False
            End If
        Else
            Copy_YIM_Button.Enabled = False
        End If
        If disp4 Then
            Load_YIM_Button.Enabled = True
        Else
            Load_YIM_Button.Enabled = False
        End If
        If disp5 Then
            Save_YIM_Button.Enabled = True
        Else
            Save_YIM_Button.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' A value of 0 disables this group and 1 enables it. Any other value leaves the controls
    ''' unchanged, as in the next three routines.
    ''' </summary>
    Public Sub obj_disp(ByRef disp As Short)

        Select Case disp
            Case 0
                FUNC_41.Enabled = False
                FUNC_42.Enabled = False
                ld_chk.Enabled = False
            Case 1
                FUNC_41.Enabled = True
                FUNC_42.Enabled = True
                ld_chk.Enabled = True
        End Select
    End Sub
    Public Sub bdl_disp(ByRef disp As Short)

        Select Case disp
            Case 0
                Command4.Enabled = False
                Command5.Enabled = False
                Command13_ALL.Enabled = False
                Command13_Single.Enabled = False
            Case 1
                Command4.Enabled = True
                Command5.Enabled = True
                Command13_ALL.Enabled = True
                Command13_Single.Enabled = True
        End Select
    End Sub
    Public Sub prm_disp(ByRef disp As Short)

        Select Case disp
            Case 0
                FUNC_61.Enabled = False
                FUNC_62.Enabled = False
            Case 1
                FUNC_61.Enabled = True
                FUNC_62.Enabled = True
        End Select
    End Sub
    Public Sub def_disp(ByRef disp As Short)

        Select Case disp
            Case 0
                Command6.Enabled = False
                Command10.Enabled = False
            Case 1
                Command6.Enabled = True
                Command10.Enabled = True
        End Select
    End Sub
    Private Sub TVcc_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TVcc.TextChanged
        ' Typing ".5" becomes "0.5", and the caret moves to position 2 just after "0.". Setting
        ' Text raises this event again, but the text then starts with "0", so it does not repeat.
        If Mid(TVcc.Text, 1, 1) = "." Then
            TVcc.Text = "0" & TVcc.Text
            TVcc.SelectionStart = 2
        End If
        iEdit_set()
    End Sub
    ''' <summary>
    ''' A second "." is refused by zeroing KeyAscii when the text already has one. data3_chk then
    ''' filters the key, and a result of 0 marks the event handled so the character is dropped.
    ''' </summary>
    Private Sub TVcc_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TVcc.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If (KeyAscii = 46) Then
            Dim i As Integer
            Dim xlen As Integer = Len(TVcc.Text)
            For i = 1 To xlen
                If Mid(TVcc.Text, i, 1) = "." Then
                    KeyAscii = 0
                End If
            Next
        End If
        KeyAscii = data3_chk(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub TVcc_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TVcc.Leave
        ' Val normalises the text on leaving the field, and whole numbers get ".0" added. For
        ' example, "03.50" becomes "3.5", "4" becomes "4.0", and an empty field becomes "0.0".
        TVcc.Text = Val(TVcc.Text)
        If InStr(TVcc.Text, ".") = 0 Then TVcc.Text = TVcc.Text & ".0"
    End Sub
    Private Sub UP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UP.Click
        Dim strwork As String
        Dim res As DialogResult

        ' addr_set blocks re-entry while an UP request is running, and a nonzero command_mode
        ' means another command is busy.
        If addr_set = 1 Then Exit Sub
        If command_mode Then
            res = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            addr_set = 1
            ' A value of -1 is not greater than 0, so end and timeout handlers run while it is set
            ' take their message-box branch. Both flags are cleared after UPDOWN returns.
            command_mode = -1
            strwork = " "
            UPDOWN(strwork, False)
            Me.Cursor = System.Windows.Forms.Cursors.Default
            command_mode = 0
            addr_set = 0
        End If
    End Sub
    Private Sub Verify_MODE_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Verify_MODE.SelectedIndexChanged
        iEdit_set()
    End Sub
    Private Sub WDT_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles WDT.TextChanged
        iEdit_set()
    End Sub

    Public Sub Ope_Unlock()
        HD_To_Save.Enabled = True
        ALL_SEND.Enabled = True
        CANCEL.Enabled = True
    End Sub
    ''' <summary>
    ''' Returns the start (FR "F") or end (any other FR) of the erase block holding the 8-digit hex
    ''' address data. Addresses are compared as text, which orders hex values correctly only when
    ''' both sides share width and letter case.
    ''' </summary>
    Public Function BLOCK_ARA(ByRef data As String, ByRef FR As String) As String
        Dim retdata As String = ""
        Dim ar_c As Integer

        ' ar_c is still 0 here. With no block rows, or with data outside the ROM range, the whole
        ' range's first or last address is returned.
        If G_BAS(ar_c).Text = "" And G_BSZ(ar_c).Text = "" Then
            If FR = "F" Then retdata = F_D6_F.Text Else retdata = F_D6_S.Text
        ElseIf data >= F_D6_F.Text And data <= F_D6_S.Text Then
            ' A blank row ends the table and gives the whole range. An exact match on a row start
            ' gives that row's start or end. An address between this row and the next, or past the
            ' last filled row, is handed to BLOCK_ARA_SUB.
            For ar_c = 0 To 13
                If G_BAS(ar_c).Text = "" Then
                    If FR = "F" Then retdata = F_D6_F.Text Else retdata = F_D6_S.Text
                    Exit For
                ElseIf ar_c < 13 Then
                    If data = G_BAS(ar_c).Text Then
                        ' The end is start plus size minus 1, padded to 8 hex digits. For example,
                        ' 00010000 with size 00001000 gives 00010FFF.
                        If FR = "F" Then retdata = G_BAS(ar_c).Text Else retdata = Microsoft.VisualBasic.Right(("00000000" & Hex((CInt64("&h" & (G_BAS(ar_c).Text)) + CInt64("&h" & (G_BSZ(ar_c).Text)) - 1))), 8)
                        Exit For
                    ElseIf data > G_BAS(ar_c).Text Then
                        If data < G_BAS(ar_c + 1).Text Or G_BAS(ar_c + 1).Text = "" Then
                            retdata = BLOCK_ARA_SUB(data, G_BAS(ar_c).Text, G_BSZ(ar_c).Text, FR)
                            Exit For
                        End If
                    End If
                Else
                    retdata = BLOCK_ARA_SUB(data, G_BAS(ar_c).Text, G_BSZ(ar_c).Text, FR)
                    Exit For
                End If
            Next ar_c
        Else
            If FR = "F" Then retdata = F_D6_F.Text Else retdata = F_D6_S.Text
        End If
        BLOCK_ARA = retdata
    End Function
    ''' <summary>
    ''' Steps f_add from start in b_size units until it passes cur. It then steps back one unit for
    ''' the block start, or one address for the block end. hexToDec accepts text with or without a
    ''' leading "&amp;H", and decToHex gives 8 uppercase digits.
    ''' </summary>
    Public Function BLOCK_ARA_SUB(ByRef cur As String, ByRef start As String, ByRef size_Renamed As String, ByRef FR As String) As String
        Dim f_add As ULong
        Dim b_size As UInteger
        Dim cur_i As UInteger
        Dim decToHex As Func(Of UInt32, String) = Function(v As UInt32) v.ToString("X8") ' decToHex = 16進数文字列へ変換 
        Dim hexToDec As Func(Of String, UInt32) = Function(hexStr As String)       ' hexToDec = 10進数へ変換
                                                      Dim h = hexStr
                                                      If h.StartsWith("&H", StringComparison.OrdinalIgnoreCase) Then
                                                          h = h.Substring(2)
                                                      End If
                                                      Return Convert.ToUInt32(h, 16)
                                                  End Function
        cur_i = hexToDec(cur)
        If start = "" Then
            f_add = 0
        Else
            f_add = hexToDec(start)
        End If
        b_size = hexToDec(size_Renamed)
        ' With cur 00012345, start 00010000 and size 1000, f_add runs 10000, 11000, 12000, 13000
        ' and stops there. "F" gives 00012000 and the end gives 00012FFF. A size of 0 stops the
        ' loop at once.
        Do
            If cur_i < f_add Or b_size = 0 Then
                Exit Do
            End If
            f_add = f_add + b_size
        Loop
        If FR = "F" Then
            f_add = f_add - b_size
        Else
            f_add = f_add - hexToDec("00000001")
        End If
        BLOCK_ARA_SUB = decToHex(CUInt(f_add))
    End Function
    ''' <summary>
    ''' Called when a reply has arrived: it acknowledges with "@" and records any error text. It
    ''' always calls File.FUNC41_EXECUTE_END, including when a runtime error sends control to the
    ''' handler below.
    ''' </summary>
    Public Sub Pro_bin_Send_End()
        Const LF As Short = 1
        Const AT_CODE As String = "@"
        Dim s As String
        Dim sres1 As Boolean
        Dim a As DialogResult
        Dim Wait_set As Boolean

        On Error GoTo Pro_bin_Send_End_err

        ' The reply is copied to s and the shared buffer emptied before the acknowledgement is
        ' sent.
        s = IRQ_Data
        IRQ_Data = ""
        Wait_set = True
        sres1 = Send(LF, AT_CODE)
        If InStr(s, "[D]") <> 0 Then Dummy_Cmd_Flag = True
        ' Text before the first "%" is the error message, so "ABC%..." gives "ABC". With
        ' command_mode above 0 it is only stored in command_err; otherwise the user also hears a
        ' beep and sees it.
        If InStr(s, "%") Then
            If command_mode > 0 Then
                command_err = Microsoft.VisualBasic.Left(s, InStr(s, "%") - 1)
            Else
                Beep()
                a = MessageBox.Show(Microsoft.VisualBasic.Left(s, InStr(s, "%") - 1), "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                command_err = Microsoft.VisualBasic.Left(s, InStr(s, "%") - 1)
            End If
            ' Pauses 500 ms before Reset_ESC; Pro_Send_End makes the same call without the pause.
            System.Threading.Thread.Sleep(500) 'Upd 2007/02/16
            Reset_ESC()
        End If
        File.FUNC41_EXECUTE_END()
        Exit Sub

Pro_bin_Send_End_err:
        ' Any runtime error is reported as the stored timeout message, or the default text if none
        ' is stored.
        If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            a = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            command_err = tout_err_msg
        End If
        File.FUNC41_EXECUTE_END()
    End Sub
    ''' <summary>
    ''' Timer1 is stopped first so the timeout is not reported twice. Unlike Pro_Send_Timeout, this
    ''' always replaces tout_err_msg with the default text.
    ''' </summary>
    Public Sub Pro_bin_Send_Timeout()
        Dim a As DialogResult

        Timer1.Enabled = False
        tout_err_msg = "111:NETIMPRESS Time Out 01"
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            a = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            command_err = tout_err_msg
        End If
        File.FUNC41_EXECUTE_END()
        ' Clears the reply buffer after the error is reported, so a late reply is not read as this
        ' command's result.
        IRQ_Data = ""
    End Sub
    ''' <summary>
    ''' Follows the same steps as Pro_bin_Send_End, except that Reset_ESC follows an error reply
    ''' without the 500 ms pause.
    ''' </summary>
    Public Sub Pro_Send_End()
        Const LF As Short = 1
        Const AT_CODE As String = "@"
        Dim s As String
        Dim sres1 As Boolean
        Dim a As DialogResult
        Dim Wait_set As Boolean

        On Error GoTo Pro_Send_End_err

        s = IRQ_Data
        IRQ_Data = ""
        Wait_set = True
        sres1 = Send(LF, AT_CODE)
        If InStr(s, "[D]") <> 0 Then Dummy_Cmd_Flag = True
        If InStr(s, "%") Then
            If command_mode > 0 Then
                command_err = Microsoft.VisualBasic.Left(s, InStr(s, "%") - 1)
            Else
                Beep()
                a = MessageBox.Show(Microsoft.VisualBasic.Left(s, InStr(s, "%") - 1), "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                command_err = Microsoft.VisualBasic.Left(s, InStr(s, "%") - 1)
            End If
            Reset_ESC()
        End If
        File.FUNC41_EXECUTE_END()
        Exit Sub

Pro_Send_End_err:
        If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            a = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            command_err = tout_err_msg
        End If
        File.FUNC41_EXECUTE_END()
    End Sub
    Public Sub Pro_Send_Timeout()
        Dim a As DialogResult

        Timer1.Enabled = False
        ' Keeps a timeout message already set elsewhere and uses the default text only when none
        ' is set.
        If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            a = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            command_err = tout_err_msg
        End If
        File.FUNC41_EXECUTE_END()
        IRQ_Data = ""
    End Sub
End Class

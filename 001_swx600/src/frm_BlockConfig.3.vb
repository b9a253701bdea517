' Sets up and validates the block-configuration dialog. Init_Func fills fourteen rows of per-block
' text boxes from existing values, attaches their input events, lays out the columns and can
' narrow the form to two columns. key_chk reduces typed key codes to hexadecimal digits or
' backspace. data_chk and data_chk_BAS walk the same rows to check that block bases rise from the
' flash start, stay inside the flash range and are covered exactly by their block sizes. Both
' checks read the BC_ arrays and the two flash address fields, so Init_Func must run first to fill
' them, and each check stops at the first failed rule with one message box and a False result.
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class frm_BlockConfig
    Inherits Form

    ''' <summary>
    ''' Text values are copied into the rows before any handler is attached, so the copying does not
    ''' reach the handlers added here. Attaching them first would run each TextChanged handler once
    ''' per filled box during startup.
    ''' </summary>
    Private Sub Init_Func()

        ' The flash first and last address boxes start as copies of Remote's fields, and every
        ' later check in this code reads these copies rather than Remote.
        BC_F_D6_F.Text = Remote.F_D6_F.Text
        BC_F_D6_S.Text = Remote.F_D6_S.Text

        ' ReDim with an upper bound of 13 gives 14 slots, indices 0 to 13, one per block row. Each
        ' array maps a row index to its designer text box, so loops can reach a column by index.
        ReDim BC_G_STS(13)
        BC_G_STS(0) = _G_STS_0 : BC_G_STS(1) = _G_STS_1
        BC_G_STS(2) = _G_STS_2 : BC_G_STS(3) = _G_STS_3
        BC_G_STS(4) = _G_STS_4 : BC_G_STS(5) = _G_STS_5
        BC_G_STS(6) = _G_STS_6 : BC_G_STS(7) = _G_STS_7
        BC_G_STS(8) = _G_STS_8 : BC_G_STS(9) = _G_STS_9
        BC_G_STS(10) = _G_STS_10 : BC_G_STS(11) = _G_STS_11
        BC_G_STS(12) = _G_STS_12 : BC_G_STS(13) = _G_STS_13
        ReDim BC_G_RSZ(13)
        BC_G_RSZ(0) = _G_RSZ_0 : BC_G_RSZ(1) = _G_RSZ_1
        BC_G_RSZ(2) = _G_RSZ_2 : BC_G_RSZ(3) = _G_RSZ_3
        BC_G_RSZ(4) = _G_RSZ_4 : BC_G_RSZ(5) = _G_RSZ_5
        BC_G_RSZ(6) = _G_RSZ_6 : BC_G_RSZ(7) = _G_RSZ_7
        BC_G_RSZ(8) = _G_RSZ_8 : BC_G_RSZ(9) = _G_RSZ_9
        BC_G_RSZ(10) = _G_RSZ_10 : BC_G_RSZ(11) = _G_RSZ_11
        BC_G_RSZ(12) = _G_RSZ_12 : BC_G_RSZ(13) = _G_RSZ_13
        ReDim BC_G_BAS(13)
        BC_G_BAS(0) = _G_BAS_0 : BC_G_BAS(1) = _G_BAS_1
        BC_G_BAS(2) = _G_BAS_2 : BC_G_BAS(3) = _G_BAS_3
        BC_G_BAS(4) = _G_BAS_4 : BC_G_BAS(5) = _G_BAS_5
        BC_G_BAS(6) = _G_BAS_6 : BC_G_BAS(7) = _G_BAS_7
        BC_G_BAS(8) = _G_BAS_8 : BC_G_BAS(9) = _G_BAS_9
        BC_G_BAS(10) = _G_BAS_10 : BC_G_BAS(11) = _G_BAS_11
        BC_G_BAS(12) = _G_BAS_12 : BC_G_BAS(13) = _G_BAS_13
        ReDim BC_G_BSZ(13)
        BC_G_BSZ(0) = _G_BSZ_0 : BC_G_BSZ(1) = _G_BSZ_1
        BC_G_BSZ(2) = _G_BSZ_2 : BC_G_BSZ(3) = _G_BSZ_3
        BC_G_BSZ(4) = _G_BSZ_4 : BC_G_BSZ(5) = _G_BSZ_5
        BC_G_BSZ(6) = _G_BSZ_6 : BC_G_BSZ(7) = _G_BSZ_7
        BC_G_BSZ(8) = _G_BSZ_8 : BC_G_BSZ(9) = _G_BSZ_9
        BC_G_BSZ(10) = _G_BSZ_10 : BC_G_BSZ(11) = _G_BSZ_11
        BC_G_BSZ(12) = _G_BSZ_12 : BC_G_BSZ(13) = _G_BSZ_13
        ReDim BC_G_MTY(13)

        BC_G_MTY(0) = _G_MTY_0 : BC_G_MTY(1) = _G_MTY_1
        BC_G_MTY(2) = _G_MTY_2 : BC_G_MTY(3) = _G_MTY_3
        BC_G_MTY(4) = _G_MTY_4 : BC_G_MTY(5) = _G_MTY_5
        BC_G_MTY(6) = _G_MTY_6 : BC_G_MTY(7) = _G_MTY_7
        BC_G_MTY(8) = _G_MTY_8 : BC_G_MTY(9) = _G_MTY_9
        BC_G_MTY(10) = _G_MTY_10 : BC_G_MTY(11) = _G_MTY_11
        BC_G_MTY(12) = _G_MTY_12 : BC_G_MTY(13) = _G_MTY_13

        ' Each column is seeded row for row from the matching G_ array, so those arrays need at
        ' least 14 elements already set.
        For Cnt As Integer = 0 To 13
            BC_G_STS(Cnt).Text = G_STS(Cnt).Text
            BC_G_RSZ(Cnt).Text = G_RSZ(Cnt).Text
            BC_G_BAS(Cnt).Text = G_BAS(Cnt).Text
            BC_G_BSZ(Cnt).Text = G_BSZ(Cnt).Text
            BC_G_MTY(Cnt).Text = G_MTY(Cnt).Text
        Next Cnt

        ' The base, size, STS and RSZ boxes get TextChanged, KeyPress and Leave handlers, while
        ' the MTY boxes get only TextChanged, so no key filtering or leave handling is attached to
        ' that column here. One handler serves all 14 boxes of a column, so it must tell rows
        ' apart by its sender.
        For Cnt As Integer = 0 To 13
            AddHandler BC_G_STS(Cnt).TextChanged, AddressOf BC_G_STS_TextChanged
            AddHandler BC_G_STS(Cnt).KeyPress, AddressOf BC_G_STS_KeyPress
            AddHandler BC_G_STS(Cnt).Leave, AddressOf BC_G_STS_Leave

            AddHandler BC_G_RSZ(Cnt).TextChanged, AddressOf BC_G_RSZ_TextChanged
            AddHandler BC_G_RSZ(Cnt).KeyPress, AddressOf BC_G_RSZ_KeyPress
            AddHandler BC_G_RSZ(Cnt).Leave, AddressOf BC_G_RSZ_Leave

            AddHandler BC_G_BAS(Cnt).TextChanged, AddressOf BC_G_BAS_TextChanged
            AddHandler BC_G_BAS(Cnt).KeyPress, AddressOf BC_G_BAS_KeyPress
            AddHandler BC_G_BAS(Cnt).Leave, AddressOf BC_G_BAS_Leave

            AddHandler BC_G_BSZ(Cnt).TextChanged, AddressOf BC_G_BSZ_TextChanged
            AddHandler BC_G_BSZ(Cnt).KeyPress, AddressOf BC_G_BSZ_KeyPress
            AddHandler BC_G_BSZ(Cnt).Leave, AddressOf BC_G_BSZ_Leave

            AddHandler BC_G_MTY(Cnt).TextChanged, AddressOf BC_G_MTY_TextChanged

        Next Cnt


        ' The base column and its header are forced visible because the Select below hides only
        ' other columns.
        Label28.Visible = True
        _G_BAS_0.Visible = True : _G_BAS_1.Visible = True
        _G_BAS_2.Visible = True : _G_BAS_3.Visible = True
        _G_BAS_4.Visible = True : _G_BAS_5.Visible = True
        _G_BAS_6.Visible = True : _G_BAS_7.Visible = True
        _G_BAS_8.Visible = True : _G_BAS_9.Visible = True
        _G_BAS_10.Visible = True : _G_BAS_11.Visible = True
        _G_BAS_12.Visible = True : _G_BAS_13.Visible = True

        ' Columns run left to right as base (x 67), size (145), STS (227), RSZ (311) and MTY
        ' (394). Rows step 16 pixels from y 42, so row 13 sits at 42 + 13 × 16 = 250. Moving a row
        ' means changing all five columns together to keep them aligned.
        Label28.Location = New Point(67, 10)
        _G_BAS_0.Location = New Point(67, 42) : _G_BAS_1.Location = New Point(67, 58)
        _G_BAS_2.Location = New Point(67, 74) : _G_BAS_3.Location = New Point(67, 90)
        _G_BAS_4.Location = New Point(67, 106) : _G_BAS_5.Location = New Point(67, 122)
        _G_BAS_6.Location = New Point(67, 138) : _G_BAS_7.Location = New Point(67, 154)
        _G_BAS_8.Location = New Point(67, 170) : _G_BAS_9.Location = New Point(67, 186)
        _G_BAS_10.Location = New Point(67, 202) : _G_BAS_11.Location = New Point(67, 218)
        _G_BAS_12.Location = New Point(67, 234) : _G_BAS_13.Location = New Point(67, 250)

        Label21.Location = New Point(229, 10)
        _G_STS_0.Location = New Point(227, 42) : _G_STS_1.Location = New Point(227, 58)
        _G_STS_2.Location = New Point(227, 74) : _G_STS_3.Location = New Point(227, 90)
        _G_STS_4.Location = New Point(227, 106) : _G_STS_5.Location = New Point(227, 122)
        _G_STS_6.Location = New Point(227, 138) : _G_STS_7.Location = New Point(227, 154)
        _G_STS_8.Location = New Point(227, 170) : _G_STS_9.Location = New Point(227, 186)
        _G_STS_10.Location = New Point(227, 202) : _G_STS_11.Location = New Point(227, 218)
        _G_STS_12.Location = New Point(227, 234) : _G_STS_13.Location = New Point(227, 250)

        Label22.Location = New Point(143, 9)
        _G_BSZ_0.Location = New Point(145, 42) : _G_BSZ_1.Location = New Point(145, 58)
        _G_BSZ_2.Location = New Point(145, 74) : _G_BSZ_3.Location = New Point(145, 90)
        _G_BSZ_4.Location = New Point(145, 106) : _G_BSZ_5.Location = New Point(145, 122)
        _G_BSZ_6.Location = New Point(145, 138) : _G_BSZ_7.Location = New Point(145, 154)
        _G_BSZ_8.Location = New Point(145, 170) : _G_BSZ_9.Location = New Point(145, 186)
        _G_BSZ_10.Location = New Point(145, 202) : _G_BSZ_11.Location = New Point(145, 218)
        _G_BSZ_12.Location = New Point(145, 234) : _G_BSZ_13.Location = New Point(145, 250)

        Label2.Location = New Point(314, 9)
        _G_RSZ_0.Location = New Point(311, 42) : _G_RSZ_1.Location = New Point(311, 58)
        _G_RSZ_2.Location = New Point(311, 74) : _G_RSZ_3.Location = New Point(311, 90)
        _G_RSZ_4.Location = New Point(311, 106) : _G_RSZ_5.Location = New Point(311, 122)
        _G_RSZ_6.Location = New Point(311, 138) : _G_RSZ_7.Location = New Point(311, 154)
        _G_RSZ_8.Location = New Point(311, 170) : _G_RSZ_9.Location = New Point(311, 186)
        _G_RSZ_10.Location = New Point(311, 202) : _G_RSZ_11.Location = New Point(311, 218)
        _G_RSZ_12.Location = New Point(311, 234) : _G_RSZ_13.Location = New Point(311, 250)

        Label1.Location = New Point(380, 18)
        _G_MTY_0.Location = New Point(394, 42) : _G_MTY_1.Location = New Point(394, 58)
        _G_MTY_2.Location = New Point(394, 74) : _G_MTY_3.Location = New Point(394, 90)
        _G_MTY_4.Location = New Point(394, 106) : _G_MTY_5.Location = New Point(394, 122)
        _G_MTY_6.Location = New Point(394, 138) : _G_MTY_7.Location = New Point(394, 154)
        _G_MTY_8.Location = New Point(394, 170) : _G_MTY_9.Location = New Point(394, 186)
        _G_MTY_10.Location = New Point(394, 202) : _G_MTY_11.Location = New Point(394, 218)
        _G_MTY_12.Location = New Point(394, 234) : _G_MTY_13.Location = New Point(394, 250)

        ' The 490-pixel width fits all five columns, and the narrowed case below overrides these
        ' sizes.
        Me.Size = New Size(490, 449)
        Frame2.Size = New Size(458, 286)
        btn_OK.Location = New Point(222, 379)
        btn_Reset.Location = New Point(307, 379)
        btn_Cancel.Location = New Point(389, 379)

        ' Convert.ToInt32 with base 16 parses s_mem_type as hexadecimal and throws if the text is
        ' not valid hex, which ends Init_Func before SettingFlg is cleared.
        Dim DIP_SW As Integer
        DIP_SW = Convert.ToInt32(M_ParaChr.s_mem_type, 16)
        RSZ_Show = DIP_SW And 0

        ' Case 0 keeps only the base and size columns: it hides the STS, RSZ and MTY boxes with
        ' their headers and shrinks the form and frame to fit. Any other value leaves the full
        ' layout as set above.
        Select Case RSZ_Show
            Case 0
                Label21.Visible = False
                _G_STS_0.Visible = False
                _G_STS_1.Visible = False
                _G_STS_2.Visible = False
                _G_STS_3.Visible = False
                _G_STS_4.Visible = False
                _G_STS_5.Visible = False
                _G_STS_6.Visible = False
                _G_STS_7.Visible = False
                _G_STS_8.Visible = False
                _G_STS_9.Visible = False
                _G_STS_10.Visible = False
                _G_STS_11.Visible = False
                _G_STS_12.Visible = False
                _G_STS_13.Visible = False

                Label2.Visible = False
                _G_RSZ_0.Visible = False
                _G_RSZ_1.Visible = False
                _G_RSZ_2.Visible = False
                _G_RSZ_3.Visible = False
                _G_RSZ_4.Visible = False
                _G_RSZ_5.Visible = False
                _G_RSZ_6.Visible = False
                _G_RSZ_7.Visible = False
                _G_RSZ_8.Visible = False
                _G_RSZ_9.Visible = False
                _G_RSZ_10.Visible = False
                _G_RSZ_11.Visible = False
                _G_RSZ_12.Visible = False
                _G_RSZ_13.Visible = False

                Label1.Visible = False
                _G_MTY_0.Visible = False
                _G_MTY_1.Visible = False
                _G_MTY_2.Visible = False
                _G_MTY_3.Visible = False
                _G_MTY_4.Visible = False
                _G_MTY_5.Visible = False
                _G_MTY_6.Visible = False
                _G_MTY_7.Visible = False
                _G_MTY_8.Visible = False
                _G_MTY_9.Visible = False
                _G_MTY_10.Visible = False
                _G_MTY_11.Visible = False
                _G_MTY_12.Visible = False
                _G_MTY_13.Visible = False
                Me.Size = New Size(245, 449)
                Frame2.Size = New Size(218, 286)
                ' The buttons shift by different amounts: OK moves from 222 to 2, Reset from 307
                ' to 82 and Cancel from 389 to 159, which keeps them inside the 245-wide form.
                btn_OK.Left -= 220 : btn_Reset.Left -= 225 : btn_Cancel.Left -= 230

        End Select

        ' The flag is cleared only after every row is filled, wired and laid out.
        Me.SettingFlg = False
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Filters a typed character code down to a hexadecimal digit or backspace (8). It rewrites the
    ''' ByRef Key and also returns the same value, so a KeyPress caller can use either, and 0 means
    ''' the key is rejected.
    ''' </summary>
    Public Function key_chk(ByRef Key As Short) As Short
        Dim str As String
        ' UCase lets a–f pass the A–F range test below, but the key code itself is still lowercase
        ' at this point.
        str = UCase(Chr(Key))
        If (str >= "0" And str <= "9") Or (str >= "A" And str <= "F") Or Key = 8 Then
            ' Lowercase a–f (&H61–&H66) become A–F by subtracting &H20, so 'b' (&H62) becomes 'B'
            ' (&H42). Digits, uppercase letters and backspace pass through unchanged.
            If Key >= &H61 And Key <= &H66 Then
                Key = Key - &H20
            End If
        Else
            ' Any other key, such as 'g' or a space, becomes 0.
            Key = 0
        End If
        key_chk = Key
    End Function
    ''' <summary>
    ''' Validates the flash range and then the 14 block rows in order, and returns True only if
    ''' every row passes. The error numbers only mark that a rule failed; the message shows MSG, not
    ''' the number.
    ''' </summary>
    Public Function data_chk() As Boolean
        Dim err_no As Short
        Dim MSG As String
        Dim res As DialogResult
        Dim FlashRom_1 As Long
        Dim FlashRom_2 As Long
        Dim wkLong As Long

        ' The address boxes are read as hex by adding an &H prefix, so non-hex text makes the
        ' conversion throw instead of reaching the error message.
        FlashRom_1 = CLng("&H" & BC_F_D6_F.Text)
        FlashRom_2 = CLng("&HFFFFFFFF")
        data_chk = True
        MSG = ""
        ' The first address must not exceed the upper bound set on the line above.
        If FlashRom_1 > FlashRom_2 Then         'FLASH ROM First Address check
            err_no = 3
            MSG = "Flash ROM First Address"
            GoTo BC_data_chk_Err
        End If

        ' The last address must lie between the first address and the same upper bound, so a first
        ' address of 00010000 with a last address of 0000FFFF fails here.
        If CLng("&H" & BC_F_D6_S.Text) < FlashRom_1 Or CLng("&H" & BC_F_D6_S.Text) > FlashRom_2 Then        'FLASH ROM Last Address check
            err_no = 4
            MSG = "Flash ROM Last Address"
            GoTo BC_data_chk_Err
        End If
        ' Every row after row 0 that has a base also needs a base in the row above, so the filled
        ' rows must form an unbroken run starting at row 0. Empty rows may only follow that run.
        For Cnt As Integer = 0 To 13
            If BC_G_BAS(Cnt).Text <> "" Then
                If BC_G_BSZ(Cnt).Text <> "00000000" And BC_G_BSZ(Cnt).Text <> "" Then
                    If Cnt = 0 Then
                        ' Row 0's base must equal either the flash first address or that address
                        ' plus the offset in the first 8 characters of s_erase_block(0). With a
                        ' first address of 00010000 and an offset of 00002000, only 00010000 or
                        ' 00012000 pass. The empty Then and ElseIf branches mean the base is
                        ' accepted.
                        If CInt64("&H" & BC_G_BAS(Cnt).Text) = CInt64("&H" & Strings.Left(M_ParaChr.s_erase_block(Cnt), 8)) + CInt64("&H" & BC_F_D6_F.Text) Then
                        ElseIf CInt64("&H" & BC_G_BAS(Cnt).Text) = CInt64("&H" & BC_F_D6_F.Text) Then
                        Else
                            err_no = 5
                            MSG = "ROM Block Address"
                            GoTo BC_data_chk_Err
                        End If
                    Else
                        ' A later row needs a base in the row above, and its own base must be
                        ' strictly greater, so bases rise row by row.
                        If BC_G_BAS(Cnt - 1).Text <> "" Then
                            If CInt64("&H" & BC_G_BAS(Cnt).Text) > CInt64("&H" & BC_G_BAS(Cnt - 1).Text) Then
                                ' A base equal to this row's s_erase_block offset plus the first
                                ' address is accepted if that sum does not pass the last address.
                                ' Any other base must simply lie between the first and last
                                ' addresses.
                                If CInt64("&H" & BC_G_BAS(Cnt).Text) = CInt64("&H" & Strings.Left(M_ParaChr.s_erase_block(Cnt), 8)) + CInt64("&H" & BC_F_D6_F.Text) Then
                                    If CInt64("&H" & Strings.Left(M_ParaChr.s_erase_block(Cnt), 8)) + CInt64("&H" & BC_F_D6_F.Text) > CInt64("&H" & BC_F_D6_S.Text) Then
                                        err_no = 5
                                        MSG = "ROM Block Address"
                                        GoTo BC_data_chk_Err
                                    End If
                                Else
                                    If CInt64("&H" & BC_G_BAS(Cnt).Text) < CInt64("&H" & BC_F_D6_F.Text) Or CInt64("&H" & BC_G_BAS(Cnt).Text) > CInt64("&H" & BC_F_D6_S.Text) Then
                                        err_no = 5
                                        MSG = "ROM Block Address"
                                        GoTo BC_data_chk_Err
                                    End If
                                End If
                            Else
                                err_no = 5
                                MSG = "ROM Block Address"
                                GoTo BC_data_chk_Err
                            End If
                        Else
                            err_no = 5
                            MSG = "ROM Block Address"
                            GoTo BC_data_chk_Err
                        End If
                    End If
                    ' The size check depends on what follows this row: a next row with a base, no
                    ' next base (this is the last filled row), or row 13, which has no next row.
                    If Cnt < 13 Then
                        If BC_G_BAS(Cnt + 1).Text <> "" Then
                            ' The block must end at or before the next base, and the gap to that
                            ' base must be a whole number of blocks. For example, base 00010000,
                            ' size 00000400 and next base 00011000 give an end of 00010400 and a
                            ' gap where 1000 mod 400 = 0, so the row passes; a next base of
                            ' 00010A00 leaves A00 mod 400 = 200 and fails.
                            If CInt64("&H" & BC_G_BAS(Cnt).Text) + CInt64("&H" & BC_G_BSZ(Cnt).Text) > CInt64("&H" & BC_G_BAS(Cnt + 1).Text) Then
                                err_no = 5
                                MSG = "ROM Block Size"
                                GoTo BC_data_chk_Err
                            End If
                            ' The subtraction turns both &H strings into numbers before CLng, and
                            ' the remainder shows whether the gap divides evenly.
                            wkLong = CLng(("&H" & BC_G_BAS(Cnt + 1).Text) - ("&H" & BC_G_BAS(Cnt).Text)) Mod CInt64("&H" & BC_G_BSZ(Cnt).Text)
                            If wkLong <> 0 Then
                                err_no = 5
                                MSG = "ROM Block Size"
                                GoTo BC_data_chk_Err
                            End If
                        Else
                            ' For the last filled row, the block end is shifted back by row 0's
                            ' offset from the flash start (row 0 base minus first address) before
                            ' it is compared with the last address. Example: first 00000000, last
                            ' 0000FFFF, row 0 base 00000000, this base 00008000 and size 00004000
                            ' give an end of 0000BFFF, which is in range.
                            If (CInt64("&H" & BC_G_BAS(Cnt).Text) + CInt64("&H" & BC_G_BSZ(Cnt).Text) - 1 - (CInt64("&H" & BC_G_BAS(0).Text) - CInt64("&H" & BC_F_D6_F.Text))) > CInt64("&H" & BC_F_D6_S.Text) Then
                                err_no = 5
                                MSG = "ROM Block Size"
                                GoTo BC_data_chk_Err
                            End If
                            ' With the same shift, the span from the shifted base to one past the
                            ' last address must hold whole blocks: in the example above, (10000 −
                            ' 8000) mod 4000 = 0.
                            wkLong = CLng((("&H" & BC_F_D6_S.Text) + 1) - (("&H" & BC_G_BAS(Cnt).Text) - (("&H" & BC_G_BAS(0).Text) - ("&H" & BC_F_D6_F.Text)))) Mod CInt64("&H" & BC_G_BSZ(Cnt).Text)
                            If wkLong <> 0 Then
                                err_no = 5
                                MSG = "ROM Block Size"
                                GoTo BC_data_chk_Err
                            End If
                        End If
                    Else
                        ' Row 13 has no next row, so only the inclusive span from its base to the
                        ' last address must divide by its size. For example, base 0000C000, last
                        ' 0000FFFF and size 00001000 give 4000 mod 1000 = 0.
                        wkLong = CLng(("&H" & BC_F_D6_S.Text) - ("&H" & BC_G_BAS(Cnt).Text) + 1) Mod CInt64("&H" & BC_G_BSZ(Cnt).Text)
                        If wkLong <> 0 Then
                            err_no = 5
                            MSG = "ROM Block Size"
                            GoTo BC_data_chk_Err
                        End If
                    End If
                Else
                    ' Reached when a row has a base but its size is empty or "00000000".
                    err_no = 5
                    MSG = "ROM Block Address"
                    GoTo BC_data_chk_Err
                End If
            Else
                ' A row without a base passes only when its size is also empty or "00000000".
                If BC_G_BSZ(Cnt).Text <> "00000000" And BC_G_BSZ(Cnt).Text <> "" Then
                    err_no = 5
                    MSG = "ROM Block Address"
                    GoTo BC_data_chk_Err
                End If
            End If
        Next Cnt
' Reached either by GoTo on the first failure or by finishing the loop. In the second case err_no
' is still 0, so no message appears and the True set at the start is returned.
BC_data_chk_Err:
        If err_no <> 0 Then
            res = MessageBox.Show(MSG & vbCr & "Data Error",
                                  "Irregal parameter",
                                  MessageBoxButtons.OK, MessageBoxIcon.Error)
            data_chk = False
        End If
    End Function
    ''' <summary>
    ''' Applies the same row rules as data_chk but skips the checks on the flash first and last
    ''' addresses. It takes each row's matching offset from characters 9 to 16 of s_erase_block
    ''' instead of the first 8.
    ''' </summary>
    Public Function data_chk_BAS() As Boolean
        Dim err_no As Short
        Dim MSG As String
        Dim res As DialogResult
        Dim wkLong As Long

        data_chk_BAS = True
        MSG = ""
        For Cnt As Integer = 0 To 13
            If BC_G_BAS(Cnt).Text <> "" Then
                If BC_G_BSZ(Cnt).Text <> "00000000" And BC_G_BSZ(Cnt).Text <> "" Then
                    If Cnt = 0 Then
                        ' Right(Left(s, 16), 8) picks characters 9–16 of s_erase_block(Cnt). With
                        ' a first address of 00010000 and those characters reading 00004000, row
                        ' 0's base must be 00010000 or 00014000.
                        If CInt64("&H" & BC_G_BAS(Cnt).Text) = CInt64("&H" & Strings.Right(Strings.Left(M_ParaChr.s_erase_block(Cnt), 16), 8)) + CInt64("&H" & BC_F_D6_F.Text) Then
                        ElseIf CInt64("&H" & BC_G_BAS(Cnt).Text) = CInt64("&H" & BC_F_D6_F.Text) Then
                        Else
                            err_no = 5
                            MSG = "ROM Block Address"
                            GoTo BC_data_chk_Err_BAS
                        End If
                    Else
                        If BC_G_BAS(Cnt - 1).Text <> "" Then
                            If CInt64("&H" & BC_G_BAS(Cnt).Text) > CInt64("&H" & BC_G_BAS(Cnt - 1).Text) Then
                                If CInt64("&H" & BC_G_BAS(Cnt).Text) = CInt64("&H" & Strings.Right(Strings.Left(M_ParaChr.s_erase_block(Cnt), 16), 8)) + CInt64("&H" & BC_F_D6_F.Text) Then
                                    If CInt64("&H" & Strings.Right(Strings.Left(M_ParaChr.s_erase_block(Cnt), 16), 8)) + CInt64("&H" & BC_F_D6_F.Text) > CInt64("&H" & BC_F_D6_S.Text) Then
                                        err_no = 5
                                        MSG = "ROM Block Address"
                                        GoTo BC_data_chk_Err_BAS
                                    End If
                                Else
                                    If CInt64("&H" & BC_G_BAS(Cnt).Text) < CInt64("&H" & BC_F_D6_F.Text) Or CInt64("&H" & BC_G_BAS(Cnt).Text) > CInt64("&H" & BC_F_D6_S.Text) Then
                                        err_no = 5
                                        MSG = "ROM Block Address"
                                        GoTo BC_data_chk_Err_BAS
                                    End If
                                End If
                            Else
                                err_no = 5
                                MSG = "ROM Block Address"
                                GoTo BC_data_chk_Err_BAS
                            End If
                        Else
                            err_no = 5
                            MSG = "ROM Block Address"
                            GoTo BC_data_chk_Err_BAS
                        End If
                    End If
                    If Cnt < 13 Then
                        If BC_G_BAS(Cnt + 1).Text <> "" Then
                            If CInt64("&H" & BC_G_BAS(Cnt).Text) + CInt64("&H" & BC_G_BSZ(Cnt).Text) > CInt64("&H" & BC_G_BAS(Cnt + 1).Text) Then
                                err_no = 5
                                MSG = "ROM Block Size"
                                GoTo BC_data_chk_Err_BAS
                            End If
                            wkLong = CLng(("&H" & BC_G_BAS(Cnt + 1).Text) - ("&H" & BC_G_BAS(Cnt).Text)) Mod CInt64("&H" & BC_G_BSZ(Cnt).Text)
                            If wkLong <> 0 Then
                                err_no = 5
                                MSG = "ROM Block Size"
                                GoTo BC_data_chk_Err_BAS
                            End If
                        ElseIf BC_G_BAS(Cnt + 1).Text = "" Then
                            If (CInt64("&H" & BC_G_BAS(Cnt).Text) + CInt64("&H" & BC_G_BSZ(Cnt).Text) - 1 - (CInt64("&H" & BC_G_BAS(0).Text) - CInt64("&H" & BC_F_D6_F.Text))) > CInt64("&H" & BC_F_D6_S.Text) Then
                                err_no = 5
                                MSG = "ROM Block Size"
                                GoTo BC_data_chk_Err_BAS
                            End If
                            wkLong = CLng((("&H" & BC_F_D6_S.Text) + 1) - (("&H" & BC_G_BAS(Cnt).Text) - (("&H" & BC_G_BAS(0).Text) - ("&H" & BC_F_D6_F.Text)))) Mod CInt64("&H" & BC_G_BSZ(Cnt).Text)
                            If wkLong <> 0 Then
                                err_no = 5
                                MSG = "ROM Block Size"
                                GoTo BC_data_chk_Err_BAS
                            End If

                        Else
                            err_no = 5
                            MSG = "TgtROM/Buf Block Address"
                            GoTo BC_data_chk_Err_BAS
                        End If
                    Else
                        ' Row 13 again needs only the span from its base through the last address
                        ' to divide evenly by its size.
                        wkLong = CLng(("&H" & BC_F_D6_S.Text) - ("&H" & BC_G_BAS(Cnt).Text) + 1) Mod CInt64("&H" & BC_G_BSZ(Cnt).Text)
                        If wkLong <> 0 Then
                            err_no = 5
                            MSG = "ROM Block Size"
                            GoTo BC_data_chk_Err_BAS
                        End If
                    End If
                Else
                    err_no = 5
                    MSG = "ROM Block Address"
                    GoTo BC_data_chk_Err_BAS
                End If
            Else
                If BC_G_BSZ(Cnt).Text <> "00000000" And BC_G_BSZ(Cnt).Text <> "" Then
                    err_no = 5
                    MSG = "ROM Block Address"
                    GoTo BC_data_chk_Err_BAS
                End If
            End If
        Next Cnt
' Exits the same way as data_chk: it shows a message and returns False only when a rule failed.
BC_data_chk_Err_BAS:
        If err_no <> 0 Then
            res = MessageBox.Show(MSG & vbCr & "Data Error",
                                  "Irregal parameter",
                                  MessageBoxButtons.OK, MessageBoxIcon.Error)
            data_chk_BAS = False
        End If
    End Function
End Class

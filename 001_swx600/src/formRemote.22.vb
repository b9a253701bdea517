' Converts between the CAN bit-rate and sampling-point selections on the remote form and the raw
' bit-timing values (Tseg1, Tseg2, prescaler, SJW), and runs the LCD backlight command.
' CAN_ReSetting works in both directions. Types 0 and 1 look up nominal and data-phase timing in
' the pattern tables and push it into the shared S_/F_ values and the _Pra text boxes. Types 2 and
' 3 read those text boxes back and reselect the matching rate and sampling entries. Several
' control events simply forward to iEdit_set. cmdBacklight_Click checks that no other command is
' running and then calls F102_Exec, which resets the link, sends U102, reads the current byte and
' sends the new value, reporting errors into command_err or a message box depending on
' command_mode.
Imports System.ComponentModel
Imports swx600.Module1

Partial Friend Class formRemote
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' type selects the work: 0 gives nominal timing from the first rate/sampling combos, 1 gives
    ''' data-phase timing from the second combos, and 2 and 3 map the nominal and data _Pra text
    ''' boxes back to the combos. The function returns True on every path that reaches its end. A
    ''' type other than 0 to 3 only clears IsResetting and returns True.
    ''' </summary>
    Private Function CAN_ReSetting(type As Integer) As Boolean
        Dim CAN_Baudrate_index As Integer
        Dim Sampling_index As Integer
        Dim ret As Boolean
        ' flg_1 and flg_2 record whether the rate and sampling texts matched a known entry. If
        ' either failed, the tables are not indexed and the previous _Pra values are restored
        ' instead.
        Dim flg_1 As Boolean = True
        Dim flg_2 As Boolean = True
        ' IsResetting is raised for the whole body and lowered only on the normal exit path at the
        ' end.
        IsResetting = True

        If (type = 0) Then
            ' These SelectedIndex values are overwritten when the item text matches below. When it
            ' does not match, the matching flag is cleared and the index is never used, so the
            ' table index always comes from the text mapping.
            CAN_Baudrate_index = CAN_BaudRate_1.SelectedIndex
            Sampling_index = Sampling_1.SelectedIndex

            Select Case TgtInterfaceType.SelectedItem
                Case "CAN"
                    ' THROUGH RATE PARAMETER
                    Select Case CAN_BaudRate_1.SelectedItem
                        Case "125Kbps" : CAN_Baudrate_index = 0
                        Case "250Kbps" : CAN_Baudrate_index = 1
                        Case "500Kbps" : CAN_Baudrate_index = 2
                        Case "1Mbps" : CAN_Baudrate_index = 3
                        Case Else : flg_1 = False
                    End Select

                    ' SAMPLING POINT PARAMETER
                    Select Case Sampling_1.SelectedItem
                        Case "60%" : Sampling_index = 0
                        Case "65%" : Sampling_index = 1
                        Case "70%" : Sampling_index = 2
                        Case "75%" : Sampling_index = 3
                        Case "80%" : Sampling_index = 4
                        Case "85%" : Sampling_index = 5
                        Case Else : flg_2 = False
                    End Select

                    ' Timing is recomputed only when the change did not come from manual entry.
                    ' For plain CAN with fromManual set, nothing in this branch changes.
                    If fromManual = False Then
                        If flg_1 And flg_2 Then
                            S_TgtInterfaceType = "CAN"
                            ' The code adds 2 to column 0 for Tseg1, and adds 1 each to column 1
                            ' for Tseg2, column 3 for the prescaler and column 2 for SJW. A table
                            ' entry of 13 in column 0 yields S_Tseg_1 = 15.
                            S_Tseg_1 = Convert.ToInt32(CAN_Baudrate_Pattern(CAN_Baudrate_index, Sampling_index, 0)) + 2
                            S_Tseg_2 = Convert.ToInt32(CAN_Baudrate_Pattern(CAN_Baudrate_index, Sampling_index, 1)) + 1
                            S_PRESC = Convert.ToInt32(CAN_Baudrate_Pattern(CAN_Baudrate_index, Sampling_index, 3)) + 1
                            ' During the load phase SJW comes from the table. Otherwise it is
                            ' parsed as two hex characters starting at 1-based position 5 of
                            ' s_tgt_define1, plus 1, so "0F" there gives SJW 16.
                            If flg_CAN_Load_Phase = True Then
                                S_SJW = Convert.ToInt32(CAN_Baudrate_Pattern(CAN_Baudrate_index, Sampling_index, 2)) + 1
                            Else
                                S_SJW = Convert.ToInt32(Mid(M_ParaChr.s_tgt_define1, 5, 2), 16) + 1
                            End If
                            ' Both the labels and the _Pra text boxes are updated, so a later type
                            ' 2 call reads the same values back.
                            lbl_S_Tseg_1.Text = S_Tseg_1
                            lbl_S_Tseg_2.Text = S_Tseg_2
                            txt_S_SJW.Text = S_SJW

                            S_Tseg1_Pra.Text = S_Tseg_1
                            S_Tseg2_Pra.Text = S_Tseg_2
                            S_Prescaler_Pra.Text = S_PRESC
                            S_SJW_Pra.Text = S_SJW

                            Sampling_data()
                        Else
                            ' When the rate or sampling text is unmatched, the module values are
                            ' reloaded from the _Pra text boxes, which must then hold integer
                            ' text.
                            lbl_S_Tseg_1.Text = S_Tseg1_Pra.Text
                            lbl_S_Tseg_2.Text = S_Tseg2_Pra.Text
                            txt_S_SJW.Text = S_SJW_Pra.Text
                            S_Tseg_1 = S_Tseg1_Pra.Text
                            S_Tseg_2 = S_Tseg2_Pra.Text
                            S_PRESC = S_Prescaler_Pra.Text
                            S_SJW = S_SJW_Pra.Text
                        End If
                    End If

                ' The CAN-FD arbitration phase uses its own table and reads SJW from position 115
                ' of s_tgt_define1 instead of 5. Unlike the CAN case, a manual change restores the
                ' values from the _Pra boxes.
                Case "CAN-FD"

                    ' THROUGH RATE PARAMETER
                    Select Case CAN_BaudRate_1.SelectedItem
                        Case "125Kbps" : CAN_Baudrate_index = 0
                        Case "250Kbps" : CAN_Baudrate_index = 1
                        Case "500Kbps" : CAN_Baudrate_index = 2
                        Case "1Mbps" : CAN_Baudrate_index = 3
                        Case Else : flg_1 = False
                    End Select

                    ' SAMPLING POINT PARAMETER
                    Select Case Sampling_1.SelectedItem
                        Case "60%" : Sampling_index = 0
                        Case "65%" : Sampling_index = 1
                        Case "70%" : Sampling_index = 2
                        Case "75%" : Sampling_index = 3
                        Case "80%" : Sampling_index = 4
                        Case "85%" : Sampling_index = 5
                        Case Else : flg_2 = False
                    End Select


                    If fromManual = False Then

                        If flg_1 And flg_2 Then

                            S_TgtInterfaceType = "CAN-FD"
                            S_Tseg_1 = Convert.ToInt32(CANFD_Arbitration_Baudrate_Pattern(CAN_Baudrate_index, Sampling_index, 0)) + 2
                            S_Tseg_2 = Convert.ToInt32(CANFD_Arbitration_Baudrate_Pattern(CAN_Baudrate_index, Sampling_index, 1)) + 1
                            S_PRESC = Convert.ToInt32(CANFD_Arbitration_Baudrate_Pattern(CAN_Baudrate_index, Sampling_index, 3)) + 1
                            If flg_CAN_Load_Phase = True Then
                                S_SJW = Convert.ToInt32(CANFD_Arbitration_Baudrate_Pattern(CAN_Baudrate_index, Sampling_index, 2)) + 1
                            Else
                                S_SJW = Convert.ToInt32(Mid(M_ParaChr.s_tgt_define1, 115, 2), 16) + 1
                            End If

                            lbl_S_Tseg_1.Text = S_Tseg_1
                            lbl_S_Tseg_2.Text = S_Tseg_2
                            txt_S_SJW.Text = S_SJW

                            S_Tseg1_Pra.Text = S_Tseg_1
                            S_Tseg2_Pra.Text = S_Tseg_2
                            S_Prescaler_Pra.Text = S_PRESC
                            S_SJW_Pra.Text = S_SJW

                            ' Sampling_data is called with 0 and then 1 here, where the CAN case
                            ' calls it with no argument.
                            Sampling_data(0)
                            Sampling_data(1)

                        Else
                            lbl_S_Tseg_1.Text = S_Tseg1_Pra.Text
                            lbl_S_Tseg_2.Text = S_Tseg2_Pra.Text
                            txt_S_SJW.Text = S_SJW_Pra.Text
                            S_Tseg_1 = S_Tseg1_Pra.Text
                            S_Tseg_2 = S_Tseg2_Pra.Text
                            S_PRESC = S_Prescaler_Pra.Text
                            S_SJW = S_SJW_Pra.Text
                        End If
                    Else
                        lbl_S_Tseg_1.Text = S_Tseg1_Pra.Text
                        lbl_S_Tseg_2.Text = S_Tseg2_Pra.Text
                        txt_S_SJW.Text = S_SJW_Pra.Text
                        S_Tseg_1 = S_Tseg1_Pra.Text
                        S_Tseg_2 = S_Tseg2_Pra.Text
                        S_PRESC = S_Prescaler_Pra.Text
                        S_SJW = S_SJW_Pra.Text
                    End If

            End Select

        ElseIf (type = 1) Then
            ' Data-phase timing for CAN-FD uses a rate list from 1Mbps to 8Mbps, giving indices 0
            ' to 4 into CANFD_Data_Baudrate_Pattern.
            If fromManual = False Then
                CAN_Baudrate_index = CAN_BaudRate_2.SelectedIndex
                Sampling_index = Sampling_2.SelectedIndex
                flg_1 = True
                flg_2 = True

                ' THROUGH RATE PARAMETER
                Select Case CAN_BaudRate_2.SelectedItem
                    Case "1Mbps" : CAN_Baudrate_index = 0
                    Case "2Mbps" : CAN_Baudrate_index = 1
                    Case "4Mbps" : CAN_Baudrate_index = 2
                    Case "5Mbps" : CAN_Baudrate_index = 3
                    Case "8Mbps" : CAN_Baudrate_index = 4
                    Case Else : flg_1 = False
                End Select

                ' SAMPLING POINT PARAMETER
                Select Case Sampling_2.SelectedItem
                    Case "60%" : Sampling_index = 0
                    Case "65%" : Sampling_index = 1
                    Case "70%" : Sampling_index = 2
                    Case "75%" : Sampling_index = 3
                    Case "80%" : Sampling_index = 4
                    Case "85%" : Sampling_index = 5
                    Case Else : flg_2 = False
                End Select

                If fromManual = False Then
                    If flg_1 And flg_2 Then
                        F_Tseg_1 = Convert.ToInt32(CANFD_Data_Baudrate_Pattern(CAN_Baudrate_index, Sampling_index, 0)) + 2
                        F_Tseg_2 = Convert.ToInt32(CANFD_Data_Baudrate_Pattern(CAN_Baudrate_index, Sampling_index, 1)) + 1
                        F_PRESC = Convert.ToInt32(CANFD_Data_Baudrate_Pattern(CAN_Baudrate_index, Sampling_index, 3)) + 1

                        ' In the load phase D_POFF follows F_Tseg_1. Otherwise D_POFF and SJW come
                        ' from hex pairs at positions 119 and 125 of s_tgt_define1.
                        If flg_CAN_Load_Phase = True Then
                            F_SJW = Convert.ToInt32(CANFD_Data_Baudrate_Pattern(CAN_Baudrate_index, Sampling_index, 2)) + 1
                            D_POFF = F_Tseg_1
                        Else
                            F_SJW = Convert.ToInt32(Mid(M_ParaChr.s_tgt_define1, 125, 2), 16) + 1
                            D_POFF = Convert.ToInt32(Mid(M_ParaChr.s_tgt_define1, 119, 2), 16)
                        End If

                        lbl_F_Tseg_1.Text = F_Tseg_1
                        lbl_F_Tseg_2.Text = F_Tseg_2
                        txt_F_SJW.Text = F_SJW

                        F_Tseg1_Pra.Text = F_Tseg_1
                        F_Tseg2_Pra.Text = F_Tseg_2
                        F_Prescaler_Pra.Text = F_PRESC
                        F_SJW_Pra.Text = F_SJW
                        ' D_POFF is used directly as a list index, so it must lie within cmbPOFF's
                        ' items. An index outside that range makes the combo box raise an
                        ' exception.
                        cmbPOFF.SelectedIndex = D_POFF

                        Sampling_data(0)
                        Sampling_data(1)

                    Else
                        lbl_F_Tseg_1.Text = F_Tseg1_Pra.Text
                        lbl_F_Tseg_2.Text = F_Tseg2_Pra.Text
                        txt_F_SJW.Text = F_SJW_Pra.Text
                        F_Tseg_1 = F_Tseg1_Pra.Text
                        F_Tseg_2 = F_Tseg2_Pra.Text
                        F_PRESC = F_Prescaler_Pra.Text
                        F_SJW = F_SJW_Pra.Text
                    End If
                End If
            Else
                ' Manual data-phase edits keep whatever the _Pra boxes hold.
                lbl_F_Tseg_1.Text = F_Tseg1_Pra.Text
                lbl_F_Tseg_2.Text = F_Tseg2_Pra.Text
                txt_F_SJW.Text = F_SJW_Pra.Text
                F_Tseg_1 = F_Tseg1_Pra.Text
                F_Tseg_2 = F_Tseg2_Pra.Text
                F_PRESC = F_Prescaler_Pra.Text
                F_SJW = F_SJW_Pra.Text
            End If

        ElseIf (type = 2) Then
            ' Reverse mapping computes bit rate = 40000000 / (prescaler * (Tseg1 + Tseg2)) in
            ' Double. For prescaler 2 and Tseg1 + Tseg2 = 40 this gives 500000 and selects
            ' 500Kbps. The Case needs an exactly equal value, and any other rate clears the
            ' selection with index -1.
            Dim eq = 1 / ((CInt(S_Prescaler_Pra.Text) / 40000000) * (CInt(S_Tseg1_Pra.Text) + CInt(S_Tseg2_Pra.Text)))

            Select Case eq
                Case 125000 : CAN_BaudRate_1.Text = "125Kbps"
                Case 250000 : CAN_BaudRate_1.Text = "250Kbps"
                Case 500000 : CAN_BaudRate_1.Text = "500Kbps"
                Case 1000000 : CAN_BaudRate_1.Text = "1Mbps"
                Case Else : CAN_BaudRate_1.SelectedIndex = -1
            End Select

            ' Each _Pra box must hold integer text here, since Convert.ToInt32 and CInt throw on
            ' anything else.
            S_Tseg_1 = Convert.ToInt32(S_Tseg1_Pra.Text)
            S_Tseg_2 = Convert.ToInt32(S_Tseg2_Pra.Text)
            S_PRESC = Convert.ToInt32(S_Prescaler_Pra.Text)
            S_SJW = Convert.ToInt32(S_SJW_Pra.Text)

            Dim smp As String
            Sampling_1.Enabled = True
            ' The sampling point is Tseg1 / (Tseg1 + Tseg2) * 100, compared as a string. Tseg1 30
            ' and Tseg2 10 give "75" and select 75%, while 25 and 15 give "62.5" and clear the
            ' selection.
            smp = Convert.ToString(CInt(S_Tseg1_Pra.Text) / (CInt(S_Tseg1_Pra.Text) + CInt(S_Tseg2_Pra.Text)) * 100)

            Select Case smp
                Case "60" : Sampling_1.Text = "60%"
                Case "65" : Sampling_1.Text = "65%"
                Case "70" : Sampling_1.Text = "70%"
                Case "75" : Sampling_1.Text = "75%"
                Case "80" : Sampling_1.Text = "80%"
                Case "85" : Sampling_1.Text = "85%"
                Case Else : Sampling_1.SelectedIndex = -1
            End Select

            Sampling_data(0)
            Sampling_data(1)

            lbl_S_Tseg_1.Text = S_Tseg1_Pra.Text
            lbl_S_Tseg_2.Text = S_Tseg2_Pra.Text
            txt_S_SJW.Text = S_SJW

        ElseIf (type = 3) Then
            ' The data phase uses the same reverse mapping but takes CANFrequncy as the clock. If
            ' CANFrequncy is 40000000, prescaler 1 with Tseg1 + Tseg2 = 20 gives 2000000 and
            ' selects 2Mbps.
            Dim eq = 1 / ((CInt(F_Prescaler_Pra.Text) / CANFrequncy) * (CInt(F_Tseg1_Pra.Text) + CInt(F_Tseg2_Pra.Text)))

            Select Case eq
                Case 1000000 : CAN_BaudRate_2.Text = "1Mbps"
                Case 2000000 : CAN_BaudRate_2.Text = "2Mbps"
                Case 4000000 : CAN_BaudRate_2.Text = "4Mbps"
                Case 5000000 : CAN_BaudRate_2.Text = "5Mbps"
                Case 8000000 : CAN_BaudRate_2.Text = "8Mbps"
                Case Else : CAN_BaudRate_2.SelectedIndex = -1
            End Select

            F_Tseg_1 = Convert.ToInt32(F_Tseg1_Pra.Text)
            F_Tseg_2 = Convert.ToInt32(F_Tseg2_Pra.Text)
            F_PRESC = Convert.ToInt32(F_Prescaler_Pra.Text)
            F_SJW = Convert.ToInt32(F_SJW_Pra.Text)

            Dim smp As Integer
            Dim flg As Boolean
            ' smp is Integer here, so the percentage text is converted to the nearest whole number
            ' before the Case comparison against "60" to "85". A fractional percentage is
            ' therefore rounded, whereas type 2 would not match it.
            smp = Convert.ToString(CInt(F_Tseg1_Pra.Text) / (CInt(F_Tseg1_Pra.Text) + CInt(F_Tseg2_Pra.Text)) * 100)

            flg = False
            Select Case smp
                Case "60"
                    Sampling_2.Text = "60%"
                    flg = True
                Case "65"
                    Sampling_2.Text = "65%"
                    flg = True
                Case "70"
                    Sampling_2.Text = "70%"
                    flg = True
                Case "75"
                    Sampling_2.Text = "75%"
                    flg = True
                Case "80"
                    Sampling_2.Text = "80%"
                    flg = True
                Case "85"
                    Sampling_2.Text = "85%"
                    flg = True
                Case Else
                    ' Only an unmatched data sampling point re-enables Sampling_2. The matched
                    ' cases leave its Enabled state unchanged.
                    Sampling_2.SelectedIndex = -1
                    Sampling_2.Enabled = True
            End Select

            Sampling_data(0)
            Sampling_data(1)

            lbl_F_Tseg_1.Text = F_Tseg1_Pra.Text
            lbl_F_Tseg_2.Text = F_Tseg2_Pra.Text
            txt_F_SJW.Text = F_SJW_Pra.Text
        End If
        ret = True

        IsResetting = False

        Return ret
    End Function

    ''' <summary>
    ''' The terminator, the Tx/Rx CAN ID texts and the extended-ID checkboxes all route their
    ''' changes to iEdit_set.
    ''' </summary>
    Private Sub cmbTerminator_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTerminator.SelectedIndexChanged
        iEdit_set()
    End Sub

    Private Sub TxCANID_TextChanged(sender As Object, e As EventArgs) Handles TxCANID.TextChanged
        iEdit_set()

    End Sub

    Private Sub RxCANID_TextChanged(sender As Object, e As EventArgs) Handles RxCANID.TextChanged
        iEdit_set()

    End Sub

    Private Sub TXIDExSet_CheckedChanged(sender As Object, e As EventArgs) Handles TXIDExSet.CheckedChanged
        iEdit_set()

    End Sub

    Private Sub RXIDExSet_CheckedChanged(sender As Object, e As EventArgs) Handles RXIDExSet.CheckedChanged
        iEdit_set()

    End Sub

    ''' <summary>
    ''' Writes 1 when the button reads OFF and 0 otherwise. The button text flips only after
    ''' F102_Exec reports success, so it stays in step with the last accepted write.
    ''' </summary>
    Private Sub cmdBacklight_Click(sender As Object, e As EventArgs) Handles cmdBacklight.Click
        Dim STR_result As DialogResult

        ' A nonzero command_mode means another command is running, so the click is refused before
        ' the cursor changes.
        If command_mode <> 0 Then
            STR_result = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim ret As Boolean
        Dim imode As Short
        Dim ldata As Integer

        If cmdBacklight.Text = "OFF" Then
            imode = 1
            ldata = 1
            ret = F102_Exec(imode, ldata)
            If ret = True Then
                cmdBacklight.Text = "ON"
            End If
        Else
            imode = 1
            ldata = 0
            ret = F102_Exec(imode, ldata)
            If ret = True Then
                cmdBacklight.Text = "OFF"
            End If
        End If
        ' F102_Exec traps its own errors with On Error, so the cursor is restored after either
        ' call.
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Both arguments are ByRef. In read mode (0), lngdata receives the current byte from the
    ''' device and that same value is sent back. In write mode (1), the received byte is discarded
    ''' and lngdata is sent. Errors go to command_err when command_mode is positive, and to a
    ''' message box otherwise.
    ''' </summary>
    Public Function F102_Exec(ByRef intmode As Short, ByRef lngdata As Integer) As Boolean
        '***********************************************************************
        'Description: Function of Backlight Setting
        'Argument   : intmode    Selecting method of reading/writing 
        '                        0:READ 1:WRITE
        '           : lngdata    Displayed data of backlight
        '
        'Return     :   True     Normal end
        '               False    Error end
        '***********************************************************************
        On Error GoTo LBL_ERR


        'Check data
        If intmode = 1 Then
            ' Only 0 and 1 are accepted for a write. The check is skipped in read mode because
            ' lngdata is replaced there.
            If lngdata < 0 Or 1 < lngdata Then
                If command_mode > 0 Then
                    command_err = "600:Backlight Setting Error"
                Else
                    MessageBox.Show("600:Backlight Setting Error", "LCD Backlight Setting", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return False
            End If
        End If

        ' Reset_ESC must return 1 before anything is sent; any other value is reported with
        ' tout_err_msg.
        If Remote.Reset_ESC() = 1 Then
        Else
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MessageBox.Show(tout_err_msg, "LCD Backlight Setting", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End If

        '*** Send command ***
        Dim command As String
        Dim ret As Short
        Dim rcddata As String = ""

        ' U102 opens the exchange. A nonzero return from Command_Send2A is treated as failure, and
        ' the reply may already be waiting in cmdsend2rcvdata.
        command = "U102"
        ret = Remote.Command_Send2A(command)

        If ret <> 0 Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MessageBox.Show(tout_err_msg, "LCD Backlight Setting", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End If

        ' A reply already held in cmdsend2rcvdata is used first. Otherwise Module1.Receive is
        ' asked for data, and its failure is reported as time-out 01. In both cases only the first
        ' character is kept.
        If Len(cmdsend2rcvdata) <> 0 Then
            rcddata = Mid(cmdsend2rcvdata, 1, 1)
        Else
            '*** Receive Data ***
            If Module1.Receive(1, 1, rcddata) = False Then
                If command_mode > 0 Then
                    command_err = "111:NETIMPRESS Time Out 01"
                Else
                    MessageBox.Show("111:NETIMPRESS Time Out 01", "LCD Backlight Setting", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return False
            End If

            rcddata = Mid(rcddata, 1, 1) 'Sub header (1byte)
        End If

        ' Asc gives the code of that character, so a reply character of Chr(1) makes lngdata 1.
        If intmode = 0 Then lngdata = Asc(rcddata)

        '*** Send command ***
        command = Chr(lngdata) & vbCr & "U" & vbCr
        ' The value goes out as one character followed by CR, U and CR, so writing 1 sends Chr(1),
        ' vbCr, "U", vbCr.
        rcddata = Remote.Command_SendA(command)

        ' An empty response string means no reply and is reported with tout_err_msg.
        If rcddata = "" Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MessageBox.Show(tout_err_msg, "LCD Backlight Setting", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End If

        '*** Analyze Response Data (FAIL Check) ***
        If InStr(rcddata, "%") <> 0 Then
            ' A % in the response marks a rejected command. This path returns False without
            ' setting command_err or showing a message.
            Return False
        End If

        Return True

' Any runtime error raised after On Error lands here, including one from Receive, Mid or Asc. It
' is reported as error 600 in the same two ways as the other failures.
LBL_ERR:
        If command_mode > 0 Then
            command_err = "600:Backlight Setting Error"
        Else
            MessageBox.Show("600:Backlight Setting Error", "LCD Backlight Setting", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return False
    End Function

End Class

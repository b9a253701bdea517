''' <summary>
''' Lets the user edit CAN FD bit timing for two phases: the arbitration fields, prefixed S_, and
''' the data fields, prefixed F_. CANFD_Parameter_Reset fills the text boxes from stored S_ and F_
''' values held outside this class, then derives the sample point and bitrate from those values.
''' Sampling_data derives the same two figures from the text boxes instead. On OK the eight fields
''' are parsed, range-checked, written back to the stored values and copied onto matching controls
''' of Remote. SettingFlg decides whether OK validates and whether Reset and Cancel ask first.
''' </summary>
Public Class formCANFDSetting
    ''' <summary>
    ''' Clock in Hz for the bitrate formula, matching the 40MHz label.
    ''' </summary>
    Dim CANFrequncy As Integer = 40000000
    ''' <summary>
    ''' CANFD_Parameter_Reset clears this, so it is False after every load and after a confirmed
    ''' reset. While it is False, Reset does nothing.
    ''' </summary>
    Dim SettingFlg As Boolean
    ''' <summary>
    ''' Each time the form opens, the fields are refilled from the stored S_ and F_ values.
    ''' </summary>
    Private Sub CANFDSetting_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The text boxes are filled from the stored values before anything is derived, because
        ' Sampling_data reads its inputs from those text boxes.
        CANFD_Parameter_Reset()
    End Sub

    Private Sub btn_OK_Click(sender As System.Object, e As System.EventArgs) Handles btn_OK.Click
        Dim s As String = ""
        Dim Errflg As Boolean = False

        If SettingFlg Then
            ' This runs first because every Int32.Parse below would throw on empty or non-integer
            ' text. Such input gets the same out-of-range message.
            If Not AllFieldsAreIntegers() Then
                MessageBox.Show("A parameter is out of range", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            '各種パラメータのチェックを行う
            If 4 > Int32.Parse(S_Tseg1_Pra.Text) Or Int32.Parse(S_Tseg1_Pra.Text) > 128 Then
                s = "S_Tseg_1 is out of range"
                Errflg = True
            End If
            If 2 > Int32.Parse(S_Tseg2_Pra.Text) Or Int32.Parse(S_Tseg2_Pra.Text) > 32 Then
                s = "S_Tseg_2 is out of range"
                Errflg = True
            End If
            ' Equal values pass: Tseg2 5 with SJW 5 is accepted, but SJW 6 is rejected. This test
            ' comes before the SJW range test, so when both fail, the range message is the one
            ' shown.
            If Int32.Parse(S_Tseg2_Pra.Text) < Int32.Parse(S_SJW_Pra.Text) Then
                s = "S_SJW exceeds the value of S_Tseg_2"
                Errflg = True
            End If
            If 1 > Int32.Parse(S_SJW_Pra.Text) Or Int32.Parse(S_SJW_Pra.Text) > 32 Then
                s = "S_SJW is out of range"
                Errflg = True
            End If
            ' The prescaler must be between 1 and 255.
            If 1 > Int32.Parse(S_Prescaler_Pra.Text) Or 255 < Int32.Parse(S_Prescaler_Pra.Text) Then
                s = "S_Prescaler is out of range"
                Errflg = True
            End If
            If 2 > Int32.Parse(F_Tseg1_Pra.Text) Or Int32.Parse(F_Tseg1_Pra.Text) > 16 Then
                s = "F_Tseg_1 is out of range"
                Errflg = True
            End If
            If 2 > Int32.Parse(F_Tseg2_Pra.Text) Or Int32.Parse(F_Tseg2_Pra.Text) > 8 Then
                s = "F_Tseg_2 is out of range"
                Errflg = True
            End If
            If Int32.Parse(F_Tseg2_Pra.Text) < Int32.Parse(F_SJW_Pra.Text) Then
                s = "F_SJW exceeds the value of F_Tseg_2"
                Errflg = True
            End If
            If 1 > Int32.Parse(F_SJW_Pra.Text) Or Int32.Parse(F_SJW_Pra.Text) > 8 Then
                s = "F_SJW is out of range"
                Errflg = True
            End If
            If 1 > Int32.Parse(F_Prescaler_Pra.Text) Or 255 < Int32.Parse(F_Prescaler_Pra.Text) Then
                s = "F_Prescaler is out of range"
                Errflg = True
            End If
            ' Each failing check overwrites s, so only the last failure in the order above is
            ' reported. With a bad S_Tseg_1 and a bad F_Prescaler, the message names F_Prescaler.
            If Errflg Then
                MessageBox.Show(s, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                'CAN設定値を格納
                S_Tseg_1 = Int32.Parse(S_Tseg1_Pra.Text)
                S_Tseg_2 = Int32.Parse(S_Tseg2_Pra.Text)
                S_SJW = Int32.Parse(S_SJW_Pra.Text)
                S_PRESC = Int32.Parse(S_Prescaler_Pra.Text)
                '変更した値を画面に反映させる
                Remote.CAN_BaudRate_1.Text = FD_S_bitrate.Text
                Remote.Sampling_1.Text = S_point.Text
                Remote.txt_S_SJW.Text = S_SJW_Pra.Text
                Remote.lbl_S_Tseg_1.Text = S_Tseg1_Pra.Text
                Remote.lbl_S_Tseg_2.Text = S_Tseg2_Pra.Text
                'Dataフィールドパラメータ
                F_Tseg_1 = Int32.Parse(F_Tseg1_Pra.Text)
                F_Tseg_2 = Int32.Parse(F_Tseg2_Pra.Text)
                F_SJW = Int32.Parse(F_SJW_Pra.Text)
                F_PRESC = Int32.Parse(F_Prescaler_Pra.Text)
                '変更した値を画面に反映させる
                Remote.CAN_BaudRate_2.Text = FD_F_bitrate.Text
                Remote.Sampling_2.Text = F_point.Text
                Remote.txt_F_SJW.Text = F_SJW_Pra.Text
                Remote.lbl_F_Tseg_1.Text = F_Tseg1_Pra.Text
                Remote.lbl_F_Tseg_2.Text = F_Tseg2_Pra.Text
                DialogResult = DialogResult.OK
                Me.Close()
            End If
        Else
            DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub btn_Reset_Click(sender As System.Object, e As System.EventArgs) Handles btn_Reset.Click
        If SettingFlg Then
            ' Button2 is the default, so pressing Enter cancels instead of resetting.
            Dim dr As DialogResult = MessageBox.Show("Would you like to reset the parameters?", "Caution", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

            If dr = System.Windows.Forms.DialogResult.OK Then
                'BaudRateのリセット（Sourceパラメータの再生成）を行う
                CANFD_Parameter_Reset()
            End If
        End If
    End Sub

    Private Sub btn_Cancel_Click(sender As System.Object, e As System.EventArgs) Handles btn_Cancel.Click
        If SettingFlg Then
            '変数の破棄及び変更前の値に戻す処理を行う
            Dim dr As DialogResult = MessageBox.Show("Would you like to discard the parameters?", "Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

            ' Any other answer keeps the form open with the edits in place.
            If dr = System.Windows.Forms.DialogResult.OK Then
                DialogResult = DialogResult.Cancel
                Me.Close()
            End If
        Else
            DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub
    Shared Function IsDecimal(ByVal dValue As Double) As Boolean
        ' This returns True only when the value has a fractional part. For example, -1.5 gives
        ' -1.5 - (-2) = 0.5.
        If dValue - Math.Floor(dValue) = 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' A type of 0 updates the arbitration fields and any other value updates the data fields.
    ''' </summary>
    Private Sub Sampling_data(ByVal type As Integer)
        Dim Total_time_quanta As Integer
        Dim Tseg_1 As Integer

        If type = 0 Then
            Tseg_1 = Int32.Parse(S_Tseg1_Pra.Text)
            Total_time_quanta = Tseg_1 + Int32.Parse(S_Tseg2_Pra.Text)
            ' The sample point is Tseg_1 / (Tseg_1 + Tseg_2) * 100. For example, 15 and 5 give
            ' "75.000000".
            S_point.Text = ((CDbl(Tseg_1) / CDbl(Total_time_quanta)) * 100).ToString("#0.000000")
            ' The bitrate is 40000000 / (prescaler * total quanta). For example, prescaler 4 and
            ' total 20 give 500000. The / operator returns a Double, so nothing is truncated.
            FD_S_bitrate.Text = 1.0 / (Convert.ToInt32(S_Prescaler_Pra.Text) / CANFrequncy * Total_time_quanta)
        Else
            Tseg_1 = Int32.Parse(F_Tseg1_Pra.Text)
            Total_time_quanta = Tseg_1 + Int32.Parse(F_Tseg2_Pra.Text)
            ' The formulas match the arbitration branch. For example, Tseg1 7 and Tseg2 3 give
            ' "70.000000", and prescaler 1 then gives 40000000 / 10 = 4000000.
            F_point.Text = ((CDbl(Tseg_1) / CDbl(Total_time_quanta)) * 100).ToString("#0.000000")
            FD_F_bitrate.Text = 1.0 / (Convert.ToInt32(F_Prescaler_Pra.Text) / CANFrequncy * Total_time_quanta)
        End If

    End Sub
    ''' <summary>
    ''' TryParse runs on all eight text boxes and stops at the first failure. Empty text, fractions
    ''' or numbers beyond Int32 make this return False.
    ''' </summary>
    Private Function AllFieldsAreIntegers() As Boolean
        Dim v As Integer
        For Each t As String In New String() {S_Tseg1_Pra.Text, S_Tseg2_Pra.Text, S_SJW_Pra.Text, S_Prescaler_Pra.Text, F_Tseg1_Pra.Text, F_Tseg2_Pra.Text, F_SJW_Pra.Text, F_Prescaler_Pra.Text}
            If Not Int32.TryParse(t, v) Then Return False
        Next
        Return True
    End Function
    Private Sub CANFD_Parameter_Reset()
        Dim sampling As Double
        Dim hanni As Integer
        Dim Tseg_1 As Integer
        Dim Tseg_2 As Integer
        Dim PRESC As Integer
        Dim SJW As Integer

        '　ARBITRATION　フィールドパラメータ
        Tseg_1 = S_Tseg_1
        ' Integers are assigned to Text through implicit conversion, which needs Option Strict
        ' off. Only the prescaler goes through Convert.ToString.
        S_Tseg1_Pra.Text = Tseg_1
        Tseg_2 = S_Tseg_2
        S_Tseg2_Pra.Text = Tseg_2
        PRESC = S_PRESC
        S_Prescaler_Pra.Text = Convert.ToString(PRESC)
        SJW = S_SJW
        S_SJW_Pra.Text = SJW
        hanni = Tseg_1 + Tseg_2
        ' For example, stored Tseg1 15 and Tseg2 5 give hanni 20 and sampling 75. If both are 0,
        ' the Double divisions give NaN here and an infinite bitrate below, instead of throwing.
        sampling = CDbl(Tseg_1) / CDbl(hanni) * 100
        ' Unlike Sampling_data, this text is not given a fixed format, so 75 shows as "75".
        S_point.Text = Convert.ToString(sampling)
        ' The sampling variable is reused for the bitrate. Prescaler 2 with hanni 20 gives 1 / (2
        ' / 40000000 * 20) = 1000000.
        sampling = 1.0 / (CInt(PRESC) / CANFrequncy * hanni)
        FD_S_bitrate.Text = sampling

        '　DATA　フィールドパラメータ
        Tseg_1 = F_Tseg_1
        F_Tseg1_Pra.Text = Tseg_1
        Tseg_2 = F_Tseg_2
        F_Tseg2_Pra.Text = Tseg_2
        PRESC = F_PRESC
        F_Prescaler_Pra.Text = Convert.ToString(PRESC)
        SJW = F_SJW
        F_SJW_Pra.Text = SJW
        hanni = Tseg_1 + Tseg_2
        ' For example, data Tseg1 6 and Tseg2 2 give hanni 8 and sampling 75, and prescaler 2 then
        ' gives 1 / (2 / 40000000 * 8) = 2500000.
        sampling = CDbl(Tseg_1) / CDbl(hanni) * 100
        F_point.Text = Convert.ToString(sampling)
        sampling = 1 / (CInt(PRESC) / CANFrequncy * hanni)
        FD_F_bitrate.Text = sampling

        ' While this is False, OK and Cancel close with Cancel without checking or asking.
        SettingFlg = False
    End Sub

End Class

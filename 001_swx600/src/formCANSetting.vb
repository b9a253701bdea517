' Dialog for editing four CAN bit-timing values (Tseg1, Tseg2, SJW and prescaler) kept in shared
' variables. On load, CAN_Setting_init copies the shared values into the text boxes and shows the
' derived sample point and bitrate. Each later text change repeats that calculation through
' Sampling_data. SettingFlg records whether a digit or backspace was typed since the last load or
' reset. Only when it is set do OK, Cancel and Reset do more than close or ignore: OK validates
' and writes the values back, while Cancel and Reset ask for confirmation first.
Imports System.Windows.Forms
Imports swx600.Module1

Public Class formCANSetting
    ''' <summary>
    ''' Clock in Hz used as the time base for the bitrate: a prescaler of P gives a time quantum of
    ''' P/40,000,000 seconds.
    ''' </summary>
    Private CANFrequncy As Integer = 40000000
    Private CANFrequncyO As Integer = 40000000
    ''' <summary>
    ''' Set only by the KeyPress handlers and cleared only at the end of CAN_Setting_init.
    ''' </summary>
    Private SettingFlg As Boolean

    Private Sub CANSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CAN_Setting_init()
    End Sub
    ''' <summary>
    ''' With no typed edit this does nothing; after confirmation it reloads the shared values, which
    ''' also clears SettingFlg.
    ''' </summary>
    Private Sub btn_Reset_Click(sender As Object, e As EventArgs) Handles btn_Reset.Click
        Dim Res As DialogResult
        Dim Res_msg As String

        If SettingFlg = True Then    'Parameter is modified
            Res_msg = "Would you like to reset the parameters?"
            Res = MessageBox.Show(Res_msg, "Caution",
                MessageBoxButtons.OKCancel, MessageBoxIcon.Warning,
                MessageBoxDefaultButton.Button2)
            If Res = Windows.Forms.DialogResult.OK Then   'Discard parameters and reload the stored values
                CAN_Setting_init()
            End If
        End If
    End Sub
    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        Dim Messagelbl As String = ""
        Dim Messageflg As Boolean = False

        If SettingFlg = True Then    'Parameter is modified
            ' Checking Process is here
            If S_Tseg1_Pra.Text = "" Or S_Tseg2_Pra.Text = "" Or S_SJW_Pra.Text = "" Or S_Prescaler_Pra.Text = "" Then
                MessageBox.Show("A parameter is empty", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' The checks all run in sequence and each overwrites Messagelbl, so only the last
            ' failing check is reported. For example, Tseg_2 = 9 with SJW = 20 fails three checks
            ' but shows "SJW is out of range".
            If (2 > Integer.Parse(S_Tseg1_Pra.Text)) Or (Integer.Parse(S_Tseg1_Pra.Text) > 65) Then
                Messagelbl = "Tseg_1 is out of range"
                Messageflg = True
            End If
            If (1 > Integer.Parse(S_Tseg2_Pra.Text)) Or (Integer.Parse(S_Tseg2_Pra.Text) > 8) Then
                Messagelbl = "Tseg_2 is out of range"
                Messageflg = True
            End If
            If Integer.Parse(S_Tseg2_Pra.Text) < Integer.Parse(S_SJW_Pra.Text) Then
                Messagelbl = "SJW exceeds the value of Tseg_2"
                Messageflg = True
            End If
            If Integer.Parse(S_SJW_Pra.Text) < 1 Or Integer.Parse(S_SJW_Pra.Text) > 16 Then
                Messagelbl = "SJW is out of range"
                Messageflg = True
            End If
            ' The prescaler is checked only against an upper bound.
            If Integer.Parse(S_Prescaler_Pra.Text) > 255 Then
                Messagelbl = "Prescaler exceeds the value"
                Messageflg = True
            End If

            If Messageflg = True Then
                MessageBox.Show(Messagelbl, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else    'Parameters are saved in global values and in the text boxes of the main screen

                ' Only SJW and the two segments are mirrored onto Remote controls; the prescaler
                ' is stored in S_PRESC alone.
                S_Tseg_1 = Integer.Parse(S_Tseg1_Pra.Text)
                S_Tseg_2 = Integer.Parse(S_Tseg2_Pra.Text)
                S_SJW = Integer.Parse(S_SJW_Pra.Text)
                S_PRESC = Integer.Parse(S_Prescaler_Pra.Text)
                Remote.txt_S_SJW.Text = S_SJW_Pra.Text
                Remote.lbl_S_Tseg_1.Text = S_Tseg1_Pra.Text
                Remote.lbl_S_Tseg_2.Text = S_Tseg2_Pra.Text
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            ' If nothing was typed, OK closes with Cancel, so the caller sees a dismissal and the
            ' shared values stay as they were.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub btn_Cancel_Click(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        Dim Res As DialogResult
        Dim Res_msg As String
        If SettingFlg = True Then    'Parameter is modified
            Res_msg = "Would you like to discard the parameters?"
            Res = MessageBox.Show(Res_msg, "Warning",
                MessageBoxButtons.OKCancel, MessageBoxIcon.Warning,
                MessageBoxDefaultButton.Button2)
            If Res = Windows.Forms.DialogResult.OK Then   'Discard parameters and exit CAN Setting process
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    'CAN Parameter is changed
    Private Sub S_Tseg1_Pra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles S_Tseg1_Pra.KeyPress

        ' Digits and backspace pass through and mark the form as modified; any other key is
        ' swallowed by setting Handled. The three handlers below use the same filter.
        If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) And e.KeyChar <> vbBack Then
            e.Handled = True
        Else
            SettingFlg = True
        End If

    End Sub
    Private Sub S_Tseg2_Pra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles S_Tseg2_Pra.KeyPress

        If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) And e.KeyChar <> vbBack Then
            e.Handled = True
        Else
            SettingFlg = True
        End If
    End Sub
    Private Sub S_SJW_Pra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles S_SJW_Pra.KeyPress

        If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) And e.KeyChar <> vbBack Then
            e.Handled = True
        Else
            SettingFlg = True
        End If
    End Sub
    Private Sub S_Prescaler_Pra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles S_Prescaler_Pra.KeyPress

        If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) And e.KeyChar <> vbBack Then
            e.Handled = True
        Else
            SettingFlg = True
        End If
    End Sub
    ' Recalculation
    Private Sub S_Tseg1_Pra_TextChanged(sender As Object, e As EventArgs) Handles S_Tseg1_Pra.TextChanged
        ' Recalculates only when all three inputs are non-empty, so clearing a box leaves the last
        ' sample point and bitrate on screen. SJW has no such handler because neither formula uses
        ' it.
        If S_Tseg1_Pra.Text <> "" And S_Tseg2_Pra.Text <> "" And S_Prescaler_Pra.Text <> "" Then
            Call Sampling_data()
        End If
    End Sub
    Private Sub S_Tseg2_Pra_TextChanged(sender As Object, e As EventArgs) Handles S_Tseg2_Pra.TextChanged
        If S_Tseg1_Pra.Text <> "" And S_Tseg2_Pra.Text <> "" And S_Prescaler_Pra.Text <> "" Then
            Call Sampling_data()
        End If
    End Sub
    Private Sub S_Prescaler_Pra_TextChanged(sender As Object, e As EventArgs) Handles S_Prescaler_Pra.TextChanged
        If S_Tseg1_Pra.Text <> "" And S_Tseg2_Pra.Text <> "" And S_Prescaler_Pra.Text <> "" Then
            Call Sampling_data()
        End If
    End Sub

    ''' <summary>
    ''' Example: Tseg1 = 15, Tseg2 = 5 and prescaler = 4 give a sample point of 15/20*100 = 75 and a
    ''' bitrate of 1/((4/40,000,000)*20) = 500,000.
    ''' </summary>
    Private Sub Sampling_data()
        Dim t_Tseg1, t_Tseg2, t_Presc As Integer
        Dim t_bitrate As Double

        t_Tseg1 = Integer.Parse(S_Tseg1_Pra.Text)
        t_Tseg2 = Integer.Parse(S_Tseg2_Pra.Text)
        t_Presc = Integer.Parse(S_Prescaler_Pra.Text)

        S_Point.Text = Convert.ToString(t_Tseg1 / (t_Tseg1 + t_Tseg2) * 100)

        t_bitrate = 1 / ((t_Presc / CANFrequncy) * (t_Tseg1 + t_Tseg2))

        S_bitrate.Text = t_bitrate
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Setting the Text properties here fires the TextChanged handlers, which recalculate once all
    ''' three boxes are filled. Setting Text in code raises no KeyPress, so these assignments do not
    ''' set SettingFlg.
    ''' </summary>
    Private Sub CAN_Setting_init()
        Dim t_Tseg1, t_Tseg2, t_Presc As Integer
        Dim t_bitrate As Double

        t_Tseg1 = S_Tseg_1
        S_Tseg1_Pra.Text = t_Tseg1
        t_Tseg2 = S_Tseg_2
        S_Tseg2_Pra.Text = t_Tseg2
        t_Presc = S_PRESC
        S_Prescaler_Pra.Text = Convert.ToString(t_Presc)
        S_SJW_Pra.Text = S_SJW

        S_Point.Text = Convert.ToString(t_Tseg1 / (t_Tseg1 + t_Tseg2) * 100)

        t_bitrate = 1 / ((t_Presc / CANFrequncy) * (t_Tseg1 + t_Tseg2))
        S_bitrate.Text = t_bitrate
        ' Clearing the flag last makes the freshly loaded values count as unmodified for OK,
        ' Cancel and Reset.
        SettingFlg = False

    End Sub
End Class

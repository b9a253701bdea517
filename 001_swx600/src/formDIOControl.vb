''' <summary>
''' Provides a dialog for reading and driving the instrument's digital I/O. The user picks an input
''' port (0–4) or an output port (0–7), toggles a High/Low button, and reads or writes through the
''' two Exec functions. Each Exec function first checks that Remote.Reset_ESC returns 1, then sends
''' a two-line "U2xx" mode command and then a two-digit port string, and reads the reply. Errors are
''' stored in the shared command_err when command_mode is positive and shown in a message box
''' otherwise. The button handlers set command_mode to -1 around each call and to 0 afterwards, so
''' that path always reports by dialog.
''' </summary>
Public Class formDIOControl

    Private Sub frmDIOControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim k As Short

        ' Items are added in order from 0, so each combo's SelectedIndex equals the port number
        ' the handlers send.
        For k = 0 To 4
            cmbInPort.Items.Add(CStr(k))
        Next k

        For k = 0 To 7
            cmbOutPort.Items.Add(CStr(k))
        Next k

    End Sub

    '--------------------------------------------------------------------------------
    '   btnLvl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    '   出力レベルの変更
    Private Sub btnLvl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLvl.Click

        ' Any text other than "High" switches to High on the click, including the "-" set when the
        ' output port changes.
        If btnLvl.Text = "High" Then
            btnLvl.Text = "Low"
            btnLvl.BackColor = SystemColors.HotTrack
        Else
            btnLvl.Text = "High"
            btnLvl.BackColor = Color.OrangeRed
        End If

    End Sub

    '--------------------------------------------------------------------------------
    '    DIO_Set_Outport_Level_Exec(ByVal port As Integer, ByVal level As Integer)
    '       ディスクリート出力command実行関数
    '   戻り値     :  True / False

    Public Function DIO_Set_Outport_Level_Exec(ByVal port As Integer, ByVal level As Integer) As Boolean

        Dim cmd_line As String, res As String, ret_st As Short, send_cmd As String
        res = "" : send_cmd = ""

        ' From here on, any runtime error jumps to transfer_error, which returns False.
        On Error GoTo transfer_error

        ' Initialize the current to Manual mode
        If Remote.Reset_ESC <> 1 Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                ' Error Message Show / エラーダイアログボックス表示
                MessageBox.Show(tout_err_msg, "DIO Control", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            DIO_Set_Outport_Level_Exec = False
            Exit Function
        End If

        ' This mode command is sent only after Reset_ESC returned 1. Command_Send2A must return 0
        ' for the port step to run.
        cmd_line = "U206" & vbCr & "U" & vbCr
        ret_st = Remote.Command_Send2A(cmd_line)
        If ret_st <> 0 Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                ' Error Message Show / エラーダイアログボックス表示
                MessageBox.Show(tout_err_msg, "DIO Control", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            DIO_Set_Outport_Level_Exec = False
            Exit Function
        End If

        ' The port is zero-padded to two digits and the level digit is appended, so port 3 at
        ' level 1 gives "031".
        send_cmd = port.ToString("D2") & level.ToString
        cmd_line = send_cmd
        res = Remote.Command_Send4(cmd_line)
        ' An empty reply is reported with tout_err_msg. A reply containing "%" returns False
        ' without any message.
        If res = "" Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                ' Error Message Show / エラーダイアログボックス表示
                MessageBox.Show(tout_err_msg, "DIO Control", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            DIO_Set_Outport_Level_Exec = False
            Exit Function
        ElseIf InStr(res, "%") <> 0 Then
            DIO_Set_Outport_Level_Exec = False
            Exit Function
        End If

        DIO_Set_Outport_Level_Exec = True
        Exit Function

' Only the dialog branch shows cmdsend2rcvdata. The command_err branch stores tout_err_msg
' instead.
transfer_error:
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            ' Error Message Show / エラーダイアログボックス表示
            MessageBox.Show(cmdsend2rcvdata, "400:Invalid OutPort", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        DIO_Set_Outport_Level_Exec = False

    End Function

    '--------------------------------------------------------------------------------
    '   Function DIO_Get_Inport_Level_Exec(ByVal port_num As String, ByRef port_level As String) As Boolean
    '		ディスクリート入力レベル(国内)
    '		必要なし
    '   戻り値     :   True / False

    Public Function DIO_Get_Inport_Level_Exec(ByVal port_num As String, ByRef port_level As String) As Boolean

        Dim int0 As Integer
        Dim cmd_line As String, ret_st As Short, res As String, send_cmd As String

        ' btnLoad passes SelectedIndex as text, so with no port selected int0 is -1 and the range
        ' check below rejects it with the 232 error.
        int0 = port_num

        res = "" : send_cmd = ""

        On Error GoTo transfer_error

        'パラメータチェック
        If int0 < 0 Or int0 > 4 Then
            If command_mode > 0 Then
                command_err = "232:DIO Control Setting Error"
            Else
                ' Error Message Show / エラーダイアログボックス表示
                MessageBox.Show("232:DIO Control Setting Error", "DIO Control", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            DIO_Get_Inport_Level_Exec = False
            Exit Function
        End If

        ' Initialize the current to Manual mode
        If Remote.Reset_ESC <> 1 Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                ' Error Message Show / エラーダイアログボックス表示
                MessageBox.Show(tout_err_msg, "DIO Control", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            DIO_Get_Inport_Level_Exec = False
            Exit Function
        End If

        cmd_line = "U205" & vbCr & "U" & vbCr
        ret_st = Remote.Command_Send2A(cmd_line)
        If ret_st <> 0 Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                ' Error Message Show / エラーダイアログボックス表示
                MessageBox.Show(tout_err_msg, "DIO Control", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            DIO_Get_Inport_Level_Exec = False
            Exit Function
        End If

        ' Only the two-digit port is sent for a read, so port 2 gives "02", following the "U205"
        ' mode command.
        cmd_line = int0.ToString("D2")
        res = Remote.Command_Send4(cmd_line)
        If res = "" Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                ' Error Message Show / エラーダイアログボックス表示
                MessageBox.Show(tout_err_msg, "DIO Control", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            DIO_Get_Inport_Level_Exec = False
            Exit Function
        ElseIf InStr(res, "%") <> 0 Then
            DIO_Get_Inport_Level_Exec = False
            Exit Function
        End If

        ' Only the first character of the reply is kept as the level, and it is also copied to
        ' result_for_dll.
        port_level = Microsoft.VisualBasic.Left(res, 1)
        result_for_dll = port_level

        DIO_Get_Inport_Level_Exec = True
        Exit Function

transfer_error:
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            ' Error Message Show / エラーダイアログボックス表示
            MessageBox.Show(cmdsend2rcvdata, "400:Invalid OutPort", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        DIO_Get_Inport_Level_Exec = False

    End Function


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub cmbOutPort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOutPort.TextChanged
        ' Resetting to "-" means a later OUT click sends level 0 until the user toggles the button
        ' to High.
        btnLvl.Text = "-"
        btnLvl.BackColor = SystemColors.Control
    End Sub

    Private Sub cmbInPort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbInPort.TextChanged

        ' Clears the shown level so that a reading is not left displayed under a different port
        ' from the one it was taken on.
        lblLvl.Text = "-"
        lblLvl.BackColor = SystemColors.Control

    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Dim lvl As Integer
        Dim ret_st As Boolean

        lvl = cmbInPort.SelectedIndex

        ' Every control is disabled for the blocking exchange and re-enabled afterwards, whatever
        ' the result.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor  ' Change the Mouse Cursor
        cmbOutPort.Enabled = False
        cmbInPort.Enabled = False
        btnLvl.Enabled = False
        btnOUT.Enabled = False
        btnLoad.Enabled = False
        btnCancel.Enabled = False

        If btnLvl.Text = "High" Then
            lvl = 1
        Else
            lvl = 0
        End If

        Dim port_level As String
        Dim port_num As String
        port_level = ""
        port_num = cmbInPort.SelectedIndex.ToString
        ' Setting -1 keeps command_mode from being positive, so a failure inside the call shows a
        ' dialog. It is set back to 0 after the call returns.
        command_mode = -1
        ret_st = DIO_Get_Inport_Level_Exec(port_num, port_level)
        command_mode = 0

        ' A failed read shows "-". Otherwise only "0" shows Low.
        If Not ret_st Then
            lblLvl.Text = "-"
            lblLvl.BackColor = SystemColors.Control
        ElseIf port_level = "0" Then
            lblLvl.Text = "Low"
            lblLvl.BackColor = SystemColors.HotTrack
        Else
            lblLvl.Text = "High"
            lblLvl.BackColor = Color.OrangeRed
        End If

        cmbOutPort.Enabled = True
        cmbInPort.Enabled = True
        btnLvl.Enabled = True
        btnOUT.Enabled = True
        btnLoad.Enabled = True
        btnCancel.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default ' Change the Mouse Cursor
    End Sub

    Private Sub btnOUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUT.Click
        Dim lvl As Integer
        Dim ret_st As Boolean

        lvl = cmbOutPort.SelectedIndex

        ' This rejects the click before any device traffic when no output port is selected.
        If cmbOutPort.SelectedIndex < 0 Then
            MessageBox.Show("232:DIO Control Setting Error", "DIO Control", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor  ' Change the Mouse Cursor
        ' Only the output-port, level and cancel controls are locked here, while btnLoad locks
        ' every control.
        cmbOutPort.Enabled = False
        btnLvl.Enabled = False
        btnCancel.Enabled = False

        ' The level is 1 only for "High". Both "Low" and "-" send 0.
        If btnLvl.Text = "High" Then
            lvl = 1
        Else
            lvl = 0
        End If

        command_mode = -1
        ret_st = DIO_Set_Outport_Level_Exec(cmbOutPort.SelectedIndex, lvl)
        command_mode = 0

        cmbOutPort.Enabled = True
        btnLvl.Enabled = True
        btnCancel.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default ' Change the Mouse Cursor
    End Sub
End Class

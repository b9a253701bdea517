' Event handlers for a remote-control form that runs device commands, file operations and a hex
' memory editor. Most command handlers share one sequence: refuse if command_mode is nonzero,
' refuse if iEDIT shows unsent parameter edits, set command_mode to -1 while a modal dialog or
' helper runs, then reset it to 0. The addr_set flag is a second guard that stops the address and
' data handlers from running inside each other. Hex fields are kept as eight-digit zero-padded
' text, so they can be compared and clamped as strings. The editor window EDIT_ST..EDIT_ED moves
' in 0x100 steps through EDIT_UP and EDIT_DOWN.
Partial Friend Class formRemote
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marks the parameters as edited, as the TextChanged handlers below do. The command handlers
    ''' then refuse to run until the edits are sent or cancelled.
    ''' </summary>
    Private Sub CSI_Baud_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        iEdit_set()
    End Sub

    ''' <summary>
    ''' Gives up silently while addr_set is 1, so a click that lands during an address read or write
    ''' is dropped rather than queued.
    ''' </summary>
    Private Sub DOWN_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DOWN.Click
        Dim response As DialogResult

        If addr_set = 1 Then Exit Sub
        If command_mode Then
            response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            ' Both guards are raised around UPDOWN, so neither the address handlers nor other
            ' commands can start while it runs.
            addr_set = 1
            command_mode = -1
            Call UPDOWN("/", False)
            Cursor = System.Windows.Forms.Cursors.Default
            command_mode = 0
            addr_set = 0
        End If
    End Sub

    ''' <summary>
    ''' Runs the device function through formDEV_FUNC with Dev_mode 1. The erase handler uses the
    ''' same path with Dev_mode 3. PC_Card(0) runs on every path out, including the busy and
    ''' unsent-edit refusals.
    ''' </summary>
    Public Sub epr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles epr.Click
        Dim response As DialogResult

        If command_mode Then
            response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Else
            If iEDIT Then
                response = MessageBox.Show("Parameters are not set into NETIMPRESS." + vbCrLf + "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' command_mode is raised before the confirmation box, so other commands are
                ' refused even while the user is still deciding. It is cleared on both OK and
                ' Cancel.
                command_mode = -1
                response = MessageBox.Show("E.P.R ?", "Device FUNCTION", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                If response = DialogResult.OK Then
                    Cursor = System.Windows.Forms.Cursors.WaitCursor
                    Dev_mode = 1
                    DEV_FUNC = New formDEV_FUNC
                    ' ShowDialog holds the busy flag until DEV_FUNC closes.
                    DEV_FUNC.ShowDialog()
                    Cursor = System.Windows.Forms.Cursors.Default
                End If
                command_mode = 0
            End If
        End If
        PC_Card(0)
    End Sub

    ''' <summary>
    ''' Same sequence as epr_Click, except that Dev_mode 3 is what formDEV_FUNC is handed.
    ''' </summary>
    Private Sub erase_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles erase_Renamed.Click
        Dim response As DialogResult

        If command_mode Then
            response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If iEDIT Then
                response = MessageBox.Show("Parameters are not set into NETIMPRESS." + vbCrLf + "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                command_mode = -1
                response = MessageBox.Show("ERASE ?", "Device FUNCTION", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                If response = DialogResult.OK Then
                    Cursor = System.Windows.Forms.Cursors.WaitCursor
                    Dev_mode = 3
                    DEV_FUNC = New formDEV_FUNC
                    DEV_FUNC.ShowDialog()
                    Cursor = System.Windows.Forms.Cursors.Default
                End If
                command_mode = 0
            End If
        End If
        PC_Card(0)
    End Sub

    ''' <summary>
    ''' Builds the list for formYMN_exec from R_list entries whose last three characters are "YMN"
    ''' in any letter case. For example, "test.ymn" is kept and "test.bin" is skipped. Unlike its
    ''' neighbours, this handler does not set a wait cursor or call PC_Card(0).
    ''' </summary>
    Private Sub exec_ymn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles exec_ymn.Click
        Dim response As DialogResult

        If command_mode Then
            response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If iEDIT Then
                response = MessageBox.Show("Parameters are not set into NETIMPRESS." + vbCrLf + "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                command_mode = -1
                YMN_exec = New formYMN_exec
                YMN_exec.Text = "File Name"
                YMN_exec.OK.Text = "Execute"

                Dim i As Integer
                ' The loop runs 1 to Count and reads index i - 1, so on an empty R_list it never
                ' executes.
                For i = 1 To R_list.Items.Count
                    If UCase(Microsoft.VisualBasic.Right(R_list.Items(i - 1).ToString, 3)) = "YMN" Then YMN_exec.List1.Items.Add(R_list.Items(i - 1).ToString)
                Next i
                ' A nonzero count is treated as True, so the dialog opens only if at least one YMN
                ' entry was found.
                If YMN_exec.List1.Items.Count Then
                    YMN_exec.ShowDialog()
                Else
                    MessageBox.Show("No Item", "No Item", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                command_mode = 0
            End If
        End If
    End Sub

    Private Sub F_D6_F_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles F_D6_F.TextChanged
        iEdit_set()
    End Sub
    ''' <summary>
    ''' The pattern used by every hex field: data1_chk maps the typed key to the character to
    ''' insert, or to 0 to reject it. Setting Handled for 0 keeps the rejected key out of the box.
    ''' </summary>
    Private Sub F_D6_F_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles F_D6_F.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = data1_chk(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub F_D6_F_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles F_D6_F.Leave
        ' Left-pads to eight characters. "1A" becomes "0000001A", and text longer than eight keeps
        ' only its last eight characters.
        F_D6_F.Text = Microsoft.VisualBasic.Right("00000000" & F_D6_F.Text, 8)
    End Sub

    Private Sub F_D6_S_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles F_D6_S.TextChanged
        iEdit_set()
    End Sub

    Private Sub F_D6_S_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles F_D6_S.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = data1_chk(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub F_D6_S_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles F_D6_S.Leave
        F_D6_S.Text = Microsoft.VisualBasic.Right("00000000" & F_D6_S.Text, 8)
    End Sub

    Private Sub F_F0_F_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles F_F0_F.TextChanged
        iEdit_set()
    End Sub

    Private Sub F_F0_F_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles F_F0_F.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = data1_chk(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub F_F0_F_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles F_F0_F.Leave
        F_F0_F.Text = Microsoft.VisualBasic.Right("00000000" & F_F0_F.Text, 8)
        ' After padding, BLOCK_ARA adjusts the first address of this range with mode "F". The
        ' matching last-address field uses mode "R".
        F_F0_F.Text = BLOCK_ARA(F_F0_F.Text, "F")
    End Sub

    Private Sub F_F0_L_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles F_F0_L.TextChanged
        iEdit_set()
    End Sub

    Private Sub F_F0_L_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles F_F0_L.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = data1_chk(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub F_F0_L_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles F_F0_L.Leave
        F_F0_L.Text = Microsoft.VisualBasic.Right("00000000" & F_F0_L.Text, 8)
        F_F0_L.Text = BLOCK_ARA(F_F0_L.Text, "R")
    End Sub

    Private Sub F_F5_F_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles F_F5_F.TextChanged
        iEdit_set()
    End Sub

    Private Sub F_F5_F_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles F_F5_F.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = data1_chk(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub F_F5_F_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles F_F5_F.Leave
        F_F5_F.Text = Microsoft.VisualBasic.Right("00000000" & F_F5_F.Text, 8)
    End Sub

    Private Sub F_F5_L_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles F_F5_L.TextChanged
        iEdit_set()
    End Sub

    Private Sub F_F5_L_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles F_F5_L.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = data1_chk(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub F_F5_L_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles F_F5_L.Leave
        F_F5_L.Text = Microsoft.VisualBasic.Right("00000000" & F_F5_L.Text, 8)
    End Sub

    ''' <summary>
    ''' Opens formPurgeLogFile in load mode. File_MODE and File_ACT are set before ShowDialog
    ''' because they tell the dialog which action its button performs. File_MODE is cleared after
    ''' the dialog closes.
    ''' </summary>
    Private Sub file_load_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles file_load.Click
        Dim response As DialogResult

        If command_mode Then
            response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If iEDIT Then
                response = MessageBox.Show("Parameters are Not Set into NETIMPRESS." + vbCrLf + "Push the ""OK""Button Or ""Cancel""Button.", "Parameter Set", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Cursor = System.Windows.Forms.Cursors.WaitCursor
                command_mode = -1
                ' The current tab is saved before the dialog opens so the file dialog can refer
                ' back to it.
                current_tab_index = Remote.SSTab1.SelectedIndex
                frmPurgeLogFile = New formPurgeLogFile
                frmPurgeLogFile.Text = "File Name"

                formPurgeLogFile.cmdPurge.Text = "Load"
                File_MODE = "Load"
                File_ACT = "Load"
                formPurgeLogFile.ShowDialog()

                command_mode = 0
                Cursor = System.Windows.Forms.Cursors.Default

                File_MODE = ""
            End If
        End If
        PC_Card(0)
    End Sub

    Private Sub file_purge_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles file_purge.Click
        Dim response As DialogResult

        If command_mode Then
            response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS Is busy.", "NETIMPRESS Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If iEDIT Then
                response = MessageBox.Show("Parameters are Not Set into NETIMPRESS." + vbCrLf + "Push the ""OK""Button Or ""Cancel""Button.", "Parameter Set", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Cursor = System.Windows.Forms.Cursors.WaitCursor
                command_mode = -1

                ' Purge_flag toggles on its own value: 2 becomes 0, and any other value becomes 1.
                If Purge_flag = 2 Then
                    Purge_flag = 0
                Else
                    Purge_flag = 1
                End If

                current_tab_index = Remote.SSTab1.SelectedIndex
                frmPurgeLogFile = New formPurgeLogFile
                frmPurgeLogFile.Text = "File Name"

                formPurgeLogFile.cmdPurge.Text = "Delete"
                File_MODE = "Delete"
                File_ACT = "Delete"
                formPurgeLogFile.ShowDialog()

                ' current_purge_flag is set once the delete dialog closes, whether or not anything
                ' was deleted.
                current_purge_flag = True
                command_mode = 0
                Cursor = System.Windows.Forms.Cursors.Default

                File_MODE = ""
            End If
        End If

        PC_Card(0)
    End Sub

    Private Sub file_save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles file_save.Click
        Dim response As DialogResult

        If command_mode Then
            response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS Is busy.", "NETIMPRESS Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If iEDIT Then
                response = MessageBox.Show("Parameters are Not Set into NETIMPRESS." + vbCrLf + "Push the ""OK""Button Or ""Cancel""Button.", "Parameter Set", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Cursor = System.Windows.Forms.Cursors.WaitCursor
                command_mode = -1

                ' Before the save dialog opens, the tree node for C_module.Text is selected and a
                ' left click on it is simulated. This runs the tree's own click handler so its
                ' selection state matches the module being saved.
                frmTreeView.SelectedNode = frmTreeView.GetFolderNode(C_module.Text)
                frmTreeView.TreeView1_NodeMouseClick(Nothing, New System.Windows.Forms.TreeNodeMouseClickEventArgs(frmTreeView.SelectedNode, System.Windows.Forms.MouseButtons.Left, 1, 0, 0))
                current_tab_index = Remote.SSTab1.SelectedIndex
                frmPurgeLogFile = New formPurgeLogFile
                frmPurgeLogFile.Text = "File Name"

                formPurgeLogFile.cmdPurge.Text = "Save"
                File_MODE = "Save"
                File_ACT = "Save"
                formPurgeLogFile.ShowDialog()

                command_mode = 0
                Cursor = System.Windows.Forms.Cursors.Default

                File_MODE = ""
            End If
        End If
        PC_Card(0)
    End Sub

    ''' <summary>
    ''' Remembers the address as it was on entry. The Leave handler uses it to skip DT_READ when
    ''' nothing changed.
    ''' </summary>
    Private Sub EDIT_Addr_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EDIT_Addr.Enter
        edit_ad = EDIT_Addr.Text
    End Sub
    Private Sub EDIT_Addr_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles EDIT_Addr.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        KeyAscii = data1_chk(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub EDIT_Addr_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EDIT_Addr.Leave
        ' addr_set stays at 1 for the whole Leave handler, so DOWN, DT_WRITE and ED_DT key
        ' handling stand aside while the address is normalised and data is read.
        addr_set = 1
        EDIT_Addr.Text = Microsoft.VisualBasic.Right("00000000" & EDIT_Addr.Text, 8)

        ' Clamping compares the strings as text. Because both sides are eight characters wide,
        ' text order follows numeric order for same-case hex digits. With MIN_adr "00001000", the
        ' entry "00000800" becomes "00001000".
        If EDIT_Addr.Text < MIN_adr Then EDIT_Addr.Text = MIN_adr
        If EDIT_Addr.Text > MAX_adr Then EDIT_Addr.Text = MAX_adr

        If edit_ad <> EDIT_Addr.Text Then
            DT_READ()
        End If

        addr_set = 0
    End Sub

    Private Sub ED_DT_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles ED_DT.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' While addr_set is 1 the key passes through unfiltered, because another address operation
        ' owns the guard.
        If addr_set <> 1 Then
            addr_set = 1
            ' Enter commits the value instead of inserting a character. The text is padded to two
            ' digits ("5" becomes "05") and DT_SET writes it. The caret moves to the end, and the
            ' key is swallowed by setting it to 0.
            If KeyAscii = 13 Then
                ED_DT.Text = Microsoft.VisualBasic.Right("00" & ED_DT.Text, 2)
                Call DT_SET()
                ED_DT.SelectionStart = Len(ED_DT.Text)
                KeyAscii = 0
            Else
                KeyAscii = data1_chk(KeyAscii)
            End If

            addr_set = 0
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub ED_DT_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ED_DT.Leave
        ' Pads the data byte to two characters. "A" becomes "0A", and "123" keeps only "23".
        ED_DT.Text = Microsoft.VisualBasic.Right("00" & ED_DT.Text, 2)
    End Sub

    ''' <summary>
    ''' Writes the data byte with both guards raised. A click while addr_set is 1 is ignored without
    ''' a message, unlike the busy case.
    ''' </summary>
    Private Sub DT_write_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DT_WRITE.Click
        Dim response As DialogResult
        If addr_set = 1 Then Exit Sub
        If command_mode Then
            response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            addr_set = 1
            command_mode = -1

            Call DT_SET()

            command_mode = 0
            addr_set = 0
        End If
    End Sub

    ''' <summary>
    ''' Moves the editor window forward by 0x100 bytes. The tab, frame and both step buttons are
    ''' disabled until the label below re-enables them, so every exit path has to pass through that
    ''' label.
    ''' </summary>
    Private Sub EDIT_DOWN_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EDIT_DOWN.Click
        Dim cTop_Index As Integer
        Dim response As DialogResult
        Dim top_flag As Boolean
        Dim Rtest As String = ""

        If command_mode Then
            response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            command_mode = -1

            SSTab1.Enabled = False
            Frame1.Enabled = False
            EDIT_UP.Enabled = False
            EDIT_DOWN.Enabled = False

            If Dummy_Cmd_Flag = True Then
                top_flag = Dummy_Recv(Rtest)
                If top_flag = False Then
                    ' command_mode was just set to -1, so the error text goes to command_err only
                    ' if Dummy_Recv has raised command_mode above 0. Otherwise it is shown in a
                    ' box.
                    If command_mode > 0 Then
                        command_err = Rtest
                    Else
                        MessageBox.Show(Rtest, "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    GoTo L_EXIT_EDIT_UP
                End If
            End If

            '定義値の場合終了
            If EDIT_ED = "FFFFFFFF" Then
                GoTo L_EXIT_EDIT_UP
            End If

            '開始=終了アドレス
            If EDIT_ED = MAX_adr Then cTop_Index = 1

            '終了が0xF000以上の場合
            If CInt64("&H" + EDIT_ED) + CInt("&H100") > CInt64("&h" + MAX_adr) Then
                EDIT_ED = MAX_adr
            Else
                EDIT_ED = Microsoft.VisualBasic.Right("00000000" + Hex(CInt64("&H" + EDIT_ED) + CInt("&H100")), 8)
            End If

            ' cTop_Index = 1 skips the send, the list refresh and the read. The buttons are still
            ' restored.
            If EDIT_ED < MIN_adr Or EDIT_ED > MAX_adr Then cTop_Index = 1

            If cTop_Index = 0 Then
                FUNC_F5_SEND(EDIT_ST, EDIT_ED)
                EDIT_OFF.Enabled = False

                ' The old item count is captured before EDIT_ON_EXECUTE refreshes the list.
                ' Scrolling to it afterwards shows the first row added by the refresh.
                Dim tmpTop As Short = EDIT_List.Items.Count

                EDIT_ON_EXECUTE()
                EDIT_List.TopIndex = tmpTop
                ' The address field is set to the start of the last 0x100 block: EDIT_ED
                ' "000011FF" minus 0xFF gives "00001100".
                EDIT_Addr.Text = Microsoft.VisualBasic.Right("00000000" + Hex(CInt64("&H" + EDIT_ED) - CInt64("&H000000FF")), 8)
                DT_READ()
            End If

L_EXIT_EDIT_UP:

            EDIT_UP.Enabled = True
            EDIT_DOWN.Enabled = True
            SSTab1.Enabled = True
            Frame1.Enabled = True
            EDIT_DOWN.Focus()

            command_mode = 0
            Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Moves the editor window back by 0x100 bytes, mirroring EDIT_DOWN_Click, but adjusts EDIT_ST
    ''' instead of EDIT_ED.
    ''' </summary>
    Private Sub EDIT_UP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EDIT_UP.Click
        Dim cTop_Index As Integer
        Dim response As DialogResult
        Dim Rval As Boolean
        Dim Rtest As String = ""

        If command_mode Then
            response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            command_mode = -1

            SSTab1.Enabled = False
            Frame1.Enabled = False
            EDIT_UP.Enabled = False
            EDIT_DOWN.Enabled = False

            If Dummy_Cmd_Flag = True Then
                Rval = Dummy_Recv(Rtest)
                If Rval = False Then
                    If command_mode > 0 Then
                        command_err = Rtest
                    Else
                        MessageBox.Show(Rtest, "NETIMPRESS ERR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If

                    GoTo L_EXIT_EDIT_UP
                End If
            End If

            '定義値の場合終了
            If EDIT_ST = "00000000" Then GoTo L_EXIT_EDIT_UP

            '開始=終了アドレス
            If EDIT_ST = MIN_adr Then cTop_Index = 1

            '開始が0x0100以下の場合
            If CInt64("&H" + EDIT_ST) - CInt32("&H100") < CInt64("&h" + MIN_adr) Then
                EDIT_ST = MIN_adr
            Else
                EDIT_ST = Microsoft.VisualBasic.Right("00000000" + Hex(CInt64("&H" + EDIT_ST) - CInt32("&H100")), 8)
            End If

            If EDIT_ST < MIN_adr Or EDIT_ST > MAX_adr Then cTop_Index = 1
            If cTop_Index = 0 Then
                FUNC_F5_SEND(EDIT_ST, EDIT_ED)
                EDIT_OFF.Enabled = False
                EDIT_ON_EXECUTE()

                ' After the refresh, the address field points at the new window start, and DT_READ
                ' loads its data.
                EDIT_Addr.Text = EDIT_ST
                DT_READ()
            End If

L_EXIT_EDIT_UP:
            EDIT_UP.Enabled = True
            EDIT_DOWN.Enabled = True
            SSTab1.Enabled = True
            Frame1.Enabled = True
            EDIT_UP.Focus()

            command_mode = 0
            Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Leaves edit mode. Keys are turned off with Key_onoff(0) before PC_Card(0) and the list
    ''' refresh run, and back on with Key_onoff(1) only after the refresh, so that order should be
    ''' kept.
    ''' </summary>
    Private Sub EDIT_OFF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EDIT_OFF.Click
        Dim response As Integer

        If command_mode Then
            response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            command_mode = -1

            Dim key_mode As Short = 0
            Call Key_onoff(key_mode)

            EDIT_OFF.Enabled = False
            ' EDIT_NO is cleared before EDIT_ON_EXECUTE so the refresh runs with no edit number
            ' set.
            EDIT_NO = ""
            key_mode = 0
            Call PC_Card(key_mode)
            EDIT_ON_EXECUTE()
            key_mode = 1
            Call Key_onoff(key_mode)

            command_mode = 0
            Cursor = System.Windows.Forms.Cursors.Default
            EDIT_ON.Focus()
        End If
    End Sub

    Private Sub EDIT_ON_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EDIT_ON.Click
        Dim response As Integer
        Dim sCount As Long
        ' sCount is read from M_ParaChr before the busy check, so it is parsed even when the
        ' command is refused.
        sCount = CInt64("&H" + M_ParaChr.s_mcu_first)

        If command_mode Then
            response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            command_mode = -1

            SSTab1.Enabled = False
            EDIT_NO = ""

            If EDIT_ON.Text = "EDIT" Then
                ' E_OLD_ST and E_OLD_ED are the output range offset by sCount. For example,
                ' s_out_first "0200" plus s_mcu_first "1000" gives "00001200".
                E_OLD_ST = Microsoft.VisualBasic.Right("00000000" & Hex(CInt64("&H" + M_ParaChr.s_out_first) + sCount), 8)
                E_OLD_ED = Microsoft.VisualBasic.Right("00000000" & Hex(CInt64("&H" + M_ParaChr.s_out_last) + sCount), 8)

                EDIT_Start = New formEDIT_Start
                ' The start dialog opens at the current address, or at MIN_adr when the address
                ' field is empty.
                If EDIT_Addr.Text <> "" Then
                    EDIT_Start.EDIT_ST_AD.Text = EDIT_Addr.Text
                Else
                    EDIT_Start.EDIT_ST_AD.Text = MIN_adr
                End If

                EDIT_Start.ShowDialog()
            End If 'EDIT_ON.Text="EDIT"

            SSTab1.Enabled = True
            command_mode = 0
            Cursor = System.Windows.Forms.Cursors.Default
            EDIT_ON.Focus()
        End If
    End Sub

    Private Sub Remote_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' When StartMode is not 1, a close with CloseReason.None saves settings and returns at
        ' once, skipping the delay below.
        If App.StartMode <> 1 Then
            If UnloadMode = CloseReason.None Then
                Reg_Save()
                Exit Sub
            End If
        Else
            Dim response As DialogResult

            ' When StartMode is 1, closing needs confirmation. OK follows the same save rule, and
            ' Cancel sets Cancel so the close is stopped.
            response = MessageBox.Show("This form Is called from COM.", "Unload", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If response = DialogResult.OK Then
                If UnloadMode = CloseReason.None Then
                    Reg_Save()
                    Exit Sub
                End If
            Else
                Cancel = True
            End If
        End If

        '形式別アンロード処理
        Threading.Thread.Sleep(500)
        eventArgs.Cancel = Cancel
    End Sub

End Class

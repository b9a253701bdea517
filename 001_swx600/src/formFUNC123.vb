' Lets the user pick a file or module name and then runs one operation on it, sending command
' strings through Remote.Command_Send3 and then updating Remote's lists, current-file fields and
' the folder tree. When Ex_exec_flg is False the form works on files (Load, Save, Purge) and gets
' names from the device's replies; otherwise it works on modules (Select, Create, Delete, Copy,
' Purge) and gets names from Remote.M_list or Remote.R_list. Shown prepares the name box, UP and
' DOWN step through names, and FL_OK dispatches on MODE.Text to LOAD, SAVE, PURGE or exec_cmd. A
' Select may be sent without waiting, and exec_cmd_end then handles its reply. Every failure path
' treats an empty reply as a timeout: it writes the message to command_err when command_mode > 0,
' shows a message box otherwise, and closes the form.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Friend Class formFUNC123
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Index of the name shown in filename within Remote.R_list (Purge) or Remote.M_list (other
	''' modes); Shown seeds it from SelectedIndex, and UP/DOWN move it with wraparound.
	''' </summary>
	Public module_list_cnt As Short
	Public module_type As String
	Public copyname As String
	Public c_cnt As Short

	''' <summary>
	''' Mirrors the whole name into the tooltip so it can still be read when it is wider than the
	''' box.
	''' </summary>
	Private Sub filename_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles filename.TextChanged
		
		ToolTip1.SetToolTip(filename,filename.Text)
	End Sub

    Private Sub filename_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles filename.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If filename.ReadOnly = False Then
            ' Only an editable box filters keys; Remote.data5_chk may replace the code, and a
            ' result of 0 means the key is rejected.
            KeyAscii = Remote.data5_chk(KeyAscii)
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        ' Chr(0) has already been written back, so marking the event handled is what keeps the
        ' rejected key out of the box.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub UP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UP.Click

        ' In file mode the next name comes from the device; plus_button stays 1 during the round
        ' trip so repeated clicks are ignored until the reply arrives.
        If Ex_exec_flg = False Then
            If plus_button = 1 Then
                Exit Sub
            End If
            plus_button = 1

            ' All four buttons stay disabled while the request is outstanding so no second command
            ' can be issued over the same link.
            DOWN.Enabled = False
            UP.Enabled = False
            FL_OK.Enabled = False
            FL_CANCEL.Enabled = False

            ' Ret_file sends " " as the step string and returns the bracketed name from the reply,
            ' which is shown upper-cased.
            filename.Text = UCase(Ret_file(" "))

            ' An empty result means no reply came back, so the timeout path reports it and closes
            ' the form.
            If filename.Text = "" Then
                GoTo Penet
            End If

            DOWN.Enabled = True
            UP.Enabled = True
            UP.Focus()
            FL_OK.Enabled = True
            FL_CANCEL.Enabled = True
            plus_button = 0
        Else
            DOWN.Enabled = False
            UP.Enabled = False
            FL_OK.Enabled = False
            FL_CANCEL.Enabled = False
            If MODE.Text = "Purge" Then
                ' Wraps past the last item back to the first; with 3 items and the index at 2, 2 +
                ' 1 = 3 equals Count, so the index becomes 0.
                If module_list_cnt + 1 = Remote.R_list.Items.Count Then
                    filename.Text = Remote.R_list.Items(0).ToString
                    module_list_cnt = 0
                Else
                    module_list_cnt = module_list_cnt + 1
                    filename.Text = Remote.R_list.Items(module_list_cnt).ToString
                End If
            Else
                If module_list_cnt + 1 = Remote.M_list.Items.Count Then
                    filename.Text = Remote.M_list.Items(0).ToString
                    module_list_cnt = 0
                Else
                    module_list_cnt = module_list_cnt + 1
                    filename.Text = Remote.M_list.Items(module_list_cnt).ToString
                End If
            End If
            DOWN.Enabled = True
            UP.Enabled = True
            UP.Focus()
            FL_OK.Enabled = True
            FL_CANCEL.Enabled = True
        End If

        Exit Sub
' A message already placed in tout_err_msg is kept; the default text is used only when it is
' empty.
Penet:
        
        If tout_err_msg = "" Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If

        ' A positive command_mode means the form is driven by a command rather than the user, so
        ' the error is returned through command_err instead of a dialog.
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            Dim tout_err_msg0 As DialogResult = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If


        Me.Close()
    End Sub

    ''' <summary>
    ''' Mirror of UP_Click: the device step string is "/", minus_button is the re-entry guard, and
    ''' local stepping moves backwards.
    ''' </summary>
    Private Sub DOWN_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DOWN.Click

        If Ex_exec_flg = False Then
            If minus_button = 1 Then
                Exit Sub
            End If
            minus_button = 1

            DOWN.Enabled = False
            UP.Enabled = False
            FL_OK.Enabled = False
            FL_CANCEL.Enabled = False

            filename.Text = UCase(Ret_file("/"))

            If filename.Text = "" Then
                GoTo Penet
            End If

            DOWN.Enabled = True
            DOWN.Focus()
            UP.Enabled = True
            FL_OK.Enabled = True
            FL_CANCEL.Enabled = True
            minus_button = 0
        Else
            DOWN.Enabled = False
            UP.Enabled = False
            FL_OK.Enabled = False
            FL_CANCEL.Enabled = False
            If MODE.Text = "Purge" Then
                ' At index 0 the index wraps to the last item; with 3 items it becomes 2.
                If module_list_cnt + 1 = 1 Then
                    filename.Text = Remote.R_list.Items(Remote.R_list.Items.Count - 1).ToString
                    module_list_cnt = Remote.R_list.Items.Count - 1
                Else
                    module_list_cnt = module_list_cnt - 1
                    filename.Text = Remote.R_list.Items(module_list_cnt).ToString
                End If
            Else
                ' The same index-0 test as in the Purge branch, written as > 1; at index 0 it
                ' wraps to the last item of M_list.
                If module_list_cnt + 1 > 1 Then
                    module_list_cnt = module_list_cnt - 1
                    filename.Text = Remote.M_list.Items(module_list_cnt).ToString
                Else
                    filename.Text = Remote.M_list.Items(Remote.M_list.Items.Count - 1).ToString
                    module_list_cnt = Remote.M_list.Items.Count - 1
                End If
            End If
            DOWN.Enabled = True
            DOWN.Focus()
            UP.Enabled = True
            FL_OK.Enabled = True
            FL_CANCEL.Enabled = True
        End If

        Exit Sub
Penet:
        
        If tout_err_msg = "" Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If

        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            Dim tout_err_msg0 As DialogResult = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If


        Me.Close()
    End Sub

    Public Sub FL_OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FL_OK.Click

        ' FuncB0Mode = 2 jumps straight to the Select call and skips the control locking and name
        ' checks, so exec_cmd can finish a Select whose reply was stored earlier.
        If FuncB0Mode = 2 Then
            GoTo Continue_to
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        FL_OK.Enabled = False
        FL_CANCEL.Enabled = False
        UP.Enabled = False
        DOWN.Enabled = False
        filename.Enabled = False

        ' File mode hands off to LOAD, SAVE or PURGE; any MODE text other than Load or Save goes
        ' to PURGE.
        If Ex_exec_flg = False Then
            Select Case MODE.Text
                Case "Load"
                    LOAD()
                Case "Save"
                    SAVE()
                Case Else
                    PURGE()
            End Select
            GoTo fin1
        End If

        If filename.Text = "" Then
            GoTo no_name
        End If

        ' Adds .YIM unless the name already ends in it: "ABC" becomes "ABC.YIM", "A.B" becomes
        ' "A.B.YIM", and "X.YIM" is left unchanged. Purge names are never changed.
        If MODE.Text <> "Purge" Then
            If InStr(filename.Text, ".") = 0 Or Strings.Right(filename.Text, 4) <> ".YIM" Then
                filename.Text = filename.Text & ".YIM"
            End If
        End If

        Select Case MODE.Text
            Case "Select"
' Jump target for the FuncB0Mode = 2 path; exec_cmd(1) then also skips sending and uses the stored
' reply.
Continue_to:
                exec_cmd(1)
                ' Returns without reaching fin1, so the controls stay disabled, unless
                ' command_mode is 176 and FuncB0Mode is not 1; a Select sent without waiting ends
                ' in exec_cmd_end, which closes the form.
                If command_mode <> 176 Or FuncB0Mode = 1 Then
                    Exit Sub
                End If
            Case "Create"
                ' The 255-character limit is checked after .YIM has been added, so the extension
                ' counts toward it.
                If Len(filename.Text) <= 255 Then
                    exec_cmd(2)
                Else
                    If command_mode <= 0 Then
                        Dim ok As DialogResult = MessageBox.Show("Module Name is too long.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        command_err = "203:Module Name is too long."
                    End If
                End If
            Case "Delete"
                exec_cmd(3)
            Case "Copy"
                If Len(filename.Text) <= 255 Then
                    exec_cmd(4)
                Else
                    If command_mode <= 0 Then
                        Dim ok As DialogResult = MessageBox.Show("Module Name is too long.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        command_err = "203:Module Name is too long."
                    End If
                End If
            Case "Purge"
                exec_cmd(5)
            Case Else
                Me.Close()
        End Select
        GoTo fin1

' Reached only in module mode, where an empty name is refused before any command is sent.
no_name:
        If MODE.Text = "Purge" Then
            Dim ok As DialogResult = MessageBox.Show("File Name ?", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim ok As DialogResult = MessageBox.Show("Module Name ?", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

' Re-enables every control and restores the cursor; LOAD, SAVE and PURGE usually close the form
' before this runs.
fin1:
        FL_OK.Enabled = True
        FL_CANCEL.Enabled = True
        UP.Enabled = True
        DOWN.Enabled = True
        filename.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
	
	Private Sub FL_CANCEL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FL_CANCEL.Click
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		FL_CANCEL.Enabled = False
		
		' Only file mode clears File_MODE and calls Remote.Reset_ESC before closing; module mode
		' just closes.
		If Ex_exec_flg = False Then
            File_MODE = ""
            Remote.Reset_ESC()
        End If
        FL_CANCEL.Enabled = True
		Me.Close()
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
    ''' <summary>
    ''' Sends up_down through Remote.Command_Send3. It returns "" when there is no reply, and the
    ''' whole reply when it contains "%". Otherwise it returns the text between the first "[" and
    ''' the first "]", so a reply "xx[ABC.DAT]yy" gives "ABC.DAT".
    ''' </summary>
    Private Function Ret_file(ByRef up_down As String) As String

        Dim command_data As String = ""

        Ret_file = ""
        command_data = Remote.Command_Send3(up_down)
        If command_data = "" Then
            Exit Function
        End If

        If InStr(command_data, "%") <> 0 Then
            Ret_file = command_data
            Exit Function
        End If

        Ret_file = Mid(command_data, InStr(command_data, "[") + 1, InStr(command_data, "]") - InStr(command_data, "[") - 1)

    End Function
	
	Private Sub formFUNC123_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
		
        Dim command_data As String
        command_data = ""

		' Clears the tooltips on Remote's two lists before the form fills its own name box.
		Remote.ToolTip1.SetToolTip(Remote.M_list,"")
		Remote.ToolTip1.SetToolTip(Remote.R_list,"")

        ' The name box is editable only under the "Module Name" title and outside Select and
        ' Delete. In every other case it is read-only, UP/DOWN are shown, and they and OK stay
        ' disabled until a name has been loaded.
        If Me.Text = "Module Name" And File_MODE <> "Select" And File_MODE <> "Delete" Then
            filename.TabStop = True
            filename.ReadOnly = False
            UP.Visible = False
            DOWN.Visible = False
        Else
            filename.TabStop = False
            filename.ReadOnly = True
            UP.Visible = True
            DOWN.Visible = True
            DOWN.Enabled = False
            UP.Enabled = False
            FL_OK.Enabled = False
            ' Starts stepping from the entry already selected in the list that matches the mode.
            If File_MODE = "Purge" Then
                module_list_cnt = Remote.R_list.SelectedIndex
            Else
                module_list_cnt = Remote.M_list.SelectedIndex
            End If
        End If

        MODE.Text = File_MODE ' Load or Save Mode Set
        '--------------------------------------------------------
        If Ex_exec_flg = False Then
            ' Each file mode picks its own command string for the first name. Purge_F3 instead
            ' shows the first Remote.PC_file entry and leaves command_data empty.
            Select Case File_MODE
                Case "Load"
                    command_data = "U0F1"
                Case "Save"
                    command_data = "U0F2"
                Case "Purge"
                    command_data = "U0F3"
                Case "Purge_F3"
                    module_list_cnt = 0
                    filename.Text = Remote.PC_file.Items(module_list_cnt).ToString
            End Select
            ' Remote.Reset_ESC must return 1 before the first name is requested; any other result
            ' goes to the timeout path.
            If Remote.Reset_ESC() = 1 Then
                filename.Text = UCase(Ret_file(command_data))
                If filename.Text = "" Then
                    GoTo Penet1
                Else
                    ' A reply containing "%" closes the form without a message, and "NO FILE" in
                    ' the reply leaves only Cancel usable.
                    If InStr(filename.Text, "%") <> 0 Then
                        Me.Close()
                        Exit Sub
                    ElseIf InStr(filename.Text, "NO FILE") <> 0 Then
                        DOWN.Enabled = False
                        UP.Enabled = False
                        FL_OK.Enabled = False
                        FL_CANCEL.Focus()
                    End If
                End If
            Else
                GoTo Penet1
            End If
        Else
            '----------------------------------------------------
            If File_MODE <> "Select" And File_MODE <> "Purge" And File_MODE <> "Delete" Then
                If File_MODE = "Copy" And Remote.M_list.Items.Count = 0 Then
                    filename.Text = "NO CURENT MODULE"
                    filename.ReadOnly = True
                    FL_OK.Enabled = False
                Else
                    filename.Text = Remote.M_list.Text

                    filename.Focus()
                    filename.SelectionStart = 0
                    filename.SelectionLength = Len(filename.Text)
                End If
            ElseIf File_MODE = "Purge" Then
                ' Purge starts from R_list's current text, or from its first item when nothing is
                ' selected.
                If Remote.R_list.Items.Count <> 0 Then
                    filename.Text = Remote.R_list.Text
                    If filename.Text = "" Then
                        filename.Text = Remote.R_list.Items(0).ToString
                        module_list_cnt = 0
                    Else
                        module_list_cnt = Remote.R_list.SelectedIndex
                    End If
                Else
                    filename.Text = "NO FILES"
                    DOWN.Enabled = False
                    UP.Enabled = False
                    FL_OK.Enabled = False
                    FL_CANCEL.Focus()
                End If
            Else
                ' Select and Delete start from M_list. FindString (a prefix match, first hit)
                ' re-syncs SelectedIndex with the shown name, so stepping begins there.
                If Remote.M_list.Items.Count <> 0 Then
                    filename.Text = Remote.M_list.Text
                    If filename.Text = "" Then
                        filename.Text = Remote.M_list.Items(0).ToString
                        module_list_cnt = 0
                    Else
                        Remote.M_list.SelectedIndex = Remote.M_list.FindString(filename.Text)
                        module_list_cnt = Remote.M_list.SelectedIndex
                    End If
                Else
                    filename.Text = "NO MODULES"
                    DOWN.Enabled = False
                    UP.Enabled = False
                    FL_OK.Enabled = False
                    FL_CANCEL.Focus()
                End If
            End If
        End If
        ' The final enabling applies only to read-only forms. The "NO FILE" test also matches the
        ' "NO FILES" placeholder, so a form with an empty list keeps OK disabled.
        If Me.Text <> "Module Name" Or File_MODE = "Select" Or File_MODE = "Delete" Then
            If InStr(filename.Text, "NO FILE") = 0 Then
                If File_MODE <> "Create" And File_MODE <> "Copy" Then
                    DOWN.Enabled = True
                    UP.Enabled = True
                    FL_OK.Enabled = True
                    FL_OK.Focus()
                End If
            End If

        End If
        Exit Sub

' Same timeout handling as in UP_Click; the form always closes afterwards.
Penet1:
        
        If tout_err_msg = "" Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If

        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            Dim tout_err_msg0 As DialogResult = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Me.Close()
    End Sub

    Sub LOAD()

        Dim command_data As String

        Dim tout_err_msg3 As DialogResult

        command_data = ""

        ' Switches the name box's input method to alphanumeric.
        filename.ImeMode = ImeMode.Alpha

        ' Confirms the load with CR, "U", CR; an empty reply goes to the timeout path.
        command_data = Remote.Command_Send3(vbCr & "U" & vbCr)

        If command_data = "" Then
            GoTo Penet1
        End If

        ' A reply without "%" records the name as Remote.C_file, its tooltip and the 520-byte
        ' s_current_file2. A "%" reply does this only when it contains "ADDRESS WARNING"; any
        ' other "%" reply leaves the current file unchanged.
        If InStr(command_data, "%") = 0 Then
            Remote.C_file.Text = filename.Text

            Remote.ToolTip1.SetToolTip(Remote.C_file, filename.Text)

            M_ParaChr.s_current_file2 = Remote.MojiToByte(Remote.C_file.Text, 520)
        Else
            If InStr(command_data, "ADDRESS WARNING") <> 0 Then
                Remote.C_file.Text = filename.Text

                Remote.ToolTip1.SetToolTip(Remote.C_file, filename.Text)

                M_ParaChr.s_current_file2 = Remote.MojiToByte(Remote.C_file.Text, 520)
            End If
        End If
        ' After the form closes, Remote's edit list, address and data fields are cleared on both
        ' reply branches.
        Me.Close()

        Remote.EDIT_List.Items.Clear()
        Remote.EDIT_Addr.Text = ""
        Remote.ED_DT.Text = ""
        Remote.ED_ROM.Text = ""
        Exit Sub
Penet1:
        
        If tout_err_msg = "" Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If

        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            tout_err_msg3 = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Me.Close()
    End Sub

    Sub SAVE()
        Dim command_data As String
        Dim dup_flg, i As Short
        Dim tout_err_msg7 As DialogResult
        Dim tout_err_msg8 As DialogResult

        command_data = ""

        ' dup_flg becomes -1 (True) when the name exactly matches any Remote.PC_file entry, which
        ' makes this save an overwrite.
        dup_flg = 0
        For i = 0 To Remote.PC_file.Items.Count - 1
            If Remote.PC_file.Items(i).ToString = filename.Text Then
                dup_flg = -1
            End If
        Next
        If dup_flg Then

            ' Cancel returns and leaves the form open and unchanged. OK sends the same
            ' confirmation as a new save, closes the form, and then still goes on to the
            ' Remote.func_97 check.
            tout_err_msg7 = MessageBox.Show("Over Write?", "Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If tout_err_msg7 = System.Windows.Forms.DialogResult.OK Then
                command_data = Remote.Command_Send3(vbCr & "U" & vbCr)
                If command_data = "" Then
                    GoTo Penet3
                Else
                    Remote.C_file.Text = filename.Text

                    Remote.ToolTip1.SetToolTip(Remote.C_file, filename.Text)

                    M_ParaChr.s_current_file2 = Remote.MojiToByte(Remote.C_file.Text, 520)
                    Me.Close()
                End If
            Else
                Exit Sub
            End If

        Else

            ' A new name is refused once PC_file holds 2048 or more entries; Remote.Reset_ESC is
            ' called before the form closes.
            If Remote.PC_file.Items.Count >= 2048 Then
                tout_err_msg8 = MessageBox.Show("206:Current Module File Full", "Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Remote.Reset_ESC()
                Me.Close()
                Exit Sub
            End If

            command_data = Remote.Command_Send3(vbCr & "U" & vbCr)
            If command_data = "" Then
                GoTo Penet3
            Else
                Remote.C_file.Text = filename.Text
                Remote.ToolTip1.SetToolTip(Remote.C_file, filename.Text)

                M_ParaChr.s_current_file2 = Remote.MojiToByte(Remote.C_file.Text, 520)
            End If
        End If

        ' Success requires Remote.func_97 to return True; otherwise control falls through into the
        ' error path below.
        If Remote.func_97() = True Then
            Me.Close()
            Exit Sub
        End If
Penet3:
        
        If tout_err_msg = "" Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If

        If command_mode > 0 Then
            ' A pending FileFolder_Full message is reported instead of the timeout text and is
            ' cleared, so it is reported only once.
            If FileFolder_Full <> "" Then
                command_err = FileFolder_Full
                FileFolder_Full = ""
            Else
                command_err = tout_err_msg
            End If
        Else
            Dim ok7 As DialogResult = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        
        Me.Close()
    End Sub

    Sub PURGE()
        Dim command_data As String
        Dim tout_err_msg4 As DialogResult


        command_data = ""


        ' The purge goes ahead only if the user confirms; on Cancel only the s_current_file2
        ' refresh below runs before the form closes.
        tout_err_msg4 = MessageBox.Show(filename.Text & vbCr & vbLf & "Delete OK?", "Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        If tout_err_msg4 = System.Windows.Forms.DialogResult.OK Then
            ' The confirmation string here has an extra CR compared with LOAD and SAVE; a "%"
            ' reply closes the form without further changes.
            command_data = Remote.Command_Send3(vbCr & "U" & vbCr & vbCr)
            If command_data = "" Then
                GoTo Penet2
            End If
            If InStr(command_data, "%") <> 0 Then
                Me.Close()
                Exit Sub
            End If

            ' Selects the folder node for Remote.C_module and simulates a left click on it, so the
            ' tree refreshes before Remote.func_97 is checked.
            frmTreeView.SelectedNode = frmTreeView.GetFolderNode(Remote.C_module.Text)
            frmTreeView.TreeView1_NodeMouseClick(Nothing, New System.Windows.Forms.TreeNodeMouseClickEventArgs(frmTreeView.SelectedNode, Windows.Forms.MouseButtons.Left, 1, 0, 0))

            If Remote.func_97() = False Then
                GoTo Penet2
            End If
            ' If the purged name equals the upper-cased current file, the current-file state is
            ' cleared: C_file, its tooltip, the 40-byte s_current_file and the 520-byte
            ' s_current_file2.
            If filename.Text = UCase(Remote.C_file.Text) Then
                Remote.C_file.Text = ""
                Remote.ToolTip1.SetToolTip(Remote.C_file, "")

                M_ParaChr.s_current_file = Remote.MojiToByte(Remote.C_file.Text, 40)
                M_ParaChr.s_current_file2 = Remote.MojiToByte(Remote.C_file.Text, 520)
            End If
        End If
        ' Runs whether the user confirmed or cancelled, so s_current_file2 always matches C_file
        ' when the form closes.
        M_ParaChr.s_current_file2 = Remote.MojiToByte(Remote.C_file.Text, 520)

        Me.Close()
        Exit Sub

Penet2:
        
        If tout_err_msg = "" Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If

        If command_mode > 0 Then
            If FileFolder_Full <> "" Then
                command_err = FileFolder_Full
                FileFolder_Full = ""
            Else
                command_err = tout_err_msg
            End If
        Else
            Dim ok5 As DialogResult = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' FL_OK passes cmd_mode 1 for Select, 2 Create, 3 Delete, 4 Copy and 5 Purge. Each mode sends
    ''' one command string built from the name, then updates M_list or R_list and the folder tree to
    ''' match.
    ''' </summary>
    Sub exec_cmd(ByRef cmd_mode As Short)
        ' Any runtime error in this routine continues at the next statement instead of being
        ' raised.
        On Error Resume Next

        Dim command_data As String = ""
        Dim command_data2 As String
        Dim buf As String
        Dim c_cnt_Renamed As Short

        ' The second stage of a split Select sends nothing and goes straight to handling the reply
        ' saved in FuncB0Temp and FuncB0Err.
        If FuncB0Mode = 2 Then
            GoTo Penet_NTS
        End If
        If filename.Text <> "" Then
            buf = filename.Text
        Else
            Dim Message3 As String = ""
            Select Case cmd_mode
                Case 1 To 4
                    Message3 = "Module Name ?"
                Case 5
                    Message3 = "File Name ?"
            End Select
            Dim ok As DialogResult = MessageBox.Show(Message3, "No Select", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Create and Copy are refused once M_list holds 2048 or more entries. The error goes to
        ' command_err in command mode and to a dialog titled after the operation otherwise.
        If (cmd_mode = 2 Or cmd_mode = 4) And Remote.M_list.Items.Count >= 2048 Then
            If command_mode > 0 Then
                command_err = "204:YIM Folder Full"
            Else
                If cmd_mode = 2 Then
                    Dim ok5 As DialogResult = MessageBox.Show("204:YIM Folder Full.", "Create", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    Dim ok5 As DialogResult = MessageBox.Show("204:YIM Folder Full.", "Copy", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            Exit Sub
        End If

        If Remote.Reset_ESC() <> 1 Then
            GoTo Penet_NTS
        End If

        Select Case cmd_mode
            Case 1
                ' exchange_flg stays True for Select and Delete until Penet_fin or Penet_sec
                ' clears it.
                exchange_flg = True
                command_data2 = "U0B0" & buf & vbCr & "U" & vbCr & vbCr
                ' Unless command_mode is 176, Select is started with Remote.Command_Send3_start
                ' and EVENT_STATUS set to 31, and this routine returns without waiting.
                ' exec_cmd_end runs the same Select steps on the reply held in
                ' Command_Send3_End_Data.
                If command_mode <> 176 Then
                    EVENT_STATUS = 31
                    Dim a_chk As Boolean = Remote.Command_Send3_start(command_data2)
                    If a_chk = True Then
                        Exit Sub
                    Else
                        GoTo Penet_NTS
                    End If
                End If
            Case 2
                command_data2 = "U0B1" & buf & vbCr & "U" & vbCr & vbCr
            Case 3
                exchange_flg = True
                Dim tout_err_msg6 As DialogResult
                ' In command mode deletion is treated as confirmed; the same holds for Purge
                ' below.
                If command_mode > 0 Then
                    tout_err_msg6 = System.Windows.Forms.DialogResult.OK
                Else
                    tout_err_msg6 = MessageBox.Show(buf & vbCr & vbLf & "Delete OK?", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                End If
                If tout_err_msg6 = System.Windows.Forms.DialogResult.OK Then
                    command_data2 = "U0B2" & buf & vbCr & "U" & vbCr & vbCr
                Else
                    Me.Close()
                    Exit Sub
                End If

            Case 4
                command_data2 = "U0B3" & buf & vbCr & "U" & vbCr & vbCr
            Case 5

                Dim tout_err_msg2 As DialogResult
                If command_mode > 0 Then
                    tout_err_msg2 = System.Windows.Forms.DialogResult.OK
                Else
                    tout_err_msg2 = MessageBox.Show(buf & vbCr & vbLf & "Delete OK?", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                End If
                If tout_err_msg2 = System.Windows.Forms.DialogResult.OK Then
                    command_data2 = "U0F8" & buf & vbCr & "U" & vbCr & vbCr
                Else
                    Me.Close()
                    Exit Sub
                End If
            Case Else
                Me.Close()
                Exit Sub
        End Select

        command_data = Remote.Command_Send3(command_data2)
        ' With FuncB0Mode = 1 the reply and command_err are saved for a later FuncB0Mode = 2 call,
        ' and the routine returns without updating lists or closing the form.
        If FuncB0Mode = 1 Then
            FuncB0Temp = command_data
            FuncB0Err = command_err
            Exit Sub
        End If

Penet_NTS:

        If FuncB0Mode = 2 Then
            command_data = FuncB0Temp
            command_err = FuncB0Err
        End If

        If command_data = "" Then
            GoTo Penet_sec
        End If

        ' A reply containing "%" skips the list updates but still closes the form.
        If InStr(command_data, "%") <> 0 Then
            GoTo Penet_fin
        End If

        Select Case cmd_mode
            Case 1
                ' Para_Rcv_Flag is set only for a command-driven Select with command_disp True.
                ' command_mode is then zeroed before Remote.Comm_Test_Click and is not restored
                ' afterwards.
                If (command_mode <> 0) And (command_disp = True) Then
                    Para_Rcv_Flag = True
                End If

                command_mode = 0
                Connect_Mode_CheckIP = False

                Remote.Comm_Test_Click(Nothing, New System.EventArgs())

                Remote.SSTab1.SelectedIndex = 5
            Case 2, 4
                ' Adds the name if it is missing. An empty list gets it directly, and the loop
                ' then finds it at position 1 and stops. Otherwise the loop adds it on reaching
                ' the last item without a match: with [A, B] and "C", position 2 equals Count, so
                ' "C" is appended.
                If Remote.M_list.Items.Count = 0 Then
                    Remote.M_list.Items.Add(filename.Text)
                End If
                For c_cnt_Renamed = 1 To Remote.M_list.Items.Count
                    If Remote.M_list.Items(c_cnt_Renamed - 1).ToString = filename.Text Then
                        Exit For
                    End If
                    If c_cnt_Renamed = Remote.M_list.Items.Count Then
                        Remote.M_list.Items.Add(filename.Text)
                    End If
                Next
                Dim node As TreeNode
                node = frmTreeView.FolderAdd(filename.Text)
                node.EnsureVisible()

            Case 3
                ' Deleting the current module triggers the same refresh as a Select before the
                ' entry is removed.
                If Remote.C_module.Text = filename.Text Then
                    command_mode = 0
                    Connect_Mode_CheckIP = False
                    Remote.Comm_Test_Click(Nothing, New System.EventArgs())
                    Remote.SSTab1.SelectedIndex = 5
                End If

                ' Exit For leaves c_cnt_Renamed at the 1-based position of the match, hence
                ' RemoveAt(c_cnt_Renamed - 1).
                For c_cnt_Renamed = 1 To Remote.M_list.Items.Count
                    If Remote.M_list.Items(c_cnt_Renamed - 1).ToString = filename.Text Then
                        Exit For
                    End If
                Next

                Remote.M_list.Items.RemoveAt(c_cnt_Renamed - 1)
                frmTreeView.FolderDel(filename.Text)
                Remote.CRTset_Transfer()
                iEDIT = 0
            Case 5
                For c_cnt_Renamed = 1 To Remote.R_list.Items.Count
                    If Remote.R_list.Items(c_cnt_Renamed - 1).ToString = filename.Text Then
                        Exit For
                    End If
                Next

                Dim c As Short
                Remote.R_list.Items.RemoveAt(c_cnt_Renamed - 1)
                c = 0
                ' Removes the first matching rtfile entry among slots 0 to 2047 and shifts later
                ' entries down. A match at 5 copies rtfile(6) into rtfile(5), and so on up to
                ' rtfile(2047) into rtfile(2046), then blanks rtfile(2047).
                Do While c <= 2047
                    If rtfile(c) = filename.Text Then
                        Dim i As Short
                        If c = 2047 Then
                            rtfile(c) = ""
                        Else
                            For i = c To 2047 - 1
                                rtfile(i) = rtfile(i + 1)
                            Next
                            rtfile(2047) = ""
                        End If
                        Exit Do
                    End If
                    c = c + 1
                Loop

                Dim node As TreeNode

                ' In command mode with display the root is selected first. If the selected node is
                ' a file, FileDel is given its parent folder. The tree then reselects the root and
                ' simulates a click on it to refresh.
                If command_mode > 0 And command_disp = True Then
                    frmTreeView.SelectedNode = frmTreeView.RootNode
                End If

                node = frmTreeView.SelectedNode
                If frmTreeView.GetNodeType(node) = formTreeView.tvNODE_FILE Then
                    node = node.Parent
                End If
                frmTreeView.FileDel(node, filename.Text)
                frmTreeView.SelectedNode = frmTreeView.RootNode
                frmTreeView.TreeView1_NodeMouseClick(Nothing, New System.Windows.Forms.TreeNodeMouseClickEventArgs(frmTreeView.RootNode, Windows.Forms.MouseButtons.Left, 1, 0, 0))
        End Select

' Normal exit: clears exchange_flg and closes the form.
Penet_fin:
        exchange_flg = False
        Me.Close()

        Exit Sub
Penet_sec:
        
        Dim tout_err_msg5 As DialogResult

        If tout_err_msg = "" Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If

        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            tout_err_msg5 = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        exchange_flg = False
        ' In command mode a failed send started with EVENT_STATUS 31 sets EVENT_STATUS to 255 and
        ' clears Ex_exec_flg and command_mode. An interactive failure resets EVENT_STATUS to 0.
        If command_mode > 0 Then
            If EVENT_STATUS = 31 Then
                EVENT_STATUS = 255
                Ex_exec_flg = False
                command_mode = 0
            End If
        Else
            EVENT_STATUS = 0
        End If


        Me.Close()

    End Sub

    ''' <summary>
    ''' Completes a Select that exec_cmd started without waiting. It reads Command_Send3_End_Data
    ''' and applies the same empty and "%" checks and the same refresh as the Select case in
    ''' exec_cmd.
    ''' </summary>
    Sub exec_cmd_end()
        On Error Resume Next

        Dim command_data As String
        Dim tout_err_msg9 As DialogResult
        Dim buf_int As Short

        command_data = Command_Send3_End_Data

        If command_data = "" Then
            GoTo Penet_sec
        End If

        If InStr(command_data, "%") <> 0 Then
            GoTo Penet_fin
        End If

        If (command_mode <> 0) And (command_disp = True) Then
            Para_Rcv_Flag = True
        End If
        ' command_mode is zeroed only around Remote.Comm_Test_Click and then restored, so the
        ' status handling at Penet_fin still sees the original value.
        buf_int = command_mode
        command_mode = 0
        Connect_Mode_CheckIP = False

        Remote.Comm_Test_Click(Nothing, New System.EventArgs())

        Remote.SSTab1.SelectedIndex = 5
        command_mode = buf_int

Penet_fin:
        exchange_flg = False
        ' A command-driven Select that was marked with EVENT_STATUS 31 becomes 255 and clears
        ' Ex_exec_flg; interactive use resets EVENT_STATUS to 0.
        If command_mode > 0 Then
            If EVENT_STATUS = 31 Then
                EVENT_STATUS = 255
                Ex_exec_flg = False
            End If
        Else
            EVENT_STATUS = 0
        End If

        ' Both exit paths leave command_mode at 0, whatever it was on entry.
        command_mode = 0

        Me.Close()

        Exit Sub
' Same timeout reporting and status reset as Penet_fin, after the error has been put in
' command_err or shown in a dialog.
Penet_sec:
        If tout_err_msg = "" Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If

        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            tout_err_msg9 = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        exchange_flg = False
        If command_mode > 0 Then
            If EVENT_STATUS = 31 Then
                EVENT_STATUS = 255
                Ex_exec_flg = False
            End If
        Else
            EVENT_STATUS = 0
        End If

        command_mode = 0

        Me.Close()
    End Sub
End Class

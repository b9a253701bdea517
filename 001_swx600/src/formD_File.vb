''' <summary>
''' Runs a file dialog for a remote unit, acting on the name in F_Label, which comes from the
''' PC_file selection or from command_str when command_mode is above 0. Load and Purge first call
''' File_Select2, which opens the unit's file list and pages through it until that name appears.
''' They then send a carriage-return command to act on the file. Errors go to command_err in command
''' mode and to a message box otherwise. Purge either waits for the reply (command_mode 243) or
''' starts an asynchronous send and marks EVENT_STATUS 51; D_Purge_ClickEnd holds the matching
''' post-reply steps and reads Command_Send3_End_Data.
''' </summary>
Friend Class formD_File
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' D_Save sets File_MODE to "Save", so clearing it here keeps a cancelled dialog from leaving
    ''' that request behind. Reset_ESC's result is ignored because the form closes either way.
    ''' </summary>
    Private Sub D_Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D_Cancel.Click
        Me.Cursor = Cursors.WaitCursor
        File_MODE = ""
        Remote.Reset_ESC()
        Me.Close()
        Me.Cursor = Cursors.Default
    End Sub

	''' <summary>
	''' Opens the unit's list with the mapped command and returns True only when an entry bracketed
	''' exactly as data appears. Because cmd is ByRef, a caller passing a variable gets the mapped
	''' command back. data is searched in the uppercased reply, so a lowercase name never matches.
	''' </summary>
	Private Function File_Select2(ByRef cmd As String, ByRef data As String) As Boolean
		Dim bakup As String
		Dim msg As String
		Dim SendCnt As Short
        Dim bak As String
        Dim buf As String
        Dim dret As Boolean
        Dim dp As System.Windows.Forms.DialogResult

		buf = ""
        ' Any verb other than Load or Save maps to U0F3, so "Purge" becomes U0F3.
        Select Case cmd
            Case "Load"
                cmd = "U0F1"
            Case "Save"
                cmd = "U0F2"
            Case Else
                cmd = "U0F3"
        End Select

        ' A Reset_ESC result of 0 is reported as a timeout before anything is sent.
        If Remote.Reset_ESC = 0 Then
            File_Select2 = False
            tout_err_msg = "111:NETIMPRESS Time Out 01"
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                dp = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Function
        End If

        ' An empty reply or one holding "%" returns False without any message, after escaping the
        ' unit.
        bakup = Remote.Command_Send3(cmd)
        If Len(bakup) = 0 Then
            Remote.Reset_ESC()
            File_Select2 = False
            Exit Function
        End If
        If InStr(bakup, "%") <> 0 Then
            Remote.Reset_ESC()
            File_Select2 = False
            Exit Function
        End If

		' SendCnt is passed to Receive as 0 until the first space has been sent for a further
		' page, and as 1 after that.
		SendCnt = 0
		' The loop can only see time_out turn True while DoEvents lets other events run.
		over_min = Time_Out_Set_Fun - 1
		Remote.Timer1.Interval = 60000
		time_out = False
		Remote.Timer1.Enabled = True
		bak = ""
		' Pages through the unit's file list until the uppercased reply holds "[" data "]". It leaves
		' the loop only on a match, a timeout, "[NO FILES]", or a page whose first tag repeats the
		' first page's tag. A repeated tag means the list wrapped round without a match.
		Do 
			System.Windows.Forms.Application.DoEvents()
			If time_out = True Then
				bakup = "111:NETIMPRESS Time Out 01%"
                tout_err_msg = "111:NETIMPRESS Time Out 01"
                If command_mode > 0 Then
                    command_err = tout_err_msg
                Else
                    dp = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                File_Select2 = False
                Exit Function
            End If
            ' Each chunk disables the timer and the timer is re-armed further down. The 60000 ms
            ' limit therefore applies to each silence between chunks, not to the whole listing.
            If Receive(1, SendCnt, buf) = True Then
                Remote.Timer1.Enabled = False
                bakup = bakup & buf
                ' Text is gathered until a "]" arrives. The first bracketed tag is then cut out,
                ' e.g. "..[A.BIN] [B.BIN].." gives "[A.BIN]".
                If InStr(bakup, "]") <> 0 Then
                    ' The first page's tag is kept in bak. "[NO FILES]" there sets command_err
                    ' even in interactive mode.
                    If bak = "" Then
                        bak = Mid(bakup, InStr(bakup, "["))
                        bak = Microsoft.VisualBasic.Left(bak, InStr(bak, "]"))

                        If bak = "[NO FILES]" Then
                            command_err = "100:File not found."
                            Remote.Reset_ESC()
                            File_Select2 = False
                            Exit Function
                        End If
                    Else
                        msg = Mid(bakup, InStr(bakup, "["))
                        msg = Microsoft.VisualBasic.Left(msg, InStr(msg, "]"))
                        ' A later page that starts with the first page's tag means the list has
                        ' come round again. Only command mode gets an error text for this.
                        If msg = bak Then
                            If command_mode > 0 Then
                                command_err = "100:File not found."
                            End If
                            Remote.Reset_ESC()
                            File_Select2 = False
                            Exit Function
                        End If
                    End If
                    ' The match needs the whole bracketed name, so "[AB]" does not match data "A".
                    If InStr(UCase(bakup), "[" & data & "]") <> 0 Then
                        Exit Do
                    End If
                    ' With no match, the page is dropped, channel 1's buffer is cleared and a
                    ' space asks for the next page.
                    bakup = ""
                    BufferClear(1)
                    Call Send(1, " ")
                    SendCnt = 1
                End If
                over_min = Time_Out_Set_Fun - 1
                Remote.Timer1.Interval = 60000
                time_out = False
                Remote.Timer1.Enabled = True
            End If
        Loop
        ' Exit Do skips the re-arm steps, so the timer stays disabled after a match. "@" is sent
        ' if the page held "[C]", "[D]" or "%". Send's result overwrites dret and is not checked.
        If InStr(bakup, "[C]") <> 0 Or InStr(bakup, "%") <> 0 Or InStr(bakup, "[D]") <> 0 Then
            dret = True
            dret = Send(1, "@")
        End If
        If InStr(bakup, "[D]") <> 0 Then
            Dummy_Cmd_Flag = True
        End If
        File_Select2 = True
    End Function

    ''' <summary>
    ''' In command mode the name comes from command_str, and an empty one fails with "100:File not
    ''' found." before the unit is touched.
    ''' </summary>
    Public Sub D_Load_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D_Load.Click
        Dim bakup As String
        Dim filename As String
        Dim dp As System.Windows.Forms.DialogResult
        Me.Cursor = Cursors.WaitCursor
        DAME()
        If command_mode > 0 Then
            If command_str = "" Then
                command_err = "100:File not found."
                Me.Close()
                Exit Sub
            End If
            F_Label.Text = command_str
        End If
        ' Wrapping F_Label.Text in parentheses passes a copy, so the ByRef parameter cannot write
        ' back into the label.
        If File_Select2("Load", (F_Label.Text)) = False Then
            Remote.Reset_ESC()
            Me.Close()
            Exit Sub
        End If
        ' Once the file is selected, CR U CR is sent for the load, and an empty reply counts as a
        ' timeout.
        filename = vbCr & "U" & vbCr
        bakup = Remote.Command_Send3(filename)
        If bakup = "" Then GoTo Load_Err
        ' The current-file display and s_current_file2 (MojiToByte with 520) change only for a
        ' reply without "%" or one with ADDRESS WARNING. Any other "%" reply leaves them
        ' unchanged, yet the edit fields are still cleared.
        If InStr(bakup, "%") = 0 Then
            Remote.C_file.Text = F_Label.Text
            Remote.ToolTip1.SetToolTip(Remote.C_file, F_Label.Text)
            M_ParaChr.s_current_file2 = Remote.MojiToByte(Remote.C_file.Text, 520)

        ElseIf InStr(bakup, "ADDRESS WARNING") <> 0 Then
            Remote.C_file.Text = F_Label.Text
            Remote.ToolTip1.SetToolTip(Remote.C_file, F_Label.Text)
            M_ParaChr.s_current_file2 = Remote.MojiToByte(Remote.C_file.Text, 520)
        End If
        ' The Remote edit list and fields are emptied on both the normal and the error path once
        ' the unit has answered the file selection.
        Me.Close()
        Remote.EDIT_List.Items.Clear()
        Remote.EDIT_Addr.Text = ""
        Remote.ED_DT.Text = ""
        Remote.ED_ROM.Text = ""
        Me.Cursor = Cursors.Default
		Exit Sub
		
Load_Err: 
        tout_err_msg = "111:NETIMPRESS Time Out 01"
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            dp = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Me.Close()
        Remote.EDIT_List.Items.Clear()
        Remote.EDIT_Addr.Text = ""
        Remote.ED_DT.Text = ""
        Remote.ED_ROM.Text = ""
        Me.Cursor = Cursors.Default
    End Sub   

    Public Sub D_Purge_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D_Purge.Click

        Dim dret As Boolean
        Dim i As Short
        Dim bakup As String
        Dim bufu As String
        Dim dp As System.Windows.Forms.DialogResult
        Dim rn As System.Windows.Forms.TreeNode
        Dim tn As System.Windows.Forms.TreeNode

        Me.Cursor = Cursors.WaitCursor
        DAME()
        If command_mode > 0 Then
            If command_str = "" Then
                command_err = "100:File not found."
                Me.Close()
                Exit Sub
            End If
            F_Label.Text = command_str
        End If

        If File_Select2("Purge", (F_Label.Text)) = False Then
            Me.Close()
            Exit Sub
        End If
        ' Command mode skips the confirmation and proceeds as if OK had been pressed.
        If command_mode > 0 Then
            dp = System.Windows.Forms.DialogResult.OK
        Else
            dp = MessageBox.Show(F_Label.Text & vbNewLine & "Delete OK?", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        End If
        If dp = System.Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            ' CR U CR CR is the delete step, sent after File_Select2 has selected the file with
            ' U0F3.
            bufu = vbCr & "U" & vbCr & vbCr
            If command_mode = 243 Then
                bakup = Remote.Command_Send3(bufu)
                If bakup = "" Then GoTo Purge_Err

                If InStr(bakup, "%") <> 0 Then
                    Me.Close()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Else
                ' EVENT_STATUS 51 marks a purge in flight. When the start succeeds, the handler
                ' returns with the form still open and its buttons disabled.
                EVENT_STATUS = 51
                dret = Remote.Command_Send3_start(bufu)
                If dret = True Then Exit Sub
                GoTo Purge_Err
            End If

            If command_mode = 0 Then
                Select Case frmTreeView.GetFileType(Nothing)
                    Case 2
                        frmTreeView.SelectedNode = frmTreeView.ParentNode
                End Select
                If Remote.func_97() = False Then GoTo Purge_Err

            Else
                ' Only the first matching entry is removed. With 3 items and a match at 1,
                ' RemoveAt leaves 2 items and i becomes 2. Next then makes i 3, past the bound of
                ' 2 fixed at loop entry, which ends the loop before it indexes past the shortened
                ' list.
                For i = 0 To Remote.PC_file.Items.Count - 1
                    If UCase(Remote.PC_file.Items(i).ToString) = F_Label.Text Then
                        Remote.PC_file.Items.RemoveAt(i)
                        i = Remote.PC_file.Items.Count
                    End If
                Next i
                If command_mode = 0 Then
                    rn = frmTreeView.RootAdd("AFM700")

                    For i = 0 To Remote.PC_file.Items.Count - 1
                        frmTreeView.SelectedNode = frmTreeView.FileAdd(rn, Remote.PC_file.Items(i).ToString)

                        Call frmTreeView.TreeView1_NodeMouseClick(Nothing, New System.Windows.Forms.TreeNodeMouseClickEventArgs(frmTreeView.SelectedNode, System.Windows.Forms.MouseButtons.Left, 1, 0, 0))
                    Next i

                    frmTreeView.SelectedNode = rn
                    Call frmTreeView.TreeView1_NodeMouseClick(Nothing, New System.Windows.Forms.TreeNodeMouseClickEventArgs(rn, System.Windows.Forms.MouseButtons.Left, 1, 0, 0))
                ElseIf command_disp = True Then
                    tn = frmTreeView.GetFolderNode(Remote.C_module.Text)
                    If IsNothing(tn) = False Then
                        frmTreeView.SelectedNode = tn
                        frmTreeView.FileDel(tn, F_Label.Text)
                    End If
                End If
            End If

            ' C_file is uppercased before comparing, so a current file shown in lowercase still
            ' matches. Both byte buffers are rebuilt from the now-empty text.
            If F_Label.Text = UCase(Remote.C_file.Text) Then
                Remote.C_file.Text = ""
                Remote.ToolTip1.SetToolTip(Remote.C_file, "")

                M_ParaChr.s_current_file = Remote.MojiToByte(Remote.C_file.Text, 40)
                M_ParaChr.s_current_file2 = Remote.MojiToByte(Remote.C_file.Text, 520)
            End If
        End If

        Me.Close()
        Me.Cursor = Cursors.Default
        Exit Sub

' In command mode a pending FileFolder_Full text takes precedence over the timeout text and is
' consumed.
Purge_Err:
        tout_err_msg = "111:NETIMPRESS Time Out 01"
        If command_mode > 0 Then

            If FileFolder_Full <> "" Then
                command_err = FileFolder_Full
                FileFolder_Full = ""
            Else
                command_err = tout_err_msg
            End If
        Else
            dp = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Me.Close()

        Me.Cursor = Cursors.Default

        If command_mode > 0 Then
            ' A failed asynchronous start leaves 51, which becomes 255, and command_mode returns
            ' to 0. An interactive failure sets EVENT_STATUS to 0.
            If EVENT_STATUS = 51 Then
                EVENT_STATUS = 255
                command_mode = 0
            End If
        Else
            EVENT_STATUS = 0
        End If

    End Sub

    ''' <summary>
    ''' Works from Command_Send3_End_Data rather than a direct reply. Unlike D_Purge_Click, it ends
    ''' every path with command_mode 0.
    ''' </summary>
    Public Sub D_Purge_ClickEnd()
        Dim bakup As String
        Dim i As Short
        Dim dp As System.Windows.Forms.DialogResult
        Dim rn As System.Windows.Forms.TreeNode
        Dim tn As System.Windows.Forms.TreeNode

        bakup = Command_Send3_End_Data
        If bakup = "" Then GoTo Purge_Err
        ' A "%" reply skips the tree and list updates and the error text. It still closes the form
        ' and resets the status.
        If InStr(bakup, "%") <> 0 Then GoTo Purge_Close

        If command_mode = 0 Then
            ' When GetFileType(Nothing) returns 2, ParentNode is selected before func_97 runs, and
            ' a False from func_97 is reported as the timeout.
            Select Case frmTreeView.GetFileType(Nothing)
                Case 2
                    frmTreeView.SelectedNode = frmTreeView.ParentNode
            End Select

            If Remote.func_97() = False Then GoTo Purge_Err
        Else
            ' Removes the first matching entry only, and stops the loop the same way as in
            ' D_Purge_Click.
            For i = 0 To Remote.PC_file.Items.Count - 1
                If UCase(Remote.PC_file.Items(i).ToString) = F_Label.Text Then
                    Remote.PC_file.Items.RemoveAt(i)
                    i = Remote.PC_file.Items.Count
                End If
            Next i

            If command_mode = 0 Then
                rn = frmTreeView.RootAdd("AFM700")

                For i = 0 To Remote.PC_file.Items.Count - 1
                    tn = frmTreeView.FileAdd(rn, Remote.PC_file.Items(i).ToString)
                    frmTreeView.SelectedNode = tn
                    Call frmTreeView.TreeView1_NodeMouseClick(Nothing, New System.Windows.Forms.TreeNodeMouseClickEventArgs(tn, System.Windows.Forms.MouseButtons.Left, 1, 0, 0))
                Next i
                frmTreeView.SelectedNode = rn
                Call frmTreeView.TreeView1_NodeMouseClick(Nothing, New System.Windows.Forms.TreeNodeMouseClickEventArgs(rn, System.Windows.Forms.MouseButtons.Left, 1, 0, 0))
            ElseIf command_disp = True Then
                tn = frmTreeView.GetFolderNode(Remote.C_module.Text)
                If IsNothing(tn) = False Then
                    frmTreeView.SelectedNode = tn
                    frmTreeView.FileDel(tn, F_Label.Text)
                End If
            End If
        End If

        ' If the deleted file was the current one, the display and both byte buffers (40 and 520)
        ' are rebuilt from empty text.
        If F_Label.Text = UCase(Remote.C_file.Text) Then
            Remote.C_file.Text = ""
            Remote.ToolTip1.SetToolTip(Remote.C_file, "")

            M_ParaChr.s_current_file = Remote.MojiToByte(Remote.C_file.Text, 40)
            M_ParaChr.s_current_file2 = Remote.MojiToByte(Remote.C_file.Text, 520)
        End If

        Me.Close()
        Me.Cursor = Cursors.Default

        ' Command mode moves 51 to 255, and interactive mode sets EVENT_STATUS to 0. command_mode
        ' is then reset so later command_mode > 0 checks read False.
        If command_mode > 0 Then
            If EVENT_STATUS = 51 Then
                EVENT_STATUS = 255
            End If
        Else
            EVENT_STATUS = 0
        End If
        command_mode = 0

        Exit Sub

Purge_Err:
        tout_err_msg = "111:NETIMPRESS Time Out 01"
        If command_mode > 0 Then
            If FileFolder_Full <> "" Then
                command_err = FileFolder_Full
                FileFolder_Full = ""
            Else
                command_err = tout_err_msg
            End If
        Else
            dp = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

' Both the error path and a "%" reply end here.
Purge_Close:
        Me.Close()

        Me.Cursor = Cursors.Default

        If command_mode > 0 Then
            If EVENT_STATUS = 51 Then
                EVENT_STATUS = 255
            End If
        Else
            EVENT_STATUS = 0
        End If
        command_mode = 0

    End Sub

    ''' <summary>
    ''' Nothing is sent to the unit here. command_mode -1 makes every command_mode &gt; 0 check
    ''' False, and "Save" in File_MODE is left for code outside this form.
    ''' </summary>
    Private Sub D_Save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D_Save.Click
        Me.Cursor = Cursors.WaitCursor
        command_mode = -1

        DAME()
        File_MODE = "Save"
        Me.Close()

        Me.Cursor = Cursors.Default
	End Sub
	
	''' <summary>
	''' Keeps the tooltip in step with the label on every path that sets F_Label, including the
	''' command_str copy.
	''' </summary>
	Private Sub F_Label_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles F_Label.TextChanged
		ToolTip1.SetToolTip(F_Label, F_Label.Text)
	End Sub
	
	Private Sub D_File_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated, MyBase.Shown
		' In command mode the handlers have already put command_str into F_Label, and returning
		' here keeps the PC_file selection from overwriting it.
		If command_mode > 0 Then Exit Sub
		' Runs when shown (Mono raises no Activated for a dialog that never gets the focus) and on
		' every activation. In interactive mode PC_file must have a selected entry, since
		' SelectedIndex -1 makes Items throw.
		F_Label.Text = Remote.PC_file.Items(Remote.PC_file.SelectedIndex).ToString()
	End Sub

	''' <summary>
	''' Uses the same verb mapping as File_Select2 but does no list paging and shows no messages. A
	''' Command_Send2A result of 1 counts as failure and escapes the unit.
	''' </summary>
	Private Function Cmd_Send(ByRef cmd As String) As Boolean
        Select Case cmd
            Case "Load"
                cmd = "U0F1"
            Case "Save"
                cmd = "U0F2"
            Case Else
                cmd = "U0F3"
        End Select

        If Remote.Reset_ESC = 0 Then
            Cmd_Send = False
            Exit Function
        End If

        If Remote.Command_Send2A(cmd) = 1 Then
            Remote.Reset_ESC()
            Cmd_Send = False
            Exit Function
        End If

        Cmd_Send = True
    End Function

	''' <summary>
	''' File_Select2 pumps events through DoEvents while it waits, so all four buttons are disabled
	''' to keep a second click from starting another exchange. No code in this class enables them
	''' again.
	''' </summary>
	Private Sub DAME()
		D_Load.Enabled = False
		D_Save.Enabled = False
		D_Purge.Enabled = False
        D_Cancel.Enabled = False
	End Sub

End Class

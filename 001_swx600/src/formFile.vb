''' <summary>
''' The program's file dialog; File_ACT says which job it runs.
''' </summary>
Partial Friend Class formFile
    Inherits System.Windows.Forms.Form

    Public WithEvents Text1 As New System.Windows.Forms.TextBox
    Public WithEvents Text3 As New System.Windows.Forms.TextBox
    Public WithEvents ProgressBar1 As New System.Windows.Forms.ProgressBar
    Public WithEvents frmLoadArea As New System.Windows.Forms.GroupBox
    Public WithEvents _optLoadArea_0 As New System.Windows.Forms.RadioButton
    Public WithEvents _optLoadArea_1 As New System.Windows.Forms.RadioButton

    Public Sub New()
        MyBase.New()
        Me.Text = "File"
    End Sub

    ''' <summary>
    ''' FUNC 43: starts loading the file func43_file into the device as binary (File_bin_Send_start,
    ''' "U049" into the current module, "U4D2" into the root when Ex_exec_flg is set). Returns 1
    ''' once the last byte is sent: the device's reply then comes to File_bin_Send_end (EVENT_STATUS
    ''' 61) or File_bin_Send_Timeout, and both end in FUNC43_EXECUTE_END, which sets command_mode
    ''' back to 0 for the callers that wait on it. Returns 0 when nothing was started.
    ''' </summary>
    Public Function FUNC43_EXECUTE2() As Short
        Dim result As DialogResult

        FUNC43_EXECUTE2 = 0
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        If FileOpenCheck(func43_file) = False Then
            tout_err_msg = "101:File access error."
            GoTo FUNC43_Err
        End If

        EVENT_STATUS = 61
        If Remote.File_bin_Send_start(func43_file) = 1 Then
            FUNC43_EXECUTE2 = 1
            Exit Function
        End If
        ' File_bin_Send_start has reported its error (or Reset_ESC failed).
        Call FUNC43_EXECUTE_END()
        Exit Function

FUNC43_Err:
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            result = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Call FUNC43_EXECUTE_END()
    End Function

    ''' <summary>
    ''' The "FUNC 43" dialog (Command4, R_load): asks for one or more files, starting in the
    ''' folder of the file loaded last, and loads each with FUNC43_EXECUTE2 as the tree's drop
    ''' does, waiting for each to end. An error shows the file and stops the rest.
    ''' </summary>
    Private Sub Bundle_File_Load()
        Dim Dialog As New System.Windows.Forms.OpenFileDialog()
        Dim i As Integer

        If func43_file = "" Then
            Dialog.InitialDirectory = "C:\"
        Else
            Dialog.InitialDirectory = System.IO.Path.GetDirectoryName(func43_file)
        End If
        Dialog.Filter = "All Files(*.*)|*.*"
        Dialog.FilterIndex = 0
        Dialog.Multiselect = True
        If Ex_exec_flg Then
            Dialog.Title = "Control File Select"
        Else
            Dialog.Title = "Bundle File Select"
        End If
        If Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            For i = 0 To Dialog.FileNames.Length - 1
                Text1.Text = System.IO.Path.GetFileName(Dialog.FileNames(i))
                Text3.Text = System.IO.Path.GetDirectoryName(Dialog.FileNames(i)) & "\"
                command_mode = -1
                func43_file = Text3.Text & Text1.Text
                If FUNC43_EXECUTE2() <> 1 Then
                    MessageBox.Show("ERROR" & func43_file, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit For
                End If
                Do While command_mode <> 0
                    System.Windows.Forms.Application.DoEvents()
                Loop
            Next i
        End If
        Dialog.Dispose()
    End Sub

    ''' <summary>
    ''' Asks for the control module file, starting in func45_file (the folder used last). False
    ''' when the dialog is cancelled.
    ''' </summary>
    Private Function CM_File_Select() As Boolean
        Dim Dialog As New System.Windows.Forms.OpenFileDialog()

        If func45_file = "" Then
            Dialog.InitialDirectory = "C:\"
        Else
            Dialog.InitialDirectory = func45_file
        End If
        Dialog.Filter = "All Files(*.*)|*.*"
        Dialog.FilterIndex = 0
        Dialog.Title = "Control Module File Select"
        CM_File_Select = False
        If Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Text1.Text = System.IO.Path.GetFileName(Dialog.FileName)
            Text3.Text = System.IO.Path.GetDirectoryName(Dialog.FileName) & "\"
            func45_file = System.IO.Path.GetDirectoryName(Dialog.FileName)
            CM_File_Select = True
        End If
        Dialog.Dispose()
    End Function

    ''' <summary>
    ''' FUNC 45: the control module Text3 &amp; Text1 into the device, a ".BIN" file as binary
    ''' (Cm_Bin_Send, "U046"), any other as hex records (Cm_Send, "U045"). Both report their
    ''' errors and reconnect (Comm_Test_Click) after a success.
    ''' </summary>
    Public Sub FUNC45_EXECUTE()
        Dim fname As String

        fname = Text3.Text & Text1.Text
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        command_err = ""
        If UCase(Microsoft.VisualBasic.Right(fname, 4)) = ".BIN" Then
            Call Remote.Cm_Bin_Send(fname)
        Else
            Call Remote.Cm_Send(fname)
        End If
        ProgressBar1.Visible = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' FUNC B7: the YIM folder funcB7_folder into the device as the module of its name. The module
    ''' is created when the device has none of that name ("U0B1") and selected ("U0B0"); each file
    ''' of the folder then goes in as FUNC 43 loads a bundle file (FUNC43_EXECUTE2, "U049"), and the
    ''' lists are read again (COMM_TEST_GO, which shows no box for "FUNC B7"). Returns 1 when every
    ''' file went in.
    ''' </summary>
    Public Function FUNCB7_EXECUTE2() As Short
        Dim result As DialogResult
        Dim caller_mode As Short
        Dim folder As String
        Dim reply As String
        Dim files() As String
        Dim i As Integer

        FUNCB7_EXECUTE2 = 0
        caller_mode = command_mode
        folder = UCase(System.IO.Path.GetFileName(funcB7_folder.TrimEnd("\"c, "/"c)))
        If Microsoft.VisualBasic.Right(folder, 4) <> ".YIM" Or Not System.IO.Directory.Exists(funcB7_folder) Then
            tout_err_msg = "124:YIM Folder Name Error"
            GoTo FUNCB7_Err
        End If
        tout_err_msg = ""
        If Remote.Reset_ESC() = 0 Then GoTo FUNCB7_Err
        ' Command_Send3 reports a device error ("%") itself; an empty reply is the time-out.
        If Not Remote.M_list.Items.Contains(folder) Then
            reply = Remote.Command_Send3("U0B1" & folder & vbCr & "U" & vbCr & vbCr)
            If reply = "" Then GoTo FUNCB7_Err
            If InStr(reply, "%") <> 0 Then GoTo FUNCB7_End
        End If
        reply = Remote.Command_Send3("U0B0" & folder & vbCr & "U" & vbCr & vbCr)
        If reply = "" Then GoTo FUNCB7_Err
        If InStr(reply, "%") <> 0 Then GoTo FUNCB7_End

        files = System.IO.Directory.GetFiles(funcB7_folder)
        For i = 0 To files.Length - 1
            ' FUNC43_EXECUTE_END sets command_mode to 0 when the device has answered.
            command_mode = IIf(caller_mode = 0, -1, caller_mode)
            command_err = ""
            Ex_exec_flg = False
            func43_file = files(i)
            If FUNC43_EXECUTE2() <> 1 Then GoTo FUNCB7_End
            Do While command_mode <> 0
                System.Windows.Forms.Application.DoEvents()
            Loop
            If command_err <> "" Then GoTo FUNCB7_End
        Next i
        FUNCB7_EXECUTE2 = 1
        GoTo FUNCB7_End

FUNCB7_Err:
        If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        If caller_mode > 0 Then
            command_err = tout_err_msg
        Else
            result = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
FUNCB7_End:
        command_mode = caller_mode
        Call Remote.COMM_TEST_GO()
    End Function

    ''' <summary>
    ''' FUNC 61: the .prm file func61_file\Text1 (128 lines as HD_To_Save writes them) into the
    ''' device ("U061", Para_Send), then the block is read back and shown as Para_Execute does.
    ''' Returns 1 when the device took it.
    ''' </summary>
    Public Function FUNC61_EXECUTE() As Short
        Dim fno As Integer
        Dim i As Integer
        Dim result As DialogResult

        FUNC61_EXECUTE = 0
        On Error GoTo FUNC61_File_Err
        fno = FreeFile()
        FileOpen(fno, func61_file & "\" & Text1.Text, OpenMode.Input)
        For i = 0 To 127
            Send_Para(i) = LineInput(fno) & vbCrLf
        Next
        FileClose(fno)
        On Error GoTo 0

        Remote.Cursor = System.Windows.Forms.Cursors.WaitCursor
        If Remote.Reset_ESC() = 0 Then GoTo FUNC61_Err
        ' Para_Send reports the device's error itself.
        If Remote.Para_Send() = True Then
            If Remote.Para_Rcv() = False Then GoTo FUNC61_Err
            Remote.Para_Set()
            flg_CAN_Load_Phase = False
            Remote.CRT_Set()
            flg_CAN_Load_Phase = True
            FUNC61_EXECUTE = 1
        End If
        Remote.Cursor = System.Windows.Forms.Cursors.Default
        Exit Function

FUNC61_Err:
        If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        If command_mode > 0 Then
            command_err = tout_err_msg
        Else
            result = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Remote.Cursor = System.Windows.Forms.Cursors.Default
        Exit Function

FUNC61_File_Err:
        FileClose(fno)
        If command_mode > 0 Then
            command_err = "101:File access error."
        Else
            MessageBox.Show("101:File access error.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Function

    ''' <summary>
    ''' FUNC 62: writes the stored parameter block (no edit is pending) to the .prm file
    ''' func62_file\Text1, as the 128 lines U061 sends: 64 hex characters, the check byte, CR LF.
    ''' Returns 1 when written.
    ''' </summary>
    Public Function HD_To_Save() As Short
        Dim fno As Integer
        Dim i As Integer

        On Error GoTo HD_To_Save_Err
        fno = FreeFile()
        Remote.SendBuf_Make()
        FileOpen(fno, func62_file & "\" & Text1.Text, OpenMode.Output)
        For i = 0 To 127
            Print(fno, Send_Para(i))
        Next
        FileClose(fno)
        HD_To_Save = 1
        Exit Function

HD_To_Save_Err:
        FileClose(fno)
        If command_mode > 0 Then
            command_err = "101:File access error."
        Else
            MessageBox.Show("101:File access error.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        HD_To_Save = 0
    End Function

    ''' <summary>
    ''' The licence list as shown (lstLicence, read by cmdReadLicence) into the file
    ''' licence_text\Text1, one line each with its columns joined by commas. Returns 1 when written.
    ''' </summary>
    Public Function SaveLicence() As Short
        Dim fno As Integer
        Dim i As Integer

        On Error GoTo SaveLicence_Err
        fno = FreeFile()
        FileOpen(fno, licence_text & "\" & Text1.Text, OpenMode.Output)
        For i = 0 To Remote.lstLicence.Items.Count - 1
            PrintLine(fno, String.Join(",", (From s As ListViewItem.ListViewSubItem In Remote.lstLicence.Items(i).SubItems Select s.Text).ToArray()))
        Next
        FileClose(fno)
        SaveLicence = 1
        Exit Function

SaveLicence_Err:
        FileClose(fno)
        If command_mode > 0 Then
            command_err = "101:File access error."
        Else
            MessageBox.Show("101:File access error.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        SaveLicence = 0
    End Function

    ''' <summary>
    ''' Edit mode: the .prm file Text3 &amp; Text1, as HD_To_Save and Para_Save_HD write it, becomes
    ''' the stored parameter block and is shown. Returns 1 when loaded.
    ''' </summary>
    Public Function prm_load_execute() As Short
        Dim fno As Integer
        Dim i As Integer
        Dim lines(127) As String

        On Error GoTo prm_load_execute_Err
        fno = FreeFile()
        Remote.Cursor = System.Windows.Forms.Cursors.WaitCursor
        FileOpen(fno, Text3.Text & Text1.Text, OpenMode.Input)
        For i = 0 To 127
            lines(i) = LineInput(fno)
        Next
        FileClose(fno)
        For i = 0 To 127
            M_Para66(i) = lines(i) & vbCrLf
        Next
        Remote.Para_Set()
        flg_CAN_Load_Phase = False
        Remote.CRT_Set()
        flg_CAN_Load_Phase = True
        Remote.Text = "Edit Mode / " & Text1.Text
        prm_load_execute = 1
        Exit Function

prm_load_execute_Err:
        FileClose(fno)
        If command_mode > 0 Then
            command_err = "101:File access error."
        Else
            MessageBox.Show("101:File access error.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        prm_load_execute = 0
    End Function

    ''' <summary>
    ''' HD To Save: the parameter tabs as shown, edits included, into the .prm file fname.
    ''' </summary>
    Public Sub Para_Save_HD(ByVal fname As String)
        Dim fno As Integer
        Dim i As Integer
        Dim tabs() As Short = {iEDIT_P, 1, 3, 2, 5, iEDIT_P}

        ' Every tab goes into the block, the tab edited last both first and last: where two tabs
        ' show one value (the buffer area on tabs 1 and 2, the CAN timing on tabs 2 and 3), its
        ' D_Set copies its value into the other tab's boxes or writes last, so its value is kept.
        For i = 0 To 5
            Select Case tabs(i)
                Case 1 : Remote.D_Set_Basic()
                Case 2 : Remote.D_Set_Tgt1()
                Case 3 : Remote.D_Set_Tgt2()
                Case 5 : Remote.D_Set_Trsf()
            End Select
        Next

        On Error GoTo Para_Save_HD_Err
        fno = FreeFile()
        Remote.SendBuf_Make()
        FileOpen(fno, fname, OpenMode.Output)
        For i = 0 To 127
            Print(fno, Send_Para(i))
        Next
        FileClose(fno)
        Exit Sub

Para_Save_HD_Err:
        FileClose(fno)
        If command_mode > 0 Then
            command_err = "101:File access error."
        Else
            MessageBox.Show("101:File access error.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' The last step of FUNC 43 on every path (File_bin_Send_end, File_bin_Send_Timeout, a start
    ''' that failed): the job is over, so command_mode and EVENT_STATUS are idle again.
    ''' </summary>
    Public Sub FUNC43_EXECUTE_END()
        ProgressBar1.Visible = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        EVENT_STATUS = 0
        command_mode = 0
    End Sub
End Class

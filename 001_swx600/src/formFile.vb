''' <summary>
''' The program's file dialog; File_ACT says which job it runs.
''' </summary>
Friend Class formFile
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

    Public Function FUNC43_EXECUTE2() As Short
        Return 0
    End Function

    Public Function FUNCB7_EXECUTE2() As Short
        Return 0
    End Function

    Public Function FUNC61_EXECUTE() As Short
        Return 0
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

    Public Function SaveLicence() As Short
        Return 0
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

    Public Sub FUNC41_EXECUTE_END()
    End Sub

    Public Sub FUNC43_EXECUTE_END()
    End Sub
End Class

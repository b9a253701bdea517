' Implements the remote-control form's handling of remote and edit modes, parameter-file dialogs
' and CAN bit-timing fields. The Option1 radio handler moves between the two modes. It prompts
' about unsaved edits (iEDIT), picks or loads a parameter file, and then calls EditModeInit to
' enable or disable whole groups of controls and tabs. The command_mode value is shared by every
' file and save action: it must be 0 to start, is set to -1 while a dialog is open, and goes back
' to 0 afterwards. The CAN handlers rebuild the sampling-point lists from the selected baud rate
' and compute the sample point and bit rate from Tseg1, Tseg2 and the prescaler. They pass edits
' to CAN_ReSetting and iEdit_set unless fromCrtSetTgt1 or IsResetting says the values are being
' filled in by code.
Partial Friend Class formRemote
    Inherits System.Windows.Forms.Form

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs)
        Dim i As Integer
        Dim j As Short
        ' Unchecking one button raises this handler too, so only the button that became checked
        ' does anything. The sender is late-bound, so Checked is resolved at run time.
        If sender.Checked Then
            ' j is the index of the sender in Option1, found by identity; it stays 0 if no element
            ' matches.
            For i = 0 To UBound(Option1)
                If sender Is Option1(i) Then
                    j = i
                End If
            Next
            ' While another command runs, nothing changes mode. If edit mode was flagged
            ' (Opt1_Data = 1), the flag is cleared quietly; otherwise the busy message is shown.
            If command_mode <> 0 Then
                If Opt1_Data = 1 Then
                    Opt1_Data = 0
                Else
                    i = MsgBox("Other command executing." & vbCrLf & "AFX is busy.", MsgBoxStyle.Critical, "AFX ERROR")
                End If
                Exit Sub
            End If
            ' Index 0 is the remote-mode button; any other index goes to the edit-mode branch
            ' below.
            If j = 0 Then
                ' With iEDIT = 2 the handler only unlocks and clears the edit flag, skipping the
                ' layout reset and the comm test.
                If iEDIT = 2 Then
                    Call Ope_Unlock()
                    Opt1_Data = 0
                    Exit Sub
                ElseIf iEDIT = 1 Then
                    ' iEDIT = 1 marks unsaved parameters. Yes runs HD_To_Save_Click synchronously
                    ' through PerformClick; No calls CANCEL_Click directly. Both finish before the
                    ' mode switch continues.
                    i = MsgBox("The parameter has changed." & vbCrLf & "Do you want to save the changes?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Parameter save")
                    If i = MsgBoxResult.Yes Then
                        HD_To_Save.PerformClick()
                    Else
                        CANCEL_Click(CANCEL, New System.EventArgs())
                    End If
                End If
                ' Opt1_Data is 1 only after EditModeInit(1), so the remote layout is restored only
                ' when leaving an edit session.
                If Opt1_Data <> 0 Then
                    Opt1_Data = 0
                    Call EditModeInit(0)
                    Comm_Test_Click(Comm_Test, New System.EventArgs())
                    ' EditModeInit(0) has already selected tab 0; this replaces it with tab 5 when
                    ' the MCU name reads "CM UNDEFINED", otherwise with tab 1.
                    If ByteToMoji(M_ParaChr.s_mcu) = "CM UNDEFINED" Then
                        SSTab1.SelectedIndex = 5
                    Else
                        SSTab1.SelectedIndex = 1
                    End If
                    frmTreeView.Visible = True
                    System.Windows.Forms.Application.DoEvents()
                    Remote.Refresh()
                End If
                ' Str puts a leading space before positive numbers, and the minor version is
                ' padded to two digits: minor 5 gives Right("00" & "5", 2) = "05", so major 1
                ' shows as "Version  1.05".
                Me.Text = "SWX600     Remote Control Mode" + Space(5) + "Version " + Str(App.VersionMajor) + "." + Strings.Right("00" + Trim(Str(App.VersionMinor)), 2)
            Else
                ' Edit-mode branch. Unsaved edits are offered for saving first, as in the remote
                ' branch.
                If iEDIT = 1 Then
                    i = MsgBox("The parameter has changed." & vbCrLf & "Do you want to save the changes?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Parameter save")
                    If i = MsgBoxResult.Yes Then
                        HD_To_Save.PerformClick()
                        ' After saving, iEDIT is cleared, so the confirmation below is asked; only
                        ' iEDIT = 2 skips it.
                        iEDIT = 0
                    Else
                        CANCEL_Click(CANCEL, New System.EventArgs())
                    End If
                End If
                If iEDIT <> 2 Then
                    i = MsgBox("Change Edit Mode ?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Change Mode")
                Else
                    i = MsgBoxResult.Yes
                End If
                If i = MsgBoxResult.Yes Then
                    ' With CNT_CD empty there is no question and a parameter file is always
                    ' requested.
                    If CNT_CD.Text = "" Then
                        i = MsgBoxResult.Yes
                    Else
                        i = MsgBox("Load a parameter file?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "EDIT MODE")
                    End If
                    If i = MsgBoxResult.Yes Then
                        ' False comes from a cancelled dialog or a busy command. The form returns
                        ' to remote layout and Option1(0) is checked, which raises this handler
                        ' again for index 0.
                        If Prm_File_load() = False Then
                            Call EditModeInit(0)
                            Option1(0).Checked = True
                        Else
                            ' A result of 1 clears File_ACT and iEDIT. When the load started the
                            ' "FUNC B7" action, the loop pumps messages until command_mode returns
                            ' to 0, so the load can finish before edit mode is shown.
                            Dim iRtn As Short = File.prm_load_execute()
                            If iRtn = 1 Then
                                If File_ACT = "FUNC B7" Then
                                    Do While command_mode
                                        System.Windows.Forms.Application.DoEvents()
                                    Loop
                                End If
                                File_ACT = ""
                                iEDIT = 0
                            End If
                            Me.Cursor = System.Windows.Forms.Cursors.Default

                            Call Dir(App.DirectoryPath, Microsoft.VisualBasic.FileAttribute.Normal)
                            ' EditModeInit(1) selects tab 5; the next line overrides that with tab
                            ' 2.
                            Call EditModeInit(1)
                            SSTab1.SelectedIndex = 2
                        End If
                    Else
                        ' Declining the file load opens an empty edit session: Para_Set fills the
                        ' screen and iEDIT starts at 0.
                        Text = "Edit Mode / No FileName"
                        Call Para_Set()
                        iEDIT = 0
                        Call EditModeInit(1)
                        SSTab1.SelectedIndex = 2
                    End If
                    ' This runs only while button 1 is still checked; the failed-load path above
                    ' has already switched back to Option1(0).
                    If Option1(1).Checked Then
                        C_module.Text = ""
                        C_module.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
                        frmTreeView.Visible = False
                    End If
                Else
                    ' Declining the mode change moves the selection back to the remote button.
                    Option1(0).Checked = True
                End If
            End If
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub
    ''' <summary>
    ''' Only asks for a file name. It returns True when the user confirms the dialog and places the
    ''' file name in File.Text1 and the folder in File.Text3; the actual load happens later in
    ''' File.prm_load_execute. On Error Resume Next makes any failing statement get skipped instead
    ''' of raising.
    ''' </summary>
    Private Function Prm_File_load() As Boolean
        On Error Resume Next
        Prm_File_load = False
        sstab_p3 = 0
        ' The early exit on busy returns False and leaves command_mode and File_ACT unchanged.
        If command_mode <> 0 Then
            Dim i As Integer = MsgBox("Other command executing." & vbCrLf & "AFX is busy.", MsgBoxStyle.Critical, "AFX ERROR")
            Exit Function
        End If
        ' command_mode is -1 while the dialog is open, so other actions see the form as busy; it
        ' is set back to 0 after both outcomes.
        command_mode = -1
        File_ACT = "PRM_LOAD"
        Using Dialog As OpenFileDialog = New OpenFileDialog()
            ' func62_file holds the full path of the last save, as set in HD_To_Save_Click; it is
            ' used as the dialog's starting location, or C:\ when empty.
            If func62_file = "" Then
                Dialog.InitialDirectory = "C:\"
            Else
                Dialog.InitialDirectory = func62_file
            End If
            Dialog.Filter = "PRM Files(*.prm)|*.prm"
            Dialog.FilterIndex = 0
            Dialog.Title = "Parameter File Select"
            If (Dialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                File.Text1.Text = System.IO.Path.GetFileName(Dialog.FileName)
                ' The trailing backslash lets Text3 & Text1 join into a full path, as
                ' HD_To_Save_Click does.
                File.Text3.Text = System.IO.Path.GetDirectoryName(Dialog.FileName) & "\"
                Prm_File_load = True
            Else
                Prm_File_load = False
            End If
        End Using
        command_mode = 0
    End Function
    ''' <summary>
    ''' Same flow as Prm_File_load, but with a save dialog and File_ACT set to "HD To Save"; it only
    ''' records the chosen name and folder.
    ''' </summary>
    Private Function Prm_File_save() As Boolean
        On Error Resume Next
        Prm_File_save = False
        sstab_p3 = 0
        If command_mode <> 0 Then
            Dim i As Integer = MsgBox("Other command executing." & vbCrLf & "AFX is busy.", MsgBoxStyle.Critical, "AFX ERROR")
            Exit Function
        End If
        command_mode = -1
        File_ACT = "HD To Save"
        Dim Dialog As New SaveFileDialog()
        If func62_file = "" Then
            Dialog.InitialDirectory = "C:\"
        Else
            Dialog.InitialDirectory = func62_file
        End If
        Dialog.Filter = "PRM Files(*.prm)|*.prm"
        Dialog.FilterIndex = 0
        Dialog.Title = "Parameter File Select"
        If (Dialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            File.Text1.Text = System.IO.Path.GetFileName(Dialog.FileName)
            File.Text3.Text = System.IO.Path.GetDirectoryName(Dialog.FileName) & "\"
            Prm_File_save = True
        Else
            Prm_File_save = False
        End If
        command_mode = 0
    End Function
    ''' <summary>
    ''' Index is an untyped ByRef argument: 0 gives the remote layout, and any other value gives the
    ''' edit layout. Each branch changes only the controls it lists. Frame16, the YIM and log
    ''' buttons, FUNC_41/42/61/62 and Command3–6, 10 and 13 are set only in the edit branch.
    ''' </summary>
    Private Sub EditModeInit(ByRef Index)
        On Error Resume Next
        Dim iMODE As Integer
        If Index = 0 Then
            Remote.MODE.Text = "REMOTE"
            Remote.MODE.BackColor = System.Drawing.Color.Cyan
            Command8.Enabled = True
            HD_To_Save.Enabled = False
            ALL_SEND.Enabled = False
            CANCEL.Enabled = False
            HD_To_Save.Enabled = False
            exec_ymn.Enabled = True
            Comm_Test.Enabled = True
            Command7.Enabled = True
            cmdTime.Enabled = False
            cmdLogSetting.Enabled = False      ' ver1.14 add 2020/09/01
            cmdProbeSelect.Enabled = False
            cmdDIOFilter.Enabled = False

            file_load.Enabled = True
            file_save.Enabled = True
            file_purge.Enabled = True
            PC_file.Enabled = True
            All_Delete.Enabled = True
            Remote.erase_Renamed.Enabled = True
            Remote.blank.Enabled = True
            Remote.program.Enabled = True
            Remote.read.Enabled = True
            Remote.epr.Enabled = True
            Remote.copy.Enabled = True
            FUNC_1.Enabled = True
            FUNC_2.Enabled = True
            FUNC_93.Enabled = True

            EDIT_ON.Enabled = True
            ' All eight tabs are enabled again here, tab 0 included, which edit mode disabled.
            For iMODE = 0 To 7
                Remote.SSTab1.TabPages(iMODE).Enabled = True
            Next
            ' Clearing Opt1_Data marks remote mode for the radio handler's checks.
            Remote.SSTab1.SelectedIndex = 0
            Opt1_Data = 0
        Else
            Remote.MODE.Text = "EDIT"
            ' Red marks edit mode, in contrast to the cyan REMOTE label.
            Remote.MODE.BackColor = System.Drawing.Color.FromArgb(255, 0, 0)
            Command8.Enabled = False
            HD_To_Save.Enabled = True
            exec_ymn.Enabled = False
            ALL_SEND.Enabled = False
            CANCEL.Enabled = True
            Comm_Test.Enabled = False
            Command7.Enabled = False
            cmdTime.Enabled = False
            cmdLogSetting.Enabled = False
            cmdProbeSelect.Enabled = False
            cmdDIOFilter.Enabled = False      'ver1.18a

            Frame16.Enabled = False

            file_load.Enabled = False
            file_save.Enabled = False
            file_purge.Enabled = False
            PC_file.Enabled = False
            All_Delete.Enabled = False
            Remote.erase_Renamed.Enabled = False
            Remote.blank.Enabled = False
            Remote.program.Enabled = False
            Remote.read.Enabled = False
            Remote.epr.Enabled = False
            Remote.copy.Enabled = False
            FUNC_1.Enabled = False
            FUNC_2.Enabled = False
            FUNC_93.Enabled = False


            EDIT_ON.Enabled = False
            Select_YIM_Button.Enabled = False
            Create_YIM_Button.Enabled = False
            Delete_YIM_Button.Enabled = False
            Copy_YIM_Button.Enabled = False
            Load_YIM_Button.Enabled = False
            Save_YIM_Button.Enabled = False

            cmdSaveLog.Enabled = False
            cmdSaveAllLog.Enabled = False
            cmdPurgeLog.Enabled = False
            cmdPurgeAllLog.Enabled = False


            FUNC_41.Enabled = False
            FUNC_42.Enabled = False
            Command3.Enabled = False
            Command4.Enabled = False
            Command5.Enabled = False
            Command13_Single.Enabled = False
            Command13_ALL.Enabled = False
            FUNC_61.Enabled = False
            FUNC_62.Enabled = False
            Command6.Enabled = False
            Command10.Enabled = False
            ' ld_chk is the only control this branch enables outside the tabs.
            ld_chk.Enabled = True
            Call PC_Card(0)
            ' All eight tabs are disabled first, then only tabs 1–3 and 5 are re-enabled, so those
            ' are the only tabs reachable while editing.
            For iMODE = 0 To 7
                Remote.SSTab1.TabPages(iMODE).Enabled = False
            Next
            For iMODE = 1 To 3
                Remote.SSTab1.TabPages(iMODE).Enabled = True
            Next
            Remote.SSTab1.TabPages(5).Enabled = True
            Remote.SSTab1.SelectedIndex = 5
            ' The two target screens are filled from current data. iEDIT is then set to 0, so the
            ' session starts with no pending change whatever the fill did, and Opt1_Data = 1
            ' records that edit mode is active.
            Remote.CRTset_Target1()
            Remote.CRTset_Target2()
            iEDIT = 0
            Opt1_Data = 1
        End If
        Remote.Refresh()
    End Sub
    ''' <summary>
    ''' Saves parameters to a .prm file when no other command is running. The four CHK_ checks must
    ''' all return 0 before the save dialog opens. command_mode and the cursor are reset on every
    ''' path after the busy test.
    ''' </summary>
    Private Sub HD_To_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HD_To_Save.Click
        If command_mode <> 0 Then
            Dim i As Integer = MsgBox("Other command executing." & vbCrLf & "AFX is busy.", MsgBoxStyle.Critical, "AFX ERROR")
            Exit Sub
        End If
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        command_mode = -1
        ' VB's And does not short-circuit, so all four checks run even when an earlier one fails.
        If CHK_Apl() = 0 And CHK_Basic() = 0 And CHK_Tgt1() = 0 And CHK_Trsf() = 0 Then
            File_ACT = "HD to Save"
            Dim Dialog As New SaveFileDialog()
            If func62_file = "" Then
                Dialog.InitialDirectory = "C:\"
            Else
                Dialog.InitialDirectory = func62_file
            End If
            Dialog.Filter = "PRM Files(*.prm)|*.prm"
            Dialog.FilterIndex = 0
            Dialog.Title = "Parameter File Select"
            If (Dialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                File.Text1.Text = System.IO.Path.GetFileName(Dialog.FileName)
                File.Text3.Text = System.IO.Path.GetDirectoryName(Dialog.FileName) & "\"
                ' The chosen full path is kept in func62_file; it is passed to Para_Save_HD and
                ' becomes the starting location of later dialogs.
                func62_file = File.Text3.Text & File.Text1.Text
                Call File.Para_Save_HD(func62_file)
            Else
            End If
            ' File_ACT is cleared whether or not the dialog was confirmed.
            File_ACT = ""
        End If
        command_mode = 0
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub formRemote_Closed(sender As Object, e As EventArgs) Handles Me.Closed
    End Sub
    Private Sub formRemote_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
    End Sub
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset_1B.Click
        Call Reset_ESC()
    End Sub

    ''' <summary>
    ''' Sends "@" on port 1; Exit Sub on a True result makes no difference, because nothing follows.
    ''' </summary>
    Private Sub Button2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnATT.Click
        Dim iPort As Short = 1
        If Send(iPort, "@") Then
            Exit Sub
        End If
    End Sub

    Private Sub btn2D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2D.Click
        Dim iPort As Short = 1
        If Send(iPort, "-") Then
            Exit Sub
        End If
    End Sub

    Private Sub ckbDebug_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbDebug.CheckedChanged
        ' The label names the mode a click will switch to: while checked, DBG_FFG is True and the
        ' box reads "Normal".
        If ckbDebug.Checked Then
            ckbDebug.Text = "Normal"
            DBG_FFG = True
        Else
            ckbDebug.Text = "Debug"
            DBG_FFG = False
        End If
        Me.Refresh()
    End Sub

    Private Sub cmdDIOControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDIOControl.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Key_onoff(0) runs before the modal DIO dialog and Key_onoff(1) only after it closes,
        ' because ShowDialog blocks until then.
        Call Key_onoff(0)

        frmDIOControl = New formDIOControl
        frmDIOControl.ShowDialog()

        Call Key_onoff(1)
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    ''' <summary>
    ''' Here Tseg2 is the second segment alone. The sample point is Tseg1/(Tseg1+Tseg2) and the bit
    ''' rate is CANFrequncy/(prescaler·(Tseg1+Tseg2))/1000. VB's / divides in floating point even
    ''' for integers. Integer.Parse throws on non-numeric text.
    ''' </summary>
    Private Sub Sampling_data()
        Dim Tseg1 As Integer
        Dim Tseg2 As Integer
        Dim Prescalaer As Integer
        Dim CAN_point As Double
        Dim Bit_rete As Double
        Tseg1 = Integer.Parse(S_Tseg1_Pra.Text)
        Tseg2 = Integer.Parse(S_Tseg2_Pra.Text)
        Prescalaer = Integer.Parse(S_Prescaler_Pra.Text)
        CAN_point = 0.000000000000000R

        S_point.Text = (Tseg1 / (Tseg1 + Tseg2) * 100).ToString("#0.0")
        ' Example: CANFrequncy 40000000, prescaler 1, Tseg1 31, Tseg2 8 gives 40000000/39/1000 ≈
        ' 1025.6, which is at least 1000, so the field shows "1.0Mbps", and the sample point shows
        ' 79.5.
        Bit_rete = 1 / (Prescalaer / CANFrequncy * (Tseg1 + Tseg2)) / 1000
        If Bit_rete >= 1000 Then
            FD_S_bitrate.Text = (Bit_rete / 1000).ToString("#0.0") + "Mbps"
        Else
            FD_S_bitrate.Text = Bit_rete.ToString("#0.0") + "Kbps"
        End If

        Refresh()
    End Sub
    ''' <summary>
    ''' Type 0 reads the nominal S_ fields and writes S_point/FD_S_bitrate; any other value uses the
    ''' F_ fields and outputs. It returns without changes if any of the three texts is not a number.
    ''' </summary>
    Private Sub Sampling_data(ByVal type As Integer)
        Dim Tseg1 As Integer
        Dim Tseg2 As Integer
        Dim Prescalaer As Integer
        Dim CAN_point As Double
        Dim Bit_rete As Double


        CAN_point = 0.000000000000000R
        If type = 0 Then
            Dim buff As Double
            If Not System.Double.TryParse(S_Tseg1_Pra.Text, buff) Then
                Return
            End If
            If Not System.Double.TryParse(S_Tseg2_Pra.Text, buff) Then
                Return
            End If
            If Not System.Double.TryParse(S_Prescaler_Pra.Text, buff) Then
                Return
            End If

            Tseg1 = Integer.Parse(S_Tseg1_Pra.Text)
            ' In this overload Tseg2 holds the total Tseg1 + Tseg2: Tseg1 15 and Tseg2 4 give 19,
            ' so the point is 15/19·100 = "78.9".
            Tseg2 = Tseg1 + Integer.Parse(S_Tseg2_Pra.Text)

            S_point.Text = (Tseg1 / Tseg2 * 100).ToString("#0.0")
            Bit_rete = 1 / (System.Convert.ToInt32(S_Prescaler_Pra.Text) / CANFrequncy * Tseg2) / 1000
            If Bit_rete >= 1000 Then
                FD_S_bitrate.Text = (Bit_rete / 1000).ToString("#0.0") + "Mbps"
            Else
                FD_S_bitrate.Text = Bit_rete.ToString("#0.0") + "Kbps"
            End If
        Else
            Dim buff As Double
            If Not System.Double.TryParse(F_Tseg1_Pra.Text, buff) Then
                Return
            End If
            If Not System.Double.TryParse(F_Tseg2_Pra.Text, buff) Then
                Return
            End If
            If Not System.Double.TryParse(F_Prescaler_Pra.Text, buff) Then
                Return
            End If

            Tseg1 = Integer.Parse(F_Tseg1_Pra.Text)
            Tseg2 = Tseg1 + Integer.Parse(F_Tseg2_Pra.Text)

            F_point.Text = (Tseg1 / Tseg2 * 100).ToString("#0.0")
            ' The total is used directly: with prescaler 2 and CANFrequncy 40000000 the result is
            ' 40000000/(2·19)/1000 ≈ 1052.6, shown as "1.1Mbps".
            Bit_rete = 1 / (System.Convert.ToInt32(F_Prescaler_Pra.Text) / CANFrequncy * Tseg2) / 1000

            If Bit_rete >= 1000 Then
                FD_F_bitrate.Text = (Bit_rete / 1000).ToString("#0.0") + "Mbps"
            Else
                FD_F_bitrate.Text = Bit_rete.ToString("#0.0") + "Kbps"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the Sampling_1 choices for the new nominal baud rate and selects the entry that
    ''' matches the stored S_Tseg_1/S_Tseg_2 ratio. A missing selection compares equal to "", so it
    ''' only enables the list.
    ''' </summary>
    Private Sub CAN_BaudRate_1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CAN_BaudRate_1.SelectedIndexChanged
        Dim buff As String
        buff = CAN_BaudRate_1.SelectedItem
        Dim buf As String
        buf = Sampling_1.SelectedItem    ''''ver1.35↑

        If CAN_BaudRate_1.SelectedItem <> "" Then
            Dim ret1 As Integer
            Dim ret2 As Boolean

            ' CAN-FD narrows the list: 500Kbps offers 65–85%, 1Mbps offers 75–85%, and every other
            ' rate or interface offers 60–85%.
            If TgtInterfaceType.SelectedItem = "CAN-FD" Then
                Select Case buff

                    Case "500Kbps"
                        ' DataSource is cleared first because WinForms forbids changing Items on a
                        ' bound combo box; SelectedIndex -1 leaves nothing chosen.
                        Sampling_1.DataSource = Nothing
                        Sampling_1.Items.Clear()
                        With Sampling_1
                            .Items.Add("65%")
                            .Items.Add("70%")
                            .Items.Add("75%")
                            .Items.Add("80%")
                            .Items.Add("85%")
                            .SelectedIndex = -1
                        End With
                        Sampling_1.MaxDropDownItems = 5
                    Case "1Mbps"
                        Sampling_1.DataSource = Nothing
                        Sampling_1.Items.Clear()
                        With Sampling_1
                            .Items.Add("75%")
                            .Items.Add("80%")
                            .Items.Add("85%")
                            .SelectedIndex = -1
                        End With
                        Sampling_1.MaxDropDownItems = 3
                    Case Else
                        Sampling_1.DataSource = Nothing
                        Sampling_1.Items.Clear()
                        With Sampling_1
                            .Items.Add("60%")
                            .Items.Add("65%")
                            .Items.Add("70%")
                            .Items.Add("75%")
                            .Items.Add("80%")
                            .Items.Add("85%")
                            .SelectedIndex = -1
                        End With
                        Sampling_1.MaxDropDownItems = 6
                End Select

            Else
                Sampling_1.DataSource = Nothing
                Sampling_1.Items.Clear()
                With Sampling_1
                    .Items.Add("60%")
                    .Items.Add("65%")
                    .Items.Add("70%")
                    .Items.Add("75%")
                    .Items.Add("80%")
                    .Items.Add("85%")
                    .SelectedIndex = -1
                End With
                Sampling_1.MaxDropDownItems = 6
            End If

            ' The ratio goes through a string into an Integer, which rounds to the nearest whole
            ' number: S_Tseg_1 15 and S_Tseg_2 5 give 75, and 79.49 gives 79, which matches no
            ' case.
            ret1 = Convert.ToString(CType(S_Tseg_1, Double) / CType(S_Tseg_1 + S_Tseg_2, Double) * 100)
            ret2 = True
            Select Case ret1
                Case "60"
                    Sampling_1.Text = "60%"
                Case "65"
                    Sampling_1.Text = "65%"
                Case "70"
                    Sampling_1.Text = "70%"
                Case "75"
                    Sampling_1.Text = "75%"
                Case "80"
                    Sampling_1.Text = "80%"
                Case "85"
                    Sampling_1.Text = "85%"
                Case Else
                    Sampling_1.Enabled = True
                    ret2 = False
            End Select

            ' A matching value selects its item, which raises Sampling_1_SelectedIndexChanged
            ' unless IsResetting is set. CAN_ReSetting(0) then runs again below.
            If ret2 = False Then
                Sampling_1.SelectedIndex = -1
            Else
                Sampling_1.Enabled = True
                Sampling_1.SelectedItem = Sampling_1.Text
            End If
            Call CAN_ReSetting(0)
            Call iEdit_set()
        Else
            Sampling_1.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for the data-phase list from F_Tseg_1/F_Tseg_2. An empty or missing selection
    ''' disables Sampling_2 and recalculates nothing.
    ''' </summary>
    Private Sub CAN_BaudRate_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CAN_BaudRate_2.SelectedIndexChanged
        Dim buff As String
        buff = CAN_BaudRate_2.SelectedItem
        Dim buf As String
        buf = Sampling_2.SelectedItem    ''''ver1.35↑
        If buff = "" Then
            Sampling_2.Enabled = False
        Else
            Select Case buff
                ' 4Mbps offers 60/70/80%; 5Mbps and 8Mbps each offer a single fixed value that is
                ' placed in the text at once; other rates offer 60–85%.
                Case "4Mbps"
                    Sampling_2.DataSource = Nothing
                    Sampling_2.Items.Clear()
                    With Sampling_2
                        .Items.Add("60%")
                        .Items.Add("70%")
                        .Items.Add("80%")
                    End With
                    Sampling_2.MaxDropDownItems = 3
                Case "5Mbps"
                    Sampling_2.DataSource = Nothing
                    Sampling_2.Items.Clear()
                    With Sampling_2
                        .Items.Add("75%")
                        .Text = "75%"
                    End With
                    Sampling_2.MaxDropDownItems = 1
                Case "8Mbps"
                    Sampling_2.DataSource = Nothing
                    Sampling_2.Items.Clear()
                    With Sampling_2
                        .Items.Add("60%")
                        .Text = "60%"
                    End With
                    Sampling_2.MaxDropDownItems = 1
                Case Else
                    Sampling_2.DataSource = Nothing
                    Sampling_2.Items.Clear()
                    With Sampling_2
                        .Items.Add("60%")
                        .Items.Add("65%")
                        .Items.Add("70%")
                        .Items.Add("75%")
                        .Items.Add("80%")
                        .Items.Add("85%")
                    End With
                    Sampling_2.MaxDropDownItems = 6
            End Select

            Dim ret1 As Integer
            Dim ret2 As Boolean
            ' The same rounding as the nominal list: F_Tseg_1 6 and F_Tseg_2 2 give 75, so "75%"
            ' is set.
            ret1 = Convert.ToString(CType(F_Tseg_1, Double) / CType(F_Tseg_1 + F_Tseg_2, Double) * 100)
            ret2 = False
            Select Case ret1
                Case "60"
                    Sampling_2.Text = "60%"
                    ret2 = True
                Case "65"
                    Sampling_2.Text = "65%"
                    ret2 = True
                Case "70"
                    Sampling_2.Text = "70%"
                    ret2 = True
                Case "75"
                    Sampling_2.Text = "75%"
                    ret2 = True
                Case "80"
                    Sampling_2.Text = "80%"
                    ret2 = True
                Case "85"
                    Sampling_2.Text = "85%"
                    ret2 = True
                Case Else
                    Sampling_2.SelectedIndex = -1
                    Sampling_2.Enabled = True
                    ret2 = False
            End Select
            ' Only a matched ratio selects an item; otherwise the list stays enabled with no
            ' selection, and CAN_ReSetting(1) still runs.
            If ret2 <> False Then
                Sampling_2.SelectedItem = Sampling_2.Text
            Else
                Sampling_2.Enabled = True
            End If
            Call CAN_ReSetting(1)
            Call iEdit_set()
        End If
    End Sub

    Private Sub Sampling_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sampling_1.SelectedIndexChanged
        ' While IsResetting is set, selection changes made by code skip the recalculation and
        ' iEdit_set.
        If IsResetting Then Return
        Call CAN_ReSetting(0)
        Call iEdit_set()

    End Sub
    Private Sub Sampling_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sampling_2.SelectedIndexChanged
        If IsResetting Then Return
        Call CAN_ReSetting(1)
        Call iEdit_set()
    End Sub
    ''' <summary>
    ''' Copies a numeric SJW into S_SJW and mirrors it in S_SJW_Pra. It is ignored while
    ''' fromCrtSetTgt1 is set during the screen fill, while the text is not a number, and while
    ''' IsResetting is set.
    ''' </summary>
    Private Sub txt_S_SJW_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_S_SJW.TextChanged

        ''''if文にてのfromcrtset...代表箇所に追記 2021.2.4
        If (fromCrtSetTgt1 = True) Then
            Exit Sub
        End If

        Dim buff As Double
        If Not System.Double.TryParse(txt_S_SJW.Text, buff) Then
            Return
        End If

        If Not IsResetting Then
            S_SJW = txt_S_SJW.Text
            S_SJW_Pra.Text = txt_S_SJW.Text
            Call iEdit_set()
        End If
    End Sub
    ''' <summary>
    ''' Data-phase counterpart of the SJW handler above. It is also skipped while fromCrtSetTgt1 is
    ''' set, and it updates F_SJW and F_SJW_Pra.
    ''' </summary>
    Private Sub txt_F_SJW_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_F_SJW.TextChanged

        ''''if文にてのfromcrtset...代表箇所に追記 2021.2.4
        If (fromCrtSetTgt1 = True) Then
            Exit Sub
        End If

        Dim buff As Double
        If Not System.Double.TryParse(txt_F_SJW.Text, buff) Then
            Return
        End If

        If Not IsResetting Then
            F_SJW = txt_F_SJW.Text
            F_SJW_Pra.Text = txt_F_SJW.Text
            Call iEdit_set()
        End If
    End Sub
    ''' <summary>
    ''' A typed Tseg1 value triggers CAN_ReSetting(2) only when Tseg1, Tseg2 and prescaler are all
    ''' non-empty and numeric. fromManual is True only for the length of that call.
    ''' </summary>
    Private Sub S_Tseg1_Pra_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S_Tseg1_Pra.TextChanged

        ''''if文にてのfromcrtset...代表箇所に追記 2021.2.4
        If (fromCrtSetTgt1 = True) Then
            Exit Sub
        End If

        If Not IsResetting Then
            fromManual = True
            If S_Tseg1_Pra.Text <> "" And S_Tseg2_Pra.Text <> "" And S_Prescaler_Pra.Text <> "" Then
                Dim buff As Double
                ' The non-short-circuit And runs all three TryParse calls; buff is only scratch
                ' space.
                If System.Double.TryParse(S_Tseg1_Pra.Text, buff) And System.Double.TryParse(S_Tseg2_Pra.Text, buff) And System.Double.TryParse(S_Prescaler_Pra.Text, buff) Then
                    Call CAN_ReSetting(2)
                    Call iEdit_set()
                End If
            End If
            fromManual = False
        End If
    End Sub
    ''' <summary>
    ''' Only digits and Backspace get through; any other key is swallowed by setting Handled.
    ''' </summary>
    Private Sub S_Tseg1_Pra_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles S_Tseg1_Pra.KeyPress

        If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) And e.KeyChar <> ControlChars.Back Then

            e.Handled = True
        Else
            SettingFlg = True
            Dim buff As Double
            ' KeyPress fires before the text changes, so this tests the old text. For example, "1"
            ' followed by typing "2" clears IsResetting, and the TextChanged for "12" then
            ' recalculates.
            If System.Double.TryParse(S_Tseg1_Pra.Text, buff) Then
                IsResetting = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same recalculation as the Tseg1 handler, so a change in either segment refreshes the timing
    ''' through CAN_ReSetting(2).
    ''' </summary>
    Private Sub S_Tseg2_Pra_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S_Tseg2_Pra.TextChanged

        ''''if文にてのfromcrtset...代表箇所に追記 2021.2.4
        If (fromCrtSetTgt1 = True) Then
            Exit Sub
        End If


        If Not IsResetting Then
            fromManual = True
            If S_Tseg1_Pra.Text <> "" And S_Tseg2_Pra.Text <> "" And S_Prescaler_Pra.Text <> "" Then
                Dim buff As Double
                If System.Double.TryParse(S_Tseg1_Pra.Text, buff) And System.Double.TryParse(S_Tseg2_Pra.Text, buff) And System.Double.TryParse(S_Prescaler_Pra.Text, buff) Then

                    Call CAN_ReSetting(2)
                    Call iEdit_set()
                End If
            End If
            fromManual = False
        End If
    End Sub
End Class

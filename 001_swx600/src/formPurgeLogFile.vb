' Shows a list of names fetched from the remote unit and applies the action named by the shared
' File_ACT string to each name the user selects: delete, select, load or save. The Load handler
' fills the list, either through the NETIMPRESSFile helpers or, for "Save", by paging through the
' unit's replies until a name repeats. The Purge button hands each selected name to ext_exec_cmd,
' LOAD, SAVE, PURGE or FCA5_Exec in list order. These routines report failure through the shared
' command_err and tout_err_msg strings and usually close the form themselves. Throughout,
' command_mode greater than zero stores an error text in command_err instead of showing a message
' box, and a reply containing "%" counts as a failure.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Windows.Forms
Friend Class formPurgeLogFile
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set by the Load handler when fetching the list fails. The Activated handler reads it and
    ''' closes the form once it is shown.
    ''' </summary>
    Dim Unload_Flag As Boolean

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub

    ''' <summary>
    ''' Runs the chosen action on each selected row in index order and counts the rows done in
    ''' stscnt. The first failure stops the pass and closes the form, so later selections are left
    ''' untouched.
    ''' </summary>
    Private Sub cmdPurge_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPurge.Click
        ' j and lcnt are Double and act as list indexes only because Option Strict Off converts
        ' them implicitly.
        Dim j, lcnt As Double
        Dim i, stscnt As Short
        Dim flg As Boolean
        flg = True
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Both buttons stay disabled while the pass runs. Every path that leaves the form open
        ' re-enables them.
        cmdPurge.Enabled = False
        cmdCancel.Enabled = False
        stscnt = 0
        ' An empty list gives lcnt = -1, so the loop runs zero times, stscnt stays 0 and the
        ' "Select ..." prompt below is shown.
        lcnt = (lstLogFile.Items.Count - 1)
        For j = 0 To lcnt Step 1
            If lstLogFile.GetSelected(j) = True Then
                ' -1 is not greater than zero, so the routines called below take their message-box
                ' branches. It is also not 176, so a "Select" action goes through
                ' Command_Send3_start. command_mode goes back to 0 after each item.
                command_mode = -1
                Select Case File_ACT
                    Case "FUNC B2"
                        ' File_ACT selects the cmd_mode passed on: "FUNC B2" gives 3, "FUNC FE"
                        ' gives 6, "FUNC FF" gives 5 and "Select" gives 1.
                        flg = ext_exec_cmd(3, lstLogFile.Items(j).ToString())
                    Case "FUNC FE"
                        flg = ext_exec_cmd(6, lstLogFile.Items(j).ToString())
                    Case "FUNC FF"
                        flg = ext_exec_cmd(5, lstLogFile.Items(j).ToString())
                    Case "Select"
                        flg = ext_exec_cmd(1, lstLogFile.Items(j).ToString())
                    Case "Load"
                        ' LOAD, SAVE and PURGE are Subs and leave flg as it was, so their failures
                        ' show up here only through command_err.
                        LOAD(lstLogFile.Items(j).ToString())
                    Case "Save"
                        SAVE(lstLogFile.Items(j).ToString())
                    Case "Delete"
                        PURGE(lstLogFile.Items(j).ToString())
                    Case Else
                        ' Any other File_ACT value, "FUNC CA3" included, goes to FCA5_Exec.
                        flg = FCA5_Exec(lstLogFile.Items(j).ToString())
                End Select
                command_mode = 0
                ' "RET_ERR" marks a failure the user has already seen or cancelled. It is cleared
                ' before closing so the next operation does not see it.
                If command_err = "RET_ERR" Then
                    command_err = ""
                    Cursor = System.Windows.Forms.Cursors.Default
                    Me.Close()
                    Exit Sub
                End If
                If flg = False Then
                    Cursor = System.Windows.Forms.Cursors.Default
                    Me.Close()
                    Exit Sub
                End If
                stscnt = stscnt + 1
            End If
        Next j

        ' No selected rows were found. The prompt depends on the action, and the buttons come back
        ' so the user can select and retry.
        If stscnt = 0 Then
            Select Case File_ACT
                Case "FUNC B2"
                    MessageBox.Show("Select YIM Folder!", "Delete YIM Folder", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Case "FUNC FE"
                    MessageBox.Show("Select Current File!", "Delete Current File", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Case "FUNC FF"
                    MessageBox.Show("Select Root File!", "Delete Root File", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Case "Select"
                    MessageBox.Show("Select YIM Folder!", "Select YOM Folder", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Case "Load"
                    MessageBox.Show("Load Current File!", "Load Current File", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Case "Save"
                    MessageBox.Show("Save Current File!", "Save Current File", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Case "Delete"
                    MessageBox.Show("Delete Current File!", "Delete Current File", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Case Else
                    MessageBox.Show("Select Log File!", "Delete Log File", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Select
            cmdPurge.Enabled = True
            cmdCancel.Enabled = True
            Cursor = System.Windows.Forms.Cursors.Default
        Else
            ' flg is True here whenever the loop ran to the end, because a False value closes the
            ' form inside the loop.
            If flg = True Then
                Select Case File_ACT
                    Case "FUNC B2"
                        MessageBox.Show("Delete of YIM Folder was finished.", "Delete YIM Folder", MessageBoxButtons.OK)
                    Case "FUNC FE"
                        MessageBox.Show("Delete of Current files was finished.", "Delete Current File", MessageBoxButtons.OK)
                    Case "FUNC FF"
                        MessageBox.Show("Delete of Root files was finished.", "Delete Root File", MessageBoxButtons.OK)
                    Case "Select"
                        MessageBox.Show("Select of YIM Folder was finished.", "Select YIM Folder", MessageBoxButtons.OK)
                    Case "Load"
                        MessageBox.Show("Load of Current files was finished.", "Load Current File", MessageBoxButtons.OK)
                    Case "Save"
                        MessageBox.Show("Save of Current files was finished.", "Save Current File", MessageBoxButtons.OK)
                    Case "Delete"
                        MessageBox.Show("Delete of Current files was finished.", "Delete Current File", MessageBoxButtons.OK)
                    Case Else
                        MessageBox.Show("Delete of log files was finished.", "Delete Log File", MessageBoxButtons.OK)
                End Select
                ' Me.Close does not end this handler, so the processed rows are still removed from
                ' the list below.
                Me.Close()
            Else
                cmdPurge.Enabled = True
                cmdCancel.Enabled = True
                Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

            lcnt = (lstLogFile.Items.Count - 1)
            ' Rows are removed from the end backwards so RemoveAt does not shift rows that have
            ' not been checked yet. For example, with rows 1 and 3 selected, removing 3 first
            ' leaves row 1 at index 1.
            For j = lcnt To 0 Step -1
                If lstLogFile.GetSelected(j) = True Then
                    lstLogFile.Items.RemoveAt(j)
                End If
            Next j

            cmdPurge.Enabled = True
            cmdCancel.Enabled = True
            Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub


    ''' <summary>
    ''' Refreshes the connection through Remote, sets the title for the current action, then fills
    ''' lstLogFile. When fetching fails, it either flags the form for closing or reports through
    ''' l_err.
    ''' </summary>
    Public Sub frmPurgeLogFile_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim ex_ret As Boolean
        ' Holds at most 2048 names (indexes 0 to 2047). The filling loop below stops at that
        ' bound.
        Dim s_logfile(2047) As String

        ' exchange_flg is raised only while COMM_TEST_GO runs and Remote's tab is reset to
        ' current_tab_index.
        exchange_flg = True
        Dim k As Double
        Dim ret As Short
        ret = Remote.COMM_TEST_GO()
        Remote.SSTab1.SelectedIndex = current_tab_index
        exchange_flg = False


        ' Only five actions get their own title. "FUNC B2", "Select", "FUNC CA3" and any other
        ' value keep the title the form already has.
        If (File_ACT = "FUNC FF") Then
            Me.Text = "Delete Root Bundle File"
        ElseIf (File_ACT = "FUNC FE") Then
            Me.Text = "Delete Current Bundle File"
        ElseIf (File_ACT = "Load") Then
            Me.Text = "Load File"
        ElseIf (File_ACT = "Save") Then
            Me.Text = "Save File"
        ElseIf (File_ACT = "Delete") Then
            Me.Text = "Delete File"
        End If

        cmdPurge.Enabled = True
        cmdCancel.Enabled = True
        Unload_Flag = False
        lstLogFile.Items.Clear()
        ' With command_mode above zero and command_disp False, nothing is fetched. The form stays
        ' open with an empty list and Unload_Flag False.
        If (command_mode > 0) And (command_disp = False) Then
            Exit Sub
        End If


        ' "FUNC B2" and "Select" share YIM_GET_Exec. "FUNC FE", "Load" and "Delete" share
        ' F971_Exec. An unmatched value leaves ex_ret at its default False, so the form closes on
        ' activation.
        Select Case File_ACT
            Case "FUNC B2"
                ex_ret = NETIMPRESSFile.YIM_GET_Exec(s_logfile)
            Case "FUNC FE"
                ex_ret = NETIMPRESSFile.F971_Exec(s_logfile)
            Case "FUNC FF"
                ex_ret = NETIMPRESSFile.F972_Exec(s_logfile)
            Case "FUNC CA3"
                ex_ret = NETIMPRESSFile.FCA3_Exec(s_logfile)
            Case "Select"
                ex_ret = NETIMPRESSFile.YIM_GET_Exec(s_logfile)
            Case "Load"
                ex_ret = NETIMPRESSFile.F971_Exec(s_logfile)
            Case "Save"
                ex_ret = True
            Case "Delete"
                ex_ret = NETIMPRESSFile.F971_Exec(s_logfile)
            Case Else

        End Select

        If (ex_ret = False) Then
            Unload_Flag = True
        Else

            If (File_ACT <> "Save") Then
                k = 0
                ' Names are read up to the first empty slot. If all 2048 slots are filled, k
                ' reaches 2048 after slot 2047 is added, and the guard ends the loop before the
                ' array is indexed past its end.
                Do Until (s_logfile(k) = "")
                    lstLogFile.Items.Add(s_logfile(k))
                    k = k + 1
                    If (k > 2047) Then
                        Exit Do
                    End If
                Loop
            Else

                ' For "Save" the list is built straight from the unit's replies rather than from
                ' an array.
                Dim msg, filestr, s2_logfile As String
                lstLogFile.Items.Clear()
                msg = "U0F2"

                ' The listing starts only when Reset_ESC returns exactly 1.
                If (Remote.Reset_ESC() <> 1) Then
                    GoTo l_err
                End If

                Do
                    ' The first request sends "U0F2" and every later one sends " ". An empty reply
                    ' or one with "%" goes to l_err.
                    filestr = Remote.Command_Send3(msg)
                    If (filestr = "") Then
                        GoTo l_err
                    End If
                    If InStr(filestr, "%") <> 0 Then
                        GoTo l_err
                    End If
                    ' The name is the text between the first "[" and the first "]". For
                    ' "xx[ABC.DAT]", "[" is at 3 and "]" at 11, so Mid starts at 4 with length 11
                    ' - 3 - 1 = 7, giving "ABC.DAT".
                    s2_logfile = Mid(filestr, InStr(filestr, "[") + 1, InStr(filestr, "]") - InStr(filestr, "[") - 1)

                    msg = " "
                    ' Items.Contains matches only an item equal to the name. The
                    ' device listing is taken to wrap around, so the first name already present
                    ' ends the loop.
                    If Not lstLogFile.Items.Contains(s2_logfile) Then
                        lstLogFile.Items.Add(s2_logfile)
                    Else
                        Exit Do
                    End If

                Loop

            End If

        End If
        ' Keeps the successful paths out of the error block below.
        Exit Sub

' Reached only from the "Save" listing. If no message is set, the timeout text is used. It is
' stored in command_err in command mode and shown otherwise, and then the form closes.
l_err:
        If (tout_err_msg = "") Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If
        If (command_mode > 0) Then
            command_err = tout_err_msg
        Else
            Dim dsgr As DialogResult
            dsgr = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Close()
    End Sub

    ''' <summary>
    ''' Completes the close requested by Unload_Flag, which the Load handler sets instead of closing
    ''' when ex_ret is False.
    ''' </summary>
    Private Sub frmPurgeLogFile_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        If Unload_Flag Then
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Sends "UCA5", the name and a fixed CR/"U"/CR/CR tail through Command_SendA, and returns True
    ''' unless the reply is empty or contains "%". Return (0) yields False under implicit
    ''' conversion. Any runtime error jumps to c_err.
    ''' </summary>
    Public Function FCA5_Exec(ByRef strlogfile As String) As Boolean


        On Error GoTo c_err

        ' Here only a Reset_ESC result of 0 counts as a failed connection, unlike the "<> 1" test
        ' in ext_exec_cmd. The connection message does not set "RET_ERR"; the False result alone
        ' ends the caller's pass.
        If (Remote.Reset_ESC() = 0) Then
            If (command_mode > 0) Then
                command_err = "110:Can not Connected to NETIMPRESS. 01"
            Else
                MessageBox.Show("110:Can not Connected to NETIMPRESS. 01", "Delete Log File", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return (0)
        End If

        Dim msg, filestr As String

        msg = "UCA5" + strlogfile + ControlChars.Cr + "U" + ControlChars.Cr + ControlChars.Cr
        filestr = Remote.Command_SendA(msg)

        ' An empty reply is treated as a timeout, using whatever tout_err_msg holds.
        ' Interactively, "RET_ERR" also tells cmdPurge_Click that the user has seen the error.
        If (filestr = "") Then
            If (command_mode > 0) Then
                command_err = tout_err_msg
            Else
                MessageBox.Show(tout_err_msg, "Delete Log File", MessageBoxButtons.OK, MessageBoxIcon.Error)
                command_err = "RET_ERR"
            End If
            Return (0)
        End If
        ' A "%" reply returns False with no message and leaves command_err as it was.
        If (InStr(filestr, "%") <> 0) Then
            Return (0)
        End If
        Return (True)

' Any runtime error in the body lands here with the fixed "126" text.
c_err:
        If (command_mode > 0) Then
            command_err = "126:Log file access error."
        Else
            MessageBox.Show("126:Log file access error.", "Delete Log File", MessageBoxButtons.OK, MessageBoxIcon.Error)
            command_err = "RET_ERR"
        End If
        Return (0)


    End Function


    ''' <summary>
    ''' Follows the same steps as FCA5_Exec with the "U0FE" prefix, but its interactive error
    ''' branches do not set "RET_ERR".
    ''' </summary>
    Public Function F0FE_Exec(ByRef strlogfile As String) As Boolean

        On Error GoTo c_err

        If (Remote.Reset_ESC() = 0) Then
            If (command_mode > 0) Then
                command_err = "110:Can not Connected to NETIMPRESS. 01"
            Else
                MessageBox.Show("110:Can not Connected to NETIMPRESS. 01", "Delete File", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return (0)
        End If

        Dim msg, filestr As String

        msg = "U0FE" + strlogfile + ControlChars.Cr + "U" + ControlChars.Cr + ControlChars.Cr
        filestr = Remote.Command_SendA(msg)

        If (filestr = "") Then
            If (command_mode > 0) Then
                command_err = tout_err_msg
            Else
                MessageBox.Show(tout_err_msg, "Delete Current File", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
            Return (0)
        End If
        If (InStr(filestr, "%") <> 0) Then
            Return (0)
        End If
        Return (True)

c_err:
        If (command_mode > 0) Then
            command_err = "126:Current file access error."
        Else
            MessageBox.Show("126:Current file access error.", "Delete Current File", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return (0)
    End Function

    ''' <summary>
    ''' Follows the same steps as F0FE_Exec with the "U0FF" prefix and root-file captions.
    ''' </summary>
    Public Function F0FF_Exec(ByRef strlogfile As String) As Boolean

        On Error GoTo c_err

        If (Remote.Reset_ESC() = 0) Then
            If (command_mode > 0) Then
                command_err = "110:Can not Connected to NETIMPRESS. 01"
            Else
                MessageBox.Show("110:Can not Connected to NETIMPRESS. 01", "Delete Root File", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return (0)
        End If

        Dim msg, filestr As String

        msg = "U0FF" + strlogfile + ControlChars.Cr + "U" + ControlChars.Cr + ControlChars.Cr
        filestr = Remote.Command_SendA(msg)

        If (filestr = "") Then
            If (command_mode > 0) Then
                command_err = tout_err_msg
            Else
                MessageBox.Show(tout_err_msg, "Delete Root File", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
            Return (0)
        End If
        If (InStr(filestr, "%") <> 0) Then
            Return (0)
        End If
        Return (True)

c_err:
        If (command_mode > 0) Then
            command_err = "126:Root file access error."
        Else
            MessageBox.Show("126:Root file access error.", "Delete Root File", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
        Return (0)
    End Function

    ''' <summary>
    ''' Follows the same steps as F0FE_Exec with the "U0B2" prefix and folder captions.
    ''' </summary>
    Public Function F0B2_Exec(ByRef strlogfile As String) As Boolean
        On Error GoTo c_err
        If (Remote.Reset_ESC() = 0) Then
            If (command_mode > 0) Then
                command_err = "110:Can not Connected to NETIMPRESS. 01"
            Else
                MessageBox.Show("110:Can not Connected to NETIMPRESS. 01", "Delete YIM Folder", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return (0)
        End If

        Dim msg, filestr As String

        msg = "U0B2" + strlogfile + ControlChars.Cr + "U" + ControlChars.Cr + ControlChars.Cr
        filestr = Remote.Command_SendA(msg)

        If (filestr = "") Then
            If (command_mode > 0) Then
                command_err = tout_err_msg
            Else
                MessageBox.Show(tout_err_msg, "Delete YIM Folder", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
            Return (0)
        End If
        If (InStr(filestr, "%") <> 0) Then
            Return (0)
        End If
        Return (True)

c_err:
        If (command_mode > 0) Then
            command_err = "126:YIM Folder access error."
        Else
            MessageBox.Show("126:YIM Folder access error.", "Delete YIM Folder", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
        Return (0)
    End Function

    ''' <summary>
    ''' Opens a listing with "U0F1" and pages with " " until the bracketed name equals strlogfile,
    ''' then sends CR/"U"/CR for that entry. On success the name becomes Remote's current file.
    ''' </summary>
    Public Sub LOAD(ByRef strlogfile As String)
        Dim filestr As String
        Dim msg, loadfile As String
        Dim s2_logfile As String
        Dim msgr As DialogResult
        msg = "U0F1"

        filestr = Remote.Command_Send3(msg)
        If (filestr = "") Then
            GoTo l_err
        End If
        If (InStr(filestr, "%") <> 0) Then
            GoTo l_err
        End If

        ' This loop ends only on a matching name or on an empty or "%" reply.
        Do
            s2_logfile = Mid(filestr, InStr(filestr, "[") + 1, InStr(filestr, "]") - InStr(filestr, "[") - 1)
            If (s2_logfile = strlogfile) Then
                Exit Do
            End If
            msg = " "
            filestr = Remote.Command_Send3(msg)
            If (filestr = "") Or (InStr(filestr, "%") <> 0) Then
                GoTo l_err
            End If
        Loop

        loadfile = ControlChars.Cr + "U" + ControlChars.Cr

        filestr = Remote.Command_Send3(loadfile)
        If (filestr = "") Then
            GoTo l_err
        End If

        ' A reply without "%" is a success. A "%" reply that also contains "ADDRESS WARNING" is
        ' accepted the same way. Either way, C_file and its tooltip show the name and
        ' s_current_file2 gets its 520-byte form.
        If (InStr(filestr, "%") = 0) Then
            Remote.C_file.Text = strlogfile
            Remote.ToolTip1.SetToolTip(Remote.C_file, strlogfile)
            M_ParaChr.s_current_file2 = Remote.MojiToByte(Remote.C_file.Text, 520)
        ElseIf (InStr(filestr, "ADDRESS WARNING") <> 0) Then
            Remote.C_file.Text = strlogfile
            Remote.ToolTip1.SetToolTip(Remote.C_file, strlogfile)
            M_ParaChr.s_current_file2 = Remote.MojiToByte(Remote.C_file.Text, 520)
        Else
            If (InStr(filestr, "%") > 0) Then
                ' The reply minus its last character becomes the error text. The reply cannot be
                ' empty here because that case was checked above.
                tout_err_msg = filestr.Substring(0, filestr.Length - 1)
                GoTo l_err
            End If
        End If


        ' Close does not stop the Sub, so Remote's edit list and fields are still cleared after
        ' it.
        Me.Close()
        Remote.EDIT_List.Items.Clear()
        Remote.EDIT_Addr.Text = ""
        Remote.ED_DT.Text = ""
        Remote.ED_ROM.Text = ""

        Exit Sub

' A timeout is shown or stored. Any other text taken from the reply is passed on only in command
' mode; interactively it only sets "RET_ERR", with no message box.
l_err:
        If (tout_err_msg = "") Or (tout_err_msg = "111:NETIMPRESS Time Out 01") Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"

            If (command_mode > 0) Then
                command_err = tout_err_msg
            Else
                msgr = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                command_err = "RET_ERR"
            End If
        Else
            If (command_mode > 0) Then
                command_err = tout_err_msg
            Else
                command_err = "RET_ERR"
            End If
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Walks the listing until the bracketed name equals strlogfile. It asks to overwrite if
    ''' Remote.PC_file already has that name, or refuses when PC_file is full, then sends CR/"U"/CR
    ''' and runs Remote.func_97.
    ''' </summary>
    Public Sub SAVE(ByRef strlogfile As String)
        Dim filestr, savefile As String
        Dim msg As String
        Dim s2_logfile As String
        Dim msgr As DialogResult
        ' file_flg_over starts at 0 and becomes -1 when PC_file already holds the name.
        Dim k, file_flg_over As Short

        msg = "U0F2"

        ' The first request is " ", not msg, so the walk continues from wherever the unit's
        ' listing currently stands.
        filestr = Remote.Command_Send3(" ")
        If (filestr = "") Then
            GoTo s_err
        End If
        If (InStr(filestr, "%") <> 0) Then
            GoTo s_err
        End If


        Do
            s2_logfile = Mid(filestr, InStr(filestr, "[") + 1, InStr(filestr, "]") - InStr(filestr, "[") - 1)
            If s2_logfile = strlogfile Then
                Exit Do
            End If

            msg = " "
            filestr = Remote.Command_Send3(msg)
            If (filestr = "") Or (InStr(filestr, "%") <> 0) Then
                GoTo s_err
            End If
        Loop

        ' The whole PC_file list is scanned with exact, case-sensitive string equality.
        For k = 0 To (Remote.PC_file.Items.Count - 1) Step 1
            If (Remote.PC_file.Items(k).ToString = strlogfile) Then
                file_flg_over = -1
            End If
        Next k

        If (file_flg_over <> 0) Then
            msgr = MessageBox.Show("Over Write?", "Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If (msgr = DialogResult.OK) Then
                savefile = ControlChars.Cr + "U" + ControlChars.Cr

                filestr = Remote.Command_Send3(savefile)
                If filestr = "" Then
                    GoTo s_err
                End If

                If (InStr(filestr, "%") > 0) Then
                    tout_err_msg = filestr.Substring(0, filestr.Length - 1)
                    GoTo s_err
                End If
                Remote.C_file.Text = strlogfile
                Remote.ToolTip1.SetToolTip(Remote.C_file, strlogfile)
                M_ParaChr.s_current_file2 = Remote.MojiToByte(Remote.C_file.Text, 520)
                Me.Close()
            Else
                ' Cancel on the overwrite prompt ends the listing and closes the dialog without a summary.
                Remote.Reset_ESC()
                command_err = "RET_ERR"
                Me.Close()
                Exit Sub
            End If
        Else
            ' A new name is refused once PC_file holds 2048 entries. Reset_ESC is sent and the
            ' form closes without setting command_err.
            If (Remote.PC_file.Items.Count >= 2048) Then
                MessageBox.Show("206:Current Module File Full", "Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Remote.Reset_ESC()
                Me.Close()
                Exit Sub
            End If
            savefile = ControlChars.Cr + "U" + ControlChars.Cr
            filestr = Remote.Command_Send3(savefile)

            If filestr = "" Then
                GoTo s_err
            End If
            If (InStr(filestr, "%") > 0) Then
                tout_err_msg = filestr.Substring(0, filestr.Length - 1)
                GoTo s_err
            End If

            Remote.C_file.Text = strlogfile
            Remote.ToolTip1.SetToolTip(Remote.C_file, strlogfile)
            M_ParaChr.s_current_file2 = Remote.MojiToByte(Remote.C_file.Text, 520)
        End If

        ' func_97 runs after both the overwrite and new-name paths, even after the form has been
        ' asked to close. Its failure goes to s_err.
        If Remote.func_97() = False Then
            GoTo s_err
        End If

        Me.Close()
        Exit Sub

' Works like LOAD's error block, except that in command mode a pending FileFolder_Full text wins
' over the timeout text and is cleared once used.
s_err:
        If (tout_err_msg = "") Or (tout_err_msg = "111:NETIMPRESS Time Out 01") Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
            If (command_mode > 0) Then
                If (FileFolder_Full <> "") Then
                    command_err = FileFolder_Full
                    FileFolder_Full = ""
                Else
                    command_err = tout_err_msg

                End If
            Else
                msgr = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                command_err = "RET_ERR"
            End If
        Else
            If (command_mode > 0) Then
                command_err = tout_err_msg
            Else
                command_err = "RET_ERR"
            End If
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then sends "U0FE", the name and the fixed tail through Command_SendA.
    ''' On success it refreshes the tree by clicking the folder node for Remote.C_module and runs
    ''' func_97.
    ''' </summary>
    Public Sub PURGE(ByRef strlogfile As String)
        Dim filestr, purgefile As String
        Dim msgr As DialogResult

        msgr = MessageBox.Show(strlogfile + ControlChars.CrLf + "Delete OK?", "Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        If (msgr = DialogResult.OK) Then

            purgefile = "U0FE" + strlogfile + ControlChars.Cr + "U" + ControlChars.Cr + ControlChars.Cr

            filestr = Remote.Command_SendA(purgefile)
            If filestr = "" Then
                GoTo p_err
            End If
            ' InStr returns the position, so any non-zero value counts as True under Option Strict
            ' Off. A "%" reply ends the action with "RET_ERR" and no message box.
            If InStr(filestr, "%") Then
                command_err = "RET_ERR"
                Me.Close()
                Exit Sub
            End If
            frmTreeView.SelectedNode = frmTreeView.GetFolderNode(Remote.C_module.Text)
            ' Selects the folder node and raises the tree's click handler with a left-button click
            ' so the tree reloads the folder contents.
            frmTreeView.TreeView1_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(frmTreeView.SelectedNode, MouseButtons.Left, 1, 0, 0))
            If (Remote.func_97 = False) Then
                GoTo p_err
            End If
            ' The name is compared with the upper-cased C_file text. If they match, the current
            ' file is cleared in C_file, its tooltip and both byte buffers (40 and 520 bytes).
            If (strlogfile = UCase(Remote.C_file.Text)) Then
                Remote.C_file.Text = ""
                Remote.ToolTip1.SetToolTip(Remote.C_file, "")

                M_ParaChr.s_current_file = Remote.MojiToByte(Remote.C_file.Text, 40)
                M_ParaChr.s_current_file2 = Remote.MojiToByte(Remote.C_file.Text, 520)
            End If

        Else
            ' Cancel sets "RET_ERR", so cmdPurge_Click closes the form without the summary
            ' message.
            command_err = "RET_ERR"
        End If

        ' Every path reaching this line rebuilds s_current_file2 from C_file, including Cancel.
        M_ParaChr.s_current_file2 = Remote.MojiToByte(Remote.C_file.Text, 520)
        Me.Close()
        Exit Sub
p_err:
        If tout_err_msg = "" Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If
        If (command_mode > 0) Then
            If (FileFolder_Full <> "") Then
                command_err = FileFolder_Full
                FileFolder_Full = ""
            Else
                command_err = tout_err_msg

            End If
        Else
            msgr = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            command_err = "RET_ERR"
        End If
        Me.Close()
    End Sub


    ''' <summary>
    ''' Builds a command from cmd_mode (1 to 6) and the name, sends it, and on a reply without "%"
    ''' updates Remote's lists and the tree to match. With FuncB0Mode 1 it only sends and keeps the
    ''' reply. With FuncB0Mode 2 it skips sending and processes the kept reply. It returns True only
    ''' for a reply without "%".
    ''' </summary>
    Public Function ext_exec_cmd(ByRef cmd_mode As Short, ByRef strlogfile As String) As Boolean


        Dim filestr As String
        Dim cmdsend As String
        Dim x, x2, k As Short
        Dim rt As Boolean
        Dim msg As String
        Dim msgr As DialogResult
        Dim rt_node As TreeNode

        Dim tab_select As Integer

        tab_select = Remote.SSTab1.SelectedIndex

        ext_exec_cmd = True
        ' From here on, a runtime error skips the failing statement and execution carries on with
        ' the next one.
        On Error Resume Next

        filestr = ""
        cmdsend = ""

        ' FuncB0Mode 2 skips the name check, the full-folder check, Reset_ESC and the send, and
        ' goes straight to the reply held in FuncB0Temp.
        If (FuncB0Mode = 2) Then
            GoTo FuncB0Mode2
        End If

        ' An empty name is refused with a prompt: "Module Name ?" for modes 1 to 4 and "File Name
        ' ?" for modes 5 and 6.
        If (strlogfile <> "") Then
            msg = strlogfile
        Else
            msg = ""
            Select Case (cmd_mode)
                Case 1 To 4
                    msg = "Module Name ?"
                Case 5 To 6
                    msg = "File Name ?"
            End Select
            MessageBox.Show(msg, "No Select", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ext_exec_cmd = False
            Exit Function
        End If

        ' Modes 2 and 4 are refused once Remote.M_list holds 2048 names.
        If (cmd_mode = 2 Or cmd_mode = 4) Then
            If Remote.M_list.Items.Count >= 2048 Then
                If (command_mode > 0) Then
                    command_err = "204:YIM Folder Full"
                Else
                    If (cmd_mode = 2) Then
                        MessageBox.Show("204:YIM Folder Full.", "Create", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("204:YIM Folder Full.", "Copy", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
                ext_exec_cmd = False
                Exit Function
            End If
        End If

        ' Here any Reset_ESC result other than 1 counts as a failure.
        If Remote.Reset_ESC() <> 1 Then GoTo io_err


        Select Case cmd_mode
            Case 1
                exchange_flg = True
                cmdsend = "U0B0" + msg + ControlChars.Cr + "U" + ControlChars.Cr + ControlChars.Cr
                ' Unless command_mode is 176, mode 1 starts the send with Command_Send3_start and
                ' EVENT_STATUS 31, then returns True at once without reading a reply. exec_cmd_end
                ' later handles Command_Send3_End_Data. With 176, the reply is read synchronously
                ' below.
                If (command_mode <> 176) Then
                    EVENT_STATUS = 31
                    rt = Remote.Command_Send3_start(cmdsend)
                    If (rt) Then
                        ext_exec_cmd = True
                        Exit Function
                    End If
                    GoTo io_err
                End If
            Case 2
                cmdsend = "U0B1" + msg + ControlChars.Cr + "U" + ControlChars.Cr + ControlChars.Cr
            Case 3
                exchange_flg = True
                ' In command mode, deletions go ahead without a confirmation prompt.
                If (command_mode > 0) Then
                    msgr = DialogResult.OK
                Else
                    msgr = MessageBox.Show(msg + ControlChars.CrLf + "Delete OK?", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                End If
                If (msgr = DialogResult.OK) Then
                    cmdsend = "U0B2" + msg + ControlChars.Cr + "U" + ControlChars.Cr + ControlChars.Cr
                Else
                    ' A cancelled deletion closes the form and returns False, which ends
                    ' cmdPurge_Click's pass.
                    Me.Close()
                    Return (False)
                End If
            Case 4

                cmdsend = "U0B3" + msg + ControlChars.Cr + "U" + ControlChars.Cr + ControlChars.Cr

            Case 5
                If (command_mode > 0) Then
                    msgr = DialogResult.OK
                Else
                    msgr = MessageBox.Show(msg + ControlChars.CrLf + "Delete OK?", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                End If
                If (msgr = DialogResult.OK) Then
                    cmdsend = "U0FF" + msg + ControlChars.Cr + "U" + ControlChars.Cr + ControlChars.Cr
                Else
                    Me.Close()
                    Return (False)
                End If

            Case 6
                If (command_mode > 0) Then
                    msgr = DialogResult.OK
                Else
                    msgr = MessageBox.Show(msg + ControlChars.CrLf + "Delete OK?", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                End If
                If (msgr = DialogResult.OK) Then
                    cmdsend = "U0FE" + msg + ControlChars.Cr + "U" + ControlChars.Cr + ControlChars.Cr
                Else
                    Me.Close()
                    Return (False)
                End If

            Case Else
                Me.Close()
                Return (False)
        End Select

        filestr = Remote.Command_Send3(cmdsend)
        ' In FuncB0Mode 1 the reply and the current command_err are kept for a later FuncB0Mode 2
        ' call. False is returned with no further processing.
        If (FuncB0Mode = 1) Then
            FuncB0Temp = filestr
            FuncB0Err = command_err
            Return (False)
        End If

FuncB0Mode2:
        If (FuncB0Mode = 2) Then
            filestr = FuncB0Temp
            command_err = FuncB0Err
        End If


        If filestr = "" Then
            GoTo io_err
        End If

        If (InStr(filestr, "%") = 0) Then
            Select Case cmd_mode
                Case 1

                    If (command_mode <> 0 And command_disp = True) Then
                        Para_Rcv_Flag = True
                    End If
                    ' command_mode is set to 0 while Comm_Test_Click runs, so that call takes its
                    ' interactive path. The saved value is restored afterwards, and the tab read
                    ' at entry is selected again.
                    x = command_mode
                    command_mode = 0
                    Connect_Mode_CheckIP = False
                    Remote.Comm_Test_Click(Nothing, New System.EventArgs())
                    Remote.SSTab1.SelectedIndex = tab_select
                    command_mode = x

                Case 2, 4
                    ' Adds the folder to M_list when the list is empty or the last entry has been
                    ' checked without a match, so a name is never listed twice.
                    If (Remote.M_list.Items.Count = 0) Then
                        Remote.M_list.Items.Add(strlogfile)
                    End If
                    ' Example: with M_list ["A","B"] and name "C", x=1 finds no match, then x=2
                    ' finds no match and equals Count, so "C" is added. With an empty list the
                    ' name is added first, and the loop matches it at x=1.
                    For x = 1 To Remote.M_list.Items.Count Step 1
                        If (strlogfile = Remote.M_list.Items(x - 1).ToString()) Then
                            Exit For
                        End If

                        If (x = Remote.M_list.Items.Count) Then
                            Remote.M_list.Items.Add(strlogfile)
                        End If

                    Next x
                    ' The new folder node is scrolled into view.
                    rt_node = frmTreeView.FolderAdd(strlogfile)
                    rt_node.EnsureVisible()
                Case 3
                    ' Deleting the folder shown in Remote.C_module re-runs Comm_Test_Click with
                    ' command_mode set to 0. Unlike mode 1, it is not restored afterwards.
                    If (Remote.C_module.Text = strlogfile) Then
                        command_mode = 0
                        Connect_Mode_CheckIP = False
                        Remote.Comm_Test_Click(Nothing, New System.EventArgs())
                        Remote.SSTab1.SelectedIndex = tab_select
                    End If
                    ' x stops at the 1-based position of the name, and RemoveAt(x - 1) removes
                    ' that row.
                    For x = 1 To Remote.M_list.Items.Count Step 1
                        If (Remote.M_list.Items.Item(x - 1).ToString = strlogfile) Then
                            Exit For
                        End If
                    Next x
                    Remote.M_list.Items.RemoveAt(x - 1)

                    frmTreeView.FolderDel(strlogfile)


                    ' After the folder is gone, CRTset_Transfer runs and iEDIT is reset to 0.
                    Remote.CRTset_Transfer()
                    iEDIT = 0

                Case 5, 6
                    For x = 1 To Remote.R_list.Items.Count Step 1

                        If Remote.R_list.Items(x - 1).ToString = strlogfile Then
                            Exit For

                        End If
                    Next x

                    Remote.R_list.Items.RemoveAt(x - 1)

                    ' Removes the first matching rtfile entry and shifts later entries down one
                    ' slot, emptying slot 2047. Example: with [A,B,C,"",...], deleting B moves C
                    ' to index 1 and leaves index 2 empty.
                    For x = 0 To 2047 Step 1
                        If (rtfile(x) = strlogfile) Then
                            If (x = 2047) Then
                                rtfile(x) = ""
                            Else
                                For x2 = x To 2046 Step 1
                                    rtfile(x2) = rtfile(x2 + 1)
                                Next x2
                                rtfile(2047) = ""
                            End If
                            Exit For
                        End If
                    Next x

                    ' A root-file deletion, or a command-mode run with display on, takes its node
                    ' from the tree root. Otherwise the current selection is used.
                    If (Microsoft.VisualBasic.Left(cmdsend, 4) = "U0FF") Then
                        frmTreeView.SelectedNode = frmTreeView.RootNode
                    End If

                    If (command_mode > 0 And command_disp = True) Then
                        frmTreeView.SelectedNode = frmTreeView.RootNode
                    End If

                    rt_node = frmTreeView.SelectedNode
                    ' When GetNodeType reports 2 for the node, the file is deleted under its
                    ' parent instead.
                    If (frmTreeView.GetNodeType(rt_node) = 2) Then
                        rt_node = rt_node.Parent
                    End If

                    frmTreeView.FileDel(rt_node, strlogfile)
                    frmTreeView.SelectedNode = frmTreeView.RootNode
                    ' The root is selected and clicked afterwards so the tree view reloads from
                    ' the root.
                    frmTreeView.TreeView1_NodeMouseClick(Nothing, New TreeNodeMouseClickEventArgs(frmTreeView.RootNode, MouseButtons.Left, 1, 0, 0))
            End Select
        End If

        exchange_flg = False
        Me.Close()
        ' The result is recomputed from the reply. In FuncB0Mode 2 that reply is the one kept in
        ' FuncB0Temp.
        Return (InStr(filestr, "%") = 0)

' The timeout text is the default. A mode-1 start that set EVENT_STATUS 31 is ended in command
' mode by moving to 255, clearing Ex_exec_flg and resetting command_mode. Interactively,
' EVENT_STATUS goes back to 0.
io_err:
        If tout_err_msg = "" Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If

        If (command_mode > 0) Then
            command_err = tout_err_msg
        Else
            msgr = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            command_err = "RET_ERR"
        End If
        exchange_flg = False

        If (command_mode > 0) Then

            If (EVENT_STATUS = 31) Then
                EVENT_STATUS = 255
                Ex_exec_flg = False
                command_mode = 0
            End If
        Else
            EVENT_STATUS = 0
        End If
        ext_exec_cmd = False
        Me.Close()
        Return (False)
    End Function


    ''' <summary>
    ''' Finishes a mode-1 command started by ext_exec_cmd, using the reply left in
    ''' Command_Send3_End_Data. On success it runs Comm_Test_Click. On every path it settles
    ''' EVENT_STATUS, resets command_mode to 0 and closes the form.
    ''' </summary>
    Public Sub exec_cmd_end()
        Dim filestr As String
        Dim x As Short
        Dim msgr As DialogResult

        Dim tab_select As Integer

        tab_select = Remote.SSTab1.SelectedIndex

        ' Tab index 5 replaces the index just read, so the tab selected after Comm_Test_Click is
        ' always 5.
        tab_select = 5

        On Error Resume Next

        filestr = Command_Send3_End_Data

        If filestr = "" Then
            GoTo io_err
        End If

        ' Only a reply without "%" triggers the refresh. A "%" reply skips it and falls through to
        ' the status settling below.
        If (InStr(filestr, "%") = 0) Then
            If (command_mode <> 0 And command_disp = True) Then
                Para_Rcv_Flag = True
            End If
            x = command_mode
            command_mode = 0
            Connect_Mode_CheckIP = False
            Remote.Comm_Test_Click(Nothing, New System.EventArgs())
            Remote.SSTab1.SelectedIndex = tab_select
            command_mode = x
        End If


        exchange_flg = False

        ' The status settling here matches ext_exec_cmd's error block, except that command_mode is
        ' cleared afterwards on every path.
        If (command_mode > 0) Then

            If (EVENT_STATUS = 31) Then
                EVENT_STATUS = 255
                Ex_exec_flg = False
            End If
        Else
            EVENT_STATUS = 0
        End If
        command_mode = 0

        Me.Close()
        Exit Sub

' The error message is handled as in ext_exec_cmd, then EVENT_STATUS is settled and command_mode
' cleared before the form closes.
io_err:
        If (tout_err_msg = "") Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"

        End If

        If (command_mode > 0) Then
            command_err = tout_err_msg
        Else
            msgr = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            command_err = "RET_ERR"
        End If
        exchange_flg = False

        If (command_mode > 0) Then

            If (EVENT_STATUS = 31) Then
                EVENT_STATUS = 255
                Ex_exec_flg = False
            End If
        Else
            EVENT_STATUS = 0
        End If

        command_mode = 0
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sends up_down and returns the bracketed name from the reply. It returns the whole reply when
    ''' it contains "%", and "" when the reply is empty.
    ''' </summary>
    Private Function Ret_file(ByRef up_down As String) As String
        Dim filestr As String
        filestr = Remote.Command_Send3(up_down)
        If filestr = "" Then
            GoTo c_err

        End If
        If InStr(filestr, "%") Then
            Return (filestr)
        End If

        ' For "x[NAME]", the text between the first "[" and the first "]" is returned as "NAME".
        Return (Mid(filestr, InStr(filestr, "[") + 1, InStr(filestr, "]") - InStr(filestr, "[") - 1))

c_err:
        Return ("")

    End Function


End Class

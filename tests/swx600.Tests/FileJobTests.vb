Imports System.Windows.Forms
Imports Xunit
Imports swx600

' The file jobs of tabs 1, 4 and 5 (bundle files, modules, SD card, licences, logs) on the running
' program against the device stand-in, through the program's own routines. A timer on the
' program's thread answers the dialogs, presses OK in every message box and keeps its text.
<Collection("Program")>
Public Class FileJobTests
    ''' <summary>
    ''' Given by xUnit through the "Program" collection, so the tests here drive one running program
    ''' and build on the device state that earlier tests leave.
    ''' </summary>
    Private ReadOnly _program As ProgramFixture
    ''' <summary>
    ''' Message-box texts that ProgramFixture.Answering records. xUnit makes a new instance for each
    ''' test, so the list starts empty; tests also clear it right before the step whose messages
    ''' they check, so earlier prompts don't count.
    ''' </summary>
    Private ReadOnly _messages As New List(Of String)

    Public Sub New(ByVal program As ProgramFixture)
        _program = program
    End Sub

    ''' <summary>
    ''' The answer is called with forms the timer meets. Callers return False for a form that isn't
    ''' theirs or isn't ready yet, and True once they have filled it in and queued its button. body
    ''' runs the job that opens those forms.
    ''' </summary>
    Private Sub Answering(ByVal answer As Func(Of Form, Boolean), ByVal body As Action)
        ProgramFixture.Answering(_messages, answer, body)
    End Sub

    ''' <summary>
    ''' An answer that claims no form. Use it for jobs whose only prompts are message boxes, which
    ''' the timer already presses OK on and records.
    ''' </summary>
    Private Sub Quietly(ByVal body As Action)
        Answering(Function(f) False, body)
    End Sub

    ' Connects (the stand-in's lists come with U06F) and makes sure a module is current.
    Private Sub Connect(ByVal r As formRemote)
        ' command_mode is set to 40 only around COMM_TEST_GO and then set back to 0, so later jobs
        ' start from 0; the connection test must return 1.
        Module1.command_mode = 40
        Assert.Equal(1S, r.COMM_TEST_GO())
        Module1.command_mode = 0
        iEDIT = 0
        ' An empty current module means none is selected (SD format leaves it so). DEFAULT.YIM is
        ' created if missing and then selected, which is why SD_format_empties_the_lists finds
        ' DEFAULT.YIM current after reconnecting. Tests also call Connect just to reread the
        ' device's lists.
        If r.Get_Cmodule() = "" Then
            If Not r.M_list.Items.Contains("DEFAULT.YIM") Then ModuleJob("Create", "DEFAULT.YIM")
            ModuleJob("Select", "DEFAULT.YIM")
        End If
    End Sub

    ' A module job as the tree's menus run it (formFUNC123 with Ex_exec_flg); Select ends when the
    ' program shows the module as current.
    Private Sub ModuleJob(ByVal mode As String, ByVal name As String)
        Quietly(Sub()
                    ' command_mode -1 and Ex_exec_flg True are held only for the job and reset
                    ' afterwards, so the next step starts with both cleared.
                    Module1.command_mode = -1
                    Ex_exec_flg = True
                    ' A fresh form put in the global FUNC123 each time, so no text from an earlier
                    ' job carries over; its OK handler is called directly and the form is never
                    ' shown.
                    FUNC123 = New formFUNC123
                    FUNC123.filename.Text = name
                    FUNC123.MODE.Text = mode
                    FUNC123.FL_OK_Click(Nothing, New EventArgs())
                    If mode = "Select" Then
                        ' Only Select waits, for up to 20 seconds, pumping messages so the program
                        ' can handle the device's replies. If the deadline passes the loop just
                        ' ends, and the callers' asserts on Get_Cmodule report it.
                        Dim until As Date = Date.Now.AddSeconds(20)
                        Do While Module1.Remote.Get_Cmodule() <> name AndAlso Date.Now < until
                            Application.DoEvents()
                        Loop
                    End If
                    Ex_exec_flg = False
                    Module1.command_mode = 0
                End Sub)
    End Sub

    ' FUNC 43 as the tree's drop and Command4 run it: FUNC43_EXECUTE2, then wait for the end.
    Private Function Download(ByVal path As String, ByVal root As Boolean) As Short
        ' Set inside the lambda and read after Quietly returns. It stays 0 if FUNC43_EXECUTE2
        ' never returns a value.
        Dim result As Short = 0
        Quietly(Sub()
                    Module1.command_mode = -1
                    ' root picks the target: True puts the file among the root files (R_list),
                    ' False among the current module's files (PC_file), as the tests below show.
                    Ex_exec_flg = root
                    func43_file = path
                    result = Module1.File.FUNC43_EXECUTE2()
                    ' The download is over once the program sets command_mode back to 0. The wait
                    ' is capped at 30 seconds, and both flags are reset either way.
                    Dim until As Date = Date.Now.AddSeconds(30)
                    Do While Module1.command_mode <> 0 AndAlso Date.Now < until
                        Application.DoEvents()
                    Loop
                    Ex_exec_flg = False
                    Module1.command_mode = 0
                End Sub)
        Return result
    End Function

    ' A click on the control, as Button.PerformClick gives it, also where the tab hides it.
    Private Shared Sub Press(ByVal b As Control)
        ' OnClick is protected, so reflection reaches it. This also covers controls that are not
        ' buttons, such as the label C_module, which has no PerformClick.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(b, {EventArgs.Empty})
    End Sub

    ' The upload dialog (formNETIMPRESSFile) answered as a user would: the file chosen (none for
    ' Save All), the folder typed, then Save.
    Private Shared Function SaveTo(ByVal name As String, ByVal folder As String) As Func(Of Form, Boolean)
        Return Function(f)
                   ' False for other forms leaves them to the timer's later ticks. A Nothing name
                   ' leaves Text1 as the dialog set it.
                   If Not TypeOf f Is formNETIMPRESSFile Then Return False
                   Dim d As formNETIMPRESSFile = CType(f, formNETIMPRESSFile)
                   If name IsNot Nothing Then d.Text1.Text = name
                   d.SavePath.Text = folder
                   ' Queued rather than called here, so Save runs after this answer returns and
                   ' the timer can still answer the message boxes it raises.
                   d.BeginInvoke(New Action(Sub() d.File_RW_Click(Nothing, New EventArgs())))
                   Return True
               End Function
    End Function

    Private Shared Function Items(ByVal list As ListBox) As List(Of String)
        ' Items become strings, so Assert.Contains and Assert.Equal compare names, whatever object
        ' types the list holds.
        Return list.Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToList()
    End Function

    ' A path as Windows writes it: Header_Make takes the file's name from after the last "\".
    Private Shared Function Win(ByVal folder As String, ByVal name As String) As String
        ' Joined with "\" whatever the host's separator, e.g. Win("X", "a.dat") gives "X\a.dat",
        ' from which Header_Make takes "a.dat".
        Return folder & "\" & name
    End Function

    Private Shared Function LicenceLines(ByVal r As formRemote) As String()
        ' ListViewItem.Text is the first column's text; other columns are not compared.
        Return r.lstLicence.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    Friend Shared Function TempFolder() As String
        ' A random name under the temp path keeps runs apart. Each test deletes the folder
        ' recursively in its Finally, even when an assert fails.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

    <Fact>
    Public Sub Two_bundle_files_download_and_are_listed()
        Dim folder As String = TempFolder()
        Try
            _program.Run(Sub()
                             Dim r As formRemote = Module1.Remote
                             Connect(r)
                             ' A short file with bytes 0 and 255 among others, and a 40000-byte
                             ' file cycling through 0 to 250.
                             IO.File.WriteAllBytes(IO.Path.Combine(folder, "bundle1.dat"), {1, 2, 3, 0, 255, 27, 64})
                             IO.File.WriteAllBytes(IO.Path.Combine(folder, "bundle2.dat"), Enumerable.Range(0, 40000).Select(Function(i) CByte(i Mod 251)).ToArray())
                             ' The dialog starts in the folder of the file loaded last.
                             func43_file = IO.Path.Combine(folder, "bundle1.dat")
                             _messages.Clear()
                             ' One Command4 press for each file: its open dialog is answered by
                             ' choosing that file, and no message box may appear.
                             For Each name As String In {"bundle1.dat", "bundle2.dat"}
                                 Answering(Function(f) ProgramFixture.ChooseFile(f, IO.Path.Combine(folder, name)), Sub() Press(r.Command4))
                             Next
                             Assert.Empty(_messages)
                             ' The list shows the names upper-cased, so the asserts use upper
                             ' case.
                             Assert.Contains("BUNDLE1.DAT", Items(r.PC_file))
                             Assert.Contains("BUNDLE2.DAT", Items(r.PC_file))
                             ' The device keeps them: a new connection lists them too.
                             Connect(r)
                             Assert.Contains("BUNDLE1.DAT", Items(r.PC_file))
                             Assert.Contains("BUNDLE2.DAT", Items(r.PC_file))
                         End Sub)
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub A_bundle_file_uploads_byte_for_byte()
        Dim folder As String = TempFolder()
        Try
            _program.Run(Sub()
                             Dim r As formRemote = Module1.Remote
                             Connect(r)
                             ' (i * 13) And 255 keeps each value a byte, e.g. i = 20 gives 260 And
                             ' 255 = 4, so all 3000 bytes are checked after the round trip.
                             Dim data As Byte() = Enumerable.Range(0, 3000).Select(Function(i) CByte((i * 13) And 255)).ToArray()
                             IO.File.WriteAllBytes(Win(folder, "upme.bin"), data)
                             Assert.Equal(1S, Download(Win(folder, "upme.bin"), False))
                             Dim back As String = Win(folder, "back")
                             IO.Directory.CreateDirectory(back)
                             ' Command5's dialog: the file chosen, the folder typed, then Save.
                             _messages.Clear()
                             ' The upload asks for no confirmation: any message box at all fails
                             ' the test.
                             Answering(SaveTo("UPME.BIN", back), Sub() Press(r.Command5))
                             Assert.Empty(_messages)
                             Assert.Equal(data, IO.File.ReadAllBytes(Win(back, "UPME.BIN")))
                         End Sub)
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    ' Runs a formPurgeLogFile job (file_load / file_save) choosing name in its list.
    ' True while the dialog's Load still lists the device's files: it pumps messages there, and the
    ' program's default dialog still shows the last listing, so a click then would nest the job.
    Private Shared Function Listing() As Boolean
        ' Walks the current thread's stack; a frame named frmPurgeLogFile_Load means this tick is
        ' running inside that Load. The match is by method name alone.
        Return New Diagnostics.StackTrace().GetFrames().Any(Function(s) s.GetMethod().Name = "frmPurgeLogFile_Load")
    End Function

    Private Sub Choose(ByVal button As Button, ByVal name As String)
        ' Counts answers only after the Load has finished, so Load ticks don't use up the 100
        ' tries.
        Dim tries As Integer = 0
        Answering(Function(f)
                      If Not TypeOf f Is formPurgeLogFile Then Return False
                      Dim d As formPurgeLogFile = CType(f, formPurgeLogFile)
                      ' Returning False here leaves the dialog to a later tick that comes after
                      ' its Load.
                      If Listing() Then Return False
                      If name Is Nothing Then
                          ' Nothing chosen: the program's own message, then Cancel.
                          d.BeginInvoke(New Action(Sub()
                                                       d.cmdPurge.PerformClick()
                                                       d.cmdCancel.PerformClick()
                                                   End Sub))
                          Return True
                      End If
                      Dim i As Integer = d.lstLogFile.Items.IndexOf(name)
                      tries += 1
                      ' The list can fill after the dialog first shows. Ticks without the name are
                      ' skipped until the 100th, which cancels the dialog, and the caller's
                      ' asserts then fail.
                      If i < 0 AndAlso tries < 100 Then Return False
                      If i < 0 Then
                          d.cmdCancel.PerformClick()
                      Else
                          d.lstLogFile.SetSelected(i, True)
                          ' Queued so the job's own message boxes come on later ticks, which the
                          ' timer then answers.
                          d.BeginInvoke(New Action(Sub() d.cmdPurge.PerformClick()))
                      End If
                      Return True
                  End Function, Sub() Press(button))
    End Sub

    ' A double-click on name in the Basic tab's file list, then the button of the formD_File it
    ' opens that press picks.
    Private Sub FromFileList(ByVal r As formRemote, ByVal name As String, ByVal press As Func(Of formD_File, Button))
        ' IndexOf gives -1 for a name not in the list, and -1 clears the selection.
        r.PC_file.SelectedIndex = r.PC_file.Items.IndexOf(name)
        Answering(Function(f)
                      If Not TypeOf f Is formD_File Then Return False
                      Dim d As formD_File = CType(f, formD_File)
                      ' press chooses which formD_File button is clicked, after this tick so the
                      ' button's job can show its own boxes.
                      d.BeginInvoke(New Action(Sub() press(d).PerformClick()))
                      Return True
                  End Function, Sub() GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(r.PC_file, {EventArgs.Empty}))
    End Sub

    <Fact>
    Public Sub The_current_file_is_loaded_and_saved_at_the_device_prompts()
        Dim folder As String = TempFolder()
        Try
            _program.Run(Sub()
                             Dim r As formRemote = Module1.Remote
                             Connect(r)
                             IO.File.WriteAllBytes(Win(folder, "first.dat"), {1, 2, 3})
                             IO.File.WriteAllBytes(Win(folder, "second.dat"), {4, 5, 6})
                             ' Two files put first.dat and second.dat among the module's files, so
                             ' the list offers more than one name to choose.
                             Assert.Equal(1S, Download(Win(folder, "first.dat"), False))
                             Assert.Equal(1S, Download(Win(folder, "second.dat"), False))
                             _messages.Clear()
                             ' With no name chosen the load must only warn: exactly one message,
                             ' and no other prompt.
                             Choose(r.file_load, Nothing)
                             Assert.Equal({"Load Current File!"}, _messages)
                             _messages.Clear()
                             Choose(r.file_load, "SECOND.DAT")
                             Assert.Contains("Load of Current files was finished.", _messages)
                             ' C_file shows the current file, so it checks the load itself, not
                             ' only the message.
                             Assert.Equal("SECOND.DAT", r.C_file.Text)
                             ' A double-click on the Basic tab's list loads the file clicked.
                             FromFileList(r, "FIRST.DAT", Function(d) d.D_Load)
                             Assert.Equal("FIRST.DAT", r.C_file.Text)
                             _messages.Clear()
                             ' FIRST.DAT is already on the device, so the save asks "Over Write?"
                             ' before finishing; both texts must be recorded.
                             Choose(r.file_save, "FIRST.DAT")
                             Assert.Contains("Over Write?", _messages)
                             Assert.Contains("Save of Current files was finished.", _messages)
                             Assert.Equal("FIRST.DAT", r.C_file.Text)
                         End Sub)
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub A_control_module_goes_down_and_comes_back()
        Dim folder As String = TempFolder()
        Try
            _program.Run(Sub()
                             Dim r As formRemote = Module1.Remote
                             Connect(r)
                             ' (i * 3) And 255 keeps bytes in range, e.g. i = 100 gives 300 And
                             ' 255 = 44.
                             Dim data As Byte() = Enumerable.Range(0, 2500).Select(Function(i) CByte((i * 3) And 255)).ToArray()
                             ' A .BIN file goes as binary (Cm_Bin_Send), any other as hex records (Cm_Send).
                             _messages.Clear()
                             ' Both names carry the same bytes, so the binary path and the
                             ' hex-record path must each bring back identical data.
                             For Each name As String In {"CTRL.BIN", "CTRL.CM"}
                                 IO.File.WriteAllBytes(IO.Path.Combine(folder, name), data)
                                 ' Both file dialogs start in the folder used last.
                                 func45_file = folder
                                 func4B_file = folder
                                 ' Command6 sends the chosen file and Command10 fetches the module
                                 ' back into BACK.CM, each answered by choosing a file.
                                 Answering(Function(f) ProgramFixture.ChooseFile(f, IO.Path.Combine(folder, name)), Sub() Press(r.Command6))
                                 Answering(Function(f) ProgramFixture.ChooseFile(f, IO.Path.Combine(folder, "BACK.CM")), Sub() Press(r.Command10))
                                 Assert.Empty(_messages)
                                 ' The file named as the device's module, in the same folder, stays.
                                 Assert.Equal(data, IO.File.ReadAllBytes(IO.Path.Combine(folder, name)))
                                 Assert.Equal(data, IO.File.ReadAllBytes(IO.Path.Combine(folder, "BACK.CM")))
                                 ' Deleted so the second round writes BACK.CM afresh instead of
                                 ' finding the first round's copy.
                                 IO.File.Delete(IO.Path.Combine(folder, "BACK.CM"))
                             Next
                         End Sub)
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub Root_files_come_back_and_are_purged_one_and_all()
        Dim folder As String = TempFolder()
        Try
            _program.Run(Sub()
                             Dim r As formRemote = Module1.Remote
                             Connect(r)
                             IO.File.WriteAllBytes(Win(folder, "root1.dat"), {7, 37, 1})
                             IO.File.WriteAllBytes(Win(folder, "root2.dat"), {7, 7, 2})
                             ' True sends both files among the root files, so they appear in
                             ' R_list rather than PC_file.
                             Assert.Equal(1S, Download(Win(folder, "root1.dat"), True))
                             Assert.Equal(1S, Download(Win(folder, "root2.dat"), True))
                             Dim back As String = Win(folder, "back")
                             IO.Directory.CreateDirectory(back)
                             ' R_save: the file chosen and the folder typed, then Save.
                             Answering(SaveTo("ROOT1.DAT", back), Sub() Press(r.R_save))
                             ' The root file comes back byte for byte through the same upload
                             ' dialog as module files.
                             Assert.Equal(New Byte() {7, 37, 1}, IO.File.ReadAllBytes(Win(back, "ROOT1.DAT")))
                             ' R_purge: the name shown is the list's selection; OK asks first.
                             r.R_list.SelectedIndex = r.R_list.Items.IndexOf("ROOT2.DAT")
                             _messages.Clear()
                             Answering(Function(f)
                                           If Not TypeOf f Is formFUNC123 Then Return False
                                           Dim d As formFUNC123 = CType(f, formFUNC123)
                                           ' The confirmation form's OK is queued so that the
                                           ' "Delete OK?" box it leads to is answered on a later
                                           ' tick.
                                           d.BeginInvoke(New Action(Sub() d.FL_OK.PerformClick()))
                                           Return True
                                       End Function, Sub() Press(r.R_purge))
                             Assert.Contains("ROOT2.DAT" & vbCrLf & "Delete OK?", _messages)
                             ' Reconnecting rereads the device's root files, so the assert sees
                             ' what the device kept, not only what the list shows.
                             Connect(r)
                             Assert.Equal({"ROOT1.DAT"}, Items(r.R_list))
                             _messages.Clear()
                             ' Purge All shows only message boxes, so Quietly suffices; its first
                             ' message must be the purge question.
                             Quietly(Sub() Press(r.R_all_del))
                             Assert.Equal("Control File All Purge ?", _messages(0))
                             Connect(r)
                             Assert.Empty(Items(r.R_list))
                         End Sub)
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub Execute_YMN_runs_the_chosen_root_file()
        Dim folder As String = TempFolder()
        Try
            _program.Run(Sub()
                             Dim r As formRemote = Module1.Remote
                             Connect(r)
                             IO.File.WriteAllBytes(Win(folder, "run.ymn"), {65, 13, 10})
                             ' run.ymn goes among the root files, where the execute dialog offers
                             ' it as RUN.YMN.
                             Assert.Equal(1S, Download(Win(folder, "run.ymn"), True))
                             _messages.Clear()
                             Answering(Function(f)
                                           If Not TypeOf f Is formYMN_exec Then Return False
                                           Dim d As formYMN_exec = CType(f, formYMN_exec)
                                           ' The file is chosen by setting SelectedItem, and OK is
                                           ' queued for after this tick.
                                           d.List1.SelectedItem = "RUN.YMN"
                                           d.BeginInvoke(New Action(Sub() d.OK.PerformClick()))
                                           Return True
                                       End Function, Sub() Press(r.exec_ymn))
                             Assert.Empty(_messages)
                             ' The run must end silently and leave command_mode back at 0.
                             Assert.Equal(0, CInt(Module1.command_mode))
                         End Sub)
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub The_tree_shows_the_modules_and_find_narrows_them()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         For Each name As String In {"FINDME.YIM", "OTHER.YIM"}
                             ' Creates only the modules that are missing, since earlier tests in
                             ' the collection may have made them; the following Connect refreshes
                             ' the tree.
                             If Not r.M_list.Items.Contains(name) Then ModuleJob("Create", name)
                         Next
                         Connect(r)
                         Answering(Function(f)
                                       If Not TypeOf f Is formFind Then Return False
                                       Dim d As formFind = CType(f, formFind)
                                       ' The pattern "FIND*" must keep FINDME.YIM and drop
                                       ' OTHER.YIM; the label then names the pattern.
                                       d.cmbFind.Text = "FIND*"
                                       d.BeginInvoke(New Action(Sub() d.cmdFindOK.PerformClick()))
                                       Return True
                                   End Function, Sub() Press(frmTreeView.cmdFind))
                         Dim shown As List(Of String) = frmTreeView.RootNode.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToList()
                         Assert.Contains("FINDME.YIM", shown)
                         ' The current module must stay in view whatever its name, even when it
                         ' does not match the pattern.
                         Assert.Contains(r.Get_Cmodule(), shown)
                         Assert.DoesNotContain("OTHER.YIM", shown)
                         Assert.Equal("View : FIND* (Folder)", frmTreeView.Label1.Text)
                         ' The label "Control Module" opens the tree with the current module selected.
                         frmTreeView.Visible = False
                         Press(r.C_module)
                         Assert.True(frmTreeView.Visible)
                         Assert.Equal(r.Get_Cmodule(), frmTreeView.SelectedNode.Text)
                         ' After a disconnect the tree is empty: the click does nothing.
                         Quietly(Sub() Press(r.comm_break))
                         Press(r.C_module)
                         Assert.Empty(frmTreeView.TreeView1.Nodes)
                         Connect(r)
                     End Sub)
    End Sub

    ' A drop on a module that the tree shows and the device no longer has: the select is refused,
    ' nothing is imported and the window is usable again.
    <Fact>
    Public Sub A_drop_on_a_module_the_device_lacks_imports_nothing()
        Dim folder As String = TempFolder()
        Try
            _program.Run(Sub()
                             Dim r As formRemote = Module1.Remote
                             Connect(r)
                             Dim before As String = r.Get_Cmodule()
                             Press(r.C_module)
                             ' GHOST.YIM is added only to the tree; the device never had it.
                             ' EnsureVisible scrolls the node into view before its Bounds give the
                             ' drop point.
                             Dim ghost As TreeNode = frmTreeView.FolderAdd("GHOST.YIM")
                             ghost.EnsureVisible()
                             IO.File.WriteAllBytes(Win(folder, "drop.dat"), {9, 8, 7})
                             ' The point lies 2 pixels inside the node and is turned into screen
                             ' coordinates, as DragEventArgs gives its X and Y.
                             Dim at As Drawing.Point = frmTreeView.TreeView1.PointToScreen(New Drawing.Point(ghost.Bounds.X + 2, ghost.Bounds.Y + 2))
                             Dim data As New DataObject(DataFormats.FileDrop, New String() {Win(folder, "drop.dat")})
                             _messages.Clear()
                             ' The private drop handler is called through reflection with a file
                             ' drop of one path, copy allowed.
                             Quietly(Sub() GetType(formTreeView).GetMethod("TreeView1_DragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmTreeView, {frmTreeView.TreeView1, New DragEventArgs(data, 0, at.X, at.Y, DragDropEffects.Copy, DragDropEffects.Copy)}))
                             Assert.Contains("201:MODULE NOT FOUND", _messages)
                             Assert.Equal(before, r.Get_Cmodule())
                             Assert.DoesNotContain("DROP.DAT", Items(r.PC_file))
                             ' The form must be enabled again after the refused job.
                             Assert.True(r.Enabled)
                             frmTreeView.Visible = False
                             Connect(r)
                         End Sub)
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub Command13_Single_deletes_the_chosen_bundle_file()
        Dim folder As String = TempFolder()
        Try
            _program.Run(Sub()
                             Dim r As formRemote = Module1.Remote
                             Connect(r)
                             IO.File.WriteAllBytes(Win(folder, "gone.dat"), {9, 8, 7})
                             IO.File.WriteAllBytes(Win(folder, "kept.dat"), {6, 5, 4})
                             Assert.Equal(1S, Download(Win(folder, "gone.dat"), False))
                             Assert.Equal(1S, Download(Win(folder, "kept.dat"), False))
                             ' Tab 5 is selected and the button enabled by hand before the press.
                             r.SSTab1.SelectedIndex = 5
                             r.Command13_Single.Enabled = True
                             _messages.Clear()
                             Dim tries As Integer = 0
                             Answering(Function(f)
                                           If Not TypeOf f Is formPurgeLogFile Then Return False
                                           Dim d As formPurgeLogFile = CType(f, formPurgeLogFile)
                                           If Listing() Then Return False
                                           Dim i As Integer = d.lstLogFile.Items.IndexOf("GONE.DAT")
                                           ' Its Load reconnects and lists the files while the dialog already shows.
                                           tries += 1
                                           If i < 0 AndAlso tries < 100 Then Return False
                                           If i < 0 Then
                                               d.cmdCancel.PerformClick()
                                           Else
                                               d.lstLogFile.SetSelected(i, True)
                                               ' After this tick: the job's own boxes need the timer.
                                               d.BeginInvoke(New Action(Sub() d.cmdPurge.PerformClick()))
                                           End If
                                           Return True
                                       End Function, Sub() Press(r.Command13_Single))
                             ' Both the per-file question and the finish message must come, and
                             ' only GONE.DAT may leave the list.
                             Assert.Contains("GONE.DAT" & vbCrLf & "Delete OK?", _messages)
                             Assert.Contains("Delete of Current files was finished.", _messages)
                             Assert.DoesNotContain("GONE.DAT", Items(r.PC_file))
                             Assert.Contains("KEPT.DAT", Items(r.PC_file))
                         End Sub)
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    ' The device pages through a module's files in the order they came: XOBJ.HEX, whose name holds
    ' OBJ.HEX's, comes first. Each file goes down with a header dated in the afternoon.
    <Fact>
    Public Sub A_file_is_loaded_and_deleted_by_its_own_name()
        Dim folder As String = TempFolder()
        Try
            _program.Run(Sub()
                             Dim r As formRemote = Module1.Remote
                             Connect(r)
                             Dim before As String = r.Get_Cmodule()
                             ' A fresh module holds only the two files below, so the final list
                             ' shows what was deleted.
                             ModuleJob("Create", "NAMES.YIM")
                             ModuleJob("Select", "NAMES.YIM")
                             For Each name As String In {"xobj.hex", "obj.hex"}
                                 IO.File.WriteAllBytes(Win(folder, name), {1, 2, 3})
                                 ' Both files get the same afternoon timestamp, so the header
                                 ' carries an hour after noon.
                                 IO.File.SetLastWriteTime(Win(folder, name), New Date(2026, 12, 15, 17, 50, 41))
                                 Assert.Equal(1S, Download(Win(folder, name), False))
                             Next
                             ' Each character of " 17:50:41 " becomes two hex digits of its
                             ' character code, e.g. " 1" gives "2031". The header must hold that
                             ' text, so the hour is written as 17, not 5.
                             Assert.Contains(String.Concat(" 17:50:41 ".Select(Function(c) AscW(c).ToString("X2"))), r.Header_Make(Win(folder, "obj.hex"), ""))
                             ' Load and then Delete both go through the file list's double-click,
                             ' each followed by a reconnect to read the device's state back.
                             For Each job As String In {"Load", "Delete"}
                                 FromFileList(r, "OBJ.HEX", Function(d) If(job = "Load", d.D_Load, d.D_Purge))
                                 ' A new connection shows the device's own current file and files.
                                 Connect(r)
                                 If job = "Load" Then Assert.Equal("OBJ.HEX", r.C_file.Text)
                             Next
                             ' Deleting OBJ.HEX must leave XOBJ.HEX, though XOBJ.HEX came first
                             ' and its name contains OBJ.HEX.
                             Assert.Equal({"XOBJ.HEX"}, Items(r.PC_file))
                             ' The module current before the test is selected again for the tests
                             ' that follow.
                             ModuleJob("Select", before)
                         End Sub)
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub A_module_is_created_selected_and_copied()
        Dim folder As String = TempFolder()
        Try
            _program.Run(Sub()
                             Dim r As formRemote = Module1.Remote
                             Connect(r)
                             Dim before As String = r.Get_Cmodule()
                             ' Tab 5's Create: the new module joins the list and the tree at once.
                             Answering(Function(f)
                                           If Not TypeOf f Is formFUNC123 Then Return False
                                           Dim d As formFUNC123 = CType(f, formFUNC123)
                                           d.filename.Text = "WORK1.YIM"
                                           d.BeginInvoke(New Action(Sub() d.FL_OK.PerformClick()))
                                           Return True
                                       End Function, Sub() Press(r.Create_YIM_Button))
                             ' Checked without reconnecting: the list and the tree must change as
                             ' soon as the job ends.
                             Assert.Contains("WORK1.YIM", Items(r.M_list))
                             Assert.NotNull(frmTreeView.GetFolderNode("WORK1.YIM"))
                             ModuleJob("Select", "WORK1.YIM")
                             Assert.Equal("WORK1.YIM", r.Get_Cmodule())
                             ' The new module starts without files.
                             Assert.Empty(Items(r.PC_file))
                             IO.File.WriteAllBytes(Win(folder, "inwork.dat"), {1, 1, 2, 3, 5, 8})
                             Assert.Equal(1S, Download(Win(folder, "inwork.dat"), False))
                             ' Copy takes the current module, WORK1.YIM, with its file, so
                             ' WORK2.YIM lists INWORK.DAT once selected.
                             ModuleJob("Copy", "WORK2.YIM")
                             ModuleJob("Select", "WORK2.YIM")
                             Assert.Equal("WORK2.YIM", r.Get_Cmodule())
                             Assert.Contains("INWORK.DAT", Items(r.PC_file))
                             ModuleJob("Select", before)
                             Assert.Equal(before, r.Get_Cmodule())
                         End Sub)
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub SD_format_empties_the_lists()
        Dim folder As String = TempFolder()
        Try
            _program.Run(Sub()
                             Dim r As formRemote = Module1.Remote
                             Connect(r)
                             IO.File.WriteAllBytes(Win(folder, "before.dat"), {4, 3, 2, 1})
                             Assert.Equal(1S, Download(Win(folder, "before.dat"), False))
                             ' The same file goes both among the module's files and among the root
                             ' files, so both lists are non-empty before the format.
                             Assert.Equal(1S, Download(Win(folder, "before.dat"), True))
                             Assert.NotEmpty(Items(r.R_list))
                             r.SSTab1.SelectedIndex = 4
                             r.sd_format.Enabled = True
                             _messages.Clear()
                             ' Tab 4 shows the button, so PerformClick reaches it; only message
                             ' boxes follow, and the first must be the format question.
                             Quietly(Sub() r.sd_format.PerformClick())
                             Assert.Equal("SD Card Format ?", _messages(0))
                             Assert.Equal(0, CInt(Module1.command_mode))
                             Assert.Empty(Items(r.PC_file))
                             Assert.Empty(Items(r.R_list))
                             Assert.Empty(Items(r.M_list))
                             ' After the format no module is current; the Connect below creates
                             ' and selects DEFAULT.YIM.
                             Assert.Equal("", r.Get_Cmodule())
                             ' The other tests expect a current module.
                             Connect(r)
                             Assert.Equal("DEFAULT.YIM", r.Get_Cmodule())
                         End Sub)
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub Logs_are_purged_saved_and_deleted_through_their_buttons()
        Dim folder As String = TempFolder()
        Try
            _program.Run(Sub()
                             Dim r As formRemote = Module1.Remote
                             Connect(r)
                             _messages.Clear()
                             Quietly(Sub() Press(r.cmdPurgeAllLog))
                             ' Exactly these two messages, in this order: the question and then
                             ' the finish.
                             Assert.Equal({"Delete All Log Files ?", "Delete of log files was finished."}, _messages)
                             ' Save All: the folder typed, then Save; the device's one log now begins with UCA6.
                             Answering(SaveTo(Nothing, folder), Sub() Press(r.cmdSaveAllLog))
                             ' The folder is new and empty, so it holds exactly one file: the
                             ' saved log, which Assert.Single returns.
                             Dim saved As String = Assert.Single(IO.Directory.GetFiles(folder))
                             Assert.EndsWith(" UCA6 OK", IO.File.ReadAllLines(saved)(0))
                             _messages.Clear()
                             ' The log is chosen by the saved file's name, so the test expects the
                             ' device's log to carry that same name.
                             Choose(r.cmdPurgeLog, IO.Path.GetFileName(saved))
                             ' Only the finish message may appear for a single log purge.
                             Assert.Equal({"Delete of log files was finished."}, _messages)
                         End Sub)
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub The_licence_list_is_read_and_saved()
        Dim folder As String = TempFolder()
        Try
            _program.Run(Sub()
                             Dim r As formRemote = Module1.Remote
                             Connect(r)
                             r.SSTab1.SelectedIndex = 4
                             ' Tab 4 is selected and the read and save buttons are enabled by hand
                             ' before PerformClick.
                             r.cmdReadLicence.Enabled = True
                             _messages.Clear()
                             Quietly(Sub() r.cmdReadLicence.PerformClick())
                             Assert.Empty(_messages)
                             ' One row with that text is expected after reading, and no message
                             ' box.
                             Assert.Equal({"No License"}, LicenceLines(r))
                             ' Save License writes the rows' texts.
                             Dim saved As String = IO.Path.Combine(folder, "licences.txt")
                             r.cmdSaveLicence.Enabled = True
                             ' The dialog starts in the folder used last (else Mono's Desktop, missing here).
                             Module1.licence_text = folder
                             Answering(Function(f) ProgramFixture.ChooseFile(f, saved), Sub() r.cmdSaveLicence.PerformClick())
                             ' The file's lines must equal the rows' texts, here the single "No
                             ' License" row.
                             Assert.Equal({"No License"}, IO.File.ReadAllLines(saved))
                         End Sub)
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub
End Class

''' <summary>
''' Hosts a tree of one root, module folders and files, and turns clicks, keys, popup menus and
''' drags on it into module commands on the Remote form, through the shared FUNC123 form and other
''' forms. Node kind is read back from the tree itself: the root by its key, files by their image
''' key, and folders by elimination. Where a file sits is read from the first letter of the numbered
''' key that FolderAdd, FileAdd and SearchAdd build with GetMaxNumber. Commands coordinate through
''' globals: most menu handlers refuse while command_mode is non-zero and set it to -1 while they
''' work, iEDIT blocks them during parameter edits or .YIM imports, and Ex_exec_flg is raised around
''' the calls that do the work. Dragging a node out offers a file path under a Temp\Copy folder on
''' the program's drive and asks the save-file form to produce that file when the drop happens;
''' dropping files in runs .YIM or bundle imports one at a time.
''' </summary>
Friend Class formTreeView
	Inherits System.Windows.Forms.Form

    '===========================================================================
    '   ファイル名      : frmTreeView.frm
    '
    '   機能            : フォルダ／ファイル一覧画面
    '
    '---------------------------------------------------------------------------

    Public TV_Key_Flg As Boolean 'TRUE=処理中/FALSE=処理完了
    '
    ' 定数定義
    '
    ' ノードタイプ
    Public Const tvNODE_ERROR As Integer = -1
    ''' <summary>
    ''' GetNodeType only ever returns tvNODE_ERROR, tvNODE_ROOT, tvNODE_FOLDER or tvNODE_FILE, and
    ''' GetFileType adds tvNODE_ROOTFILE; neither returns tvNODE_SEARCH, so filtering on it, or on
    ''' tvNODE_ROOTFILE in NodeClear, matches nothing.
    ''' </summary>
    Public Const tvNODE_ROOT As Integer = 0
    Public Const tvNODE_FOLDER As Integer = 1
    Public Const tvNODE_FILE As Integer = 2
    ''' <summary>
    ''' GetFileType returns this for a file whose key starts with the first letter of _C_FILE_NAME
    ''' or _C_SEARCH_NAME, that is, a file that FileAdd or SearchAdd placed directly under the root.
    ''' </summary>
    Public Const tvNODE_ROOTFILE As Integer = 3
    Public Const tvNODE_SEARCH As Integer = 4
    ''' <summary>
    ''' 9 lies outside the real node types (-1 to 4), so NodeClear can use it as "every child"
    ''' without clashing with a type filter.
    ''' </summary>
    Public Const tvNode_ALL As Integer = 9
    '
    ' イメージ
    '
    Private Const _C_ROOT_OPEN As String = "impress"
    ''' <summary>
    ''' The root uses the same image whether or not it is selected.
    ''' </summary>
    Private Const _C_ROOT_CLOSE As String = "impress"
    ''' <summary>
    ''' FolderAdd passes the closed image as the normal image and the open image as the selected
    ''' one, so a folder shows "open" only while it is selected.
    ''' </summary>
    Private Const _C_FOLDER_OPEN As String = "open"
    Private Const _C_FOLDER_CLOSE As String = "close"
    Private Const _C_FILE_OPEN As String = "text"
    ''' <summary>
    ''' This string doubles as the file marker: GetNodeType classifies any node whose ImageKey
    ''' equals it as a file, so changing it, or giving another kind of node the same image, changes
    ''' how nodes are classified everywhere.
    ''' </summary>
    Private Const _C_FILE_CLOSE As String = "text"
    '
    ' ノードキー
    '
    Private Const _C_ROOT_NAME As String = "R"
    ''' <summary>
    ''' A node's key is a prefix plus a number from GetMaxNumber. GetNodeType finds the root only by
    ''' the exact key _C_ROOT_NAME, GetFileType looks only at the first letter (D, F or R), and
    ''' GetMaxNumber reads the digits after the last hyphen, so each numbered prefix must end in a
    ''' hyphen.
    ''' </summary>
    Private Const _C_FOLDER_NAME As String = "D_R1-"
    Private Const _C_FILE_NAME As String = "F_R1-"
    ''' <summary>
    ''' This prefix shares its first letter with _C_ROOT_NAME. GetFileType still tells them apart,
    ''' because it rejects non-file nodes such as the root before it looks at the letter.
    ''' </summary>
    Private Const _C_SEARCH_NAME As String = "R-"

    '**************************************************************
    '   Function Name       : cmdAllView_Click
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: Click All View Button
    '
    '***************************************************************
    Private Sub cmdAllView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAllView.Click
        ' Passes mode 0 and the pattern "*" to Find_FileFolder_SI. The caption below is set
        ' afterwards whatever that call did, because its result is not checked.
        Dim md As Short
        Dim Mode As String

        md = 0
        Mode = "*"
        Find_FileFolder_SI(md, Mode)
        Label1.Text = "View : All Files and Folders"
    End Sub

    '**************************************************************
    '   Function Name       : cmdFind_Click
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: click find button
    '
    '***************************************************************
    Private Sub cmdFind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFind.Click
        ' A new formFind is made on each click and shown modally, so this handler does not return
        ' until the find dialog closes.
        frmFind = New formFind
        frmFind.ShowDialog()
    End Sub

    '**************************************************************
    '   Function Name       : frmTreeView_Load
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: Load Form
    '
    '***************************************************************
    Public Sub frmTreeView_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim sysmenu As Integer, ret As Integer

        ' TV_Key_Flg starts False so the first key or double-click gets through; KeyUp and
        ' DoubleClick skip their work while it is True.
        TV_Key_Flg = False
        cmdFind.Enabled = True
        cmdAllView.Enabled = True

        'ｼｽﾃﾑﾒﾆｭｰの[閉じる]項目を削除
        sysmenu = GetSystemMenu(Me.Handle.ToInt32, 0)
        ' The returned value is kept but not inspected. Closing is also handled separately in
        ' frmTreeView_FormClosing.
        ret = RemoveMenu(sysmenu, &HFFFFF060, 0)

        ' Both the tree and the form accept drops; the tree's drag handlers below do the actual
        ' work.
        TreeView1.AllowDrop = True
        Me.AllowDrop = True
        ' Init must run before any nodes are added, so that the NodeSorter orders them as they
        ' arrive.
        Init()
    End Sub

    '**************************************************************
    '   Function Name       : frmTreeView_FormClosing
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: Disable FormClose
    '
    '***************************************************************
    Private Sub frmTreeView_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel starts from the incoming value, so an existing cancel is kept. Only
        ' CloseReason.None forces it on; every other reason, such as a user close or a shutdown,
        ' passes through unchanged.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason


        Select Case UnloadMode
            Case System.Windows.Forms.CloseReason.None
                Cancel = True
        End Select

        eventArgs.Cancel = Cancel
    End Sub

    '**************************************************************
    '   Function Name       : TreeView1_KeyUp
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: Key Event
    '
    '***************************************************************
    Private Sub TreeView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TreeView1.KeyUp
        Dim dm As Short

        ' With Resume Next, a failing call does not leave the handler early, so TV_Key_Flg and
        ' TreeView1.Enabled are still restored at the end.
        On Error Resume Next
        ' TV_Key_Flg is the re-entry guard shared with TreeView1_DoubleClick. Key-ups that arrive
        ' while a command is running, for instance through message pumping inside it, are dropped
        ' rather than queued.
        If TV_Key_Flg Then
            Exit Sub
        Else
            TV_Key_Flg = True
            Select Case e.KeyCode
                Case System.Windows.Forms.Keys.Enter
                    ' Enter acts only on folders: the root (key "R") and files (image "text") fall
                    ' through the empty branches, and anything else is selected as the current
                    ' module.
                    If (SelectedNode.Name = _C_ROOT_NAME) Then
                    ElseIf (SelectedNode.ImageKey = _C_FILE_CLOSE) Then
                    Else
                        ' The tree is disabled while the command runs so it takes no further
                        ' input; it is enabled again after the Select Case, whichever branch ran.
                        TreeView1.Enabled = False
                        mnuFolder_Select_Click(mnuFolder_Select, New System.EventArgs)
                    End If
                Case System.Windows.Forms.Keys.Delete
                    If (SelectedNode.Name = _C_ROOT_NAME) Then
                    Else
                        TreeView1.Enabled = False
                        ' nc_node starts as Nothing, so GetNodeType fills it ByRef with the
                        ' selected node and classifies that node.
                        Dim nc_node As TreeNode = Nothing
                        dm = GetNodeType(nc_node)
                        If (dm = tvNODE_FOLDER) Then
                            mnuFolder_Delete_Click(mnuFolder_Delete, New System.EventArgs)
                            ' MODE is written after the call, so FUNC123 is left showing the last
                            ' operation. The handlers called here set their own mode before acting
                            ' wherever they use FUNC123.
                            FUNC123.MODE.Text = "Delete"
                        Else
                            ' Every type other than folder lands here, so files are purged through
                            ' mnuFile_Purge_Click, which itself decides between root-level files
                            ' and files inside a folder.
                            mnuFile_Purge_Click(mnuFile_Purge, New System.EventArgs)
                            FUNC123.MODE.Text = "Purge"
                        End If
                    End If
            End Select
            TV_Key_Flg = False
            TreeView1.Enabled = True
        End If
    End Sub

    '**************************************************************
    '   Function Name       : TreeView1_DoubleClick
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: Mouse Action
    '
    '***************************************************************
    Private Sub TreeView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.DoubleClick
        Dim dm As Short

        ' Double-click runs Select for folders only; the root and files are ignored. The same
        ' TV_Key_Flg guard as KeyUp stops it from starting while a key command runs, but unlike
        ' KeyUp it leaves the tree enabled.
        On Error Resume Next
        If TV_Key_Flg Then
        Else
            TV_Key_Flg = True
            Dim nc_node As TreeNode = Nothing
            dm = GetNodeType(nc_node)
            If (dm = tvNODE_FOLDER) Then
                mnuFolder_Select_Click(mnuFolder_Select, New System.EventArgs)
            End If
            TV_Key_Flg = False
        End If
    End Sub

    '**************************************************************
    '   Function Name       : TreeView1_NodeMouseClick
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: Select Treeview Node
    '
    '***************************************************************
    Public Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        Dim nc_node As TreeNode

        ' The cursor is read when the handler runs and converted to this form's client
        ' coordinates. 50 pixels are added to Y so the tooltip shown at the end appears below the
        ' pointer instead of over the node.
        Dim curInfo As System.Drawing.Point = Cursor.Position
        Dim mPos As System.Drawing.Point = PointToClient(curInfo)
        Dim mouseX As Integer = mPos.X
        Dim mouseY As Integer = mPos.Y + 50
        Dim Nodetype As Integer

        On Error Resume Next
        '代入先のノードが最終地点
        nc_node = e.Node
        ' The clicked node is selected first because GetNodeType, the menu handlers and the
        ' ContextMenuStrip chosen below all read SelectedNode, so they act on the node that was
        ' clicked.
        SelectedNode = nc_node

        '選択したノードがルート以外か調べる
        Nodetype = GetNodeType()

        ' The popup menu is swapped on every click to match the node kind. tvNODE_ERROR leaves
        ' whichever menu was attached before.
        Select Case Nodetype
            Case tvNODE_ROOT
                PopupMenu = mnuRoot
            Case tvNODE_FOLDER
                PopupMenu = mnuFolder
            Case tvNODE_FILE
                PopupMenu = mnuFile
        End Select
        ' While another command is running, the popup menu has already been switched but Remote's
        ' panels are left as they are.
        If command_mode <> 0 Then Exit Sub
        Console.WriteLine("TreeView1_NodeMouseClick !" & (command_mode))
        ' Treeview_clk_flag and command_mode are set and reset back to back, so after this block
        ' they are False and 0 again. The early exit happens only if Treeview_clk_flag was already
        ' True on entry.
        If Treeview_clk_flag = True Then Exit Sub
        Treeview_clk_flag = True
        command_mode = -1
        Treeview_clk_flag = False
        command_mode = 0

        ' The flags passed to Remote's *_disp calls depend on the node kind: root, folder, or
        ' anything else.
        If (Nodetype = tvNODE_ROOT) Then
            Remote.folder_disp(0, 1, 0, 1, 1, 0)
            Remote.obj_disp(0)
            Remote.bdl_disp(1)
            Remote.prm_disp(0)
            Remote.def_disp(0)

        ElseIf (Nodetype = tvNODE_FOLDER) Then
            Remote.folder_disp(1, 0, 1, 1, 1, 1)
            ' A folder gets non-zero object, bundle, parameter and definition flags only if it is
            ' the module Remote holds as current (C_module is non-empty and equal to the node
            ' text). If that module's MCU_NM reads "CM UNDEFINED", only def_disp gets 1 and
            ' Command10 is disabled; any other folder gets 0 for all four.
            If (Remote.C_module.Text <> "" And Remote.C_module.Text = nc_node.Text) Then
                If (Remote.MCU_NM.Text = "CM UNDEFINED") Then
                    Remote.obj_disp(0)
                    Remote.bdl_disp(0)
                    Remote.prm_disp(0)
                    Remote.def_disp(1)
                    Remote.Command10.Enabled = False
                Else
                    Remote.obj_disp(1)
                    Remote.bdl_disp(1)
                    Remote.prm_disp(1)
                    Remote.def_disp(1)
                End If
            Else
                Remote.obj_disp(0)
                Remote.bdl_disp(0)
                Remote.prm_disp(0)
                Remote.def_disp(0)
            End If
            ' M_list follows the clicked folder's text whether or not that folder is the current
            ' module.
            Remote.M_list.Text = nc_node.Text
        Else
            ' Files, and tvNODE_ERROR, take this branch. Command13_Single is enabled here and is
            ' not touched by the other two branches.
            Remote.folder_disp(0, 0, 0, 1, 0, 0)
            Remote.bdl_disp(0)
            Remote.obj_disp(0)
            Remote.prm_disp(0)
            Remote.def_disp(0)
            Remote.Command13_Single.Enabled = True
        End If
        ' The tooltip attached to the tree holds the full path built from node texts. The popup
        ' shown now holds only the node text, for 3000 ms, at the adjusted pointer position.
        ToolTip1.SetToolTip(TreeView1, nc_node.FullPath)
        ToolTip1.Show(nc_node.Text, Me, mouseX, mouseY, 3000)
    End Sub

    '**************************************************************
    '   Function Name       : mnuMenu_Opening
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: Pop up Menu click
    '
    '***************************************************************
    Private Sub mnuMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                                    Handles mnuFolder.Opening, mnuFile.Opening, mnuRoot_NI.Opening, mnuRoot.Opening
        ' Mnu_Enable resets every item first; without it, items disabled for one folder would stay
        ' disabled the next time any menu opens.
        Mnu_Enable()
        Dim nc_node As TreeNode = Nothing
        ' Copy and FileLoad are offered only on the folder that Remote holds as the current
        ' module; other folders can still be selected, created or deleted.
        If GetNodeType(nc_node) = tvNODE_FOLDER Then
            If SelectedNode.Text <> Remote.C_module.Text Then
                mnuFolder_Copy.Enabled = False
                mnuFolder_FileLoad.Enabled = False
            End If
        End If
    End Sub

    '**************************************************************
    '   Function Name       : mnuFolder_Select_Click
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: Select menu click
    '
    '***************************************************************
    Public Sub mnuFolder_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFolder_Select.Click
        Dim mret As DialogResult

        ' Errors are swallowed, so once the cursor and key state are changed below they are still
        ' restored even if FL_OK_Click fails.
        On Error Resume Next
        ' A non-zero command_mode means another command is in progress. Most menu handlers check
        ' it first, and most of those that go ahead set it to -1 and back to 0 around their work.
        If (command_mode <> 0) Then
            System.Windows.Forms.MessageBox.Show("Other command executing." _
                                                & vbCrLf & "NETIMPRESS is busy.", _
                                                "NETIMPRESS ERROR", MessageBoxButtons.OK, _
                                                MessageBoxIcon.Error)
            Exit Sub
        End If
        ' A non-zero iEDIT blocks the command. TreeView1_DragDrop sets it to 1 while it runs .YIM
        ' imports, so these menus refuse during that time.
        If (iEDIT = 0) Then
            ' Selecting the module that is already current does nothing and shows no message.
            If (Remote.C_module.Text <> SelectedNode.Text) Then
                Me.Cursor = Cursors.WaitCursor
                Remote.Cursor = Cursors.WaitCursor
                ' Remote's keys are locked and command_mode is set before the confirmation box, so
                ' Remote cannot start anything while the question is open. Both are undone
                ' afterwards, whether the user pressed OK or Cancel.
                Remote.Key_onoff(0)
                command_mode = -1
                mret = System.Windows.Forms.MessageBox.Show(SelectedNode.Text & vbCrLf & "Select OK?", _
                                                            "Select", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                If (mret = System.Windows.Forms.DialogResult.OK) Then
                    Ex_exec_flg = True
                    ' This uses the FUNC123 instance already held instead of creating one, as
                    ' Create and Copy do. It drives the form by filling filename and MODE and then
                    ' calling its OK handler directly, with Ex_exec_flg raised only around that
                    ' call.
                    FUNC123.filename.Text = SelectedNode.Text
                    FUNC123.MODE.Text = "Select"
                    FUNC123.FL_OK_Click(Nothing, New System.EventArgs)
                    Ex_exec_flg = False
                End If
                command_mode = 0
                Me.Cursor = Cursors.Default
                Remote.Cursor = Cursors.Default
                Remote.Key_onoff(1)
                ' Focus goes back to the tree so that Enter and Delete keep working after the
                ' message box.
                SetFocus()
            End If
        Else
            System.Windows.Forms.MessageBox.Show("Parameters are not set into NETIMPRESS." _
                                                & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", _
                                                "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Question)
        End If
    End Sub

    '**************************************************************
    '   Function Name       : mnuFolder_Create_Click
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: Create folder menu click
    '
    '***************************************************************
    Private Sub mnuFolder_Create_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFolder_Create.Click
        On Error Resume Next

        'ロックチェック
        If (command_mode <> 0) Then
            System.Windows.Forms.MessageBox.Show("Other command executing." _
                                            & vbCrLf & "NETIMPRESS is busy.", _
                                            "NETIMPRESS ERROR", MessageBoxButtons.OK, _
                                            MessageBoxIcon.Error)
            Exit Sub
        End If
        If (iEDIT = 0) Then
            command_mode = -1
            Ex_exec_flg = True
            ' Create opens a new FUNC123 modally to ask for a module name. The action is passed
            ' through the global File_MODE, not MODE.Text, and command_mode stays -1 until the
            ' dialog closes.
            FUNC123 = New formFUNC123
            FUNC123.Text = "Module Name"
            File_MODE = "Create"
            FUNC123.ShowDialog()
            Ex_exec_flg = False
            command_mode = 0
        Else
            System.Windows.Forms.MessageBox.Show("Parameters are not set into NETIMPRESS." _
                                                & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", _
                                                "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Question)
        End If
    End Sub

    '**************************************************************
    '   Function Name       : mnuFolder_Delete_Click
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: Delete folder menu click
    '
    '***************************************************************
    Public Sub mnuFolder_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFolder_Delete.Click
        On Error Resume Next

        'ロックチェック
        If (command_mode <> 0) Then
            System.Windows.Forms.MessageBox.Show("Other command executing." _
                                            & vbCrLf & "NETIMPRESS is busy.", _
                                            "NETIMPRESS ERROR", MessageBoxButtons.OK, _
                                            MessageBoxIcon.Error)
            Exit Sub
        End If
        If (iEDIT = 0) Then
            Me.Cursor = Cursors.WaitCursor
            Remote.Cursor = Cursors.WaitCursor
            Remote.Key_onoff(0)
            command_mode = -1
            Ex_exec_flg = True
            ' There is no confirmation here: the selected node's text goes to the FUNC123 instance
            ' already held, with MODE "Delete", at once, whether the call came from the menu or
            ' the Delete key.
            FUNC123.filename.Text = SelectedNode.Text
            FUNC123.MODE.Text = "Delete"
            FUNC123.FL_OK_Click(Nothing, New System.EventArgs)
            Ex_exec_flg = False
            command_mode = 0
            Me.Cursor = Cursors.Default
            Remote.Cursor = Cursors.Default
            Remote.Key_onoff(1)
            SetFocus()
        Else
            System.Windows.Forms.MessageBox.Show("Parameters are not set into NETIMPRESS." _
                                                & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", _
                                                "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Question)
        End If

    End Sub


    '**************************************************************
    '   Function Name       :  mnuFolder_Copy_Click
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: Copy Folder menu click
    '
    '***************************************************************
    Public Sub mnuFolder_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFolder_Copy.Click
        On Error Resume Next
        'ロックチェック
        If (command_mode <> 0) Then
            System.Windows.Forms.MessageBox.Show("Other command executing." _
                                            & vbCrLf & "NETIMPRESS is busy.", _
                                            "NETIMPRESS ERROR", MessageBoxButtons.OK, _
                                            MessageBoxIcon.Error)
            Exit Sub
        End If
        If (iEDIT = 0) Then
            ' The flow matches mnuFolder_Create_Click, but with File_MODE "Copy". mnuMenu_Opening
            ' enables this item only on the current module's folder.
            command_mode = -1
            Ex_exec_flg = True
            FUNC123 = New formFUNC123
            FUNC123.Text = "Module Name"
            File_MODE = "Copy"
            FUNC123.ShowDialog()
            Ex_exec_flg = False
            command_mode = 0
        Else
            System.Windows.Forms.MessageBox.Show("Parameters are not set into NETIMPRESS." _
                                                & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", _
                                                "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Question)
        End If
    End Sub

    '**************************************************************
    '   Function Name       : mnuFolder_FileLoad_Click
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: File Load menu click
    '
    '***************************************************************
    Private Sub mnuFolder_FileLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFolder_FileLoad.Click
        On Error Resume Next
        'ロックチェック
        If (command_mode <> 0) Then
            System.Windows.Forms.MessageBox.Show("Other command executing." _
                                            & vbCrLf & "NETIMPRESS is busy.", _
                                            "NETIMPRESS ERROR", MessageBoxButtons.OK, _
                                            MessageBoxIcon.Error)
            Exit Sub
        End If
        If (iEDIT = 0) Then
            command_mode = -1
            ' nc_node starts as Nothing so GetNodeType classifies the selected node. Ex_exec_flg
            ' is raised only when that node is the root, and it is cleared after the dialog either
            ' way.
            Dim nc_node As TreeNode = Nothing
            If GetNodeType(nc_node) = tvNODE_ROOT Then
                Ex_exec_flg = True
            End If
            File = New formFile
            File_ACT = "FUNC 43"
            File.ShowDialog()
            Ex_exec_flg = False
            command_mode = 0
        Else
            System.Windows.Forms.MessageBox.Show("Parameters are not set into NETIMPRESS." _
                        & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", _
                        "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Question)
        End If
    End Sub

    Private Sub mnuFolder_LoadYIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFolder_LoadYIM.Click
        ' Forwards straight to Remote's button handler, with no command_mode or iEDIT check here;
        ' any locking is up to that handler.
        Remote.Load_YIM_Button_Click(Remote.Load_YIM_Button, New System.EventArgs)
    End Sub

    Private Sub mnuFolder_SaveYIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFolder_SaveYIM.Click
        ' Like the load item, this forwards to Remote's save button handler without the checks the
        ' other menu handlers make.
        Remote.Save_YIM_Button_Click(Remote.Save_YIM_Button, New System.EventArgs)
    End Sub

    '**************************************************************
    '   Function Name       : mnuFile_Purge_Click
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: Delete menu click
    '
    '***************************************************************
    Public Sub mnuFile_Purge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_Purge.Click
        On Error Resume Next

        'ロックチェック
        If (command_mode <> 0) Then
            System.Windows.Forms.MessageBox.Show("Other command executing." _
                                            & vbCrLf & "NETIMPRESS is busy.", _
                                            "NETIMPRESS ERROR", MessageBoxButtons.OK, _
                                            MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Purge locks Remote's keys and shows the wait cursor, but unlike the other menu commands
        ' it leaves command_mode unchanged.
        If iEDIT = 0 Then
            Me.Cursor = Cursors.WaitCursor
            Remote.Cursor = Cursors.WaitCursor
            Remote.Key_onoff(0)
            Dim nc_node As TreeNode = Nothing
            ' Files directly under the root (key starting F or R) are purged through a new
            ' FUNC123. Files inside a folder (key starting D) go to a new D_File through its purge
            ' handler; a non-file selection gives tvNODE_ERROR and takes the D_File path as well.
            If (GetFileType(nc_node) = tvNODE_ROOTFILE) Then
                Ex_exec_flg = True
                FUNC123 = New formFUNC123
                FUNC123.filename.Text = SelectedNode.Text
                FUNC123.MODE.Text = "Purge"
                FUNC123.FL_OK_Click(Nothing, New System.EventArgs)
                Ex_exec_flg = False
            Else
                D_File = New formD_File
                D_File.F_Label.Text = SelectedNode.Text
                D_File.D_Purge_Click(Nothing, New System.EventArgs)
            End If
            ' Raising NodeMouseClick again on SelectedNode, as it stands after the purge,
            ' refreshes the popup menu and Remote's panels for the current selection.
            TreeView1_NodeMouseClick(Me.TreeView1, New System.Windows.Forms.TreeNodeMouseClickEventArgs( _
                                                        SelectedNode, System.Windows.Forms.MouseButtons.Left, 1, 0, 0))
            Me.Cursor = Cursors.Default
            Remote.Cursor = Cursors.Default
            Remote.Key_onoff(1)
        Else
            System.Windows.Forms.MessageBox.Show("Parameters are not set into NETIMPRESS." _
                                                & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", _
                                                "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Question)
        End If
    End Sub

    '**************************************************************
    '   Function Name       : mnuFile_FileSave_Click
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: Save File menu click
    '
    '***************************************************************
    Private Sub mnuFile_FileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_FileSave.Click
        On Error Resume Next
        'ロックチェック
        If (command_mode <> 0) Then
            System.Windows.Forms.MessageBox.Show("Other command executing." _
                                            & vbCrLf & "NETIMPRESS is busy.", _
                                            "NETIMPRESS ERROR", MessageBoxButtons.OK, _
                                            MessageBoxIcon.Error)
            Exit Sub
        End If
        If (iEDIT = 0) Then
            command_mode = -1
            ' If nothing is selected, ParentNode throws; under Resume Next nc_node then stays
            ' Nothing, GetNodeType falls back to the empty selection and reports tvNODE_ERROR. For
            ' a root-level file the parent is the root, and Ex_exec_flg is raised.
            Dim nc_node As TreeNode = ParentNode
            If GetNodeType(nc_node) = tvNODE_ROOT Then
                Ex_exec_flg = True
            End If
            File_ACT = "FUNC 44"
            NETIMPRESSFile = New formNETIMPRESSFile
            ' SaveArea_Show and SaveArea_Hide bracket the modal save-file form, so Remote's save
            ' area is visible only while that form is open.
            Remote.SaveArea_Show()
            NETIMPRESSFile.ShowDialog()
            Remote.SaveArea_Hide()
            Ex_exec_flg = False
            command_mode = 0
        Else
            System.Windows.Forms.MessageBox.Show("Parameters are not set into NETIMPRESS." _
                        & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", _
                        "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Question)
        End If
    End Sub

    '**************************************************************
    '   Function Name       : mnuRoot_Create_Click
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: Create Root menu click
    '
    '***************************************************************
    Public Sub mnuRoot_Create_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRoot_Create.Click
        On Error Resume Next
        'ロックチェック
        If (command_mode <> 0) Then
            System.Windows.Forms.MessageBox.Show("Other command executing." _
                                            & vbCrLf & "NETIMPRESS is busy.", _
                                            "NETIMPRESS ERROR", MessageBoxButtons.OK, _
                                            MessageBoxIcon.Error)
            Exit Sub
        End If
        If (iEDIT = 0) Then
            ' This is the same body as mnuFolder_Create_Click; the root menu offers the same
            ' module creation.
            command_mode = -1
            Ex_exec_flg = True
            FUNC123 = New formFUNC123
            FUNC123.Text = "Module Name"
            File_MODE = "Create"
            FUNC123.ShowDialog()
            Ex_exec_flg = False
            command_mode = 0
        Else
            System.Windows.Forms.MessageBox.Show("Parameters are not set into NETIMPRESS." _
                                                & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", _
                                                "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Question)
        End If
    End Sub

    '**************************************************************
    '   Function Name       : mnuRoot_Copy_Click
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: Copy menu click
    '
    '***************************************************************
    Public Sub mnuRoot_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRoot_Copy.Click
        On Error Resume Next
        'ロックチェック
        If (command_mode <> 0) Then
            System.Windows.Forms.MessageBox.Show("Other command executing." _
                                            & vbCrLf & "NETIMPRESS is busy.", _
                                            "NETIMPRESS ERROR", MessageBoxButtons.OK, _
                                            MessageBoxIcon.Error)
            Exit Sub
        End If
        If (iEDIT = 0) Then
            ' This is the same flow as mnuFolder_Copy_Click with File_MODE "Copy", but
            ' mnuMenu_Opening never disables the root item.
            command_mode = -1
            Ex_exec_flg = True
            FUNC123 = New formFUNC123
            FUNC123.Text = "Module Name"
            File_MODE = "Copy"
            FUNC123.ShowDialog()
            Ex_exec_flg = False
            command_mode = 0
        Else
            System.Windows.Forms.MessageBox.Show("Parameters are not set into NETIMPRESS." _
                                                & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", _
                                                "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Question)
        End If
    End Sub

    '**************************************************************
    '   Function Name       : mnuRoot_FileLoad_Click
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: File Load Menu click
    '
    '***************************************************************
    Public Sub mnuRoot_FileLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRoot_FileLoad.Click
        On Error Resume Next
        'ロックチェック
        If (command_mode <> 0) Then
            System.Windows.Forms.MessageBox.Show("Other command executing." _
                                            & vbCrLf & "NETIMPRESS is busy.", _
                                            "NETIMPRESS ERROR", MessageBoxButtons.OK, _
                                            MessageBoxIcon.Error)
            Exit Sub
        End If
        If (iEDIT = 0) Then
            ' This is the same as mnuFolder_FileLoad_Click, except that File_ACT is set before the
            ' file form is created; either way the global is in place before ShowDialog.
            command_mode = -1
            Dim nc_node As TreeNode = Nothing
            If GetNodeType(nc_node) = tvNODE_ROOT Then
                Ex_exec_flg = True
            End If
            File_ACT = "FUNC 43"
            File = New formFile
            File.ShowDialog()
            Ex_exec_flg = False
            command_mode = 0
        Else
            System.Windows.Forms.MessageBox.Show("Parameters are not set into NETIMPRESS." _
                                                & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", _
                                                "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Question)
        End If
    End Sub

    Public Sub mnuRoot_LoadYIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRoot_LoadYIM.Click
        ' Forwards to Remote's load button handler, as the folder menu's item does.
        Remote.Load_YIM_Button_Click(Remote.Load_YIM_Button, New System.EventArgs)
    End Sub

    Public Sub mnuRoot_SaveYIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRoot_SaveYIM.Click
        ' Forwards to Remote's save button handler, as the folder menu's item does.
        Remote.Save_YIM_Button_Click(Remote.Save_YIM_Button, New System.EventArgs)

    End Sub

    '**************************************************************
    '   Function Name       : mnuRoot_NI_FileLoad_Click
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: File Load Menu click
    '
    '***************************************************************
    Public Sub mnuRoot_NI_FileLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRoot_NI_FileLoad.Click
        On Error Resume Next

        'ロックチェック
        If (command_mode <> 0) Then
            System.Windows.Forms.MessageBox.Show("Other command executing." _
                                            & vbCrLf & "NETIMPRESS is busy.", _
                                            "NETIMPRESS ERROR", MessageBoxButtons.OK, _
                                            MessageBoxIcon.Error)
            Exit Sub
        End If
        If (iEDIT = 0) Then
            ' This is the same body as mnuRoot_FileLoad_Click, attached to the separate mnuRoot_NI
            ' menu. mnuMenu_Opening handles that menu's opening, but NodeMouseClick never assigns
            ' it as PopupMenu.
            command_mode = -1
            Dim nc_node As TreeNode = Nothing
            If GetNodeType(nc_node) = tvNODE_ROOT Then
                Ex_exec_flg = True
            End If
            File_ACT = "FUNC 43"
            File = New formFile
            File.ShowDialog()
            Ex_exec_flg = False
            command_mode = 0
        Else
            System.Windows.Forms.MessageBox.Show("Parameters are not set into NETIMPRESS." _
                                                & vbCrLf & "Push the ""OK""Button or ""Cancel""Button.", _
                                                "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Question)
        End If
    End Sub

    '**************************************************************
    '   Function Name       : Mnu_Enable
    '
    '   Parameters          : None
    '
    '   Return_Value        : None
    '
    '   Function_Discription: Pop up Menu Enable
    '
    '***************************************************************
    Private Sub Mnu_Enable()
        ' Every item of the three popup menus is switched on. mnuMenu_Opening then disables what
        ' does not apply, so this must run before those checks.
        mnuFolder_Select.Enabled = True
        mnuFolder_Create.Enabled = True
        mnuFolder_Delete.Enabled = True
        mnuFolder_Copy.Enabled = True
        mnuFolder_FileLoad.Enabled = True
        mnuFolder_LoadYIM.Enabled = True
        mnuFolder_SaveYIM.Enabled = True
        mnuFile_Purge.Enabled = True
        mnuFile_FileSave.Enabled = True
        mnuRoot_Create.Enabled = True
        mnuRoot_Copy.Enabled = True
        mnuRoot_FileLoad.Enabled = True
        mnuRoot_LoadYIM.Enabled = True
        mnuRoot_SaveYIM.Enabled = True
        mnuRoot_NI_FileLoad.Enabled = True
    End Sub

    ' プロパティ
    Public Property SelectedNode() As TreeNode
        Get
            ' Get and Set go straight to TreeView1.SelectedNode; setting Nothing clears the
            ' selection.
            Return Me.TreeView1.SelectedNode
        End Get
        Set(ByVal Value As TreeNode)
            Me.TreeView1.SelectedNode = Value
        End Set
    End Property

    ' ルートノード
    Public ReadOnly Property RootNode() As TreeNode
        Get
            ' The root is assumed to be at index 0. RootAdd clears the tree before adding it, so
            ' it is the only top-level node; on an empty tree this indexer throws
            ' ArgumentOutOfRangeException.
            Return Me.TreeView1.Nodes(0)
        End Get
    End Property

    ' 選択しているノードの親ノードを取得
    Public ReadOnly Property ParentNode() As TreeNode
        Get
            ' Returns Nothing for the root and throws NullReferenceException when nothing is
            ' selected.
            Return Me.TreeView1.SelectedNode.Parent
        End Get
    End Property

    ' ポップアップメニュー要素
    Public Property PopupMenu() As ContextMenuStrip
        Get
            ' NodeMouseClick shows a different menu for each node kind by replacing this
            ' ContextMenuStrip.
            Return Me.TreeView1.ContextMenuStrip
        End Get
        Set(ByVal Value As ContextMenuStrip)
            Me.TreeView1.ContextMenuStrip = Value
        End Set
    End Property

    ' ノードの有効化
    Public Property NodeEnabled() As Boolean
        Get
            ' Enables or disables the whole TreeView, not single nodes.
            Return Me.TreeView1.Enabled
        End Get
        Set(ByVal Value As Boolean)
            Me.TreeView1.Enabled = Value
        End Set
    End Property

    ' 初期化
    Public Sub Init()
        ' NodeSorter decides the order. With Sorted True, new nodes are inserted in that order,
        ' and ReDraw's Sort applies it again after changes.
        Me.TreeView1.TreeViewNodeSorter = New NodeSorter
        Me.TreeView1.Sorted = True
    End Sub

    ' 全てのノードをクリア
    Public Sub Clear()
        ' This removes the root too, so RootNode cannot be used until RootAdd runs again.
        Me.TreeView1.Nodes.Clear()
    End Sub

    '**************************************************************
    '   Function Name       : NodeClear
    '
    '   Parameters          : TreeNode,Integer
    '
    '   Return_Value        : None
    '
    '   Function_Discription: Delete child nodes
    '
    '***************************************************************
    ' 子ノードを削除
    Public Sub NodeClear(ByRef parent As TreeNode, Optional ByVal type As Integer = tvNode_ALL)
        ' Only direct children of parent are touched; their own children go with them. tvNode_ALL,
        ' the default, clears all children in one call. Any other value removes just the children
        ' GetNodeType reports as that type: tvNODE_FILE drops files but keeps folders, and
        ' tvNODE_ROOTFILE removes nothing.
        Dim nodes As TreeNodeCollection
        Dim wk_node As TreeNode
        Dim i As Integer

        ' 全てのノードを削除するなら
        If type = tvNode_ALL Then
            ' 全てのノードを削除
            parent.Nodes.Clear()
            Exit Sub
        End If

        ' 子ノード削除
        nodes = parent.Nodes
        ' The loop walks from the end so that a removal does not shift the indexes still to be
        ' visited; walking forward would skip the node after each one removed.
        For i = nodes.Count - 1 To 0 Step -1
            wk_node = nodes(i)
            If GetNodeType(wk_node) = type Then
                nodes.Remove(wk_node)
            End If
        Next i
    End Sub

    ' ツリーの再表示
    Public Sub ReDraw()
        ' Sort applies the NodeSorter again at every level, then Refresh repaints; call this after
        ' renaming or adding many nodes.
        Me.TreeView1.Sort()
        Me.TreeView1.Refresh()
    End Sub

    ' コントロールにフォーカス設定
    Public Sub SetFocus()
        Me.TreeView1.Focus()
    End Sub

    '**************************************************************
    '   Function Name       : GetNodeType
    '
    '   Parameters          : TreeNode
    '
    '   Return_Value        : Integer
    '
    '   Function_Discription: Get Treeview Node Type
    '
    '***************************************************************
    ' ノードのタイプを取得
    Public Function GetNodeType(Optional ByRef node As TreeNode = Nothing) As Integer
        ' Because node is ByRef, passing a variable that holds Nothing writes the selected node
        ' back into it. With no argument and no selection, the result is tvNODE_ERROR.
        Dim type As Integer = tvNODE_ERROR

        ' ノードポインタがなければ
        If IsNothing(node) Then
            ' 選択しているノードを使用
            node = Me.SelectedNode
        End If

        ' ノードポインタがなければ
        If IsNothing(node) Then
            ' エラー終了
            Return type
        End If

        ' The order of tests matters: the exact key "R" wins, then the file image, and anything
        ' else counts as a folder, even with an unknown key. For example, key "D_R1-2-0" with
        ' image "text" gives tvNODE_FILE, and key "D_R1-2" with image "close" gives tvNODE_FOLDER.
        If node.Name = _C_ROOT_NAME Then
            type = tvNODE_ROOT
        ElseIf node.ImageKey = _C_FILE_CLOSE Then
            type = tvNODE_FILE
        Else
            type = tvNODE_FOLDER
        End If
        Return type
    End Function

    '**************************************************************
    '   Function Name       : GetFileType
    '
    '   Parameters          : TreeNode
    '
    '   Return_Value        : Integer
    '
    '   Function_Discription: Get File Type
    '
    '***************************************************************
    ' ノードのタイプを取得(検索で追加されたものも含む)
    Public Function GetFileType(Optional ByRef node As TreeNode = Nothing) As Integer
        ' This also falls back ByRef to the selected node. Non-files (the root, folders, no
        ' selection) return tvNODE_ERROR before the key is examined.
        Dim type As Integer = tvNODE_ERROR
        Dim wk As String

        ' ノードポインタがなければ
        If IsNothing(node) Then
            ' 選択しているノードを使用
            node = Me.SelectedNode
        End If

        ' 対象がファイルでなければ
        If GetNodeType(node) <> tvNODE_FILE Then
            Return type
        End If

        ' 種別を判定
        wk = Strings.Left(node.Name, 1)
        ' Only the first letter of the key decides. FileAdd gives a file in a folder a key such as
        ' "D_R1-2-0" (the folder key plus a hyphen), so "D" means a file inside a folder
        ' (tvNODE_FILE). "F" from FileAdd under the root and "R" from SearchAdd both mean a
        ' root-level file (tvNODE_ROOTFILE), and any other letter returns tvNODE_ERROR.
        If wk = Strings.Left(_C_FOLDER_NAME, 1) Then
            type = tvNODE_FILE
        ElseIf wk = Strings.Left(_C_FILE_NAME, 1) Then
            type = tvNODE_ROOTFILE
        ElseIf wk = Strings.Left(_C_SEARCH_NAME, 1) Then
            type = tvNODE_ROOTFILE
        Else
            Return type
        End If
        Return type
    End Function

    ' ルート追加
    Public Function RootAdd(ByVal text As String) As TreeNode
        ' Clearing first keeps a single top-level node, which RootNode depends on when it reads
        ' index 0. The key _C_ROOT_NAME is what makes GetNodeType report tvNODE_ROOT.
        Dim node As TreeNode = Nothing

        ' 全てのノードをクリア
        Clear()
        ' ルートノード追加
        node = Me.TreeView1.Nodes.Add(_C_ROOT_NAME, text, _C_ROOT_OPEN, _C_ROOT_CLOSE)
        Return node
    End Function

    '**************************************************************
    '   Function Name       : SearchAdd
    '
    '   Parameters          : String
    '
    '   Return_Value        : TreeNode
    '
    '   Function_Discription: Add Treeview Node by Find
    '
    '***************************************************************
    ' 検索結果のファイル追加
    Public Function SearchAdd(ByVal text As String) As TreeNode
        ' Search results go directly under the root and share numbering with root-level files,
        ' because GetMaxNumber counts every file-typed child. For example, children "F_R1-0",
        ' "F_R1-2" and "R-3" give a maximum of 3 and the new key "R-4"; with no files the first
        ' key is "R-0". Str puts a space before a non-negative number, which Trim removes.
        Dim nodes As TreeNodeCollection
        Dim node As TreeNode = Nothing
        Dim num As Integer

        ' ノードコレクション取得
        nodes = Me.RootNode.Nodes

        ' 既存ノードの最大値を取得
        num = GetMaxNumber(nodes, tvNODE_FILE)

        ' ノード追加
        node = nodes.Add(_C_SEARCH_NAME & Trim(Str(num + 1)), text, _C_FILE_CLOSE, _C_FILE_CLOSE)

        Return node
    End Function

    '**************************************************************
    '   Function Name       : FolderAdd
    '
    '   Parameters          : String
    '
    '   Return_Value        : TreeNode
    '
    '   Function_Discription: Add Folder
    '
    '***************************************************************
    ' フォルダー追加
    Public Function FolderAdd(ByVal text As String) As TreeNode
        ' Folders are only ever added directly under the root. Numbering counts only folder
        ' children, so "D_R1-0" and "D_R1-1" lead to "D_R1-2". The text is not checked against
        ' existing folders, so with duplicates GetFolderNode returns the first match.
        Dim nodes As TreeNodeCollection
        Dim node As TreeNode = Nothing
        Dim num As Integer

        ' ノードコレクション取得
        nodes = Me.RootNode.Nodes

        ' 既存ノードの最大値を取得
        num = GetMaxNumber(nodes, tvNODE_FOLDER)

        ' ノード追加
        node = nodes.Add(_C_FOLDER_NAME & Trim(Str(num + 1)), text, _C_FOLDER_CLOSE, _C_FOLDER_OPEN)

        Return node

    End Function

    ' フォルダー削除
    Public Function FolderDel(ByVal text As String) As Boolean
        ' Finds the folder by case-insensitive text and removes it together with its files. When
        ' no folder matches, it returns False and changes nothing.
        Dim ret As Boolean = False
        Dim node As TreeNode

        ' 指定されたノードを取得
        node = GetFolderNode(text)
        If IsNothing(node) Then
            Return ret
        End If
        ' ノード削除
        Me.RootNode.Nodes.Remove(node)

        ret = True
        Return ret
    End Function

    '**************************************************************
    '   Function Name       : GetFolderNode
    '
    '   Parameters          : String
    '
    '   Return_Value        : TreeNode
    '
    '   Function_Discription: Get Treeview Node
    '
    '***************************************************************
    ' 指定されたノードを検索(設定されてない場合=Nothing)
    Public Function GetFolderNode(ByVal text As String) As TreeNode
        ' Only the root's direct children are searched, and non-folders are skipped, so a
        ' root-level file with the same text is never returned. Both sides are uppercased, so
        ' "abc" matches "ABC", and the first match wins.
        Dim nodes As TreeNodeCollection
        Dim node As TreeNode, wk_node As TreeNode = Nothing

        ' ノードポインタがなければ
        If IsNothing(Me.RootNode) Then
            Return wk_node
        End If

        ' ノードコレクション取得
        nodes = Me.RootNode.Nodes

        ' 指定されたノードを検索
        For Each node In nodes
            ' フォルダー以外なら
            If GetNodeType(node) <> tvNODE_FOLDER Then
                ' 次へ
                Continue For
            End If
            ' 名前が一致すれば
            If UCase(node.Text) = UCase(text) Then
                wk_node = node
                Exit For
            End If
        Next node
        Return wk_node
    End Function

    ' ファイル追加
    Public Function FileAdd(ByVal parent As TreeNode, ByVal text As String) As TreeNode
        ' The new key extends the parent's key so GetFileType can tell where the file lives. Under
        ' the root it is "F_R1-" plus a number; under folder "D_R1-2" it is "D_R1-2-" plus a
        ' number, for example "D_R1-2-0" when the folder has no files yet. parent must not be
        ' Nothing, because parent.Nodes is read first.
        Dim nodes As TreeNodeCollection
        Dim node As TreeNode = Nothing
        Dim rep As String
        Dim num As Integer

        ' ノードコレクション取得
        nodes = parent.Nodes

        ' 既存ノードの最大値を取得
        num = GetMaxNumber(nodes, tvNODE_FILE)

        ' キー選択
        If GetNodeType(parent) = tvNODE_ROOT Then
            ' ルートの下
            rep = _C_FILE_NAME
        Else
            ' 親の下
            rep = parent.Name & "-"
        End If

        ' ノード追加
        node = nodes.Add(rep & Trim(Str(num + 1)), text, _C_FILE_CLOSE, _C_FILE_CLOSE)

        Return node

    End Function

    ' ファイル削除
    Public Function FileDel(ByVal parent As TreeNode, ByVal text As String) As Boolean
        ' Removal goes through node.Parent, which is the parent passed in, because GetFileNode
        ' searches only that node's direct children. Returns False when no file matches.
        Dim ret As Boolean = False
        Dim node As TreeNode

        ' 指定されたノードを取得
        node = GetFileNode(parent, text)
        If IsNothing(node) Then
            Return ret
        End If
        ' ノード削除
        node.Parent.Nodes.Remove(node)

        ret = True
        Return ret
    End Function

    ' ファイルの拾い出し
    Public Function GetFileNode(ByVal parent As TreeNode, ByVal text As String) As TreeNode
        ' Returns Nothing for a Nothing parent or when nothing matches. As in GetFolderNode, the
        ' comparison ignores case, only file-typed children are considered, and the first match
        ' wins.
        Dim nodes As TreeNodeCollection
        Dim node As TreeNode, wk_node As TreeNode = Nothing

        ' ノードポインタがなければ
        If IsNothing(parent) Then
            Return wk_node
        End If

        ' ノードコレクション取得
        nodes = parent.Nodes

        ' 指定されたノードを検索
        For Each node In nodes
            ' ファイル以外なら
            If GetNodeType(node) <> tvNODE_FILE Then
                ' 次へ
                Continue For
            End If
            ' 名前が一致すれば
            If UCase(node.Text) = UCase(text) Then
                wk_node = node
                Exit For
            End If
        Next node
        Return wk_node
    End Function

    '**************************************************************
    '   Function Name       : GetMaxNumber
    '
    '   Parameters          : TreeNodeCollection, Integer
    '
    '   Return_Value        : Integer
    '
    '   Function_Discription: Get Max Node Number
    '
    '***************************************************************
    ' 要素の最大値を取得
    Private Function GetMaxNumber(ByVal nodes As TreeNodeCollection, ByVal type As Integer) As Integer
        ' The result is -1 when the collection is Nothing or holds no node of the given type, so a
        ' caller's num + 1 starts numbering at 0. The type test goes through GetNodeType, so
        ' tvNODE_FILE counts keys starting D, F and R alike. Only the digits after the last hyphen
        ' count: "D_R1-2-5" yields 5, not 2.
        Dim key As String, wk_str As String
        Dim pos As Integer, wk As Integer
        Dim num As Integer = -1
        Dim node As TreeNode

        ' コントロールに設定されていなければ
        If IsNothing(nodes) Then
            Return num
        End If

        ' コントロール内のノードから取得
        For Each node In nodes
            ' ノードが対象外なら
            If GetNodeType(node) <> type Then
                ' 次へ
                Continue For
            End If

            ' キー取得
            key = node.Name
            ' 数字部分を認識する
            pos = InStrRev(key, "-")
            ' InStrRev returns 0 when there is no hyphen, and such keys are skipped. For "R-12",
            ' pos is 2 and Mid from pos + 1 gives "12"; a non-numeric tail would make CInt throw.
            If pos > 0 Then
                wk_str = Mid(key, pos + 1)
                wk = CInt(Trim(wk_str))
                ' 現在の値より大きければ
                If wk > num Then
                    num = wk
                End If
            End If
        Next node

        Return num
    End Function

    Private Sub TreeView1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragOver

        ' An effect of None means this drag is not accepted here, so no node is highlighted.
        If e.Effect = DragDropEffects.None Then
            Return
        End If

        Dim tree As TreeView = DirectCast(sender, TreeView)
        ' e.X and e.Y are screen coordinates, hence PointToClient before GetNodeAt. Hovering
        ' selects the node under the pointer, which moves SelectedNode and with it what
        ' GetNodeType and the menu handlers act on.
        Dim node As TreeNode = tree.GetNodeAt(tree.PointToClient(New Point(e.X, e.Y)))

        If node IsNot Nothing Then
            If Not node.IsSelected Then
                tree.SelectedNode = node
            End If
        Else
            ' Over empty space the effect is set back to All, so a drop is still allowed there.
            e.Effect = DragDropEffects.All
        End If


    End Sub

    ''' <summary>
    ''' Walks up from childNode one Parent at a time and returns True as soon as parentNode is
    ''' reached, so any ancestor counts, not just the direct parent. It returns False on reaching a
    ''' top-level node: for root, folder and file, IsChildNode(root, file) is True and
    ''' IsChildNode(file, root) is False.
    ''' </summary>
    Private Shared Function IsChildNode(ByVal parentNode As TreeNode, ByVal childNode As TreeNode) As Boolean
        If childNode.Parent Is parentNode Then
            Return True
        Else
            If childNode.Parent IsNot Nothing Then
                Return IsChildNode(parentNode, childNode.Parent)
            End If
        End If
        Return False
    End Function

    Private Sub TreeView1_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeView1.ItemDrag
        Dim FileName As String

        Dim UpFileNameEx As String
        Dim nextTarget As Boolean = False
        ' ExeFullName first holds the running assembly's location only so its drive can be taken
        ' below; later it is reused for the path offered to the drop target.
        Dim ExeFullName As String = System.Reflection.Assembly.GetExecutingAssembly().Location 'APPEXEのパス
        ' GetPathFromNode joins node texts from the root down with backslashes: root "A", folder
        ' "B" and file "x.bin" give "A\B\x.bin".
        Dim FilePath As String = GetPathFromNode(e.Item) 'ドラッグアンドドロップ元のパス
        Dim DirName As String

        FileName = FilePath
        Dim Slash As Integer '「\」の位置
        Dim SelectedFileLevel As Integer 'ドラッグアンドドロップ元のファイル階層数

        ' The first two characters of the assembly path give the drive, for example "C:" from
        ' "C:\App\app.exe", so the cache folder is "C:\Temp" on the program's drive.
        Dim SystemDrive As String = ExeFullName.Substring(0, 2) 'APPEXEの入っているドライブ
        Dim CacheCurFolder As String = SystemDrive & "\Temp" 'キャッシュ用フォルダ - なければ作る
        Dim CreateTemp As Boolean = False 'キャッシュ用フォルダを作成したか

        SelectedFileLevel = 0
        ' One leading segment is stripped per backslash and counted: "A\B\x.bin" gives level 2 and
        ' FileName "x.bin". Level 1 means the dragged item sits directly under the root, and level
        ' 0 means the root itself.
        Do While nextTarget = False

            Slash = FileName.IndexOf("\") + 1 'UpFilePathのスラッシュ位置
            If Slash <> 0 Then
                SelectedFileLevel = SelectedFileLevel + 1 'ドラッグアンドドロップ元のファイルレベル
                FileName = FileName.Remove(0, Slash)
            Else
                nextTarget = True
            End If

        Loop

        ' A node whose last segment is exactly this name is not dragged; the handler only resets
        ' the cursor and enabled state and leaves.
        If FileName = "AFM700" Then
            Cursor = Cursors.Default
            Enabled = True
            Remote.Enabled = True
            Exit Sub
        End If

        Try
            ' UpFilePath and CachePath are globals because TreeView1_QueryContinueDrag, which runs
            ' during DoDragDrop, needs them to produce the file when the drop happens.
            UpFilePath = FileName 'Clickしたファイル名(拡張子付き) - グローバル
            UpFileNameEx = System.IO.Path.GetExtension(FileName) 'フルパスから取得
            ' The extension test is an exact string comparison with ".YIM"; every other name takes
            ' the second branch.
            If UpFileNameEx = ".YIM" Then

                If System.IO.Directory.Exists(CacheCurFolder) Then ' Temp フォルダが存在すれば
                Else
                    System.IO.Directory.CreateDirectory(CacheCurFolder)
                    CreateTemp = True
                End If
                'Temp\CopyFolder フォルダ作成
                DirName = CacheCurFolder + "\Copy"
                ' CreateDirectory does nothing if the folder already exists, so Copy may still
                ' hold files from an earlier drag until the deletion after this drag.
                System.IO.Directory.CreateDirectory(DirName)
                'Temp\CopyFolder\ファイル名
                ExeFullName = DirName & "\" & UpFilePath
                CachePath = ExeFullName

                ' The FileDrop data only names a path under Temp\Copy. The file itself is produced
                ' in TreeView1_QueryContinueDrag once the drop is decided.
                Dim FileGroup() As String = {ExeFullName}

                Dim data As DataObject = New DataObject(DataFormats.FileDrop, FileGroup)
                Dim d_effect As DragDropEffects = DragDropEffects.Copy

                ' The tree form and Remote are disabled because DoDragDrop blocks here, pumping
                ' messages, until the drop or cancel; both are enabled again afterwards.
                Enabled = False
                Remote.Enabled = False
                Cursor = Cursors.WaitCursor

                TreeView1.DoDragDrop(data, d_effect)

                ' Only the Copy folder is removed, recursively, in this branch; Temp is kept.
                If System.IO.Directory.Exists(DirName) Then
                    System.IO.Directory.Delete(DirName, True)
                End If

                Cursor = Cursors.Default
                Enabled = True
                Remote.Enabled = True
            Else
                If System.IO.Directory.Exists(CacheCurFolder) Then
                Else
                    Dim di As System.IO.DirectoryInfo = System.IO.Directory.CreateDirectory(CacheCurFolder)
                    System.IO.Directory.CreateDirectory(CacheCurFolder)
                    CreateTemp = True
                End If
                DirName = CacheCurFolder + "\Copy"
                ' Here CachePath holds the folder, not a file path as in the .YIM branch.
                CachePath = DirName

                '階層オーバー対応 - ドラッグアンドドロップ時のメッセージ表示なし
                If SelectedFileLevel = 1 Then
                    Ex_exec_flg = True
                End If

                File_ACT = "FUNC 44"
                ' The save-file form's SavePath and Text1 are filled before the drag.
                ' TreeView1_QueryContinueDrag calls File_RW_Click on that same form when the drop
                ' happens.
                NETIMPRESSFile.SavePath.Text = DirName
                NETIMPRESSFile.Text1.Text = FileName

                Cursor = Cursors.WaitCursor
                If Not System.IO.Directory.Exists(DirName) Then
                    System.IO.Directory.CreateDirectory(DirName)
                End If

                ' The offered path is Temp\Copy\<name>, matching the SavePath and Text1 set above.
                ExeFullName = DirName & "\" & FileName

                Dim FileGroup() As String = {ExeFullName}

                Dim data As DataObject = New DataObject(DataFormats.FileDrop, FileGroup)
                Dim d_effect As DragDropEffects = DragDropEffects.Copy

                Enabled = False
                Remote.Enabled = False
                TreeView1.DoDragDrop(data, d_effect)

                ' After the drag, Copy is removed, and so is Temp if this handler created it; a
                ' Temp folder that existed before is left in place.
                If System.IO.Directory.Exists(DirName) Then
                    System.IO.Directory.Delete(DirName, True)
                End If
                If CreateTemp = True Then
                    System.IO.Directory.Delete(CacheCurFolder, True)
                    CreateTemp = False
                End If

                Cursor = Cursors.Default
                Enabled = True
                Remote.Enabled = True
            End If
        Catch ex As Exception
            ' Any exception restores the cursor and the enabled state of both forms and shows its
            ' message, so a failed drag does not leave the UI locked.
            Cursor = Cursors.Default
            Enabled = True
            Remote.Enabled = True
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' ノードから対象のパスを取得する。
    ''' </summary>
    ''' <param name="node">ノード</param>
    ''' <returns>ディレクトリパス</returns>
    Private Function GetPathFromNode(ByVal node As TreeNode) As String
        ' Recursion ends at the top-level node, whose text starts the path, and Path.Combine adds
        ' a backslash between levels. A node text that is itself a rooted path would replace
        ' everything before it, as Path.Combine does.
        If node.Parent Is Nothing Then
            Return node.Text
        End If
        Return System.IO.Path.Combine(GetPathFromNode(node.Parent), node.Text)
    End Function

    Private Sub TreeView1_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles TreeView1.QueryContinueDrag
        ' This handler fires repeatedly during the drag but acts only when the drag ends in a
        ' drop. .YIM items go through FB8_Command with the name and cache path that ItemDrag
        ' saved; its return value is held only locally. Other files go through File_RW_Click,
        ' which uses the form fields set in ItemDrag.
        If e.Action = DragAction.Drop Then
            Dim UpFileNameEx As String
            UpFileNameEx = System.IO.Path.GetExtension(UpFilePath)
            If UpFileNameEx = ".YIM" Then
                Dim FloppyStatus As String = NETIMPRESSFile.FB8_Command(UpFilePath, CachePath)
            Else
                NETIMPRESSFile.File_RW_Click(Nothing, New System.EventArgs)
            End If
        End If

    End Sub

    Private Sub TreeView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragDrop

        ' Data that is not a FileDrop list makes GetData return Nothing, and the drop is ignored.
        Dim dropFiles As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        If dropFiles Is Nothing Then Exit Sub
        Dim Filecount As Integer = dropFiles.Length
        Dim ExtractExt As String
        Dim YIMFileCount As Integer = 0
        Dim Bundlecount As Integer = 0
        Dim func_rt As Short

        Dim i As Integer
        ' Every dropped path is classified before anything runs. No extension rejects the whole
        ' drop, and ".YIM" counts as a YIM item whether it is a file or a folder. Anything else
        ' counts as a bundle file unless it is an existing directory, which also rejects the drop.
        ' So "data.bin" is a bundle, "Setup.YIM" a YIM item, and "folder" is refused.
        For i = 0 To Filecount - 1
            ExtractExt = System.IO.Path.GetExtension(dropFiles(i))
            If ExtractExt = "" Then
                MessageBox.Show("This drop folder is not eligible", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If ExtractExt = ".YIM" Then
                YIMFileCount = YIMFileCount + 1
            Else
                If System.IO.Directory.Exists(dropFiles(i).ToString) = False Then
                    Bundlecount = Bundlecount + 1
                Else
                    MessageBox.Show("This drop folder is not eligible", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If
        Next

        ' Mixing YIM items and bundle files is refused. Each branch below therefore runs only when
        ' the other count is zero, so its loop can index dropFiles from 0 to its own count minus
        ' one and see only entries of its own kind.
        If YIMFileCount > 0 And Bundlecount > 0 Then
            MessageBox.Show("YIM Folder and Bundle File are Selected", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf YIMFileCount > 0 Then
            Enabled = False
            Remote.Enabled = False
            File_ACT = "FUNC B7"
            ' With iEDIT = 1 during the imports, the menu handlers refuse with their parameter
            ' message; File_ACT and iEDIT are reset afterwards. funcB7_folder is the global handed
            ' to FUNCB7_EXECUTE2 for each item, and a failing return does not stop the loop.
            iEDIT = 1
            For i = 0 To YIMFileCount - 1
                funcB7_folder = dropFiles(i).ToString
                func_rt = File.FUNCB7_EXECUTE2()
                If func_rt = 1 Then
                End If
            Next
            File_ACT = ""
            iEDIT = 0
            Enabled = True
            Remote.Enabled = True
        Else
            Dim modulename As String = ""
            ' The drop point is in screen coordinates, so it is converted before HitTest. A drop
            ' on empty space, with no node hit, does nothing.
            Dim pt As Point = TreeView1.PointToClient(New Point(e.X, e.Y))
            Dim info As TreeViewHitTestInfo = TreeView1.HitTest(pt.X, pt.Y)

            If Not info.Node Is Nothing Then 'ノードを掴む
                Dim node As TreeNode = info.Node

                ' Node.Level counts from 0 at the root: level 0 is the root, level 1 its direct
                ' children, and level 2 and deeper anything inside those.
                If node.Level > 1 Then '第３階層目にドラッグアンドドロップ時→”Copy”実行
                    Ex_exec_flg = False
                    Enabled = False
                    Remote.Enabled = False
                    For i = 0 To Bundlecount - 1
                        ' Each import sets command_mode to -1 and then spins with DoEvents until
                        ' it is back at 0, so files run one at a time. A return other than 1
                        ' reports the file and skips the rest.
                        command_mode = -1

                        func43_file = dropFiles(i).ToString
                        func_rt = File.FUNC43_EXECUTE2()
                        If func_rt = 1 Then
                        Else
                            MessageBox.Show("ERROR" & func43_file, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit For
                        End If
                        Do While command_mode <> 0
                            Application.DoEvents()
                        Loop
                    Next i
                    Enabled = True
                    Remote.Enabled = True
                ElseIf node.Level = 1 Then
                    ' Only a level-1 node whose text contains ".YIM" after its first character is
                    ' treated as a module to switch to; IndexOf > 0 excludes a match at position
                    ' 0.
                    If node.Text.IndexOf(".YIM") > 0 Then '.YIM文字列が含まれている場合
                        ' The module that is current now is saved so it can be selected again
                        ' after the imports.
                        modulename = Remote.Get_Cmodule() '現在のモジュールの取得
                        If node.Text <> modulename Then 'ノードが現在のモジュール名と不一致の場合
                            Enabled = False
                            Remote.Enabled = False
                            Remote.Key_onoff(0)
                            command_mode = -1

                            Ex_exec_flg = True
                            FUNC123.filename.Text = node.Text
                            FUNC123.MODE.Text = "Select"
                            FUNC123.FL_OK_Click(Nothing, New System.EventArgs)

                            ' Blocks until Remote reports the dropped-on module as current or the
                            ' select has ended (EVENT_STATUS 31 is over), so the imports below start
                            ' only after the switch. A select that failed imports nothing.
                            Do While node.Text <> Remote.Get_Cmodule() And EVENT_STATUS = 31
                                Application.DoEvents()
                            Loop
                            System.Threading.Thread.Sleep(5)
                            Ex_exec_flg = False
                            If node.Text <> Remote.Get_Cmodule() Then Bundlecount = 0

                            For i = 0 To Bundlecount - 1
                                command_mode = -1

                                func43_file = dropFiles(i).ToString
                                func_rt = File.FUNC43_EXECUTE2()
                                If func_rt = 1 Then
                                Else
                                    MessageBox.Show("ERROR" & func43_file)
                                    Exit For
                                End If
                                Do While command_mode <> 0
                                    Application.DoEvents()
                                Loop
                                System.Threading.Thread.Sleep(5)
                            Next i

                            ' Selects the module that was current before the drop, then waits
                            ' until Remote reports it again or the select has ended.
                            command_mode = -1
                            Ex_exec_flg = True
                            FUNC123.filename.Text = modulename
                            FUNC123.MODE.Text = "Select"
                            FUNC123.FL_OK_Click(Nothing, New System.EventArgs)

                            Do While modulename <> Remote.Get_Cmodule() And EVENT_STATUS = 31
                                Application.DoEvents()
                            Loop
                            Ex_exec_flg = False

                            Enabled = True
                            Remote.Enabled = True
                            Remote.Key_onoff(1)
                            ' command_mode is cleared only here, after the switch back, so other
                            ' commands stay locked out for the whole select, import and reselect
                            ' sequence.
                            command_mode = 0

                        Else
                            'モジュールの変更がなければファイルインポートのみ実行
                            Ex_exec_flg = False
                            Enabled = False
                            Remote.Enabled = False
                            For i = 0 To Bundlecount - 1
                                command_mode = -1

                                func43_file = dropFiles(i).ToString
                                func_rt = File.FUNC43_EXECUTE2()
                                If func_rt = 1 Then
                                Else
                                    MessageBox.Show("ERROR" & func43_file)
                                    Exit For
                                End If
                                Do While command_mode <> 0
                                    Application.DoEvents()
                                Loop
                            Next i
                            Enabled = True
                            Remote.Enabled = True
                        End If
                    Else
                        ' A level-1 node without ".YIM" in its text imports the files with
                        ' Ex_exec_flg True and Remote's keys locked for the whole loop.
                        Remote.Key_onoff(0)

                        Ex_exec_flg = True
                        Enabled = False
                        Remote.Enabled = False
                        For i = 0 To Bundlecount - 1
                            command_mode = -1

                            func43_file = dropFiles(i).ToString
                            func_rt = File.FUNC43_EXECUTE2()
                            If func_rt = 1 Then
                            Else
                                MessageBox.Show("ERROR" & func43_file)
                                Exit For
                            End If
                            Do While command_mode <> 0
                                Application.DoEvents()

                            Loop

                        Next i
                        Enabled = True
                        Remote.Enabled = True
                        Remote.Key_onoff(1)
                    End If
                Else
                    ' A drop on the root itself takes the same path: Ex_exec_flg True, keys
                    ' locked, and imports run in sequence.
                    Ex_exec_flg = True
                    Remote.Key_onoff(0)
                    Enabled = False
                    Remote.Enabled = False
                    For i = 0 To Bundlecount - 1
                        command_mode = -1

                        func43_file = dropFiles(i).ToString
                        func_rt = File.FUNC43_EXECUTE2()
                        If func_rt = 1 Then
                        Else
                            MessageBox.Show("ERROR" & func43_file)
                            Exit For

                        End If
                        Do While command_mode <> 0
                            Application.DoEvents()
                        Loop
                    Next i

                    Remote.Key_onoff(1)
                    Enabled = True
                    Remote.Enabled = True
                End If
            End If
        End If

    End Sub

    Private Sub TreeView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragEnter
        ' Every drag that enters the tree is accepted with all effects. Filtering happens later in
        ' TreeView1_DragDrop, and TreeView1_DragOver keeps this effect.
        e.Effect = DragDropEffects.All
    End Sub

End Class

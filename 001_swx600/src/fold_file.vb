''' <summary>
''' Filters names by wildcard pattern, fills the frmTreeView tree from the list boxes on the Remote
''' form, sorts string arrays and runs a format command on the device. Folder and file names come
''' from the func_c00_fold and func_c00_file arrays or from the M_list, R_list and PC_file items.
''' They are matched with the Like operator and passed to RootAdd, FolderAdd, FileAdd or SearchAdd,
''' and each tree fill ends with ReDraw. SD_Format_Cmd works through the shared globals
''' command_mode, exchange_flg, Connect_Mode_CheckIP, tout_err_msg and command_err.
''' </summary>
Module fold_file
    Public Function fold_file_get(ByRef musk_data As String) As String

        Dim fold_musk As String
        Dim inx, inx_pos As Short
        Dim work_data, out_fold, out_file As String

        ' An empty mask becomes "*" so every name matches. Otherwise "[" and "#" are wrapped in
        ' brackets because Like treats "[" as the start of a character list and "#" as any digit.
        ' For example, "a#[1" becomes "a[#][[]1" and matches only that literal text, while "?" and
        ' "*" stay wildcards.
        If (musk_data = "") Then
            fold_musk = "*"
        Else
            fold_musk = ""
            inx_pos = Len(musk_data)
            For inx = 1 To inx_pos
                work_data = Mid(musk_data, inx, 1)
                Select Case work_data
                    Case "["
                        fold_musk = fold_musk & "[[]"
                    Case "#"
                        fold_musk = fold_musk & "[#]"
                    Case Else
                        fold_musk = fold_musk & Mid(musk_data, inx, 1)
                End Select
            Next
        End If
        out_fold = ""
        ' Entries are read until the first empty one or until all 2048 slots are checked. Both
        ' sides are upper-cased so the match ignores case, and matches are joined with "/".
        For inx = 0 To 2047
            If (func_c00_fold(inx) = "") Then
                Exit For
            Else
                If (UCase(func_c00_fold(inx)) Like UCase(fold_musk)) Then
                    If (out_fold <> "") Then
                        out_fold = out_fold & "/"    'Dilimeter code
                    End If
                    out_fold = out_fold & func_c00_fold(inx)   '20180510 fix ctrl
                End If
            End If
        Next

        out_file = ""
        For inx = 0 To 2047
            If (func_c00_file(inx) = "") Then
                Exit For
            Else
                If (UCase(func_c00_file(inx)) Like UCase(fold_musk)) Then
                    If (out_file <> "") Then
                        out_file = out_file & "/"    'Dilimeter code
                    End If
                    out_file = out_file & func_c00_file(inx)   '20180510 fix ctrl
                End If
            End If
        Next

        ' Folders and files are separated by "//". For example, folders A and B with file x give
        ' "A/B//x", and with no matches the result is just "//".
        Return out_fold & "//" & out_file
    End Function
    ''' <summary>
    ''' MODE 0 filters the M_list folders by FindData and adds every R_list file under the root. Any
    ''' other MODE adds every folder and filters the files instead. Errors are skipped silently
    ''' because of Resume Next.
    ''' </summary>
    Public Sub Find_FileFolder_SI(ByRef MODE As Short, ByRef FindData As String)
        On Error Resume Next
        Dim i As Short
        Dim j As Short
        Dim RootNode As TreeNode
        Dim ParentNode As TreeNode
        frmTreeView.Cursor = System.Windows.Forms.Cursors.WaitCursor
        RootNode = frmTreeView.RootAdd("AFM700")
        If (MODE = 0) Then
            For i = 0 To (Remote.M_list.Items.Count - 1)   '20180109
                ' The folder equal to C_module text is added even when it fails the pattern, so
                ' the current module stays in the tree.
                If (Remote.M_list.Items.Item(i).ToString Like FindData) Or (Remote.M_list.Items.Item(i).ToString = Remote.C_module.Text) Then
                    frmTreeView.FolderAdd(Remote.M_list.Items.Item(i).ToString)
                End If
            Next
            For i = 0 To (Remote.R_list.Items.Count - 1)
                frmTreeView.FileAdd(RootNode, Remote.R_list.Items.Item(i).ToString)
            Next
        Else
            For i = 0 To (Remote.M_list.Items.Count - 1)    '20180109
                frmTreeView.FolderAdd(Remote.M_list.Items.Item(i).ToString)
            Next
            For i = 0 To (Remote.R_list.Items.Count - 1)
                If (Remote.R_list.Items.Item(i).ToString Like FindData) Then
                    frmTreeView.FileAdd(RootNode, Remote.R_list.Items.Item(i).ToString)
                End If
            Next
        End If
        '------------------------------------------------------------
        If (Remote.C_module.Text <> "") Then
            ' The current module's folder node is coloured red and selected, then the click
            ' handler is called as a single left click so the tree reacts as if the user had
            ' clicked it. The PC_file entries are then added under that node.
            ParentNode = frmTreeView.GetFolderNode(Remote.C_module.Text)
            ParentNode.ForeColor = System.Drawing.Color.Red
            If (Not IsNothing(ParentNode)) Then
                frmTreeView.SelectedNode = ParentNode
                frmTreeView.TreeView1_NodeMouseClick(Nothing, New Windows.Forms.TreeNodeMouseClickEventArgs(ParentNode, MouseButtons.Left, 1, 0, 0))  '20180203 add
                '-----------------------------------------------------
                For j = 0 To (Remote.PC_file.Items.Count - 1)
                    frmTreeView.FileAdd(ParentNode, Remote.PC_file.Items.Item(j).ToString)
                Next
                ParentNode.EnsureVisible()
            End If
        Else
            ' With no current module, each child of the root is made visible so the top level
            ' shows.
            For i = 0 To RootNode.Nodes.Count
                ParentNode = RootNode.Nodes.Item(i)
                ParentNode.EnsureVisible()
            Next
        End If

        frmTreeView.ReDraw()    'tvw model select time redraw
        frmTreeView.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' PC_file names matching FindData go to SearchAdd here, whereas Find_FileFolder_N adds them
    ''' with FileAdd under the root.
    ''' </summary>
    Public Sub Find_FileFolder_P(ByRef FindData As String)
        On Error Resume Next
        Dim i As Short
        Dim RootNode As TreeNode
        frmTreeView.Cursor = System.Windows.Forms.Cursors.WaitCursor
        RootNode = frmTreeView.RootAdd("AFM700")

        For i = 0 To (Remote.PC_file.Items.Count - 1)
            If (Remote.PC_file.Items.Item(i).ToString Like FindData) Then
                frmTreeView.SearchAdd(Remote.PC_file.Items.Item(i).ToString)
            End If
        Next
        frmTreeView.ReDraw()
        frmTreeView.Cursor = System.Windows.Forms.Cursors.Default  '20170901
    End Sub
    Public Sub Find_FileFolder_N(ByRef FindData As String)
        On Error Resume Next
        Dim i As Short
        Dim RootNode As TreeNode
        frmTreeView.Cursor = System.Windows.Forms.Cursors.WaitCursor
        RootNode = frmTreeView.RootAdd("AFM700")

        For i = 0 To (Remote.PC_file.Items.Count - 1)
            If (Remote.PC_file.Items.Item(i).ToString Like FindData) Then
                frmTreeView.FileAdd(RootNode, Remote.PC_file.Items.Item(i).ToString)
            End If
        Next
        frmTreeView.ReDraw()
        frmTreeView.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Sorts strArray in place from lngStart to lngEnd inclusive, without recursion, using two
    ''' arrays as a stack of (start, end) ranges sized by array_size. Returns True when the loop
    ''' finishes and False if an error reaches PROC_ERR.
    ''' </summary>
    Public Function StrSort_Quick(ByRef strArray As String(), ByVal lngStart As Short, ByVal lngEnd As Short, ByRef array_size As Short, Optional ByVal lngCompare As Integer = vbBinaryCompare) As Boolean
        ' Description   : Quicksort routine for sorting List array.
        On Error GoTo PROC_ERR

        Dim STACK_MAX As Short
        Dim lngPivot As Integer
        Dim strPivot As String
        Dim lngLast As Integer
        Dim lngIndex As Integer
        Dim strTemp As String
        Dim lngStack(0 To array_size) As Short      '20180410
        Dim lngStack_end(0 To array_size) As Short  '20180410

        lngStack(0) = lngStart
        lngStack_end(0) = lngEnd
        STACK_MAX = 1

        Do While STACK_MAX > 0
            ' pop values off the stack.
            STACK_MAX = STACK_MAX - 1
            lngStart = lngStack(STACK_MAX)
            lngEnd = lngStack_end(STACK_MAX)

            ' Ranges of zero or one element are just dropped from the stack.
            If lngStart < lngEnd Then
                ' Get pivot value.
                lngPivot = (lngStart + lngEnd) \ 2
                ' PIVOT VALUE
                strPivot = strArray(lngPivot)
                ' The middle element becomes the pivot and its slot takes the first element.
                ' Values below the pivot are then swapped forward, and lngLast marks the end of
                ' that lower block.
                strArray(lngPivot) = strArray(lngStart)
                lngLast = lngStart
                ' Partition Process.
                '  Go through array and if value is less
                '  than PIVOT value then swap array values.
                For lngIndex = lngStart + 1 To lngEnd
                    ' StrComp returns -1 only for strictly smaller values, so values equal to the
                    ' pivot stay on the right. The default vbBinaryCompare gives an ordinal,
                    ' case-sensitive order.
                    If StrComp(strArray(lngIndex), strPivot, lngCompare) = -1 Then
                        lngLast = lngLast + 1
                        strTemp = strArray(lngLast)
                        strArray(lngLast) = strArray(lngIndex)
                        strArray(lngIndex) = strTemp
                    End If
                Next lngIndex
                ' For example, with ["c","a","b"] the pivot is "a" and the slot copy gives
                ' ["c","c","b"]. Nothing is below "a", so lngLast stays 0 and this gives
                ' ["a","c","b"]. Ranges (0,-1) and (1,2) are pushed, and the second pass yields
                ' ["a","b","c"].
                strArray(lngStart) = strArray(lngLast)
                strArray(lngLast) = strPivot
                '
                '    Recursion Process
                lngStack(STACK_MAX) = lngStart
                ' The left range reuses the popped slot and the right range sits above it, so the
                ' right part is popped next.
                lngStack_end(STACK_MAX) = lngLast - 1
                STACK_MAX = STACK_MAX + 1
                lngStack(STACK_MAX) = lngLast + 1
                lngStack_end(STACK_MAX) = lngEnd
                STACK_MAX = STACK_MAX + 1
            End If
        Loop

        StrSort_Quick = True
        Exit Function

PROC_ERR:
        StrSort_Quick = False
    End Function
    Public Sub Sort_Tvw()
        ' Rebuilds the tree in folder-filter mode with "*", which matches every name.
        Call Find_FileFolder_SI(0, "*")
    End Sub
    Public Sub Add_TvwNode(ByRef Parent_Node As TreeNode, ByRef Mode_Flag As Short, ByRef filename As String)
        On Error GoTo PROC_ERR
        ' Mode_Flag 1 adds a folder and any other value adds a file under Parent_Node. Errors jump
        ' to the label at the end and are ignored.
        If (Mode_Flag = 1) Then
            frmTreeView.FolderAdd(filename)
        Else
            frmTreeView.FileAdd(Parent_Node, filename)
        End If
PROC_ERR:
    End Sub
    ''' <summary>
    ''' Keys are disabled and the device is reset before the command is sent. A failed reset or an
    ''' empty reply sets fno to 1, which is reported as a time-out. A reply containing "%" returns
    ''' False without a message.
    ''' </summary>
    Public Function SD_Format_Cmd() As Boolean
        On Error GoTo PROC_ERR
        Dim RootNode As TreeNode
        Dim ret As System.Windows.Forms.DialogResult
        Dim fno As Short
        Dim res As String
        SD_Format_Cmd = False
        Remote.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Call Remote.Key_onoff(0)
        fno = 0
        If (Remote.Reset_ESC() = 0) Then
            fno = 1
            GoTo PROC_ERR
        End If
        res = Remote.Command_Send3("U0FC" & vbCr & "U" & vbCr & vbCr)
        If (res = "") Then
            fno = 1
            GoTo PROC_ERR
        Else
            If (InStr(res, "%")) Then
                GoTo PROC_ERR
            Else
                ' Before the comm test, command_mode is cleared, exchange_flg is raised and
                ' execution pauses 500 ms. Connect_Mode_CheckIP is also cleared. After the test,
                ' the tab switches and the root node is selected and clicked, as in
                ' Find_FileFolder_SI.
                command_mode = 0
                exchange_flg = True
                System.Threading.Thread.Sleep(500)  '20170221
                Connect_Mode_CheckIP = False
                Call Remote.Comm_Test_Click(Nothing, New EventArgs())
                exchange_flg = False
                Remote.SSTab1.SelectedIndex = 4   '20180226 position change
                RootNode = frmTreeView.RootAdd("AFM700")
                frmTreeView.SelectedNode = RootNode
                frmTreeView.TreeView1_NodeMouseClick(Nothing, New Windows.Forms.TreeNodeMouseClickEventArgs(RootNode, MouseButtons.Left, 1, 0, 0))  '20180203 add
                SD_Format_Cmd = True
            End If
        End If
PROC_ERR:
        ' Success also falls through to this label, so keys, command_mode and the cursor are
        ' always restored. An error is stored in command_err when a command mode is active, and
        ' otherwise shown in a message box.
        If (fno = 1) Then
            If (tout_err_msg = "") Then tout_err_msg = "111:NETIMPRESS Time Out 01"    '20180716
            If (command_mode > 0) Then
                command_err = tout_err_msg
            Else
                ret = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
        Call Remote.Key_onoff(1)
        command_mode = 0
        Remote.Cursor = System.Windows.Forms.Cursors.Default
    End Function
End Module

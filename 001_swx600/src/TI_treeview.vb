' Validates a one-level path and a search name, runs the listing steps func_c00_start,
' func_c00_dir and func_c00_end in that order, and then fills f_list from fold_file.fold_file_get.
Option Strict Off
Option Explicit On
Module TI_treeview
    Public Const node_num As Short = 500
    '*************************************
    'call func_c00_start / func_c00_dir / func_c00_end
    '*************************************
    Public Sub com_folder_info3(ByVal search_place As String, ByVal search_name As String, ByRef f_list As String)
        Dim ret2 As Boolean
        Dim ret3 As Boolean
        Dim ret4 As Boolean
        Dim ret5 As String
        Dim ret6 As Boolean
        Dim chk As String

        ' Only ':\' or ':\' plus one level without spaces is accepted, e.g. ':\ABC'; ':\A\B' or
        ' ':\A B' sets error 1066.
        If (Len(search_place) <= 1) Then
            command_err = "1066:Full Path Error!"
            Exit Sub
        End If
        If (Left(search_place, 2) <> ":\") Then
            command_err = "1066:Full Path Error!"
            Exit Sub
        End If
        If (InStr(search_place, " ") <> 0) Then
            command_err = "1066:Full Path Error!"
            Exit Sub
        End If
        chk = Right(search_place, Len(search_place) - 2)
        If (InStr(chk, "\") <> 0) Then
            command_err = "1066:Full Path Error!"
            Exit Sub
        End If
        If (search_name = "") Then
            command_err = "115:The search name is not defined."
            Exit Sub
        End If


        ' Each step records its own error, so any failure stops here and leaves f_list untouched.
        ret2 = func_c00_start()
        If (ret2 = False) Then Exit Sub

        ret3 = func_c00_dir(search_place)
        If (ret3 = False) Then Exit Sub

        ret4 = func_c00_end()
        If (ret4 = False) Then Exit Sub

        f_list = fold_file.fold_file_get(search_name)
    End Sub
End Module

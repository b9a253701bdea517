''' <summary>
''' Calls univ_cmd_chk in the native univ_cmd_dll; new_univ_cmd_check returns True only for 0, and
''' False for other values or any runtime error.
''' </summary>
Module universal_command
    Public Function new_univ_cmd_check() As Boolean
        Dim int_ret As Short
        Dim int_ret1 As Short
        Dim int_ret2 As Short
        Dim int_ret3 As Short

        On Error GoTo chk_err

        int_ret = univ_cmd_chk()
        If (int_ret <> 0) Then
            Exit Function
        End If
        Return True

chk_err:
        Return False
    End Function
    Public Declare Function univ_cmd_chk Lib "univ_cmd_dll" Alias "univ_cmd_chk" () As Short
End Module

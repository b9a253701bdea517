''' <summary>
''' Stand-in for the Windows DLL calls that Module1 declared (kernel32 INI and Sleep, user32
''' system menu): managed members of the same names and signatures, so no caller changes. The
''' INI functions read and write the INI file for real; Sleep sleeps; the system-menu pair is a
''' plain stand-in for the Windows host (Mono has no system menu) and does nothing.
''' </summary>
Public Module Win32Api

    ''' <summary>
    ''' A file name without a folder is taken from the current directory here, whereas Windows looks
    ''' for it in the Windows directory.
    ''' </summary>
    Private Function ReadIni(ByVal lpFileName As String) As List(Of String)
        Dim lines As New List(Of String)
        If lpFileName <> "" AndAlso IO.File.Exists(lpFileName) Then
            lines.AddRange(IO.File.ReadAllLines(lpFileName, System.Text.Encoding.Default))
        End If
        Return lines
    End Function

    ' Returns the index of the key's line in the section, or -1; sectionEnd is where the section
    ' ends (the line count when the section is missing).
    Private Function FindKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String, ByRef sectionEnd As Integer) As Integer
        Dim inSection As Boolean = False
        sectionEnd = -1
        For i As Integer = 0 To lines.Count - 1
            Dim t As String = lines(i).Trim()
            If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                If inSection Then
                    sectionEnd = i
                    Return -1
                End If
                inSection = String.Equals(t.Substring(1, t.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase)
            ElseIf inSection Then
                Dim p As Integer = t.IndexOf("="c)
                If p > 0 AndAlso String.Equals(t.Substring(0, p).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    Return i
                End If
            End If
        Next
        If inSection Then sectionEnd = lines.Count
        Return -1
    End Function

    Private Function ReadValue(ByVal section As String, ByVal key As String, ByVal lpFileName As String) As String
        Dim lines As List(Of String) = ReadIni(lpFileName)
        Dim sectionEnd As Integer
        Dim i As Integer = FindKey(lines, section, key, sectionEnd)
        If i < 0 Then Return Nothing
        Dim t As String = lines(i)
        Return t.Substring(t.IndexOf("="c) + 1).Trim()
    End Function

    Public Function GetPrivateProfileInt(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
        Dim v As String = ReadValue(lpApplicationName, lpKeyName, lpFileName)
        If v Is Nothing Then Return nDefault
        Dim n As Integer = 0
        While n < v.Length AndAlso (Char.IsDigit(v(n)) OrElse (n = 0 AndAlso v(n) = "-"c))
            n += 1
        End While
        Dim result As Integer
        If Integer.TryParse(v.Substring(0, n), result) Then Return result
        Return 0
    End Function

    ''' <summary>
    ''' A Nothing section or key name gives the default here, whereas Windows then returns the list
    ''' of section or key names.
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim v As String = ReadValue(lpApplicationName, lpKeyName, lpFileName)
        If v Is Nothing Then v = If(lpDefault, "")
        If v.Length > nSize - 1 Then v = v.Substring(0, Math.Max(0, nSize - 1))
        lpReturnedString.Length = 0
        lpReturnedString.Append(v)
        Return v.Length
    End Function

    ''' <summary>
    ''' A Nothing key name leaves the section in place here (and, with a value, writes a line with
    ''' an empty key), whereas Windows deletes the whole section.
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Try
            Dim lines As List(Of String) = ReadIni(lpFileName)
            Dim sectionEnd As Integer
            Dim i As Integer = FindKey(lines, lpApplicationName, lpKeyName, sectionEnd)
            If i >= 0 Then
                If lpString Is Nothing Then
                    lines.RemoveAt(i)
                Else
                    lines(i) = lpKeyName & "=" & lpString
                End If
            ElseIf lpString IsNot Nothing Then
                If sectionEnd < 0 Then
                    lines.Add("[" & lpApplicationName & "]")
                    sectionEnd = lines.Count
                End If
                lines.Insert(sectionEnd, lpKeyName & "=" & lpString)
            End If
            IO.File.WriteAllLines(lpFileName, lines, System.Text.Encoding.Default)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Sub Sleep(ByVal dwMilliseconds As Integer)
        System.Threading.Thread.Sleep(dwMilliseconds)
    End Sub

    Public Function GetSystemMenu(ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
        Return 0
    End Function

    Public Function RemoveMenu(ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
        Return 0
    End Function
End Module

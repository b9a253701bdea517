''' <summary>
''' Orders tree nodes: folders before files, then by name.
''' </summary>
Public Class NodeSorter
    Implements System.Collections.IComparer

    ''' <summary>
    ''' A node counts as a file only when its ImageKey is "text", and files sort after folders.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim a As TreeNode = CType(x, TreeNode)
        Dim b As TreeNode = CType(y, TreeNode)
        Dim aFile As Boolean = (a.ImageKey = "text")
        Dim bFile As Boolean = (b.ImageKey = "text")
        If aFile <> bFile Then
            ' A file against a folder gives 1, so the folder comes first; two folders or two files
            ' fall through to name order.
            Return If(aFile, 1, -1)
        End If
        ' Ordinal comparison that ignores case, so "b" and "B" tie.
        Return String.Compare(a.Text, b.Text, StringComparison.OrdinalIgnoreCase)
    End Function
End Class

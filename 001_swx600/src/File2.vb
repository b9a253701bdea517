''' <summary>
''' Empty class with no members or behavior.
''' </summary>
Public Class File2

End Class

''' <summary>
''' Empty class with no members or behavior.
''' </summary>
Public Class frmBacklight

End Class

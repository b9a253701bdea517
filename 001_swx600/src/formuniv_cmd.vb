''' <summary>
''' The universal-command dialog.
''' </summary>
Friend Class formuniv_cmd
    Inherits System.Windows.Forms.Form

    Public WithEvents Text1 As New System.Windows.Forms.TextBox
    Public WithEvents Text2 As New System.Windows.Forms.TextBox
    Public WithEvents Text3 As New System.Windows.Forms.TextBox
    Public WithEvents Text4 As New System.Windows.Forms.TextBox
    Public WithEvents exec As New System.Windows.Forms.Button
    Public WithEvents cancel As New System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        Me.Text = "Universal Command"
    End Sub
End Class

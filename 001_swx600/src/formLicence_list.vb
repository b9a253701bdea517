''' <summary>
''' The licence list window.
''' </summary>
Friend Class formLicence_list
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        Me.Text = "Licence List"
    End Sub
End Class

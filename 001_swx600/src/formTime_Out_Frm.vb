''' <summary>
''' The time-out setting window.
''' </summary>
Friend Class formTime_Out_Frm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        Me.Text = "Time Out"
    End Sub
End Class

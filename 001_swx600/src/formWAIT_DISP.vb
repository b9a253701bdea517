''' <summary>
''' The "please wait" window Main shows while the main window starts.
''' </summary>
Friend Class formWAIT_DISP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the window in code with one label filling the client area, so the centred text sits
    ''' in the middle of the fixed 240 by 60 box.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Dim Label1 As New System.Windows.Forms.Label
        Label1.Text = "Please wait..."
        Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Controls.Add(Label1)
        Me.ClientSize = New System.Drawing.Size(240, 60)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        ' With no control box there is no close button in the title bar.
        Me.ControlBox = False
        Me.Text = "Remote Controller"
    End Sub
End Class

Option Strict On
Option Explicit On
Friend Class formpasswd
    ''' <summary>
    ''' Only a correct OK sets this, so any other way of closing leaves it False.
    ''' </summary>
    Public LoginSucceeded As Boolean
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCANCEL.Click
        LoginSucceeded = False
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        If txtPassword.Text = "AF200" Then
            LoginSucceeded = True
            Me.Close()
        Else
            MessageBox.Show("Invalid Password, try again!", "Login", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPassword.Focus()
            ' Select the whole entry so the next attempt replaces it.
            SendKeys.Send("{Home}+{End}")
        End If
    End Sub

    Private Sub formpasswd_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ActiveControl = txtPassword
    End Sub
End Class

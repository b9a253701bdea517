' Checks a typed password by deriving bytes from it with the fixed salt and comparing their Base64
' form to a stored constant. LoginSucceeded tells the caller the outcome once the dialog closes.
Option Strict On
Option Explicit On
Friend Class formpasswd
    ''' <summary>
    ''' Stays False unless OK produced a match, including when the dialog is cancelled.
    ''' </summary>
    Public LoginSucceeded As Boolean
    ' The password is kept only as its PBKDF2 hash (HMAC-SHA1, 100000 rounds, this salt).
    Private Shared ReadOnly PasswordSalt As Byte() = Convert.FromBase64String("FUQqDqAS/Zap3jkqoXuV7k==")
    Private Const PasswordHash As String = "L0f0JgIjuc+n8tmlRekRvhhtL92="
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCANCEL.Click
        LoginSucceeded = False
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim hash As String
        Using kdf As New System.Security.Cryptography.Rfc2898DeriveBytes(txtPassword.Text, PasswordSalt, 100000)
            ' 20 bytes is the SHA-1 output size, and its Base64 form is 28 characters, like the
            ' stored constant.
            hash = Convert.ToBase64String(kdf.GetBytes(20))
        End Using
        If hash = PasswordHash Then
            LoginSucceeded = True
            Me.Close()
        Else
            MessageBox.Show("Invalid Password, try again!", "Login", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPassword.Focus()
            ' Selects all the typed text so the next attempt replaces it.
            SendKeys.Send("{Home}+{End}")
        End If
    End Sub

    Private Sub formpasswd_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ActiveControl = txtPassword
    End Sub
End Class

Option Strict Off
Option Explicit On

''' <summary>
''' The universal-command dialog: command file (Text1), result file (Text2) and the two options
''' (Text3, Text4). A command file on NETIMPRESS runs with "V00" (or "V01" with options) and
''' writes its result file there; a command file on the PC (a path) is read by the program and
''' sent with "V02", and its result goes to the log file named in Text2. The end and time-out
''' routines of formRemote enable the dialog again; the end hides it.
''' </summary>
Friend Class formuniv_cmd
    Inherits System.Windows.Forms.Form

    Public WithEvents Text1 As New System.Windows.Forms.TextBox
    Public WithEvents Text2 As New System.Windows.Forms.TextBox
    Public WithEvents Text3 As New System.Windows.Forms.TextBox
    Public WithEvents Text4 As New System.Windows.Forms.TextBox
    Public WithEvents exec As New System.Windows.Forms.Button
    Public WithEvents cancel As New System.Windows.Forms.Button
    Private Label1 As New System.Windows.Forms.Label
    Private Label2 As New System.Windows.Forms.Label
    Private Label3 As New System.Windows.Forms.Label
    Private Label4 As New System.Windows.Forms.Label

    Public Sub New()
        MyBase.New()
        Me.Text = "Universal Command"

        Label1.Text = "Command File"
        Label2.Text = "Result File"
        Label3.Text = "Option 1"
        Label4.Text = "Option 2"
        Label1.SetBounds(12, 17, 96, 20)
        Label2.SetBounds(12, 47, 96, 20)
        Label3.SetBounds(12, 77, 96, 20)
        Label4.SetBounds(12, 107, 96, 20)
        Text1.SetBounds(112, 14, 300, 22)
        Text2.SetBounds(112, 44, 300, 22)
        Text3.SetBounds(112, 74, 140, 22)
        Text4.SetBounds(112, 104, 140, 22)
        exec.Text = "Exec"
        cancel.Text = "Cancel"
        exec.SetBounds(232, 142, 84, 28)
        cancel.SetBounds(328, 142, 84, 28)

        Me.Controls.AddRange(New System.Windows.Forms.Control() {Label1, Text1, Label2, Text2, Label3, Text3, Label4, Text4, exec, cancel})
        Me.AcceptButton = exec
        Me.CancelButton = cancel
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ClientSize = New System.Drawing.Size(426, 184)
    End Sub

    Private Sub exec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles exec.Click
        Dim ret As Boolean
        Dim Univ_Mode As Short

        Text1.Enabled = False
        Text2.Enabled = False
        Text3.Enabled = False
        Text4.Enabled = False
        exec.Enabled = False
        cancel.Enabled = False

        If InStr(Text1.Text, "\") <> 0 Then
            ' With status 91 the reply to each command file is taken by new_univ_cmd_exec_END,
            ' which sends the next file and at the end hides this dialog.
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            EVENT_STATUS = 91
            ret = Remote.new_univ_cmd_exec(Text1.Text, Text2.Text)
        Else
            ' univ_cmd_exec sends V00 when both options are empty, else V01; the reply is taken by
            ' univ_cmd_exec_END.
            Remote.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Univ_Mode = 1
            ret = Remote.univ_cmd_exec(Text1.Text, Text2.Text, Text3.Text, Text4.Text, Univ_Mode)
        End If

        ' On an error before the command went out the message has been shown; the dialog stays.
        If ret = False Then
            Text1.Enabled = True
            Text2.Enabled = True
            Text3.Enabled = True
            Text4.Enabled = True
            exec.Enabled = True
            cancel.Enabled = True
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Remote.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    Private Sub cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cancel.Click
        Me.Hide()
    End Sub

    ' The end routines hide the dialog. Shown modal, it then ends as if closed: under Mono, Hide
    ' alone ends ShowDialog but leaves the main window disabled.
    Private Sub formuniv_cmd_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible And Me.Modal Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub
End Class

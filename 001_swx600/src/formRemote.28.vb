Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class formRemote
	Inherits System.Windows.Forms.Form

	' COPY (Dev_mode 2, "V8"): the target's contents into the buffer RAM, then read back.
	Private Sub copy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles copy.Click
		Call Device_Function("COPY ?", 2)
	End Sub

	' BLANK (Dev_mode 5, "V9"): checks that the target is erased.
	Private Sub blank_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles blank.Click
		Call Device_Function("BLANK ?", 5)
	End Sub

	' A device function as epr_Click runs one: the question, then formDEV_FUNC with mode.
	Private Sub Device_Function(ByVal question As String, ByVal mode As Short)
		If Job_Allowed() Then
			command_mode = -1
			If MessageBox.Show(question, "Device FUNCTION", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
				Cursor = System.Windows.Forms.Cursors.WaitCursor
				Dev_mode = mode
				DEV_FUNC = New formDEV_FUNC
				DEV_FUNC.ShowDialog()
				Cursor = System.Windows.Forms.Cursors.Default
			End If
			command_mode = 0
		End If
		PC_Card(0)
	End Sub

	' The object file frame holds download (FUNC 41), upload (FUNC 42) and this button, coloured
	' like the other deleting buttons (file_purge, Command13_*, cmdPurge*Log, Delete_YIM_Button).
	' The object lives in the buffer RAM, so deleting it is the buffer clear of FUNC 2 ("U002"),
	' which also forgets the current file.
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Call FUNC_2_Click(eventSender, eventArgs)
	End Sub
End Class

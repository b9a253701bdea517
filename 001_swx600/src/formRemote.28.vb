Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class formRemote
	Inherits System.Windows.Forms.Form

	' COPY (Dev_mode 2, "V8"): the target's contents into the buffer RAM, then read back.
	Private Sub copy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles copy.Click
		Dim response As DialogResult

		If command_mode Then
			response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
		Else
			If iEDIT Then
				response = MessageBox.Show("Parameters are not set into NETIMPRESS." + vbCrLf + "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Else
				command_mode = -1
				response = MessageBox.Show("COPY ?", "Device FUNCTION", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
				If response = DialogResult.OK Then
					Cursor = System.Windows.Forms.Cursors.WaitCursor
					Dev_mode = 2
					DEV_FUNC = New formDEV_FUNC
					If DBG_FFG = True Then
						DEV_FUNC.ShowDialog()
					Else
						DEV_FUNC.Show()
					End If
					Cursor = System.Windows.Forms.Cursors.Default
				End If
				command_mode = 0
			End If
		End If
		PC_Card(0)
	End Sub

	' BLANK (Dev_mode 5, "V9"): checks that the target is erased.
	Private Sub blank_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles blank.Click
		Dim response As DialogResult

		If command_mode Then
			response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
		Else
			If iEDIT Then
				response = MessageBox.Show("Parameters are not set into NETIMPRESS." + vbCrLf + "Push the ""OK""Button or ""Cancel""Button.", "Parameter set", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Else
				command_mode = -1
				response = MessageBox.Show("BLANK ?", "Device FUNCTION", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
				If response = DialogResult.OK Then
					Cursor = System.Windows.Forms.Cursors.WaitCursor
					Dev_mode = 5
					DEV_FUNC = New formDEV_FUNC
					If DBG_FFG = True Then
						DEV_FUNC.ShowDialog()
					Else
						DEV_FUNC.Show()
					End If
					Cursor = System.Windows.Forms.Cursors.Default
				End If
				command_mode = 0
			End If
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

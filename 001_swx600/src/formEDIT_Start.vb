' Dialog that takes an 8-digit hex start address and derives a 256-byte edit range from it. The
' key filter screens typing, and leaving the box forces the last digit to 0 and pads to 8 digits.
' On OK, the code resets the remote side through Remote.Reset_ESC, applies the same alignment, and
' checks both range ends against MIN_adr and MAX_adr. It then stores them in the shared EDIT_ST,
' EDIT_ED and Edit_Flag and sends them through Remote.FUNC_F5_SEND. If that succeeds, the dialog
' closes and editing starts with Remote.EDIT_ON_EXECUTE followed by Remote.DT_READ.
Option Strict Off
Option Explicit On
Friend Class formEDIT_Start
	Inherits System.Windows.Forms.Form
	Private Sub EDIT_ST_AD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EDIT_ST_AD.Enter

		Dim EDIT_ED_AD As String
        If Len(EDIT_ST_AD.Text) >= 2 Then
            EDIT_ED_AD = Microsoft.VisualBasic.Left(EDIT_ST_AD.Text, Len(EDIT_ST_AD.Text) - 1) & "0"
        End If

    End Sub
	''' <summary>
	''' A zero result from Remote.data1_chk drops the keystroke; any other result replaces the typed
	''' character.
	''' </summary>
	Private Sub EDIT_ST_AD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles EDIT_ST_AD.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		KeyAscii = Remote.data1_chk(KeyAscii)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If

	End Sub

	''' <summary>
	''' Forces the last digit to 0 and left-pads to 8 digits, e.g. "1234567" becomes "01234560";
	''' input shorter than 2 characters becomes "00000000".
	''' </summary>
	Private Sub EDIT_ST_AD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EDIT_ST_AD.Leave

		Dim EDIT_ED_AD As String
		EDIT_ED_AD = ""
        If Len(EDIT_ST_AD.Text) >= 2 Then
            EDIT_ED_AD = Microsoft.VisualBasic.Left(EDIT_ST_AD.Text, Len(EDIT_ST_AD.Text) - 1) & "0"
        End If
		EDIT_ST_AD.Text = Microsoft.VisualBasic.Right("00000000" & EDIT_ED_AD, 8)

	End Sub
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CANCEL.Click
		Me.Close()
	End Sub
	Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
		Dim return_ As Boolean
		Dim tmp_HEX As Long, EDIT_End_Address As String
		Dim EDIT_End_Address_Flag As Integer
		Dim resno As Integer

		EDIT_End_Address_Flag = 0
		EDIT_End_Address = ""

		'[OK] Click Button  GRAY OUT
		Me.Cursor = Windows.Forms.Cursors.WaitCursor
		Me.OK.Enabled = False
		Me.CANCEL.Enabled = False

		' A zero result is treated as a timeout, and the dialog closes without sending.
		If Remote.Reset_ESC() = 0 Then

			If tout_err_msg = "" Then tout_err_msg = "111:NETIMPRESS Time Out 01"
			resno = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Stop)
			Me.Close()
			Me.Cursor = Windows.Forms.Cursors.Default
			Exit Sub
		End If

		If Len(EDIT_ST_AD.Text) >= 2 Then
			EDIT_End_Address = Microsoft.VisualBasic.Left(EDIT_ST_AD.Text, Len(EDIT_ST_AD.Text) - 1) & "0"
		End If
		EDIT_ST_AD.Text = Microsoft.VisualBasic.Right("00000000" & EDIT_End_Address, 8)
		' Adds 0xFF for a 256-byte range, e.g. start "00001000" gives end "000010FF".
		tmp_HEX = CInt64("&H" & EDIT_ST_AD.Text) + CLng("&HFF")
		EDIT_End_Address = Microsoft.VisualBasic.Right("00000000" & Hex(tmp_HEX), 8)
		' Address checks compare the 8-character strings, not numeric values.
		If EDIT_End_Address > MAX_adr Then EDIT_End_Address = MAX_adr
		If EDIT_ST_AD.Text < MIN_adr Or EDIT_ST_AD.Text > MAX_adr Then
			EDIT_End_Address_Flag = 1
		End If
		If EDIT_End_Address < MIN_adr Or EDIT_End_Address > MAX_adr Then
			EDIT_End_Address_Flag = EDIT_End_Address_Flag + 1
		End If
		' Each out-of-range end adds 1, so both ends must pass before anything is sent.
		If EDIT_End_Address_Flag = 0 Then
			Edit_Flag = True
			EDIT_ST = EDIT_ST_AD.Text
			EDIT_ED = EDIT_End_Address
			return_ = Remote.FUNC_F5_SEND(EDIT_ST, EDIT_ED)
			If return_ = False Then
				If tout_err_msg = "1151:YIM PROTECTED" Then
					resno = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Stop)
					Remote.Reset_ESC()
				Else
					resno = MessageBox.Show("NETIMPRESS Time Out" & vbCr & vbCr & "Buffer Area Address (FUNC F5) might be broken." & vbCr & vbCr & "Please check Buffer Area Address (FUNC F5).", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Stop)
				End If
				Me.Close()
				Me.Cursor = Windows.Forms.Cursors.Default
				Exit Sub
			End If
            ' The dialog is closed before the edit starts and data is read.
            Me.Close()
            return_ = Remote.EDIT_ON_EXECUTE()
            If return_ = True Then
                Remote.DT_READ()
            End If
        Else
			resno = MessageBox.Show("Data Error", "Clear Buffer", MessageBoxButtons.OK, MessageBoxIcon.Stop)
		End If
		'[OK] Click Button  STOP GRAY OUT
		Me.OK.Enabled = True
		Me.CANCEL.Enabled = True
		Me.Cursor = Windows.Forms.Cursors.Default

		Exit Sub

	End Sub
End Class

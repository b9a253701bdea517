' Runs a search dialog that accepts only uppercase letters, digits and a few punctuation
' characters, then passes the term and a folder/file flag to Find_FileFolder_SI. It also keeps a
' most-recent-first history of up to ten terms in Find_Data. Load fills the combo box from that
' history, and OK stays disabled while the trimmed text is blank. On OK the search runs first,
' then the history is reordered, then the frmTreeView caption is updated.
Option Strict Off
Option Explicit On
Friend Class formFind
	Inherits System.Windows.Forms.Form
	Private Sub cmbFind_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbFind.TextChanged
		If Trim(cmbFind.Text) = "" Then
			cmdFindOK.Enabled = False
		Else
			cmdFindOK.Enabled = True
		End If
	End Sub
	
	Private Sub cmbFind_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbFind.SelectedIndexChanged
		If Trim(cmbFind.Text) = "" Then
			cmdFindOK.Enabled = False
		Else
			cmdFindOK.Enabled = True
		End If
	End Sub
	
	
	Private Sub cmbFind_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbFind.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		Select Case KeyAscii
			' Lowercase letters move to uppercase by subtracting 32, so 'b' (98) becomes 'B' (66)
			' before the validity check.
			Case 97 To 122 'a-z
				KeyAscii = KeyAscii - 32
		End Select
		
		Select Case KeyAscii
			' Backspace (8) must stay allowed or typed text could not be erased.
			Case Asc("0") To Asc("9"), Asc("A") To Asc("Z"), 8, 45, 95, 46, 63, 42, 91, 93, 33
				'valid keys
			Case Else
				KeyAscii = 0
				Beep()
		End Select
		
		' A rejected key becomes Chr(0) and is marked Handled, so it never reaches the combo text.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub cmdFindCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFindCancel.Click
		Me.Close()
	End Sub
	
	Private Sub cmdFindOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFindOK.Click
		' With On Error Resume Next, any failure during the search is skipped and the dialog still
		' closes.
		On Error Resume Next
		Dim cnt As Short
		Dim Text1 As String
		
		Cursor = System.Windows.Forms.Cursors.WaitCursor
		Find_FileFolder()
		
		Dim i As Short = 0
		
		'find what is this search key in find array
		Do 
			If cmbFind.Text = Find_Data(i) Then Exit Do
			i = i + 1
		Loop While i <= 9
		If (i = 10) Then
			i = 9
		End If
		
		For cnt = i To 1 Step - 1
			Find_Data(cnt) = Find_Data(cnt - 1)
		Next cnt
		Find_Data(0) = cmbFind.Text
		
		If optFolder.Checked Then
			Text1 = "(Folder)"
		Else
			Text1 = "(File)"
		End If
		
		frmTreeView.Label1.Text = "View : " & cmbFind.Text & " " & Text1
		Cursor = System.Windows.Forms.Cursors.Default
		Me.Close()
	End Sub
	
	Private Sub frmFind_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Escape (27) closes the dialog like Cancel.
		If KeyAscii = 27 Then
			Me.Close()
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub frmFind_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim cnt As Short
		For cnt = 0 To 9
			' History is filled from slot 0, so the first empty slot ends it.
			If Find_Data(cnt) = "" Then Exit For
			cmbFind.Items.Add((Find_Data(cnt)))
		Next cnt
		optFolder.Checked = True
		cmdFindOK.Enabled = False
	End Sub
	
	Private Function Find_FileFolder() As Boolean
		On Error Resume Next
		Dim ff As Short
		Dim Search_String As String
		
		'// 0= Folder, 1=File
		If optFolder.Checked = True Then
			ff = (0)
		Else
			ff = (1)
		End If
		
		Search_String = Trim(cmbFind.Text)
		
		' Folder terms get ".YIM" unless they already end with it. Terms of four characters or
		' fewer always get it appended, so ".YIM" becomes ".YIM.YIM".
		If ff = 0 Then 'Folder
			If Len(Search_String) > 4 Then
				If Microsoft.VisualBasic.Right(Search_String, 4) <> ".YIM" Then
					Search_String = Search_String & ".YIM"
				End If
			Else
				Search_String = Search_String & ".YIM"
			End If
		End If
		Find_FileFolder_SI(ff, Search_String)
		Return True
	End Function
End Class

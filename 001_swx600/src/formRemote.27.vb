Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class formRemote
	Inherits System.Windows.Forms.Form

	Private Sub CANCEL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CANCEL.Click
	End Sub

	Public Sub Command8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command8.Click
	End Sub

	Public Sub CRTset_Target1()
	End Sub

	Public Sub CRTset_Target2()
	End Sub

	Sub CRTset_Licence()
	End Sub

	Public Sub CRTset_Transfer()
	End Sub

	Sub CRTset_Version()
	End Sub

	Public Sub D_Set_Tgt1()
	End Sub

	Sub tab_disp(ByVal mode As Integer)
	End Sub

	Sub CAN_Para_set(ByVal InterfaceType As String)
	End Sub
End Class

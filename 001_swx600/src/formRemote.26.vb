Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class formRemote
	Inherits System.Windows.Forms.Form

	' The INI file that ships beside the program; GetIniFilePath copies it to the user's folder.
	Public Const INI_FILE_NAME As String = "swx600.ini"

	Private Sub formRemote_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
		Dim i As Integer
		INIFILE = GetIniFilePath(INI_FILE_NAME)
		For i = 0 To 1
			WinSock1(i) = New WinSock(i)
			WireWinsock(i)
		Next

		Option1(0) = _Option1_0
		Option1(1) = _Option1_1
		For i = 0 To 1
			AddHandler Option1(i).CheckedChanged, AddressOf RadioButton1_CheckedChanged
		Next
		ReDim FUNC8_1(143)
		For i = 0 To 143
			FUNC8_1(i) = Controls.Find("_FUNC8_1_" & i, True)(0)
			AddHandler FUNC8_1(i).TextChanged, AddressOf FUNC8_1_TextChanged
			AddHandler FUNC8_1(i).KeyPress, AddressOf FUNC8_1_KeyPress
			AddHandler FUNC8_1(i).Leave, AddressOf FUNC8_1_Leave
		Next
		ReDim FUNC8_1_CHR(8)
		For i = 0 To 8
			FUNC8_1_CHR(i) = Controls.Find("_FUNC8_1_CHR_" & i, True)(0)
		Next
		ReDim G_STS(13), G_RSZ(13), G_BAS(13), G_BSZ(13), G_MTY(13)
		For i = 0 To 13
			G_STS(i) = Controls.Find("_G_STS_" & i, True)(0)
			G_RSZ(i) = Controls.Find("_G_RSZ_" & i, True)(0)
			G_BAS(i) = Controls.Find("_G_BAS_" & i, True)(0)
			G_BSZ(i) = Controls.Find("_G_BSZ_" & i, True)(0)
			G_MTY(i) = Controls.Find("_G_MTY_" & i, True)(0)
		Next
		TgtBaudRateList = New ComboBox() {InterfaceBaudRateList_0, InterfaceBaudRateList_1, InterfaceBaudRateList_2}

		' Timeouts: TIME_OUT_SEC in ms (Timer2 waits half of it, Timer3 all of it), the function
		' timeouts in minutes (Timer1), Sleep_Time in ms as Reg_Save stores it.
		TIME_OUT_SEC = 10000
		Time_Out_Set_Dev = 10
		Time_Out_Set_Fun = 10
		Sleep_Time = CInt(GetSetting("SWX600", "TIMEOUT", "SLEEP", "10"))

		CAN_Setting_Init()
		Init_Set()
		Reg_LOAD()
		Comm_Init()

		If Not IsNothing(WAIT_DISP) Then WAIT_DISP.Close()
	End Sub

	Public Sub Comm_Test_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comm_Test.Click
		Dim response As DialogResult
		If command_mode Then
			response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		command_mode = -1
		COMM_TEST_GO()
		command_mode = 0
	End Sub

	' Closes the link as the program's close paths do and leaves the window as a failed test does.
	Private Sub comm_break_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comm_break.Click
		Dim response As DialogResult
		Dim i As Integer
		If command_mode Then
			response = MessageBox.Show("Other command executing." + vbCrLf + "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		If Not IsNothing(WinSock1(socket_no)) Then WinSock1(socket_no).Close()
		Comm_Err = 1
		ether_msg = ":12"
		For i = 1 To 7
			SSTab1.TabPages.Item(i).Enabled = False
		Next
		SSTab1.SelectedIndex = 0
		tab_stop()
		frmTreeView.Clear()
		frmTreeView.cmdFind.Enabled = False
		frmTreeView.cmdAllView.Enabled = False
	End Sub

End Class

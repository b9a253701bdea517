Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class formRemote
	Inherits System.Windows.Forms.Form

	' Opens the CAN / CAN-FD setting dialog (btn_CANSetting_Click); InitializeComponent places it
	' in CANFrame.
	Friend WithEvents btn_CANSetting As System.Windows.Forms.Button

	Private Sub CANCEL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CANCEL.Click
		Dim ret As DialogResult

		If command_mode <> 0 Then
			ret = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
		Else
			' The edits are only on the screen (after a failed send also in M_ParaChr): the block
			' last read from NETIMPRESS, or in edit mode loaded from the file, is taken and shown
			' again.
			Call Para_Set_Temp()
			flg_CAN_Load_Phase = False
			Call CRT_Set()
			flg_CAN_Load_Phase = True
			iEDIT = 0
		End If
	End Sub

	' Refresh: reads the parameters and the file lists from NETIMPRESS again.
	Public Sub Command8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command8.Click
		If Not Job_Allowed() Then Exit Sub
		command_mode = -1
		COMM_TEST_GO()
		command_mode = 0
	End Sub

	Public Sub CRTset_Target1()
		Dim i, j As Integer
		Dim first As Int64
		Dim wk As String

		' A malformed field skips its assignment, as in CRTset_Basic.
		On Error Resume Next
		fromCrtSetTgt1 = True
		first = CInt64("&H" & M_ParaChr.s_mcu_first)

		MCU_NM.Text = ByteToMoji(M_ParaChr.s_mcu)
		MCU_Type.Text = ByteToMoji(M_ParaChr.s_mcu)
		' TVcc and the clock are four decimal digits in hundredths, like the version numbers
		' ("0350" is 3.5); the WDT period is four decimal digits.
		TVcc.Text = CStr(Val(M_ParaChr.s_tgt_tvcc_threshold) / 100)
		If InStr(TVcc.Text, ".") = 0 Then TVcc.Text = TVcc.Text & ".0"
		MCU_Freq.Text = CStr(Val(M_ParaChr.s_tgt_freq) / 100)
		If InStr(MCU_Freq.Text, ".") = 0 Then MCU_Freq.Text = MCU_Freq.Text & ".0"
		WDT.Text = CStr(Val(M_ParaChr.s_wdt))
		SUM_MODE.SelectedIndex = Val(M_ParaChr.s_sum_mode)
		BufferRAM_Init.SelectedIndex = Val(M_ParaChr.s_buffer_ram_initial_moder)
		Cmb_Adr_Warn_Area.SelectedIndex = Val(M_ParaChr.s_f0_ff5_AddrWarn)

		F_D6_F.Text = M_ParaChr.s_mcu_first
		F_D6_S.Text = M_ParaChr.s_mcu_last
		' Each erase block: its offset from the flash first address, then its size. A size of 0
		' leaves the row empty.
		For i = 0 To 13
			wk = M_ParaChr.s_erase_block(i)
			If CInt64("&H" & Mid(wk, 9, 8)) = 0 Then
				G_BAS(i).Text = ""
				G_BSZ(i).Text = ""
			Else
				G_BAS(i).Text = VB.Right("00000000" & Hex(CInt64("&H" & VB.Left(wk, 8)) + first), 8)
				G_BSZ(i).Text = Mid(wk, 9, 8)
			End If
		Next i

		BA_F5_F.Text = VB.Right("00000000" & Hex(CInt64("&H" & M_ParaChr.s_out_first) + first), 8)
		BA_F5_L.Text = VB.Right("00000000" & Hex(CInt64("&H" & M_ParaChr.s_out_last) + first), 8)
		Ram_disk_faddr.Text = VB.Right("00000000" & Hex(CInt64("&H" & M_ParaChr.s_ram_disk_first) + first), 8)
		Ram_disk_size.Text = VB.Right("00000000" & Hex(CInt64("&H" & M_ParaChr.s_ram_disk_size)), 8)

		' The interfaces in s_tgt_mode's order (0 CSI, 1 UART, 2 HCAN), each with its list of the
		' block's rates (16 characters of text as hex pairs each, an empty one ends the list); the
		' rates chosen for CSI and UART are indexes into that list. HCAN's has no field.
		If TgtInterfaceType.Items.Count = 0 Then TgtInterfaceType.Items.AddRange(New Object() {"CSI", "UART", "HCAN", "CAN", "CAN-FD"})
		For j = 0 To 2
			TgtBaudRateList(j).Items.Clear()
			For i = 0 To MAX_BAUD_LIST - 1
				wk = ByteToMoji(M_ParaChr.baudrate_list(i))
				If wk = "" Then Exit For
				TgtBaudRateList(j).Items.Add(wk)
			Next i
		Next j
		InterfaceBaudRateList_0.SelectedIndex = Val(M_ParaChr.s_tgt_csi_baud)
		InterfaceBaudRateList_1.SelectedIndex = Val(M_ParaChr.s_tgt_uart_baud)
		TgtInterfaceType.SelectedIndex = Val(M_ParaChr.s_tgt_if)
		' An unchanged index raises no SelectedIndexChanged, so the CAN timing is shown here too.
		Select Case TgtInterfaceType.SelectedItem
			Case "CAN", "CAN-FD"
				flg_CAN_Load_Phase = False
				Call CAN_Para_set(TgtInterfaceType.SelectedItem)
				flg_CAN_Load_Phase = True
		End Select
		fromCrtSetTgt1 = False
	End Sub

	Public Sub CRTset_Target2()
		Dim i As Integer

		On Error Resume Next
		For i = 1 To 64
			FUNC8_1(i - 1).Text = Mid(M_ParaChr.s_tgt_define1, i * 2 - 1, 2)
		Next
		For i = 1 To 16
			FUNC8_1(i - 1 + 64).Text = Mid(M_ParaChr.s_tgt_define2, i * 2 - 1, 2)
		Next
		For i = 1 To 64
			FUNC8_1(i - 1 + 80).Text = Mid(M_ParaChr.s_tgt_define3, i * 2 - 1, 2)
		Next
		For i = 1 To 9
			FUNC8_CHR(i)
		Next
	End Sub

	Sub CRTset_Licence()
		On Error Resume Next
		Lblhardserial.Text = AFX_SerialNo
	End Sub

	Public Sub CRTset_Transfer()
		Dim i As Integer

		On Error Resume Next
		' oFormat holds the INI's formats in the order of their codes in cFormat.
		For i = 0 To oFormat.Items.Count - 1
			If cFormat(i) = M_ParaChr.s_hst_data_format Then oFormat.SelectedIndex = i
		Next
		If M_ParaChr.s_ldata_chk = "00" Then
			ld_chk.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			ld_chk.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
	End Sub

	' Para_Set shows the software, hardware and module versions (Label58, Label59, Label29).
	Sub CRTset_Version()
		On Error Resume Next
		lblProbeFirmwareVer.Text = Str(Val(VB.Left(Probe_firm_Ver, 2))) & "." & VB.Right(Probe_firm_Ver, 2)
		lblProbeserial.Text = ProbeSerialNo
	End Sub

	' The inverse of CRTset_Target1, after CHK_Tgt1 has passed.
	Public Sub D_Set_Tgt1()
		Dim i As Integer
		Dim data1 As Int64
		Dim temp1 As String

		M_ParaChr.s_mcu = MojiToByte(MCU_Type.Text, 40)
		M_ParaChr.s_tgt_tvcc_threshold = VB.Right("0000" & Trim(Str(CInt(Val(TVcc.Text) * 100))), 4)
		M_ParaChr.s_tgt_freq = VB.Right("0000" & Trim(Str(CInt(Val(MCU_Freq.Text) * 100))), 4)
		M_ParaChr.s_wdt = VB.Right("0000" & Trim(Str(Val(WDT.Text))), 4)
		' As D_Set_Basic does for Verify_MODE, a stored index the list cannot show is kept.
		If SUM_MODE.Items.Count < Val(M_ParaChr.s_sum_mode) + 1 Then
		Else
			M_ParaChr.s_sum_mode = VB.Right("00" & Trim(Str(SUM_MODE.SelectedIndex)), 2)
		End If
		If BufferRAM_Init.Items.Count < Val(M_ParaChr.s_buffer_ram_initial_moder) + 1 Then
		Else
			M_ParaChr.s_buffer_ram_initial_moder = VB.Right("00" & Trim(Str(BufferRAM_Init.SelectedIndex)), 2)
		End If
		If Cmb_Adr_Warn_Area.Items.Count < Val(M_ParaChr.s_f0_ff5_AddrWarn) + 1 Then
		Else
			M_ParaChr.s_f0_ff5_AddrWarn = VB.Right("0000" & Trim(Str(Cmb_Adr_Warn_Area.SelectedIndex)), 4)
		End If

		' The addresses on this tab are kept as offsets from the flash first address shown here.
		M_ParaChr.s_mcu_first = VB.Right("00000000" & F_D6_F.Text, 8)
		M_ParaChr.s_mcu_last = VB.Right("00000000" & F_D6_S.Text, 8)
		data1 = CInt64("&H" & M_ParaChr.s_mcu_first)
		For i = 0 To 13
			If G_BAS(i).Text = "" Then
				M_ParaChr.s_erase_block(i) = "0000000000000000"
			Else
				M_ParaChr.s_erase_block(i) = VB.Right("00000000" & Hex(CInt64("&H" & G_BAS(i).Text) - data1), 8) & VB.Right("00000000" & G_BSZ(i).Text, 8)
			End If
		Next i

		M_ParaChr.s_out_first = VB.Right("00000000" & Hex(CInt64("&H" & BA_F5_F.Text) - data1), 8)
		F_F5_F.Text = BA_F5_F.Text
		M_ParaChr.s_out_last = VB.Right("00000000" & Hex(CInt64("&H" & BA_F5_L.Text) - data1), 8)
		F_F5_L.Text = BA_F5_L.Text
		M_ParaChr.s_ram_disk_first = VB.Right("00000000" & Hex(CInt64("&H" & Ram_disk_faddr.Text) - data1), 8)
		M_ParaChr.s_ram_disk_size = VB.Right("00000000" & Ram_disk_size.Text, 8)

		If TgtInterfaceType.Items.Count < Val(M_ParaChr.s_tgt_if) + 1 Then
		Else
			M_ParaChr.s_tgt_if = VB.Right("0000" & Trim(Str(TgtInterfaceType.SelectedIndex)), 4)
		End If
		If InterfaceBaudRateList_0.Items.Count < Val(M_ParaChr.s_tgt_csi_baud) + 1 Then
		Else
			M_ParaChr.s_tgt_csi_baud = VB.Right("0000" & Trim(Str(InterfaceBaudRateList_0.SelectedIndex)), 4)
		End If
		If InterfaceBaudRateList_1.Items.Count < Val(M_ParaChr.s_tgt_uart_baud) + 1 Then
		Else
			M_ParaChr.s_tgt_uart_baud = VB.Right("0000" & Trim(Str(InterfaceBaudRateList_1.SelectedIndex)), 4)
		End If
		' The CAN timing goes where CAN_Para_set reads it.
		temp1 = M_ParaChr.s_tgt_define1
		Select Case TgtInterfaceType.SelectedItem
			Case "CAN"
				Mid(temp1, 1, 8) = VB.Right("00" & Hex(S_Tseg_1 - 2), 2) & VB.Right("00" & Hex(S_Tseg_2 - 1), 2) & VB.Right("00" & Hex(S_SJW - 1), 2) & VB.Right("00" & Hex(S_PRESC - 1), 2)
			Case "CAN-FD"
				Mid(temp1, 111, 8) = VB.Right("00" & Hex(S_Tseg_1 - 2), 2) & VB.Right("00" & Hex(S_Tseg_2 - 1), 2) & VB.Right("00" & Hex(S_SJW - 1), 2) & VB.Right("00" & Hex(S_PRESC - 1), 2)
				Mid(temp1, 119, 2) = VB.Right("00" & Hex(D_POFF), 2)
				Mid(temp1, 121, 8) = VB.Right("00" & Hex(F_Tseg_1 - 2), 2) & VB.Right("00" & Hex(F_Tseg_2 - 1), 2) & VB.Right("00" & Hex(F_SJW - 1), 2) & VB.Right("00" & Hex(F_PRESC - 1), 2)
		End Select
		M_ParaChr.s_tgt_define1 = temp1
	End Sub

	' Mode 1 is the maintenance software ("9999"), which takes no parameters: the parameter tabs
	' 1-3 are locked. In mode 2 Para_Set has just locked tabs 1-3 or left them as the control
	' module allows. Tabs 4-7 serve both.
	Sub tab_disp(ByVal mode As Integer)
		Dim i As Integer

		For i = 4 To 7
			SSTab1.TabPages.Item(i).Enabled = True
		Next
		If mode = 1 Then
			For i = 1 To 3
				SSTab1.TabPages.Item(i).Enabled = False
			Next
		End If
	End Sub

	' The CAN bit timing in s_tgt_define1, as CAN_ReSetting reads its SJW and POFF: hex pairs of
	' Tseg1 - 2, Tseg2 - 1, SJW - 1, prescaler - 1 at characters 1-8 for CAN, 111-118 for the
	' CAN-FD arbitration phase and 121-128 for its data phase, the CAN-FD POFF at 119-120.
	Sub CAN_Para_set(ByVal InterfaceType As String)
		Dim p As Integer

		On Error Resume Next
		If InterfaceType = "CAN-FD" Then p = 111 Else p = 1
		S_Tseg_1 = Convert.ToInt32(Mid(M_ParaChr.s_tgt_define1, p, 2), 16) + 2
		S_Tseg_2 = Convert.ToInt32(Mid(M_ParaChr.s_tgt_define1, p + 2, 2), 16) + 1
		S_SJW = Convert.ToInt32(Mid(M_ParaChr.s_tgt_define1, p + 4, 2), 16) + 1
		S_PRESC = Convert.ToInt32(Mid(M_ParaChr.s_tgt_define1, p + 6, 2), 16) + 1
		' The boxes' handlers wait; CAN_ReSetting then works the rates and sample points out once.
		IsResetting = True
		S_Tseg1_Pra.Text = S_Tseg_1
		S_Tseg2_Pra.Text = S_Tseg_2
		S_SJW_Pra.Text = S_SJW
		S_Prescaler_Pra.Text = S_PRESC
		If InterfaceType = "CAN-FD" Then
			D_POFF = Convert.ToInt32(Mid(M_ParaChr.s_tgt_define1, 119, 2), 16)
			F_Tseg_1 = Convert.ToInt32(Mid(M_ParaChr.s_tgt_define1, 121, 2), 16) + 2
			F_Tseg_2 = Convert.ToInt32(Mid(M_ParaChr.s_tgt_define1, 123, 2), 16) + 1
			F_SJW = Convert.ToInt32(Mid(M_ParaChr.s_tgt_define1, 125, 2), 16) + 1
			F_PRESC = Convert.ToInt32(Mid(M_ParaChr.s_tgt_define1, 127, 2), 16) + 1
			F_Tseg1_Pra.Text = F_Tseg_1
			F_Tseg2_Pra.Text = F_Tseg_2
			F_SJW_Pra.Text = F_SJW
			F_Prescaler_Pra.Text = F_PRESC
			cmbPOFF.SelectedIndex = D_POFF
		End If
		CAN_ReSetting(2)
		If InterfaceType = "CAN-FD" Then CAN_ReSetting(3)
		IsResetting = False
	End Sub

	Private Sub BufferRAM_Init_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BufferRAM_Init.SelectedIndexChanged
		iEdit_set()
	End Sub

	Private Sub InterfaceBaudRateList_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles InterfaceBaudRateList_0.SelectedIndexChanged, InterfaceBaudRateList_1.SelectedIndexChanged, InterfaceBaudRateList_2.SelectedIndexChanged
		iEdit_set()
	End Sub

	Private Sub Ram_disk_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Ram_disk_faddr.TextChanged, Ram_disk_size.TextChanged
		Call iEdit_set()
	End Sub

	Private Sub Ram_disk_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As KeyPressEventArgs) Handles Ram_disk_faddr.KeyPress, Ram_disk_size.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = data1_chk(KeyAscii)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	' The RAM disk address and size: 8 hex digits, zeros in front.
	Private Sub Ram_disk_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Ram_disk_faddr.Leave, Ram_disk_size.Leave
		Dim box As TextBox = CType(eventSender, TextBox)
		box.Text = Microsoft.VisualBasic.Right("00000000" & box.Text, 8)
	End Sub

	' The whole current file name, which the label may cut. Where the name is cleared, the
	' tooltip is cleared with it.
	Private Sub C_file_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles C_file.TextChanged
		If C_file.Text = "" Then
			Exit Sub
		End If
		ToolTip1.SetToolTip(C_file, C_file.Text)
	End Sub

	' The current module's name opens the tree window with that module selected. With no module,
	' or an empty tree after a disconnect, nothing happens.
	Private Sub C_module_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles C_module.Click
		If C_module.Text = "" Or frmTreeView.TreeView1.Nodes.Count = 0 Then
			Exit Sub
		End If
		frmTreeView.Visible = True
		frmTreeView.SelectedNode = frmTreeView.GetFolderNode(C_module.Text)
	End Sub
End Class

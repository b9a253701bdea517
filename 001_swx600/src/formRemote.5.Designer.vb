Partial Friend Class formRemote
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
		'resources 定義
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formRemote))
		Me.Frame23.Controls.Add(file_save)
		Me.Frame23.Controls.Add(Frame3)
		Me.Frame23.Controls.Add(Frame4)
		Me.Frame23.Controls.Add(file_purge)
		Me.Frame23.Controls.Add(file_load)
		Me.Frame23.ForeColor = System.Drawing.Color.Blue
		resources.ApplyResources(Me.Frame23, "Frame23")
		Me.Frame23.Name = "Frame23"
		Me.Frame23.TabStop = False
		Me.All_Delete.BackColor = System.Drawing.SystemColors.Control
		Me.All_Delete.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.All_Delete, "All_Delete")
		Me.All_Delete.ForeColor = System.Drawing.SystemColors.ControlText
		Me.All_Delete.Name = "All_Delete"
		Me.All_Delete.UseVisualStyleBackColor = False
		Me.file_save.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.file_save.Cursor = System.Windows.Forms.Cursors.Default
		Me.file_save.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.file_save, "file_save")
		Me.file_save.Name = "file_save"
		Me.file_save.UseVisualStyleBackColor = False
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(PC_file)
		resources.ApplyResources(Me.Frame3, "Frame3")
		Me.Frame3.ForeColor = System.Drawing.Color.Blue
		Me.Frame3.Name = "Frame3"
		Me.Frame3.TabStop = False
		Me.PC_file.BackColor = System.Drawing.SystemColors.Window
		Me.PC_file.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.PC_file, "PC_file")
		Me.PC_file.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PC_file.Items.AddRange(New Object(){resources.GetString("PC_file.Items")})
		Me.PC_file.Name = "PC_file"
		Me.PC_file.Sorted = True
		Me.PC_file.TabStop = False
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(C_file)
		resources.ApplyResources(Me.Frame4, "Frame4")
		Me.Frame4.ForeColor = System.Drawing.Color.Blue
		Me.Frame4.Name = "Frame4"
		Me.Frame4.TabStop = False
		Me.C_file.BackColor = System.Drawing.Color.SpringGreen
		Me.C_file.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.C_file.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.C_file, "C_file")
		Me.C_file.ForeColor = System.Drawing.SystemColors.ControlText
		Me.C_file.Name = "C_file"
		Me.file_purge.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.file_purge.Cursor = System.Windows.Forms.Cursors.Default
		Me.file_purge.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.file_purge, "file_purge")
		Me.file_purge.Name = "file_purge"
		Me.file_purge.UseVisualStyleBackColor = False
		Me.file_load.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.file_load.Cursor = System.Windows.Forms.Cursors.Default
		Me.file_load.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.file_load, "file_load")
		Me.file_load.Name = "file_load"
		Me.file_load.UseVisualStyleBackColor = False
		Me.FUNC_1.BackColor = System.Drawing.SystemColors.Control
		Me.FUNC_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.FUNC_1.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.FUNC_1, "FUNC_1")
		Me.FUNC_1.Name = "FUNC_1"
		Me.FUNC_1.UseVisualStyleBackColor = False
		Me.Frame8.BackColor = System.Drawing.SystemColors.Control
		Me.Frame8.Controls.Add(DT_WRITE)
		Me.Frame8.Controls.Add(DOWN)
		Me.Frame8.Controls.Add(UP)
		Me.Frame8.Controls.Add(ED_DT)
		Me.Frame8.Controls.Add(EDIT_Addr)
		Me.Frame8.Controls.Add(ED_ROM)
		Me.Frame8.Controls.Add(Label44)
		Me.Frame8.Controls.Add(Label14)
		Me.Frame8.Controls.Add(Label13)
		resources.ApplyResources(Me.Frame8, "Frame8")
		Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame8.Name = "Frame8"
		Me.Frame8.TabStop = False
		Me.DT_WRITE.BackColor = System.Drawing.SystemColors.Control
		Me.DT_WRITE.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.DT_WRITE, "DT_WRITE")
		Me.DT_WRITE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.DT_WRITE.Name = "DT_WRITE"
		Me.DT_WRITE.UseVisualStyleBackColor = False
		Me.DOWN.BackColor = System.Drawing.SystemColors.Control
		Me.DOWN.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.DOWN, "DOWN")
		Me.DOWN.ForeColor = System.Drawing.SystemColors.ControlText
		Me.DOWN.Name = "DOWN"
		Me.DOWN.UseVisualStyleBackColor = False
		Me.UP.BackColor = System.Drawing.SystemColors.Control
		Me.UP.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.UP, "UP")
		Me.UP.ForeColor = System.Drawing.SystemColors.ControlText
		Me.UP.Name = "UP"
		Me.UP.UseVisualStyleBackColor = False
		Me.ED_DT.AcceptsReturn = True
		Me.ED_DT.BackColor = System.Drawing.SystemColors.Window
		Me.ED_DT.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.ED_DT, "ED_DT")
		Me.ED_DT.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ED_DT.Name = "ED_DT"
		Me.EDIT_Addr.AcceptsReturn = True
		Me.EDIT_Addr.BackColor = System.Drawing.SystemColors.Window
		Me.EDIT_Addr.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.EDIT_Addr, "EDIT_Addr")
		Me.EDIT_Addr.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EDIT_Addr.Name = "EDIT_Addr"
		Me.ED_ROM.BackColor = System.Drawing.Color.White
		Me.ED_ROM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.ED_ROM.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.ED_ROM, "ED_ROM")
		Me.ED_ROM.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ED_ROM.Name = "ED_ROM"
		resources.ApplyResources(Me.Label44, "Label44")
		Me.Label44.BackColor = System.Drawing.SystemColors.Control
		Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label44.Name = "Label44"
		resources.ApplyResources(Me.Label14, "Label14")
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Name = "Label14"
		resources.ApplyResources(Me.Label13, "Label13")
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Name = "Label13"
		Me.Frame7.BackColor = System.Drawing.SystemColors.Control
		Me.Frame7.Controls.Add(F_F5_L)
		Me.Frame7.Controls.Add(F_F5_F)
		Me.Frame7.Controls.Add(Label12)
		Me.Frame7.Controls.Add(Label11)
		Me.Frame7.ForeColor = System.Drawing.Color.Blue
		resources.ApplyResources(Me.Frame7, "Frame7")
		Me.Frame7.Name = "Frame7"
		Me.Frame7.TabStop = False
		Me.F_F5_L.AcceptsReturn = True
		Me.F_F5_L.BackColor = System.Drawing.SystemColors.Window
		Me.F_F5_L.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.F_F5_L, "F_F5_L")
		Me.F_F5_L.ForeColor = System.Drawing.SystemColors.WindowText
		Me.F_F5_L.Name = "F_F5_L"
		Me.F_F5_F.AcceptsReturn = True
		Me.F_F5_F.BackColor = System.Drawing.SystemColors.Window
		Me.F_F5_F.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.F_F5_F, "F_F5_F")
		Me.F_F5_F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.F_F5_F.Name = "F_F5_F"
		resources.ApplyResources(Me.Label12, "Label12")
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Name = "Label12"
		resources.ApplyResources(Me.Label11, "Label11")
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Name = "Label11"
		Me.Line4.BackColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.Line4, "Line4")
		Me.Line4.Name = "Line4"
		Me.Frame5.BackColor = System.Drawing.SystemColors.Control
		Me.Frame5.Controls.Add(copy)
		Me.Frame5.Controls.Add(Verify_MODE)
		Me.Frame5.Controls.Add(Frame6)
		Me.Frame5.Controls.Add(read)
		Me.Frame5.Controls.Add(Label66)
		Me.Frame5.Controls.Add(epr)
		Me.Frame5.Controls.Add(erase_Renamed)
		Me.Frame5.Controls.Add(program)
		Me.Frame5.Controls.Add(blank)
		Me.Frame5.ForeColor = System.Drawing.Color.Blue
		resources.ApplyResources(Me.Frame5, "Frame5")
		Me.Frame5.Name = "Frame5"
		Me.Frame5.TabStop = False
		Me.copy.BackColor = System.Drawing.SystemColors.Control
		Me.copy.Cursor = System.Windows.Forms.Cursors.Default
		Me.copy.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.copy, "copy")
		Me.copy.Name = "copy"
		Me.copy.UseVisualStyleBackColor = False
		Me.Verify_MODE.BackColor = System.Drawing.SystemColors.Window
		Me.Verify_MODE.Cursor = System.Windows.Forms.Cursors.Default
		Me.Verify_MODE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.Verify_MODE, "Verify_MODE")
		Me.Verify_MODE.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Verify_MODE.Name = "Verify_MODE"
		Me.Frame6.BackColor = System.Drawing.SystemColors.Control
		Me.Frame6.Controls.Add(F_F0_L)
		Me.Frame6.Controls.Add(F_F0_F)
		Me.Frame6.Controls.Add(Label9)
		Me.Frame6.Controls.Add(Label8)
		resources.ApplyResources(Me.Frame6, "Frame6")
		Me.Frame6.ForeColor = System.Drawing.Color.Blue
		Me.Frame6.Name = "Frame6"
		Me.Frame6.TabStop = False
		Me.F_F0_L.AcceptsReturn = True
		Me.F_F0_L.BackColor = System.Drawing.SystemColors.Window
		Me.F_F0_L.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.F_F0_L, "F_F0_L")
		Me.F_F0_L.ForeColor = System.Drawing.SystemColors.WindowText
		Me.F_F0_L.Name = "F_F0_L"
		Me.F_F0_F.AcceptsReturn = True
		Me.F_F0_F.BackColor = System.Drawing.SystemColors.Window
		Me.F_F0_F.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.F_F0_F, "F_F0_F")
		Me.F_F0_F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.F_F0_F.Name = "F_F0_F"
		resources.ApplyResources(Me.Label9, "Label9")
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Name = "Label9"
		resources.ApplyResources(Me.Label8, "Label8")
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Name = "Label8"
		Me.read.BackColor = System.Drawing.SystemColors.Control
		Me.read.Cursor = System.Windows.Forms.Cursors.Default
		Me.read.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.read, "read")
		Me.read.Name = "read"
		Me.read.UseVisualStyleBackColor = False
		resources.ApplyResources(Me.Label66, "Label66")
		Me.Label66.BackColor = System.Drawing.SystemColors.Control
		Me.Label66.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label66.Name = "Label66"
		Me.epr.BackColor = System.Drawing.SystemColors.Control
		Me.epr.Cursor = System.Windows.Forms.Cursors.Default
		Me.epr.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.epr, "epr")
		Me.epr.Name = "epr"
		Me.epr.UseVisualStyleBackColor = False
		Me.erase_Renamed.BackColor = System.Drawing.SystemColors.Control
		Me.erase_Renamed.Cursor = System.Windows.Forms.Cursors.Default
		Me.erase_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.erase_Renamed, "erase_Renamed")
		Me.erase_Renamed.Name = "erase_Renamed"
		Me.erase_Renamed.UseVisualStyleBackColor = False
		Me.program.BackColor = System.Drawing.SystemColors.Control
		Me.program.Cursor = System.Windows.Forms.Cursors.Default
		Me.program.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.program, "program")
		Me.program.Name = "program"
		Me.program.UseVisualStyleBackColor = False
		Me.blank.BackColor = System.Drawing.SystemColors.Control
		Me.blank.Cursor = System.Windows.Forms.Cursors.Default
		Me.blank.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.blank, "blank")
		Me.blank.Name = "blank"
		Me.blank.UseVisualStyleBackColor = False
		Me.Line2.BackColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.Line2, "Line2")
		Me.Line2.Name = "Line2"
		Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.Line1, "Line1")
		Me.Line1.Name = "Line1"
		Me._SSTab1_TabPage2.Controls.Add(Label31)
		Me._SSTab1_TabPage2.Controls.Add(Cmb_Adr_Warn_Area)
		Me._SSTab1_TabPage2.Controls.Add(Button1)
		Me._SSTab1_TabPage2.Controls.Add(Label23)
		Me._SSTab1_TabPage2.Controls.Add(Frame31)
		Me._SSTab1_TabPage2.Controls.Add(Frame22)
		Me._SSTab1_TabPage2.Controls.Add(GroupBox21)
		Me._SSTab1_TabPage2.Controls.Add(Frame9)
		Me._SSTab1_TabPage2.Controls.Add(TVcc)
		Me._SSTab1_TabPage2.Controls.Add(MCU_Freq)
		Me._SSTab1_TabPage2.Controls.Add(MCU_Type)
		Me._SSTab1_TabPage2.Controls.Add(MCU_OPMD)
		Me._SSTab1_TabPage2.Controls.Add(WDT)
		Me._SSTab1_TabPage2.Controls.Add(BufferRAM_Init)
		Me._SSTab1_TabPage2.Controls.Add(SUM_MODE)
		Me._SSTab1_TabPage2.Controls.Add(Label60)
		Me._SSTab1_TabPage2.Controls.Add(Label63)
		Me._SSTab1_TabPage2.Controls.Add(Label26)
		Me._SSTab1_TabPage2.Controls.Add(Label25)
		Me._SSTab1_TabPage2.Controls.Add(Label24)
		Me._SSTab1_TabPage2.Controls.Add(Label18)
		Me._SSTab1_TabPage2.Controls.Add(Label15)
		Me._SSTab1_TabPage2.Controls.Add(Frame10)
		Me._SSTab1_TabPage2.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me._SSTab1_TabPage2, "_SSTab1_TabPage2")
		Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
		resources.ApplyResources(Me.Label31, "Label31")
		Me.Label31.ForeColor = System.Drawing.Color.Black
		Me.Label31.Name = "Label31"
		Me.Cmb_Adr_Warn_Area.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Cmb_Adr_Warn_Area.FormattingEnabled = True
		Me.Cmb_Adr_Warn_Area.Items.AddRange(New Object(){resources.GetString("Cmb_Adr_Warn_Area.Items"), resources.GetString("Cmb_Adr_Warn_Area.Items1")})
		resources.ApplyResources(Me.Cmb_Adr_Warn_Area, "Cmb_Adr_Warn_Area")
		Me.Cmb_Adr_Warn_Area.Name = "Cmb_Adr_Warn_Area"
		Me.Button1.ForeColor = System.Drawing.Color.Black
		resources.ApplyResources(Me.Button1, "Button1")
		Me.Button1.Name = "Button1"
		Me.Button1.UseVisualStyleBackColor = True
		Me.Label23.BackColor = System.Drawing.SystemColors.Control
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.ForeColor = System.Drawing.Color.Black
		resources.ApplyResources(Me.Label23, "Label23")
		Me.Label23.Name = "Label23"
		Me.Frame31.BackColor = System.Drawing.SystemColors.Control
		Me.Frame31.Controls.Add(Ram_disk_faddr)
		Me.Frame31.Controls.Add(Ram_disk_size)
		Me.Frame31.Controls.Add(_Label32_1)
		Me.Frame31.Controls.Add(_Label32_0)
		resources.ApplyResources(Me.Frame31, "Frame31")
		Me.Frame31.ForeColor = System.Drawing.Color.Blue
		Me.Frame31.Name = "Frame31"
		Me.Frame31.TabStop = False
		Me.Ram_disk_faddr.AcceptsReturn = True
		Me.Ram_disk_faddr.BackColor = System.Drawing.SystemColors.Window
		Me.Ram_disk_faddr.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.Ram_disk_faddr, "Ram_disk_faddr")
		Me.Ram_disk_faddr.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Ram_disk_faddr.Name = "Ram_disk_faddr"
		Me.Ram_disk_size.AcceptsReturn = True
		Me.Ram_disk_size.BackColor = System.Drawing.SystemColors.Window
		Me.Ram_disk_size.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.Ram_disk_size, "Ram_disk_size")
		Me.Ram_disk_size.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Ram_disk_size.Name = "Ram_disk_size"
		resources.ApplyResources(Me._Label32_1, "_Label32_1")
		Me._Label32_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label32_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label32_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label32_1.Name = "_Label32_1"
		resources.ApplyResources(Me._Label32_0, "_Label32_0")
		Me._Label32_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label32_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label32_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label32_0.Name = "_Label32_0"
		Me.Frame22.BackColor = System.Drawing.SystemColors.Control
		Me.Frame22.Controls.Add(BA_F5_L)
		Me.Frame22.Controls.Add(BA_F5_F)
		Me.Frame22.Controls.Add(_Label31_0)
		Me.Frame22.Controls.Add(_Label31_1)
		resources.ApplyResources(Me.Frame22, "Frame22")
		Me.Frame22.ForeColor = System.Drawing.Color.Blue
		Me.Frame22.Name = "Frame22"
		Me.Frame22.TabStop = False
		Me.BA_F5_L.AcceptsReturn = True
		Me.BA_F5_L.BackColor = System.Drawing.SystemColors.Window
		Me.BA_F5_L.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.BA_F5_L, "BA_F5_L")
		Me.BA_F5_L.ForeColor = System.Drawing.SystemColors.WindowText
		Me.BA_F5_L.Name = "BA_F5_L"
		Me.BA_F5_F.AcceptsReturn = True
		Me.BA_F5_F.BackColor = System.Drawing.SystemColors.Window
		Me.BA_F5_F.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.BA_F5_F, "BA_F5_F")
		Me.BA_F5_F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.BA_F5_F.Name = "BA_F5_F"
		resources.ApplyResources(Me._Label31_0, "_Label31_0")
		Me._Label31_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label31_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label31_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label31_0.Name = "_Label31_0"
		resources.ApplyResources(Me._Label31_1, "_Label31_1")
		Me._Label31_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label31_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label31_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label31_1.Name = "_Label31_1"
		Me.GroupBox21.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox21.Controls.Add(CANFrame)
		Me.GroupBox21.Controls.Add(lbl_bps)
		Me.GroupBox21.Controls.Add(InterfaceBaudRateList_0)
		Me.GroupBox21.Controls.Add(TgtInterfaceType)
		Me.GroupBox21.Controls.Add(lblBaudrate)
		Me.GroupBox21.Controls.Add(lbl_TgtInterfaceType)
		Me.GroupBox21.Controls.Add(InterfaceBaudRateList_2)
		Me.GroupBox21.Controls.Add(InterfaceBaudRateList_1)
		Me.GroupBox21.ForeColor = System.Drawing.Color.Blue
		resources.ApplyResources(Me.GroupBox21, "GroupBox21")
		Me.GroupBox21.Name = "GroupBox21"
		Me.GroupBox21.TabStop = False
		Me.CANFrame.Controls.Add(cmbPOFF)
		Me.CANFrame.Controls.Add(Label30)
		Me.CANFrame.Controls.Add(GroupBox11)
		Me.CANFrame.Controls.Add(cmbTerminator)
		Me.CANFrame.Controls.Add(Label35)
		Me.CANFrame.Controls.Add(Label3)
		Me.CANFrame.Controls.Add(RXIDExSet)
		Me.CANFrame.Controls.Add(TxCANID)
		Me.CANFrame.Controls.Add(TXIDExSet)
		Me.CANFrame.Controls.Add(Label5)
		Me.CANFrame.Controls.Add(RxCANID)
		resources.ApplyResources(Me.CANFrame, "CANFrame")
		Me.CANFrame.Name = "CANFrame"
		Me.CANFrame.TabStop = False
		Me.cmbPOFF.BackColor = System.Drawing.SystemColors.Window
		Me.cmbPOFF.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbPOFF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbPOFF.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.cmbPOFF, "cmbPOFF")
		Me.cmbPOFF.Name = "cmbPOFF"
		resources.ApplyResources(Me.Label30, "Label30")
		Me.Label30.ForeColor = System.Drawing.Color.Black
		Me.Label30.Name = "Label30"
		Me.GroupBox11.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox11.Controls.Add(TabSettingMode)
		Me.GroupBox11.Controls.Add(RadioButton2)
		Me.GroupBox11.Controls.Add(RadioButton1)
		Me.GroupBox11.ForeColor = System.Drawing.Color.Blue
		resources.ApplyResources(Me.GroupBox11, "GroupBox11")
		Me.GroupBox11.Name = "GroupBox11"
		Me.GroupBox11.TabStop = False
		Me.TabSettingMode.Controls.Add(TabPreset)
		Me.TabSettingMode.Controls.Add(TabManual)
		resources.ApplyResources(Me.TabSettingMode, "TabSettingMode")
		Me.TabSettingMode.Name = "TabSettingMode"
		Me.TabSettingMode.SelectedIndex = 0
		Me.HelpProvider1.SetShowHelp(Me.TabSettingMode, CType(resources.GetObject("TabSettingMode.ShowHelp"), Boolean))
		Me.TabPreset.BackColor = System.Drawing.SystemColors.Control
		Me.TabPreset.Controls.Add(lbl_Bitrate_1)
		Me.TabPreset.Controls.Add(lbl_sampl_1)
		Me.TabPreset.Controls.Add(lbl_SJW_1)
		Me.TabPreset.Controls.Add(lbl_Bitrate_2)
		Me.TabPreset.Controls.Add(lbl_sampl_2)
		Me.TabPreset.Controls.Add(lbl_SJW_2)
		Me.TabPreset.Controls.Add(lbl_S_Tseg_2)
		Me.TabPreset.Controls.Add(lbl_S_Tseg_1)
		Me.TabPreset.Controls.Add(lbl_F_Tseg_2)
		Me.TabPreset.Controls.Add(lbl_F_Tseg_1)
		Me.TabPreset.Controls.Add(CAN_BaudRate_2)
		Me.TabPreset.Controls.Add(Data_Para)
		Me.TabPreset.Controls.Add(Header_para)
		Me.TabPreset.Controls.Add(txt_F_SJW)
		Me.TabPreset.Controls.Add(txt_S_SJW)
		Me.TabPreset.Controls.Add(lbl_CAN_Header)
		Me.TabPreset.Controls.Add(CAN_BaudRate_1)
		Me.TabPreset.Controls.Add(Sampling_1)
		Me.TabPreset.Controls.Add(lbl_CAN_Data)
		Me.TabPreset.Controls.Add(Label68)
		Me.TabPreset.Controls.Add(Sampling_2)
		Me.TabPreset.Controls.Add(Label37)
		resources.ApplyResources(Me.TabPreset, "TabPreset")
		Me.TabPreset.Name = "TabPreset"
		resources.ApplyResources(Me.lbl_Bitrate_1, "lbl_Bitrate_1")
		Me.lbl_Bitrate_1.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_Bitrate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_Bitrate_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_Bitrate_1.Name = "lbl_Bitrate_1"
		Me.HelpProvider1.SetShowHelp(Me.lbl_Bitrate_1, CType(resources.GetObject("lbl_Bitrate_1.ShowHelp"), Boolean))
		resources.ApplyResources(Me.lbl_sampl_1, "lbl_sampl_1")
		Me.lbl_sampl_1.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_sampl_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_sampl_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_sampl_1.Name = "lbl_sampl_1"
		Me.HelpProvider1.SetShowHelp(Me.lbl_sampl_1, CType(resources.GetObject("lbl_sampl_1.ShowHelp"), Boolean))
		resources.ApplyResources(Me.lbl_SJW_1, "lbl_SJW_1")
		Me.lbl_SJW_1.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_SJW_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_SJW_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_SJW_1.Name = "lbl_SJW_1"
		Me.HelpProvider1.SetShowHelp(Me.lbl_SJW_1, CType(resources.GetObject("lbl_SJW_1.ShowHelp"), Boolean))
		resources.ApplyResources(Me.lbl_Bitrate_2, "lbl_Bitrate_2")
		Me.lbl_Bitrate_2.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_Bitrate_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_Bitrate_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_Bitrate_2.Name = "lbl_Bitrate_2"
		Me.HelpProvider1.SetShowHelp(Me.lbl_Bitrate_2, CType(resources.GetObject("lbl_Bitrate_2.ShowHelp"), Boolean))
		resources.ApplyResources(Me.lbl_sampl_2, "lbl_sampl_2")
		Me.lbl_sampl_2.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_sampl_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_sampl_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_sampl_2.Name = "lbl_sampl_2"
		Me.HelpProvider1.SetShowHelp(Me.lbl_sampl_2, CType(resources.GetObject("lbl_sampl_2.ShowHelp"), Boolean))
		resources.ApplyResources(Me.lbl_SJW_2, "lbl_SJW_2")
		Me.lbl_SJW_2.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_SJW_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_SJW_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_SJW_2.Name = "lbl_SJW_2"
		Me.HelpProvider1.SetShowHelp(Me.lbl_SJW_2, CType(resources.GetObject("lbl_SJW_2.ShowHelp"), Boolean))
		Me.lbl_S_Tseg_2.AcceptsReturn = True
		Me.lbl_S_Tseg_2.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_S_Tseg_2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lbl_S_Tseg_2.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.lbl_S_Tseg_2, "lbl_S_Tseg_2")
		Me.lbl_S_Tseg_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lbl_S_Tseg_2.Name = "lbl_S_Tseg_2"
		Me.lbl_S_Tseg_2.ReadOnly = True
		Me.HelpProvider1.SetShowHelp(Me.lbl_S_Tseg_2, CType(resources.GetObject("lbl_S_Tseg_2.ShowHelp"), Boolean))
		Me.lbl_S_Tseg_2.TabStop = False
		Me.lbl_S_Tseg_1.AcceptsReturn = True
		Me.lbl_S_Tseg_1.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_S_Tseg_1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lbl_S_Tseg_1.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.lbl_S_Tseg_1, "lbl_S_Tseg_1")
		Me.lbl_S_Tseg_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lbl_S_Tseg_1.Name = "lbl_S_Tseg_1"
		Me.lbl_S_Tseg_1.ReadOnly = True
		Me.HelpProvider1.SetShowHelp(Me.lbl_S_Tseg_1, CType(resources.GetObject("lbl_S_Tseg_1.ShowHelp"), Boolean))
		Me.lbl_S_Tseg_1.TabStop = False
		Me.lbl_F_Tseg_2.AcceptsReturn = True
		Me.lbl_F_Tseg_2.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_F_Tseg_2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lbl_F_Tseg_2.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.lbl_F_Tseg_2, "lbl_F_Tseg_2")
		Me.lbl_F_Tseg_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lbl_F_Tseg_2.Name = "lbl_F_Tseg_2"
		Me.lbl_F_Tseg_2.ReadOnly = True
		Me.HelpProvider1.SetShowHelp(Me.lbl_F_Tseg_2, CType(resources.GetObject("lbl_F_Tseg_2.ShowHelp"), Boolean))
		Me.lbl_F_Tseg_2.TabStop = False
		Me.lbl_F_Tseg_1.AcceptsReturn = True
		Me.lbl_F_Tseg_1.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_F_Tseg_1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lbl_F_Tseg_1.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.lbl_F_Tseg_1, "lbl_F_Tseg_1")
		Me.lbl_F_Tseg_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lbl_F_Tseg_1.Name = "lbl_F_Tseg_1"
		Me.lbl_F_Tseg_1.ReadOnly = True
		Me.HelpProvider1.SetShowHelp(Me.lbl_F_Tseg_1, CType(resources.GetObject("lbl_F_Tseg_1.ShowHelp"), Boolean))
		Me.lbl_F_Tseg_1.TabStop = False
		Me.CAN_BaudRate_2.BackColor = System.Drawing.SystemColors.Window
		Me.CAN_BaudRate_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.CAN_BaudRate_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CAN_BaudRate_2.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.CAN_BaudRate_2, "CAN_BaudRate_2")
		Me.CAN_BaudRate_2.Name = "CAN_BaudRate_2"
		Me.HelpProvider1.SetShowHelp(Me.CAN_BaudRate_2, CType(resources.GetObject("CAN_BaudRate_2.ShowHelp"), Boolean))
		Me.Data_Para.AcceptsReturn = True
		Me.Data_Para.BackColor = System.Drawing.SystemColors.Control
		Me.Data_Para.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Data_Para.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.Data_Para, "Data_Para")
		Me.Data_Para.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Data_Para.Name = "Data_Para"
		Me.Data_Para.ReadOnly = True
		Me.HelpProvider1.SetShowHelp(Me.Data_Para, CType(resources.GetObject("Data_Para.ShowHelp"), Boolean))
		Me.Data_Para.TabStop = False
		Me.Header_para.AcceptsReturn = True
		Me.Header_para.BackColor = System.Drawing.SystemColors.Control
		Me.Header_para.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Header_para.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.Header_para, "Header_para")
		Me.Header_para.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Header_para.Name = "Header_para"
		Me.Header_para.ReadOnly = True
		Me.HelpProvider1.SetShowHelp(Me.Header_para, CType(resources.GetObject("Header_para.ShowHelp"), Boolean))
		Me.Header_para.TabStop = False
		Me.txt_F_SJW.AcceptsReturn = True
		Me.txt_F_SJW.BackColor = System.Drawing.SystemColors.Window
		Me.txt_F_SJW.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.txt_F_SJW, "txt_F_SJW")
		Me.txt_F_SJW.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_F_SJW.Name = "txt_F_SJW"
		Me.HelpProvider1.SetShowHelp(Me.txt_F_SJW, CType(resources.GetObject("txt_F_SJW.ShowHelp"), Boolean))
		Me.txt_S_SJW.AcceptsReturn = True
		Me.txt_S_SJW.BackColor = System.Drawing.SystemColors.Window
		Me.txt_S_SJW.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.txt_S_SJW, "txt_S_SJW")
		Me.txt_S_SJW.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_S_SJW.Name = "txt_S_SJW"
		Me.HelpProvider1.SetShowHelp(Me.txt_S_SJW, CType(resources.GetObject("txt_S_SJW.ShowHelp"), Boolean))
		resources.ApplyResources(Me.lbl_CAN_Header, "lbl_CAN_Header")
		Me.lbl_CAN_Header.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_CAN_Header.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_CAN_Header.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_CAN_Header.Name = "lbl_CAN_Header"
		Me.HelpProvider1.SetShowHelp(Me.lbl_CAN_Header, CType(resources.GetObject("lbl_CAN_Header.ShowHelp"), Boolean))
		Me.CAN_BaudRate_1.BackColor = System.Drawing.SystemColors.Window
		Me.CAN_BaudRate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.CAN_BaudRate_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CAN_BaudRate_1.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.CAN_BaudRate_1, "CAN_BaudRate_1")
		Me.CAN_BaudRate_1.Name = "CAN_BaudRate_1"
		Me.HelpProvider1.SetShowHelp(Me.CAN_BaudRate_1, CType(resources.GetObject("CAN_BaudRate_1.ShowHelp"), Boolean))
		Me.Sampling_1.BackColor = System.Drawing.SystemColors.Window
		Me.Sampling_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Sampling_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Sampling_1.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.Sampling_1, "Sampling_1")
		Me.Sampling_1.Name = "Sampling_1"
		Me.HelpProvider1.SetShowHelp(Me.Sampling_1, CType(resources.GetObject("Sampling_1.ShowHelp"), Boolean))
		resources.ApplyResources(Me.lbl_CAN_Data, "lbl_CAN_Data")
		Me.lbl_CAN_Data.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_CAN_Data.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_CAN_Data.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_CAN_Data.Name = "lbl_CAN_Data"
		Me.HelpProvider1.SetShowHelp(Me.lbl_CAN_Data, CType(resources.GetObject("lbl_CAN_Data.ShowHelp"), Boolean))
		Me.Label68.BackColor = System.Drawing.SystemColors.ButtonShadow
		resources.ApplyResources(Me.Label68, "Label68")
		Me.Label68.Name = "Label68"
		Me.HelpProvider1.SetShowHelp(Me.Label68, CType(resources.GetObject("Label68.ShowHelp"), Boolean))
		Me.Sampling_2.BackColor = System.Drawing.SystemColors.Window
		Me.Sampling_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Sampling_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Sampling_2.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.Sampling_2, "Sampling_2")
		Me.Sampling_2.Name = "Sampling_2"
		Me.HelpProvider1.SetShowHelp(Me.Sampling_2, CType(resources.GetObject("Sampling_2.ShowHelp"), Boolean))
		resources.ApplyResources(Me.Label37, "Label37")
		Me.Label37.ForeColor = System.Drawing.Color.Red
		Me.Label37.Name = "Label37"
		Me.HelpProvider1.SetShowHelp(Me.Label37, CType(resources.GetObject("Label37.ShowHelp"), Boolean))
		Me.TabManual.BackColor = System.Drawing.SystemColors.Control
		Me.TabManual.Controls.Add(GroupBox23)
		Me.TabManual.Controls.Add(GroupBox22)
		resources.ApplyResources(Me.TabManual, "TabManual")
		Me.TabManual.Name = "TabManual"
		Me.HelpProvider1.SetShowHelp(Me.TabManual, CType(resources.GetObject("TabManual.ShowHelp"), Boolean))
		Me.GroupBox23.Controls.Add(F_point)
		Me.GroupBox23.Controls.Add(FD_F_bitrate)
		Me.GroupBox23.Controls.Add(Label78)
		Me.GroupBox23.Controls.Add(Label77)
		Me.GroupBox23.Controls.Add(Label80)
		Me.GroupBox23.Controls.Add(Label81)
		Me.GroupBox23.Controls.Add(Label82)
		Me.GroupBox23.Controls.Add(F_SJW_Pra)
		Me.GroupBox23.Controls.Add(F_Tseg1_Pra)
		Me.GroupBox23.Controls.Add(Label83)
		Me.GroupBox23.Controls.Add(F_Prescaler_Pra)
		Me.GroupBox23.Controls.Add(F_Tseg2_Pra)
		Me.GroupBox23.Controls.Add(Label84)
		resources.ApplyResources(Me.GroupBox23, "GroupBox23")
		Me.GroupBox23.Name = "GroupBox23"
		Me.HelpProvider1.SetShowHelp(Me.GroupBox23, CType(resources.GetObject("GroupBox23.ShowHelp"), Boolean))
		Me.GroupBox23.TabStop = False
		Me.F_point.AcceptsReturn = True
		Me.F_point.BackColor = System.Drawing.SystemColors.Control
		Me.F_point.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.F_point.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.F_point, "F_point")
		Me.F_point.ForeColor = System.Drawing.SystemColors.WindowText
		Me.F_point.Name = "F_point"
		Me.F_point.ReadOnly = True
		Me.HelpProvider1.SetShowHelp(Me.F_point, CType(resources.GetObject("F_point.ShowHelp"), Boolean))
		Me.F_point.TabStop = False
		Me.FD_F_bitrate.AcceptsReturn = True
		Me.FD_F_bitrate.BackColor = System.Drawing.SystemColors.Control
		Me.FD_F_bitrate.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.FD_F_bitrate.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.FD_F_bitrate, "FD_F_bitrate")
		Me.FD_F_bitrate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FD_F_bitrate.Name = "FD_F_bitrate"
		Me.FD_F_bitrate.ReadOnly = True
		Me.HelpProvider1.SetShowHelp(Me.FD_F_bitrate, CType(resources.GetObject("FD_F_bitrate.ShowHelp"), Boolean))
		Me.FD_F_bitrate.TabStop = False
		resources.ApplyResources(Me.Label78, "Label78")
		Me.Label78.BackColor = System.Drawing.SystemColors.Control
		Me.Label78.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label78.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label78.Name = "Label78"
		Me.HelpProvider1.SetShowHelp(Me.Label78, CType(resources.GetObject("Label78.ShowHelp"), Boolean))
		resources.ApplyResources(Me.Label77, "Label77")
		Me.Label77.BackColor = System.Drawing.SystemColors.Control
		Me.Label77.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label77.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label77.Name = "Label77"
		Me.HelpProvider1.SetShowHelp(Me.Label77, CType(resources.GetObject("Label77.ShowHelp"), Boolean))
		resources.ApplyResources(Me.Label80, "Label80")
		Me.Label80.BackColor = System.Drawing.SystemColors.Control
		Me.Label80.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label80.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label80.Name = "Label80"
		Me.HelpProvider1.SetShowHelp(Me.Label80, CType(resources.GetObject("Label80.ShowHelp"), Boolean))
		resources.ApplyResources(Me.Label81, "Label81")
		Me.Label81.BackColor = System.Drawing.SystemColors.Control
		Me.Label81.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label81.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label81.Name = "Label81"
		Me.HelpProvider1.SetShowHelp(Me.Label81, CType(resources.GetObject("Label81.ShowHelp"), Boolean))
		resources.ApplyResources(Me.Label82, "Label82")
		Me.Label82.BackColor = System.Drawing.SystemColors.Control
		Me.Label82.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label82.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label82.Name = "Label82"
		Me.HelpProvider1.SetShowHelp(Me.Label82, CType(resources.GetObject("Label82.ShowHelp"), Boolean))
		Me.F_SJW_Pra.AcceptsReturn = True
		Me.F_SJW_Pra.BackColor = System.Drawing.SystemColors.Window
		Me.F_SJW_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.F_SJW_Pra, "F_SJW_Pra")
		Me.F_SJW_Pra.ForeColor = System.Drawing.SystemColors.WindowText
		Me.F_SJW_Pra.Name = "F_SJW_Pra"
		Me.HelpProvider1.SetShowHelp(Me.F_SJW_Pra, CType(resources.GetObject("F_SJW_Pra.ShowHelp"), Boolean))
		Me.F_Tseg1_Pra.AcceptsReturn = True
		Me.F_Tseg1_Pra.BackColor = System.Drawing.SystemColors.Window
		Me.F_Tseg1_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.F_Tseg1_Pra, "F_Tseg1_Pra")
		Me.F_Tseg1_Pra.ForeColor = System.Drawing.SystemColors.WindowText
		Me.F_Tseg1_Pra.Name = "F_Tseg1_Pra"
		Me.HelpProvider1.SetShowHelp(Me.F_Tseg1_Pra, CType(resources.GetObject("F_Tseg1_Pra.ShowHelp"), Boolean))
		resources.ApplyResources(Me.Label83, "Label83")
		Me.Label83.BackColor = System.Drawing.SystemColors.Control
		Me.Label83.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label83.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label83.Name = "Label83"
		Me.HelpProvider1.SetShowHelp(Me.Label83, CType(resources.GetObject("Label83.ShowHelp"), Boolean))
		Me.F_Prescaler_Pra.BackColor = System.Drawing.SystemColors.Window
		Me.F_Prescaler_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.F_Prescaler_Pra, "F_Prescaler_Pra")
		Me.F_Prescaler_Pra.ForeColor = System.Drawing.SystemColors.WindowText
		Me.F_Prescaler_Pra.Name = "F_Prescaler_Pra"
		Me.HelpProvider1.SetShowHelp(Me.F_Prescaler_Pra, CType(resources.GetObject("F_Prescaler_Pra.ShowHelp"), Boolean))
		Me.F_Tseg2_Pra.AcceptsReturn = True
		Me.F_Tseg2_Pra.BackColor = System.Drawing.SystemColors.Window
		Me.F_Tseg2_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.F_Tseg2_Pra, "F_Tseg2_Pra")
		Me.F_Tseg2_Pra.ForeColor = System.Drawing.SystemColors.WindowText
		Me.F_Tseg2_Pra.Name = "F_Tseg2_Pra"
		Me.HelpProvider1.SetShowHelp(Me.F_Tseg2_Pra, CType(resources.GetObject("F_Tseg2_Pra.ShowHelp"), Boolean))
		resources.ApplyResources(Me.Label84, "Label84")
		Me.Label84.BackColor = System.Drawing.SystemColors.Control
		Me.Label84.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label84.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label84.Name = "Label84"
		Me.HelpProvider1.SetShowHelp(Me.Label84, CType(resources.GetObject("Label84.ShowHelp"), Boolean))
		Me.GroupBox22.Controls.Add(S_point)
		Me.GroupBox22.Controls.Add(FD_S_bitrate)
		Me.GroupBox22.Controls.Add(Label73)
		Me.GroupBox22.Controls.Add(Label74)
		Me.GroupBox22.Controls.Add(Label76)
		Me.GroupBox22.Controls.Add(lbl_S_Tseg1)
		Me.GroupBox22.Controls.Add(lbl_S_Tseg2)
		Me.GroupBox22.Controls.Add(S_SJW_Pra)
		Me.GroupBox22.Controls.Add(S_Tseg1_Pra)
		Me.GroupBox22.Controls.Add(lbl_S_Prescaler)
		Me.GroupBox22.Controls.Add(S_Prescaler_Pra)
		Me.GroupBox22.Controls.Add(S_Tseg2_Pra)
		Me.GroupBox22.Controls.Add(lbl_S_SJW)
		resources.ApplyResources(Me.GroupBox22, "GroupBox22")
		Me.GroupBox22.Name = "GroupBox22"
		Me.HelpProvider1.SetShowHelp(Me.GroupBox22, CType(resources.GetObject("GroupBox22.ShowHelp"), Boolean))
		Me.GroupBox22.TabStop = False
		Me.S_point.AcceptsReturn = True
		Me.S_point.BackColor = System.Drawing.SystemColors.Control
		Me.S_point.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.S_point.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.S_point, "S_point")
		Me.S_point.ForeColor = System.Drawing.SystemColors.WindowText
		Me.S_point.Name = "S_point"
		Me.S_point.ReadOnly = True
		Me.HelpProvider1.SetShowHelp(Me.S_point, CType(resources.GetObject("S_point.ShowHelp"), Boolean))
		Me.S_point.TabStop = False
		Me.FD_S_bitrate.AcceptsReturn = True
		Me.FD_S_bitrate.BackColor = System.Drawing.SystemColors.Control
		Me.FD_S_bitrate.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.FD_S_bitrate.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.FD_S_bitrate, "FD_S_bitrate")
		Me.FD_S_bitrate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FD_S_bitrate.Name = "FD_S_bitrate"
		Me.FD_S_bitrate.ReadOnly = True
		Me.HelpProvider1.SetShowHelp(Me.FD_S_bitrate, CType(resources.GetObject("FD_S_bitrate.ShowHelp"), Boolean))
		Me.FD_S_bitrate.TabStop = False
		resources.ApplyResources(Me.Label73, "Label73")
		Me.Label73.BackColor = System.Drawing.SystemColors.Control
		Me.Label73.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label73.Name = "Label73"
		resources.ApplyResources(Me.Label74, "Label74")
		Me.Label74.BackColor = System.Drawing.SystemColors.Control
		Me.Label74.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label74.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label74.Name = "Label74"
		resources.ApplyResources(Me.Label76, "Label76")
		Me.Label76.BackColor = System.Drawing.SystemColors.Control
		Me.Label76.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label76.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label76.Name = "Label76"
		resources.ApplyResources(Me.lbl_S_Tseg1, "lbl_S_Tseg1")
		Me.lbl_S_Tseg1.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_S_Tseg1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_S_Tseg1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_S_Tseg1.Name = "lbl_S_Tseg1"
		resources.ApplyResources(Me.lbl_S_Tseg2, "lbl_S_Tseg2")
		Me.lbl_S_Tseg2.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_S_Tseg2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_S_Tseg2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_S_Tseg2.Name = "lbl_S_Tseg2"
		Me.S_SJW_Pra.AcceptsReturn = True
		Me.S_SJW_Pra.BackColor = System.Drawing.SystemColors.Window
		Me.S_SJW_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.S_SJW_Pra, "S_SJW_Pra")
		Me.S_SJW_Pra.ForeColor = System.Drawing.SystemColors.WindowText
		Me.S_SJW_Pra.Name = "S_SJW_Pra"
		Me.S_Tseg1_Pra.AcceptsReturn = True
		Me.S_Tseg1_Pra.BackColor = System.Drawing.SystemColors.Window
		Me.S_Tseg1_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.S_Tseg1_Pra, "S_Tseg1_Pra")
		Me.S_Tseg1_Pra.ForeColor = System.Drawing.SystemColors.WindowText
		Me.S_Tseg1_Pra.Name = "S_Tseg1_Pra"
		Me.S_Tseg1_Pra.ShortcutsEnabled = False
		resources.ApplyResources(Me.lbl_S_Prescaler, "lbl_S_Prescaler")
		Me.lbl_S_Prescaler.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_S_Prescaler.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_S_Prescaler.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_S_Prescaler.Name = "lbl_S_Prescaler"
		Me.S_Prescaler_Pra.BackColor = System.Drawing.SystemColors.Window
		Me.S_Prescaler_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.S_Prescaler_Pra, "S_Prescaler_Pra")
		Me.S_Prescaler_Pra.ForeColor = System.Drawing.SystemColors.WindowText
		Me.S_Prescaler_Pra.Name = "S_Prescaler_Pra"
		Me.S_Tseg2_Pra.AcceptsReturn = True
		Me.S_Tseg2_Pra.BackColor = System.Drawing.SystemColors.Window
		Me.S_Tseg2_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.S_Tseg2_Pra, "S_Tseg2_Pra")
		Me.S_Tseg2_Pra.ForeColor = System.Drawing.SystemColors.WindowText
		Me.S_Tseg2_Pra.Name = "S_Tseg2_Pra"
		resources.ApplyResources(Me.lbl_S_SJW, "lbl_S_SJW")
		Me.lbl_S_SJW.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_S_SJW.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_S_SJW.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_S_SJW.Name = "lbl_S_SJW"
		resources.ApplyResources(Me.RadioButton2, "RadioButton2")
		Me.RadioButton2.AutoCheck = False
		Me.RadioButton2.Name = "RadioButton2"
		Me.RadioButton2.TabStop = True
		Me.RadioButton2.UseVisualStyleBackColor = True
		resources.ApplyResources(Me.RadioButton1, "RadioButton1")
		Me.RadioButton1.AutoCheck = False
		Me.RadioButton1.Name = "RadioButton1"
		Me.RadioButton1.TabStop = True
		Me.RadioButton1.UseVisualStyleBackColor = True
		Me.cmbTerminator.BackColor = System.Drawing.SystemColors.Window
		Me.cmbTerminator.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbTerminator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbTerminator.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.cmbTerminator, "cmbTerminator")
		Me.cmbTerminator.Name = "cmbTerminator"
		resources.ApplyResources(Me.Label35, "Label35")
		Me.Label35.ForeColor = System.Drawing.Color.Black
		Me.Label35.Name = "Label35"
		resources.ApplyResources(Me.Label3, "Label3")
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Name = "Label3"
		resources.ApplyResources(Me.RXIDExSet, "RXIDExSet")
		Me.RXIDExSet.Name = "RXIDExSet"
		Me.RXIDExSet.UseVisualStyleBackColor = True
		Me.TxCANID.AcceptsReturn = True
		Me.TxCANID.BackColor = System.Drawing.SystemColors.Window
		Me.TxCANID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.TxCANID.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.TxCANID, "TxCANID")
		Me.TxCANID.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxCANID.Name = "TxCANID"
		resources.ApplyResources(Me.TXIDExSet, "TXIDExSet")
		Me.TXIDExSet.Name = "TXIDExSet"
		Me.TXIDExSet.UseVisualStyleBackColor = True
		resources.ApplyResources(Me.Label5, "Label5")
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Name = "Label5"
		Me.RxCANID.AcceptsReturn = True
		Me.RxCANID.BackColor = System.Drawing.SystemColors.Window
		Me.RxCANID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.RxCANID.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.RxCANID, "RxCANID")
		Me.RxCANID.ForeColor = System.Drawing.SystemColors.WindowText
		Me.RxCANID.Name = "RxCANID"
		resources.ApplyResources(Me.lbl_bps, "lbl_bps")
		Me.lbl_bps.BackColor = System.Drawing.SystemColors.Control
	End Sub
#End Region 
End Class

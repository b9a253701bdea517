Partial Class formRemote
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formRemote))
        Me.lbl_bps.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_bps.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_bps.Name = "lbl_bps"
        Me.InterfaceBaudRateList_0.BackColor = System.Drawing.SystemColors.Window
        Me.InterfaceBaudRateList_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.InterfaceBaudRateList_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InterfaceBaudRateList_0.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.InterfaceBaudRateList_0, "InterfaceBaudRateList_0")
        Me.InterfaceBaudRateList_0.Name = "InterfaceBaudRateList_0"
        Me.TgtInterfaceType.BackColor = System.Drawing.SystemColors.Window
        Me.TgtInterfaceType.Cursor = System.Windows.Forms.Cursors.Default
        Me.TgtInterfaceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TgtInterfaceType.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TgtInterfaceType, "TgtInterfaceType")
        Me.TgtInterfaceType.Name = "TgtInterfaceType"
        resources.ApplyResources(Me.lblBaudrate, "lblBaudrate")
        Me.lblBaudrate.BackColor = System.Drawing.SystemColors.Control
        Me.lblBaudrate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBaudrate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaudrate.Name = "lblBaudrate"
        resources.ApplyResources(Me.lbl_TgtInterfaceType, "lbl_TgtInterfaceType")
        Me.lbl_TgtInterfaceType.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_TgtInterfaceType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_TgtInterfaceType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_TgtInterfaceType.Name = "lbl_TgtInterfaceType"
        Me.InterfaceBaudRateList_2.BackColor = System.Drawing.SystemColors.Window
        Me.InterfaceBaudRateList_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.InterfaceBaudRateList_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InterfaceBaudRateList_2.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.InterfaceBaudRateList_2, "InterfaceBaudRateList_2")
        Me.InterfaceBaudRateList_2.Name = "InterfaceBaudRateList_2"
        Me.InterfaceBaudRateList_1.BackColor = System.Drawing.SystemColors.Window
        Me.InterfaceBaudRateList_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.InterfaceBaudRateList_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InterfaceBaudRateList_1.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.InterfaceBaudRateList_1, "InterfaceBaudRateList_1")
        Me.InterfaceBaudRateList_1.Name = "InterfaceBaudRateList_1"
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.F_D6_S)
        Me.Frame9.Controls.Add(Me.F_D6_F)
        Me.Frame9.Controls.Add(Me.Label20)
        Me.Frame9.Controls.Add(Me.Label19)
        Me.Frame9.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Frame9, "Frame9")
        Me.Frame9.Name = "Frame9"
        Me.HelpProvider1.SetShowHelp(Me.Frame9, CType(resources.GetObject("Frame9.ShowHelp"), Boolean))
        Me.Frame9.TabStop = False
        Me.F_D6_S.AcceptsReturn = True
        Me.F_D6_S.BackColor = System.Drawing.SystemColors.Window
        Me.F_D6_S.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.F_D6_S, "F_D6_S")
        Me.F_D6_S.ForeColor = System.Drawing.SystemColors.WindowText
        Me.F_D6_S.Name = "F_D6_S"
        Me.F_D6_F.AcceptsReturn = True
        Me.F_D6_F.BackColor = System.Drawing.SystemColors.Window
        Me.F_D6_F.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.F_D6_F, "F_D6_F")
        Me.F_D6_F.ForeColor = System.Drawing.SystemColors.WindowText
        Me.F_D6_F.Name = "F_D6_F"
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Name = "Label20"
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Name = "Label19"
        Me.TVcc.AcceptsReturn = True
        Me.TVcc.BackColor = System.Drawing.SystemColors.Window
        Me.TVcc.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.TVcc, "TVcc")
        Me.TVcc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TVcc.Name = "TVcc"
        Me.MCU_Freq.AcceptsReturn = True
        Me.MCU_Freq.BackColor = System.Drawing.SystemColors.Window
        Me.MCU_Freq.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.MCU_Freq, "MCU_Freq")
        Me.MCU_Freq.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MCU_Freq.Name = "MCU_Freq"
        Me.MCU_Type.AcceptsReturn = True
        Me.MCU_Type.BackColor = System.Drawing.SystemColors.Window
        Me.MCU_Type.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.MCU_Type, "MCU_Type")
        Me.MCU_Type.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MCU_Type.Name = "MCU_Type"
        Me.MCU_Type.ShortcutsEnabled = False
        Me.MCU_OPMD.AcceptsReturn = True
        Me.MCU_OPMD.BackColor = System.Drawing.SystemColors.Window
        Me.MCU_OPMD.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.MCU_OPMD, "MCU_OPMD")
        Me.MCU_OPMD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MCU_OPMD.Name = "MCU_OPMD"
        Me.WDT.AcceptsReturn = True
        Me.WDT.BackColor = System.Drawing.SystemColors.Window
        Me.WDT.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.WDT, "WDT")
        Me.WDT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.WDT.Name = "WDT"
        Me.BufferRAM_Init.BackColor = System.Drawing.SystemColors.Window
        Me.BufferRAM_Init.Cursor = System.Windows.Forms.Cursors.Default
        Me.BufferRAM_Init.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BufferRAM_Init.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.BufferRAM_Init, "BufferRAM_Init")
        Me.BufferRAM_Init.Name = "BufferRAM_Init"
        Me.SUM_MODE.BackColor = System.Drawing.SystemColors.Window
        Me.SUM_MODE.Cursor = System.Windows.Forms.Cursors.Default
        Me.SUM_MODE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SUM_MODE.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.SUM_MODE, "SUM_MODE")
        Me.SUM_MODE.Name = "SUM_MODE"
        Me.Label60.BackColor = System.Drawing.SystemColors.Control
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.Name = "Label60"
        Me.Label63.BackColor = System.Drawing.SystemColors.Control
        Me.Label63.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.Name = "Label63"
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Name = "Label26"
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Name = "Label25"
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Name = "Label24"
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Name = "Label18"
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Name = "Label15"
        Me.Frame10.BackColor = System.Drawing.SystemColors.Control
        Me.Frame10.Controls.Add(Me.Label1)
        Me.Frame10.Controls.Add(Me._G_RSZ_13)
        Me.Frame10.Controls.Add(Me._G_RSZ_12)
        Me.Frame10.Controls.Add(Me._G_RSZ_11)
        Me.Frame10.Controls.Add(Me._G_RSZ_10)
        Me.Frame10.Controls.Add(Me._G_RSZ_9)
        Me.Frame10.Controls.Add(Me._G_RSZ_8)
        Me.Frame10.Controls.Add(Me._G_RSZ_7)
        Me.Frame10.Controls.Add(Me._G_RSZ_6)
        Me.Frame10.Controls.Add(Me._G_RSZ_5)
        Me.Frame10.Controls.Add(Me._G_RSZ_4)
        Me.Frame10.Controls.Add(Me._G_RSZ_3)
        Me.Frame10.Controls.Add(Me._G_RSZ_2)
        Me.Frame10.Controls.Add(Me._G_RSZ_1)
        Me.Frame10.Controls.Add(Me._G_RSZ_0)
        Me.Frame10.Controls.Add(Me.Label48)
        Me.Frame10.Controls.Add(Me._G_MTY_13)
        Me.Frame10.Controls.Add(Me._G_MTY_12)
        Me.Frame10.Controls.Add(Me._G_MTY_11)
        Me.Frame10.Controls.Add(Me._G_MTY_10)
        Me.Frame10.Controls.Add(Me._G_MTY_9)
        Me.Frame10.Controls.Add(Me._G_MTY_8)
        Me.Frame10.Controls.Add(Me._G_MTY_7)
        Me.Frame10.Controls.Add(Me._G_MTY_6)
        Me.Frame10.Controls.Add(Me._G_MTY_5)
        Me.Frame10.Controls.Add(Me._G_MTY_4)
        Me.Frame10.Controls.Add(Me._G_MTY_3)
        Me.Frame10.Controls.Add(Me._G_MTY_2)
        Me.Frame10.Controls.Add(Me._G_MTY_1)
        Me.Frame10.Controls.Add(Me._G_MTY_0)
        Me.Frame10.Controls.Add(Me.Label28)
        Me.Frame10.Controls.Add(Me._G_BAS_13)
        Me.Frame10.Controls.Add(Me._G_BAS_12)
        Me.Frame10.Controls.Add(Me._G_BAS_11)
        Me.Frame10.Controls.Add(Me._G_BAS_10)
        Me.Frame10.Controls.Add(Me._G_BAS_9)
        Me.Frame10.Controls.Add(Me._G_BAS_8)
        Me.Frame10.Controls.Add(Me._G_BAS_7)
        Me.Frame10.Controls.Add(Me._G_BAS_6)
        Me.Frame10.Controls.Add(Me._G_BAS_5)
        Me.Frame10.Controls.Add(Me._G_BAS_4)
        Me.Frame10.Controls.Add(Me._G_BAS_3)
        Me.Frame10.Controls.Add(Me._G_BAS_2)
        Me.Frame10.Controls.Add(Me._G_BAS_1)
        Me.Frame10.Controls.Add(Me._G_BAS_0)
        Me.Frame10.Controls.Add(Me.Label22)
        Me.Frame10.Controls.Add(Me.Label21)
        Me.Frame10.Controls.Add(Me._G_BSZ_13)
        Me.Frame10.Controls.Add(Me._G_BSZ_12)
        Me.Frame10.Controls.Add(Me._G_BSZ_11)
        Me.Frame10.Controls.Add(Me._G_BSZ_10)
        Me.Frame10.Controls.Add(Me._G_BSZ_9)
        Me.Frame10.Controls.Add(Me._G_BSZ_8)
        Me.Frame10.Controls.Add(Me._G_BSZ_7)
        Me.Frame10.Controls.Add(Me._G_BSZ_6)
        Me.Frame10.Controls.Add(Me._G_BSZ_5)
        Me.Frame10.Controls.Add(Me._G_BSZ_4)
        Me.Frame10.Controls.Add(Me._G_BSZ_3)
        Me.Frame10.Controls.Add(Me._G_BSZ_2)
        Me.Frame10.Controls.Add(Me._G_BSZ_1)
        Me.Frame10.Controls.Add(Me._G_STS_13)
        Me.Frame10.Controls.Add(Me._G_STS_12)
        Me.Frame10.Controls.Add(Me._G_STS_11)
        Me.Frame10.Controls.Add(Me._G_STS_10)
        Me.Frame10.Controls.Add(Me._G_STS_9)
        Me.Frame10.Controls.Add(Me._G_STS_8)
        Me.Frame10.Controls.Add(Me._G_STS_7)
        Me.Frame10.Controls.Add(Me._G_STS_6)
        Me.Frame10.Controls.Add(Me._G_STS_5)
        Me.Frame10.Controls.Add(Me._G_STS_4)
        Me.Frame10.Controls.Add(Me._G_STS_3)
        Me.Frame10.Controls.Add(Me._G_STS_2)
        Me.Frame10.Controls.Add(Me._G_STS_1)
        Me.Frame10.Controls.Add(Me._G_BSZ_0)
        Me.Frame10.Controls.Add(Me._G_STS_0)
        Me.Frame10.Controls.Add(Me.Label38)
        Me.Frame10.Controls.Add(Me._Label23_13)
        Me.Frame10.Controls.Add(Me._Label23_12)
        Me.Frame10.Controls.Add(Me._Label23_11)
        Me.Frame10.Controls.Add(Me._Label23_10)
        Me.Frame10.Controls.Add(Me._Label23_9)
        Me.Frame10.Controls.Add(Me._Label23_8)
        Me.Frame10.Controls.Add(Me._Label23_7)
        Me.Frame10.Controls.Add(Me._Label23_6)
        Me.Frame10.Controls.Add(Me._Label23_5)
        Me.Frame10.Controls.Add(Me._Label23_4)
        Me.Frame10.Controls.Add(Me._Label23_3)
        Me.Frame10.Controls.Add(Me._Label23_2)
        Me.Frame10.Controls.Add(Me._Label23_1)
        Me.Frame10.Controls.Add(Me._Label23_0)
        Me.Frame10.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Frame10, "Frame10")
        Me.Frame10.Name = "Frame10"
        Me.Frame10.TabStop = False
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Name = "Label1"
        Me._G_RSZ_13.AcceptsReturn = True
        resources.ApplyResources(Me._G_RSZ_13, "_G_RSZ_13")
        Me._G_RSZ_13.Name = "_G_RSZ_13"
        Me._G_RSZ_12.AcceptsReturn = True
        resources.ApplyResources(Me._G_RSZ_12, "_G_RSZ_12")
        Me._G_RSZ_12.Name = "_G_RSZ_12"
        Me._G_RSZ_11.AcceptsReturn = True
        resources.ApplyResources(Me._G_RSZ_11, "_G_RSZ_11")
        Me._G_RSZ_11.Name = "_G_RSZ_11"
        Me._G_RSZ_10.AcceptsReturn = True
        resources.ApplyResources(Me._G_RSZ_10, "_G_RSZ_10")
        Me._G_RSZ_10.Name = "_G_RSZ_10"
        Me._G_RSZ_9.AcceptsReturn = True
        resources.ApplyResources(Me._G_RSZ_9, "_G_RSZ_9")
        Me._G_RSZ_9.Name = "_G_RSZ_9"
        Me._G_RSZ_8.AcceptsReturn = True
        resources.ApplyResources(Me._G_RSZ_8, "_G_RSZ_8")
        Me._G_RSZ_8.Name = "_G_RSZ_8"
        Me._G_RSZ_7.AcceptsReturn = True
        resources.ApplyResources(Me._G_RSZ_7, "_G_RSZ_7")
        Me._G_RSZ_7.Name = "_G_RSZ_7"
        Me._G_RSZ_6.AcceptsReturn = True
        resources.ApplyResources(Me._G_RSZ_6, "_G_RSZ_6")
        Me._G_RSZ_6.Name = "_G_RSZ_6"
        Me._G_RSZ_5.AcceptsReturn = True
        resources.ApplyResources(Me._G_RSZ_5, "_G_RSZ_5")
        Me._G_RSZ_5.Name = "_G_RSZ_5"
        Me._G_RSZ_4.AcceptsReturn = True
        resources.ApplyResources(Me._G_RSZ_4, "_G_RSZ_4")
        Me._G_RSZ_4.Name = "_G_RSZ_4"
        Me._G_RSZ_3.AcceptsReturn = True
        resources.ApplyResources(Me._G_RSZ_3, "_G_RSZ_3")
        Me._G_RSZ_3.Name = "_G_RSZ_3"
        Me._G_RSZ_2.AcceptsReturn = True
        resources.ApplyResources(Me._G_RSZ_2, "_G_RSZ_2")
        Me._G_RSZ_2.Name = "_G_RSZ_2"
        Me._G_RSZ_1.AcceptsReturn = True
        resources.ApplyResources(Me._G_RSZ_1, "_G_RSZ_1")
        Me._G_RSZ_1.Name = "_G_RSZ_1"
        Me._G_RSZ_0.AcceptsReturn = True
        resources.ApplyResources(Me._G_RSZ_0, "_G_RSZ_0")
        Me._G_RSZ_0.Name = "_G_RSZ_0"
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.BackColor = System.Drawing.SystemColors.Control
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label48.Name = "Label48"
        Me._G_MTY_13.AcceptsReturn = True
        Me._G_MTY_13.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_13.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_MTY_13, "_G_MTY_13")
        Me._G_MTY_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_13.Name = "_G_MTY_13"
        Me._G_MTY_12.AcceptsReturn = True
        Me._G_MTY_12.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_12.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_MTY_12, "_G_MTY_12")
        Me._G_MTY_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_12.Name = "_G_MTY_12"
        Me._G_MTY_11.AcceptsReturn = True
        Me._G_MTY_11.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_11.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_MTY_11, "_G_MTY_11")
        Me._G_MTY_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_11.Name = "_G_MTY_11"
        Me._G_MTY_10.AcceptsReturn = True
        Me._G_MTY_10.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_10.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_MTY_10, "_G_MTY_10")
        Me._G_MTY_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_10.Name = "_G_MTY_10"
        Me._G_MTY_9.AcceptsReturn = True
        Me._G_MTY_9.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_9.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_MTY_9, "_G_MTY_9")
        Me._G_MTY_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_9.Name = "_G_MTY_9"
        Me._G_MTY_8.AcceptsReturn = True
        Me._G_MTY_8.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_8.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_MTY_8, "_G_MTY_8")
        Me._G_MTY_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_8.Name = "_G_MTY_8"
        Me._G_MTY_7.AcceptsReturn = True
        Me._G_MTY_7.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_7.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_MTY_7, "_G_MTY_7")
        Me._G_MTY_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_7.Name = "_G_MTY_7"
        Me._G_MTY_6.AcceptsReturn = True
        Me._G_MTY_6.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_6.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_MTY_6, "_G_MTY_6")
        Me._G_MTY_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_6.Name = "_G_MTY_6"
        Me._G_MTY_5.AcceptsReturn = True
        Me._G_MTY_5.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_5.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_MTY_5, "_G_MTY_5")
        Me._G_MTY_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_5.Name = "_G_MTY_5"
        Me._G_MTY_4.AcceptsReturn = True
        Me._G_MTY_4.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_4.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_MTY_4, "_G_MTY_4")
        Me._G_MTY_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_4.Name = "_G_MTY_4"
        Me._G_MTY_3.AcceptsReturn = True
        Me._G_MTY_3.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_3.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_MTY_3, "_G_MTY_3")
        Me._G_MTY_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_3.Name = "_G_MTY_3"
        Me._G_MTY_2.AcceptsReturn = True
        Me._G_MTY_2.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_2.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_MTY_2, "_G_MTY_2")
        Me._G_MTY_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_2.Name = "_G_MTY_2"
        Me._G_MTY_1.AcceptsReturn = True
        Me._G_MTY_1.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_1.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_MTY_1, "_G_MTY_1")
        Me._G_MTY_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_1.Name = "_G_MTY_1"
        Me._G_MTY_0.AcceptsReturn = True
        Me._G_MTY_0.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_0.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_MTY_0, "_G_MTY_0")
        Me._G_MTY_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_0.Name = "_G_MTY_0"
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label28.Name = "Label28"
        Me._G_BAS_13.AcceptsReturn = True
        Me._G_BAS_13.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_13.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BAS_13, "_G_BAS_13")
        Me._G_BAS_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_13.Name = "_G_BAS_13"
        Me._G_BAS_12.AcceptsReturn = True
        Me._G_BAS_12.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_12.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BAS_12, "_G_BAS_12")
        Me._G_BAS_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_12.Name = "_G_BAS_12"
        Me._G_BAS_11.AcceptsReturn = True
        Me._G_BAS_11.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_11.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BAS_11, "_G_BAS_11")
        Me._G_BAS_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_11.Name = "_G_BAS_11"
        Me._G_BAS_10.AcceptsReturn = True
        Me._G_BAS_10.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_10.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BAS_10, "_G_BAS_10")
        Me._G_BAS_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_10.Name = "_G_BAS_10"
        Me._G_BAS_9.AcceptsReturn = True
        Me._G_BAS_9.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_9.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BAS_9, "_G_BAS_9")
        Me._G_BAS_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_9.Name = "_G_BAS_9"
        Me._G_BAS_8.AcceptsReturn = True
        Me._G_BAS_8.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_8.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BAS_8, "_G_BAS_8")
        Me._G_BAS_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_8.Name = "_G_BAS_8"
        Me._G_BAS_7.AcceptsReturn = True
        Me._G_BAS_7.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_7.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BAS_7, "_G_BAS_7")
        Me._G_BAS_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_7.Name = "_G_BAS_7"
        Me._G_BAS_6.AcceptsReturn = True
        Me._G_BAS_6.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_6.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BAS_6, "_G_BAS_6")
        Me._G_BAS_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_6.Name = "_G_BAS_6"
        Me._G_BAS_5.AcceptsReturn = True
        Me._G_BAS_5.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_5.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BAS_5, "_G_BAS_5")
        Me._G_BAS_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_5.Name = "_G_BAS_5"
        Me._G_BAS_4.AcceptsReturn = True
        Me._G_BAS_4.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_4.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BAS_4, "_G_BAS_4")
        Me._G_BAS_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_4.Name = "_G_BAS_4"
        Me._G_BAS_3.AcceptsReturn = True
        Me._G_BAS_3.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_3.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BAS_3, "_G_BAS_3")
        Me._G_BAS_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_3.Name = "_G_BAS_3"
        Me._G_BAS_2.AcceptsReturn = True
        Me._G_BAS_2.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_2.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BAS_2, "_G_BAS_2")
        Me._G_BAS_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_2.Name = "_G_BAS_2"
        Me._G_BAS_1.AcceptsReturn = True
        Me._G_BAS_1.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_1.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BAS_1, "_G_BAS_1")
        Me._G_BAS_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_1.Name = "_G_BAS_1"
        Me._G_BAS_0.AcceptsReturn = True
        Me._G_BAS_0.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_0.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BAS_0, "_G_BAS_0")
        Me._G_BAS_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_0.Name = "_G_BAS_0"
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label22.Name = "Label22"
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label21.Name = "Label21"
        Me._G_BSZ_13.AcceptsReturn = True
        Me._G_BSZ_13.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_13.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BSZ_13, "_G_BSZ_13")
        Me._G_BSZ_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_13.Name = "_G_BSZ_13"
        Me._G_BSZ_12.AcceptsReturn = True
        Me._G_BSZ_12.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_12.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BSZ_12, "_G_BSZ_12")
        Me._G_BSZ_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_12.Name = "_G_BSZ_12"
        Me._G_BSZ_11.AcceptsReturn = True
        Me._G_BSZ_11.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_11.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BSZ_11, "_G_BSZ_11")
        Me._G_BSZ_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_11.Name = "_G_BSZ_11"
        Me._G_BSZ_10.AcceptsReturn = True
        Me._G_BSZ_10.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_10.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BSZ_10, "_G_BSZ_10")
        Me._G_BSZ_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_10.Name = "_G_BSZ_10"
        Me._G_BSZ_9.AcceptsReturn = True
        Me._G_BSZ_9.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_9.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BSZ_9, "_G_BSZ_9")
        Me._G_BSZ_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_9.Name = "_G_BSZ_9"
        Me._G_BSZ_8.AcceptsReturn = True
        Me._G_BSZ_8.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_8.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BSZ_8, "_G_BSZ_8")
        Me._G_BSZ_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_8.Name = "_G_BSZ_8"
        Me._G_BSZ_7.AcceptsReturn = True
        Me._G_BSZ_7.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_7.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BSZ_7, "_G_BSZ_7")
        Me._G_BSZ_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_7.Name = "_G_BSZ_7"
        Me._G_BSZ_6.AcceptsReturn = True
        Me._G_BSZ_6.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_6.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BSZ_6, "_G_BSZ_6")
        Me._G_BSZ_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_6.Name = "_G_BSZ_6"
        Me._G_BSZ_5.AcceptsReturn = True
        Me._G_BSZ_5.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_5.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BSZ_5, "_G_BSZ_5")
        Me._G_BSZ_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_5.Name = "_G_BSZ_5"
        Me._G_BSZ_4.AcceptsReturn = True
        Me._G_BSZ_4.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_4.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BSZ_4, "_G_BSZ_4")
        Me._G_BSZ_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_4.Name = "_G_BSZ_4"
        Me._G_BSZ_3.AcceptsReturn = True
        Me._G_BSZ_3.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_3.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BSZ_3, "_G_BSZ_3")
        Me._G_BSZ_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_3.Name = "_G_BSZ_3"
        Me._G_BSZ_2.AcceptsReturn = True
        Me._G_BSZ_2.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_2.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BSZ_2, "_G_BSZ_2")
        Me._G_BSZ_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_2.Name = "_G_BSZ_2"
        Me._G_BSZ_1.AcceptsReturn = True
        Me._G_BSZ_1.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_1.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BSZ_1, "_G_BSZ_1")
        Me._G_BSZ_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_1.Name = "_G_BSZ_1"
        Me._G_STS_13.AcceptsReturn = True
        Me._G_STS_13.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_13.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_STS_13, "_G_STS_13")
        Me._G_STS_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_13.Name = "_G_STS_13"
        Me._G_STS_12.AcceptsReturn = True
        Me._G_STS_12.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_12.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_STS_12, "_G_STS_12")
        Me._G_STS_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_12.Name = "_G_STS_12"
        Me._G_STS_11.AcceptsReturn = True
        Me._G_STS_11.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_11.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_STS_11, "_G_STS_11")
        Me._G_STS_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_11.Name = "_G_STS_11"
        Me._G_STS_10.AcceptsReturn = True
        Me._G_STS_10.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_10.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_STS_10, "_G_STS_10")
        Me._G_STS_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_10.Name = "_G_STS_10"
        Me._G_STS_9.AcceptsReturn = True
        Me._G_STS_9.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_9.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_STS_9, "_G_STS_9")
        Me._G_STS_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_9.Name = "_G_STS_9"
        Me._G_STS_8.AcceptsReturn = True
        Me._G_STS_8.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_8.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_STS_8, "_G_STS_8")
        Me._G_STS_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_8.Name = "_G_STS_8"
        Me._G_STS_7.AcceptsReturn = True
        Me._G_STS_7.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_7.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_STS_7, "_G_STS_7")
        Me._G_STS_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_7.Name = "_G_STS_7"
        Me._G_STS_6.AcceptsReturn = True
        Me._G_STS_6.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_6.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_STS_6, "_G_STS_6")
        Me._G_STS_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_6.Name = "_G_STS_6"
        Me._G_STS_5.AcceptsReturn = True
        Me._G_STS_5.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_5.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_STS_5, "_G_STS_5")
        Me._G_STS_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_5.Name = "_G_STS_5"
        Me._G_STS_4.AcceptsReturn = True
        Me._G_STS_4.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_4.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_STS_4, "_G_STS_4")
        Me._G_STS_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_4.Name = "_G_STS_4"
        Me._G_STS_3.AcceptsReturn = True
        Me._G_STS_3.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_3.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_STS_3, "_G_STS_3")
        Me._G_STS_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_3.Name = "_G_STS_3"
        Me._G_STS_2.AcceptsReturn = True
        Me._G_STS_2.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_2.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_STS_2, "_G_STS_2")
        Me._G_STS_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_2.Name = "_G_STS_2"
        Me._G_STS_1.AcceptsReturn = True
        Me._G_STS_1.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_1.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_STS_1, "_G_STS_1")
        Me._G_STS_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_1.Name = "_G_STS_1"
        Me._G_BSZ_0.AcceptsReturn = True
        Me._G_BSZ_0.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_0.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_BSZ_0, "_G_BSZ_0")
        Me._G_BSZ_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_0.Name = "_G_BSZ_0"
        Me._G_STS_0.AcceptsReturn = True
        Me._G_STS_0.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_0.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._G_STS_0, "_G_STS_0")
        Me._G_STS_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_0.Name = "_G_STS_0"
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label38.Name = "Label38"
        resources.ApplyResources(Me._Label23_13, "_Label23_13")
        Me._Label23_13.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_13.Name = "_Label23_13"
        resources.ApplyResources(Me._Label23_12, "_Label23_12")
        Me._Label23_12.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_12.Name = "_Label23_12"
        resources.ApplyResources(Me._Label23_11, "_Label23_11")
        Me._Label23_11.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_11.Name = "_Label23_11"
        resources.ApplyResources(Me._Label23_10, "_Label23_10")
        Me._Label23_10.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_10.Name = "_Label23_10"
        resources.ApplyResources(Me._Label23_9, "_Label23_9")
        Me._Label23_9.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_9.Name = "_Label23_9"
        resources.ApplyResources(Me._Label23_8, "_Label23_8")
        Me._Label23_8.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_8.Name = "_Label23_8"
        resources.ApplyResources(Me._Label23_7, "_Label23_7")
        Me._Label23_7.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_7.Name = "_Label23_7"
        resources.ApplyResources(Me._Label23_6, "_Label23_6")
        Me._Label23_6.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_6.Name = "_Label23_6"
        resources.ApplyResources(Me._Label23_5, "_Label23_5")
        Me._Label23_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_5.Name = "_Label23_5"
        resources.ApplyResources(Me._Label23_4, "_Label23_4")
        Me._Label23_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_4.Name = "_Label23_4"
        resources.ApplyResources(Me._Label23_3, "_Label23_3")
        Me._Label23_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_3.Name = "_Label23_3"
        resources.ApplyResources(Me._Label23_2, "_Label23_2")
        Me._Label23_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_2.Name = "_Label23_2"
        resources.ApplyResources(Me._Label23_1, "_Label23_1")
        Me._Label23_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_1.Name = "_Label23_1"
        resources.ApplyResources(Me._Label23_0, "_Label23_0")
        Me._Label23_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_0.Name = "_Label23_0"
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_48)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_49)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_50)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_51)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_52)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_53)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_54)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_55)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_56)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_57)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_58)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_59)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_60)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_61)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_62)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_63)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_32)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_33)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_34)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_35)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_36)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_37)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_38)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_39)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_40)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_41)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_42)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_43)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_44)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_45)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_46)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_47)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_16)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_17)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_18)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_19)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_20)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_21)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_22)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_23)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_24)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_25)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_26)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_27)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_28)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_29)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_30)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_31)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_0)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_1)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_2)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_3)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_4)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_5)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_6)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_7)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_8)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_9)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_10)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_11)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_12)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_13)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_14)
        Me._SSTab1_TabPage3.Controls.Add(Me._FUNC8_1_15)
        Me._SSTab1_TabPage3.Controls.Add(Me.Frame14)
        Me._SSTab1_TabPage3.Controls.Add(Me.Label10)
        Me._SSTab1_TabPage3.Controls.Add(Me.Label49)
        resources.ApplyResources(Me._SSTab1_TabPage3, "_SSTab1_TabPage3")
        Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
        Me._FUNC8_1_48.AcceptsReturn = True
        Me._FUNC8_1_48.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_48.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_48, "_FUNC8_1_48")
        Me._FUNC8_1_48.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_48.Name = "_FUNC8_1_48"
        Me._FUNC8_1_49.AcceptsReturn = True
        Me._FUNC8_1_49.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_49.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_49, "_FUNC8_1_49")
        Me._FUNC8_1_49.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_49.Name = "_FUNC8_1_49"
        Me._FUNC8_1_50.AcceptsReturn = True
        Me._FUNC8_1_50.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_50.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_50, "_FUNC8_1_50")
        Me._FUNC8_1_50.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_50.Name = "_FUNC8_1_50"
        Me._FUNC8_1_51.AcceptsReturn = True
        Me._FUNC8_1_51.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_51.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_51, "_FUNC8_1_51")
        Me._FUNC8_1_51.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_51.Name = "_FUNC8_1_51"
        Me._FUNC8_1_52.AcceptsReturn = True
        Me._FUNC8_1_52.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_52.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_52, "_FUNC8_1_52")
        Me._FUNC8_1_52.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_52.Name = "_FUNC8_1_52"
        Me._FUNC8_1_53.AcceptsReturn = True
        Me._FUNC8_1_53.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_53.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_53, "_FUNC8_1_53")
        Me._FUNC8_1_53.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_53.Name = "_FUNC8_1_53"
        Me._FUNC8_1_54.AcceptsReturn = True
        Me._FUNC8_1_54.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_54.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_54, "_FUNC8_1_54")
        Me._FUNC8_1_54.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_54.Name = "_FUNC8_1_54"
        Me._FUNC8_1_55.AcceptsReturn = True
        Me._FUNC8_1_55.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_55.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_55, "_FUNC8_1_55")
        Me._FUNC8_1_55.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_55.Name = "_FUNC8_1_55"
        Me._FUNC8_1_56.AcceptsReturn = True
        Me._FUNC8_1_56.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_56.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_56, "_FUNC8_1_56")
        Me._FUNC8_1_56.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_56.Name = "_FUNC8_1_56"
        Me._FUNC8_1_57.AcceptsReturn = True
        Me._FUNC8_1_57.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_57.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_57, "_FUNC8_1_57")
        Me._FUNC8_1_57.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_57.Name = "_FUNC8_1_57"
        Me._FUNC8_1_58.AcceptsReturn = True
        Me._FUNC8_1_58.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_58.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_58, "_FUNC8_1_58")
        Me._FUNC8_1_58.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_58.Name = "_FUNC8_1_58"
        Me._FUNC8_1_59.AcceptsReturn = True
        Me._FUNC8_1_59.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_59.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_59, "_FUNC8_1_59")
        Me._FUNC8_1_59.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_59.Name = "_FUNC8_1_59"
        Me._FUNC8_1_60.AcceptsReturn = True
        Me._FUNC8_1_60.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_60.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_60, "_FUNC8_1_60")
        Me._FUNC8_1_60.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_60.Name = "_FUNC8_1_60"
        Me._FUNC8_1_61.AcceptsReturn = True
        Me._FUNC8_1_61.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_61.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_61, "_FUNC8_1_61")
        Me._FUNC8_1_61.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_61.Name = "_FUNC8_1_61"
        Me._FUNC8_1_62.AcceptsReturn = True
        Me._FUNC8_1_62.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_62.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_62, "_FUNC8_1_62")
        Me._FUNC8_1_62.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_62.Name = "_FUNC8_1_62"
        Me._FUNC8_1_63.AcceptsReturn = True
        Me._FUNC8_1_63.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_63.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_63, "_FUNC8_1_63")
        Me._FUNC8_1_63.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_63.Name = "_FUNC8_1_63"
        Me._FUNC8_1_32.AcceptsReturn = True
        Me._FUNC8_1_32.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_32.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_32, "_FUNC8_1_32")
        Me._FUNC8_1_32.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_32.Name = "_FUNC8_1_32"
        Me._FUNC8_1_33.AcceptsReturn = True
        Me._FUNC8_1_33.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_33.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_33, "_FUNC8_1_33")
        Me._FUNC8_1_33.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_33.Name = "_FUNC8_1_33"
        Me._FUNC8_1_34.AcceptsReturn = True
        Me._FUNC8_1_34.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_34.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_34, "_FUNC8_1_34")
        Me._FUNC8_1_34.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_34.Name = "_FUNC8_1_34"
        Me._FUNC8_1_35.AcceptsReturn = True
        Me._FUNC8_1_35.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_35.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_35, "_FUNC8_1_35")
        Me._FUNC8_1_35.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_35.Name = "_FUNC8_1_35"
        Me._FUNC8_1_36.AcceptsReturn = True
        Me._FUNC8_1_36.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_36.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_36, "_FUNC8_1_36")
        Me._FUNC8_1_36.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_36.Name = "_FUNC8_1_36"
        Me._FUNC8_1_37.AcceptsReturn = True
        Me._FUNC8_1_37.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_37.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_37, "_FUNC8_1_37")
        Me._FUNC8_1_37.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_37.Name = "_FUNC8_1_37"
        Me._FUNC8_1_38.AcceptsReturn = True
        Me._FUNC8_1_38.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_38.Cursor = System.Windows.Forms.Cursors.IBeam
    End Sub
#End Region
End Class

Partial Class formRemote
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formRemote))
        Me._FUNC8_1_89.Name = "_FUNC8_1_89"
        resources.ApplyResources(Me._Label28_3, "_Label28_3")
        Me._Label28_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label28_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label28_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label28_3.Name = "_Label28_3"
        Me._FUNC8_1_88.AcceptsReturn = True
        Me._FUNC8_1_88.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_88.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_88, "_FUNC8_1_88")
        Me._FUNC8_1_88.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_88.Name = "_FUNC8_1_88"
        resources.ApplyResources(Me._Label28_4, "_Label28_4")
        Me._Label28_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label28_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label28_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label28_4.Name = "_Label28_4"
        Me._FUNC8_1_87.AcceptsReturn = True
        Me._FUNC8_1_87.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_87.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_87, "_FUNC8_1_87")
        Me._FUNC8_1_87.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_87.Name = "_FUNC8_1_87"
        resources.ApplyResources(Me._Label28_5, "_Label28_5")
        Me._Label28_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label28_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label28_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label28_5.Name = "_Label28_5"
        Me._FUNC8_1_86.AcceptsReturn = True
        Me._FUNC8_1_86.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_86.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_86, "_FUNC8_1_86")
        Me._FUNC8_1_86.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_86.Name = "_FUNC8_1_86"
        resources.ApplyResources(Me._Label28_6, "_Label28_6")
        Me._Label28_6.BackColor = System.Drawing.SystemColors.Control
        Me._Label28_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label28_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label28_6.Name = "_Label28_6"
        Me._FUNC8_1_85.AcceptsReturn = True
        Me._FUNC8_1_85.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_85.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_85, "_FUNC8_1_85")
        Me._FUNC8_1_85.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_85.Name = "_FUNC8_1_85"
        resources.ApplyResources(Me._Label28_7, "_Label28_7")
        Me._Label28_7.BackColor = System.Drawing.SystemColors.Control
        Me._Label28_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label28_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label28_7.Name = "_Label28_7"
        Me._FUNC8_1_84.AcceptsReturn = True
        Me._FUNC8_1_84.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_84.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_84, "_FUNC8_1_84")
        Me._FUNC8_1_84.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_84.Name = "_FUNC8_1_84"
        resources.ApplyResources(Me._Label28_8, "_Label28_8")
        Me._Label28_8.BackColor = System.Drawing.SystemColors.Control
        Me._Label28_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label28_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label28_8.Name = "_Label28_8"
        Me._FUNC8_1_83.AcceptsReturn = True
        Me._FUNC8_1_83.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_83.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_83, "_FUNC8_1_83")
        Me._FUNC8_1_83.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_83.Name = "_FUNC8_1_83"
        resources.ApplyResources(Me._Label28_9, "_Label28_9")
        Me._Label28_9.BackColor = System.Drawing.SystemColors.Control
        Me._Label28_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label28_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label28_9.Name = "_Label28_9"
        Me._FUNC8_1_82.AcceptsReturn = True
        Me._FUNC8_1_82.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_82.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_82, "_FUNC8_1_82")
        Me._FUNC8_1_82.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_82.Name = "_FUNC8_1_82"
        resources.ApplyResources(Me._Label28_10, "_Label28_10")
        Me._Label28_10.BackColor = System.Drawing.SystemColors.Control
        Me._Label28_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label28_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label28_10.Name = "_Label28_10"
        Me._FUNC8_1_81.AcceptsReturn = True
        Me._FUNC8_1_81.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_81.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_81, "_FUNC8_1_81")
        Me._FUNC8_1_81.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_81.Name = "_FUNC8_1_81"
        resources.ApplyResources(Me._Label28_11, "_Label28_11")
        Me._Label28_11.BackColor = System.Drawing.SystemColors.Control
        Me._Label28_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label28_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label28_11.Name = "_Label28_11"
        Me._FUNC8_1_80.AcceptsReturn = True
        Me._FUNC8_1_80.BackColor = System.Drawing.SystemColors.Window
        Me._FUNC8_1_80.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._FUNC8_1_80, "_FUNC8_1_80")
        Me._FUNC8_1_80.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FUNC8_1_80.Name = "_FUNC8_1_80"
        resources.ApplyResources(Me._Label28_12, "_Label28_12")
        Me._Label28_12.BackColor = System.Drawing.SystemColors.Control
        Me._Label28_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label28_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label28_12.Name = "_Label28_12"
        resources.ApplyResources(Me._Label28_13, "_Label28_13")
        Me._Label28_13.BackColor = System.Drawing.SystemColors.Control
        Me._Label28_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label28_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label28_13.Name = "_Label28_13"
        resources.ApplyResources(Me._Label28_14, "_Label28_14")
        Me._Label28_14.BackColor = System.Drawing.SystemColors.Control
        Me._Label28_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label28_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label28_14.Name = "_Label28_14"
        resources.ApplyResources(Me._Label28_15, "_Label28_15")
        Me._Label28_15.BackColor = System.Drawing.SystemColors.Control
        Me._Label28_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label28_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label28_15.Name = "_Label28_15"
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Name = "Label10"
        Me.Label49.BackColor = System.Drawing.SystemColors.Control
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.ForeColor = System.Drawing.Color.Red
        Me.Label49.Name = "Label49"
        Me._SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me._SSTab1_TabPage4.Controls.Add(Me.GroupBox8)
        Me._SSTab1_TabPage4.Controls.Add(Me.logwindow)
        Me._SSTab1_TabPage4.Controls.Add(Me.Frame18)
        Me._SSTab1_TabPage4.Controls.Add(Me.Frame17)
        Me._SSTab1_TabPage4.Controls.Add(Me.SetHardSerial)
        Me._SSTab1_TabPage4.Controls.Add(Me.SetSDSerial)
        resources.ApplyResources(Me._SSTab1_TabPage4, "_SSTab1_TabPage4")
        Me._SSTab1_TabPage4.Name = "_SSTab1_TabPage4"
        Me.GroupBox8.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox8.Controls.Add(Me.Lblhardserial)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        Me.Lblhardserial.BackColor = System.Drawing.SystemColors.Control
        Me.Lblhardserial.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Lblhardserial, "Lblhardserial")
        Me.Lblhardserial.ForeColor = System.Drawing.Color.Red
        Me.Lblhardserial.Name = "Lblhardserial"
        resources.ApplyResources(Me.logwindow, "logwindow")
        Me.logwindow.Name = "logwindow"
        Me.Frame18.BackColor = System.Drawing.SystemColors.Control
        Me.Frame18.Controls.Add(Me.lblLicence)
        Me.Frame18.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Frame18, "Frame18")
        Me.Frame18.Name = "Frame18"
        Me.Frame18.TabStop = False
        Me.lblLicence.BackColor = System.Drawing.SystemColors.Control
        Me.lblLicence.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblLicence, "lblLicence")
        Me.lblLicence.ForeColor = System.Drawing.Color.Red
        Me.lblLicence.Name = "lblLicence"
        Me.Frame17.BackColor = System.Drawing.SystemColors.Control
        Me.Frame17.Controls.Add(Me.GroupBox15)
        Me.Frame17.Controls.Add(Me.GroupBox14)
        Me.Frame17.Controls.Add(Me.GroupBox10)
        Me.Frame17.Controls.Add(Me.Frame27)
        Me.Frame17.Controls.Add(Me.Frame28)
        Me.Frame17.Controls.Add(Me.R_purge)
        Me.Frame17.Controls.Add(Me.R_all_del)
        Me.Frame17.Controls.Add(Me.R_load)
        Me.Frame17.Controls.Add(Me.Frame29)
        Me.Frame17.Controls.Add(Me.R_save)
        Me.Frame17.Controls.Add(Me.Frame19)
        Me.Frame17.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Frame17, "Frame17")
        Me.Frame17.Name = "Frame17"
        Me.Frame17.TabStop = False
        Me.GroupBox15.Controls.Add(Me.cmdSaveLicence)
        Me.GroupBox15.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.GroupBox15, "GroupBox15")
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.TabStop = False
        Me.cmdSaveLicence.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveLicence.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveLicence.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.cmdSaveLicence, "cmdSaveLicence")
        Me.cmdSaveLicence.Name = "cmdSaveLicence"
        Me.cmdSaveLicence.UseVisualStyleBackColor = False
        Me.GroupBox14.Controls.Add(Me.cmdReadLicence)
        Me.GroupBox14.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.GroupBox14, "GroupBox14")
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabStop = False
        Me.cmdReadLicence.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReadLicence.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReadLicence.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.cmdReadLicence, "cmdReadLicence")
        Me.cmdReadLicence.Name = "cmdReadLicence"
        Me.cmdReadLicence.UseVisualStyleBackColor = False
        Me.GroupBox10.Controls.Add(Me.lstLicence)
        Me.GroupBox10.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        Me.lstLicence.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstLicenseLicense, Me.lstLicenseSerial, Me.lstLicenseExpired})
        resources.ApplyResources(Me.lstLicence, "lstLicence")
        Me.lstLicence.FullRowSelect = True
        Me.lstLicence.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstLicence.HideSelection = False
        Me.lstLicence.MultiSelect = False
        Me.lstLicence.Name = "lstLicence"
        Me.lstLicence.UseCompatibleStateImageBehavior = False
        Me.lstLicence.View = System.Windows.Forms.View.Details
        resources.ApplyResources(Me.lstLicenseLicense, "lstLicenseLicense")
        resources.ApplyResources(Me.lstLicenseSerial, "lstLicenseSerial")
        resources.ApplyResources(Me.lstLicenseExpired, "lstLicenseExpired")
        Me.Frame27.BackColor = System.Drawing.SystemColors.Control
        Me.Frame27.Controls.Add(Me.sd_format)
        Me.Frame27.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Frame27, "Frame27")
        Me.Frame27.Name = "Frame27"
        Me.Frame27.TabStop = False
        Me.sd_format.BackColor = System.Drawing.SystemColors.Control
        Me.sd_format.Cursor = System.Windows.Forms.Cursors.Default
        Me.sd_format.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.sd_format, "sd_format")
        Me.sd_format.Name = "sd_format"
        Me.sd_format.UseVisualStyleBackColor = False
        Me.Frame28.BackColor = System.Drawing.SystemColors.Control
        Me.Frame28.Controls.Add(Me.M_list)
        Me.Frame28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.Frame28, "Frame28")
        Me.Frame28.Name = "Frame28"
        Me.Frame28.TabStop = False
        Me.M_list.BackColor = System.Drawing.SystemColors.Window
        Me.M_list.Cursor = System.Windows.Forms.Cursors.Default
        Me.M_list.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.M_list, "M_list")
        Me.M_list.Name = "M_list"
        Me.M_list.Sorted = True
        Me.M_list.TabStop = False
        Me.R_purge.BackColor = System.Drawing.SystemColors.Control
        Me.R_purge.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.R_purge, "R_purge")
        Me.R_purge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.R_purge.Name = "R_purge"
        Me.R_purge.UseVisualStyleBackColor = False
        Me.R_all_del.BackColor = System.Drawing.SystemColors.Control
        Me.R_all_del.Cursor = System.Windows.Forms.Cursors.Default
        Me.R_all_del.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.R_all_del, "R_all_del")
        Me.R_all_del.Name = "R_all_del"
        Me.R_all_del.UseVisualStyleBackColor = False
        Me.R_load.BackColor = System.Drawing.SystemColors.Control
        Me.R_load.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.R_load, "R_load")
        Me.R_load.ForeColor = System.Drawing.SystemColors.ControlText
        Me.R_load.Name = "R_load"
        Me.R_load.UseVisualStyleBackColor = False
        Me.Frame29.BackColor = System.Drawing.SystemColors.Control
        Me.Frame29.Controls.Add(Me.R_list)
        resources.ApplyResources(Me.Frame29, "Frame29")
        Me.Frame29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame29.Name = "Frame29"
        Me.Frame29.TabStop = False
        Me.R_list.BackColor = System.Drawing.SystemColors.Window
        Me.R_list.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.R_list, "R_list")
        Me.R_list.ForeColor = System.Drawing.SystemColors.WindowText
        Me.R_list.Name = "R_list"
        Me.R_list.Sorted = True
        Me.R_list.TabStop = False
        Me.R_save.BackColor = System.Drawing.SystemColors.Control
        Me.R_save.Cursor = System.Windows.Forms.Cursors.Default
        Me.R_save.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.R_save, "R_save")
        Me.R_save.Name = "R_save"
        Me.R_save.UseVisualStyleBackColor = False
        Me.Frame19.BackColor = System.Drawing.SystemColors.Control
        Me.Frame19.Controls.Add(Me.cmdAddLicence)
        Me.Frame19.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Frame19, "Frame19")
        Me.Frame19.Name = "Frame19"
        Me.Frame19.TabStop = False
        Me.cmdAddLicence.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddLicence.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddLicence.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.cmdAddLicence, "cmdAddLicence")
        Me.cmdAddLicence.Name = "cmdAddLicence"
        Me.cmdAddLicence.UseVisualStyleBackColor = False
        Me.SetHardSerial.BackColor = System.Drawing.SystemColors.Control
        Me.SetHardSerial.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.SetHardSerial, "SetHardSerial")
        Me.SetHardSerial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SetHardSerial.Name = "SetHardSerial"
        Me.SetHardSerial.TabStop = False
        Me.SetHardSerial.UseVisualStyleBackColor = False
        Me.SetSDSerial.BackColor = System.Drawing.SystemColors.Control
        Me.SetSDSerial.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.SetSDSerial, "SetSDSerial")
        Me.SetSDSerial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SetSDSerial.Name = "SetSDSerial"
        Me.SetSDSerial.TabStop = False
        Me.SetSDSerial.UseVisualStyleBackColor = False
        Me._SSTab1_TabPage5.Controls.Add(Me.Frame2)
        Me._SSTab1_TabPage5.Controls.Add(Me.Frm_CM)
        Me._SSTab1_TabPage5.Controls.Add(Me.Frame20)
        Me._SSTab1_TabPage5.Controls.Add(Me.Frame26)
        Me._SSTab1_TabPage5.Controls.Add(Me.Frame15)
        Me._SSTab1_TabPage5.Controls.Add(Me.Frame30)
        Me._SSTab1_TabPage5.Controls.Add(Me.frmLog)
        resources.ApplyResources(Me._SSTab1_TabPage5, "_SSTab1_TabPage5")
        Me._SSTab1_TabPage5.Name = "_SSTab1_TabPage5"
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.FUNC_61)
        Me.Frame2.Controls.Add(Me.FUNC_62)
        Me.Frame2.Controls.Add(Me.Label46)
        Me.Frame2.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Frame2, "Frame2")
        Me.Frame2.Name = "Frame2"
        Me.Frame2.TabStop = False
        Me.FUNC_61.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FUNC_61.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.FUNC_61, "FUNC_61")
        Me.FUNC_61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FUNC_61.Name = "FUNC_61"
        Me.FUNC_61.UseVisualStyleBackColor = False
        Me.FUNC_62.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FUNC_62.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.FUNC_62, "FUNC_62")
        Me.FUNC_62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FUNC_62.Name = "FUNC_62"
        Me.FUNC_62.UseVisualStyleBackColor = False
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.BackColor = System.Drawing.SystemColors.Control
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Name = "Label46"
        Me.Frm_CM.BackColor = System.Drawing.SystemColors.Control
        Me.Frm_CM.Controls.Add(Me.Command10)
        Me.Frm_CM.Controls.Add(Me.Command6)
        Me.Frm_CM.Controls.Add(Me.Label64)
        Me.Frm_CM.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Frm_CM, "Frm_CM")
        Me.Frm_CM.Name = "Frm_CM"
        Me.Frm_CM.TabStop = False
        Me.Command10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command10.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Command10, "Command10")
        Me.Command10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command10.Name = "Command10"
        Me.Command10.UseVisualStyleBackColor = False
        Me.Command6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command6.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Command6, "Command6")
        Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command6.Name = "Command6"
        Me.Command6.UseVisualStyleBackColor = False
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.BackColor = System.Drawing.SystemColors.Control
        Me.Label64.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Name = "Label64"
        Me.Frame20.BackColor = System.Drawing.SystemColors.Control
        Me.Frame20.Controls.Add(Me.oFormat)
        Me.Frame20.Controls.Add(Me.Command3)
        Me.Frame20.Controls.Add(Me.ld_chk)
        Me.Frame20.Controls.Add(Me.Label2)
        Me.Frame20.Controls.Add(Me.FUNC_42)
        Me.Frame20.Controls.Add(Me.FUNC_41)
        Me.Frame20.Controls.Add(Me.Label33)
        Me.Frame20.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Frame20, "Frame20")
        Me.Frame20.Name = "Frame20"
        Me.Frame20.TabStop = False
        Me.oFormat.BackColor = System.Drawing.SystemColors.Window
        Me.oFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.oFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.oFormat, "oFormat")
        Me.oFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oFormat.Name = "oFormat"
        Me.Command3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Command3, "Command3")
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Name = "Command3"
        Me.Command3.UseVisualStyleBackColor = False
        Me.ld_chk.BackColor = System.Drawing.SystemColors.Control
        Me.ld_chk.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.ld_chk, "ld_chk")
        Me.ld_chk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ld_chk.Name = "ld_chk"
        Me.ld_chk.UseVisualStyleBackColor = False
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        Me.FUNC_42.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FUNC_42.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.FUNC_42, "FUNC_42")
        Me.FUNC_42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FUNC_42.Name = "FUNC_42"
        Me.FUNC_42.UseVisualStyleBackColor = False
        Me.FUNC_41.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FUNC_41.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.FUNC_41, "FUNC_41")
        Me.FUNC_41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FUNC_41.Name = "FUNC_41"
        Me.FUNC_41.UseVisualStyleBackColor = False
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Name = "Label33"
        Me.Frame26.BackColor = System.Drawing.SystemColors.Control
        Me.Frame26.Controls.Add(Me.Command13_ALL)
        Me.Frame26.Controls.Add(Me.Command13_Single)
        Me.Frame26.Controls.Add(Me.Command4)
        Me.Frame26.Controls.Add(Me.Command5)
        Me.Frame26.Controls.Add(Me.Label53)
        Me.Frame26.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Frame26, "Frame26")
        Me.Frame26.Name = "Frame26"
        Me.Frame26.TabStop = False
        Me.Command13_ALL.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command13_ALL.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Command13_ALL, "Command13_ALL")
        Me.Command13_ALL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command13_ALL.Name = "Command13_ALL"
        Me.Command13_ALL.UseVisualStyleBackColor = False
        Me.Command13_Single.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command13_Single.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Command13_Single, "Command13_Single")
        Me.Command13_Single.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command13_Single.Name = "Command13_Single"
        Me.Command13_Single.UseVisualStyleBackColor = False
        Me.Command4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Command4, "Command4")
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Name = "Command4"
        Me.Command4.UseVisualStyleBackColor = False
        Me.Command5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Command5, "Command5")
        Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command5.Name = "Command5"
        Me.Command5.UseVisualStyleBackColor = False
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.BackColor = System.Drawing.SystemColors.Control
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Name = "Label53"
        Me.Frame15.BackColor = System.Drawing.SystemColors.Control
        Me.Frame15.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Frame15, "Frame15")
        Me.Frame15.Name = "Frame15"
        Me.Frame15.TabStop = False
        Me.Frame30.BackColor = System.Drawing.SystemColors.Control
        Me.Frame30.Controls.Add(Me.Save_YIM_Button)
        Me.Frame30.Controls.Add(Me.Load_YIM_Button)
        Me.Frame30.Controls.Add(Me.Copy_YIM_Button)
        Me.Frame30.Controls.Add(Me.Delete_YIM_Button)
        Me.Frame30.Controls.Add(Me.Create_YIM_Button)
        Me.Frame30.Controls.Add(Me.Select_YIM_Button)
        Me.Frame30.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Frame30, "Frame30")
        Me.Frame30.Name = "Frame30"
        Me.Frame30.TabStop = False
        Me.Save_YIM_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Save_YIM_Button.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Save_YIM_Button, "Save_YIM_Button")
        Me.Save_YIM_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Save_YIM_Button.Name = "Save_YIM_Button"
        Me.Save_YIM_Button.UseVisualStyleBackColor = False
        Me.Load_YIM_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Load_YIM_Button.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Load_YIM_Button, "Load_YIM_Button")
        Me.Load_YIM_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Load_YIM_Button.Name = "Load_YIM_Button"
        Me.Load_YIM_Button.UseVisualStyleBackColor = False
        Me.Copy_YIM_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Copy_YIM_Button.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Copy_YIM_Button, "Copy_YIM_Button")
        Me.Copy_YIM_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Copy_YIM_Button.Name = "Copy_YIM_Button"
        Me.Copy_YIM_Button.UseVisualStyleBackColor = False
        Me.Delete_YIM_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Delete_YIM_Button.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Delete_YIM_Button, "Delete_YIM_Button")
        Me.Delete_YIM_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Delete_YIM_Button.Name = "Delete_YIM_Button"
        Me.Delete_YIM_Button.UseVisualStyleBackColor = False
        Me.Create_YIM_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Create_YIM_Button.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Create_YIM_Button, "Create_YIM_Button")
        Me.Create_YIM_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Create_YIM_Button.Name = "Create_YIM_Button"
        Me.Create_YIM_Button.UseVisualStyleBackColor = False
        Me.Select_YIM_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Select_YIM_Button.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Select_YIM_Button, "Select_YIM_Button")
        Me.Select_YIM_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Select_YIM_Button.Name = "Select_YIM_Button"
        Me.Select_YIM_Button.UseVisualStyleBackColor = False
        Me.frmLog.BackColor = System.Drawing.SystemColors.Control
        Me.frmLog.Controls.Add(Me.cmdPurgeAllLog)
        Me.frmLog.Controls.Add(Me.cmdPurgeLog)
        Me.frmLog.Controls.Add(Me.cmdSaveAllLog)
        Me.frmLog.Controls.Add(Me.cmdSaveLog)
        Me.frmLog.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.frmLog, "frmLog")
        Me.frmLog.Name = "frmLog"
        Me.frmLog.TabStop = False
        Me.cmdPurgeAllLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdPurgeAllLog.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.cmdPurgeAllLog, "cmdPurgeAllLog")
        Me.cmdPurgeAllLog.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPurgeAllLog.Name = "cmdPurgeAllLog"
        Me.cmdPurgeAllLog.UseVisualStyleBackColor = False
        Me.cmdPurgeLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdPurgeLog.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.cmdPurgeLog, "cmdPurgeLog")
        Me.cmdPurgeLog.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPurgeLog.Name = "cmdPurgeLog"
        Me.cmdPurgeLog.UseVisualStyleBackColor = False
        Me.cmdSaveAllLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdSaveAllLog.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.cmdSaveAllLog, "cmdSaveAllLog")
        Me.cmdSaveAllLog.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveAllLog.Name = "cmdSaveAllLog"
        Me.cmdSaveAllLog.UseVisualStyleBackColor = False
        Me.cmdSaveLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdSaveLog.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.cmdSaveLog, "cmdSaveLog")
        Me.cmdSaveLog.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveLog.Name = "cmdSaveLog"
        Me.cmdSaveLog.UseVisualStyleBackColor = False
        Me._SSTab1_TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me._SSTab1_TabPage6.Controls.Add(Me.GroupBox1)
        Me._SSTab1_TabPage6.Controls.Add(Me.GroupBox5)
        resources.ApplyResources(Me._SSTab1_TabPage6, "_SSTab1_TabPage6")
        Me._SSTab1_TabPage6.Name = "_SSTab1_TabPage6"
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        Me.GroupBox3.Controls.Add(Me.cmdFirmUpdate)
        Me.GroupBox3.Controls.Add(Me.cmdPldUpdate)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        Me.cmdFirmUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFirmUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFirmUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.cmdFirmUpdate, "cmdFirmUpdate")
        Me.cmdFirmUpdate.Name = "cmdFirmUpdate"
        Me.cmdFirmUpdate.UseVisualStyleBackColor = False
        Me.cmdPldUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPldUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPldUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.cmdPldUpdate, "cmdPldUpdate")
        Me.cmdPldUpdate.Name = "cmdPldUpdate"
        Me.cmdPldUpdate.UseVisualStyleBackColor = False
        Me.GroupBox4.Controls.Add(Me.cmdProbeUpdate)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        Me.cmdProbeUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProbeUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdProbeUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.cmdProbeUpdate, "cmdProbeUpdate")
        Me.cmdProbeUpdate.Name = "cmdProbeUpdate"
        Me.cmdProbeUpdate.UseVisualStyleBackColor = False
        Me.GroupBox5.Controls.Add(Me.cmdTCKDelay)
        Me.GroupBox5.Controls.Add(Me.cmdDIOControl)
        Me.GroupBox5.Controls.Add(Me.GroupBox12)
        Me.GroupBox5.Controls.Add(Me.cmdTime)
        Me.GroupBox5.Controls.Add(Me.Command7)
        Me.GroupBox5.Controls.Add(Me.cmdProbeSelect)
        Me.GroupBox5.Controls.Add(Me.cmdLogSetting)
        Me.GroupBox5.Controls.Add(Me.cmdDIOFilter)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        Me.cmdTCKDelay.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTCKDelay.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTCKDelay.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.cmdTCKDelay, "cmdTCKDelay")
        Me.cmdTCKDelay.Name = "cmdTCKDelay"
        Me.HelpProvider1.SetShowHelp(Me.cmdTCKDelay, CType(resources.GetObject("cmdTCKDelay.ShowHelp"), Boolean))
        Me.cmdTCKDelay.UseVisualStyleBackColor = False
        Me.cmdDIOControl.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDIOControl.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDIOControl.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.cmdDIOControl, "cmdDIOControl")
        Me.cmdDIOControl.Name = "cmdDIOControl"
        Me.HelpProvider1.SetShowHelp(Me.cmdDIOControl, CType(resources.GetObject("cmdDIOControl.ShowHelp"), Boolean))
        Me.cmdDIOControl.UseVisualStyleBackColor = False
        Me.GroupBox12.Controls.Add(Me.cmdBacklight)
        Me.GroupBox12.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabStop = False
        Me.cmdBacklight.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBacklight.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBacklight.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.cmdBacklight, "cmdBacklight")
        Me.cmdBacklight.Name = "cmdBacklight"
        Me.cmdBacklight.UseVisualStyleBackColor = False
        Me.cmdTime.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTime.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.cmdTime, "cmdTime")
        Me.cmdTime.Name = "cmdTime"
        Me.cmdTime.UseVisualStyleBackColor = False
        Me.Command7.BackColor = System.Drawing.SystemColors.Control
        Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Command7, "Command7")
        Me.Command7.Name = "Command7"
        Me.Command7.UseVisualStyleBackColor = False
        Me.cmdProbeSelect.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProbeSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdProbeSelect.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.cmdProbeSelect, "cmdProbeSelect")
        Me.cmdProbeSelect.Name = "cmdProbeSelect"
        Me.cmdProbeSelect.UseVisualStyleBackColor = False
        Me.cmdLogSetting.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLogSetting.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLogSetting.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.cmdLogSetting, "cmdLogSetting")
        Me.cmdLogSetting.Name = "cmdLogSetting"
        Me.cmdLogSetting.UseVisualStyleBackColor = False
        Me.cmdDIOFilter.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDIOFilter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDIOFilter.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.cmdDIOFilter, "cmdDIOFilter")
        Me.cmdDIOFilter.Name = "cmdDIOFilter"
        Me.cmdDIOFilter.UseVisualStyleBackColor = False
        Me._SSTab1_TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me._SSTab1_TabPage7.Controls.Add(Me.GroupBox13)
        Me._SSTab1_TabPage7.Controls.Add(Me.GroupBox9)
        Me._SSTab1_TabPage7.Controls.Add(Me.GroupBox6)
        Me._SSTab1_TabPage7.Controls.Add(Me.Frame25)
        resources.ApplyResources(Me._SSTab1_TabPage7, "_SSTab1_TabPage7")
        Me._SSTab1_TabPage7.Name = "_SSTab1_TabPage7"
        Me.GroupBox13.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox13.Controls.Add(Me.Label29)
        Me.GroupBox13.Controls.Add(Me.Label27)
        Me.GroupBox13.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        Me.GroupBox9.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox9.Controls.Add(Me.Label58)
        Me.GroupBox9.Controls.Add(Me.Label55)
        Me.GroupBox9.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.lblProbeFirmwareVer)
        Me.GroupBox6.Controls.Add(Me.Label32)
        Me.GroupBox6.Controls.Add(Me.lblProbeserial)
        Me.GroupBox6.Controls.Add(Me.Label67)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        Me.lblProbeFirmwareVer.BackColor = System.Drawing.SystemColors.Control
        Me.lblProbeFirmwareVer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProbeFirmwareVer.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblProbeFirmwareVer, "lblProbeFirmwareVer")
        Me.lblProbeFirmwareVer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProbeFirmwareVer.Name = "lblProbeFirmwareVer"
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Name = "Label32"
        Me.lblProbeserial.BackColor = System.Drawing.SystemColors.Control
        Me.lblProbeserial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProbeserial.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProbeserial.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblProbeserial, "lblProbeserial")
        Me.lblProbeserial.Name = "lblProbeserial"
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.BackColor = System.Drawing.SystemColors.Control
        Me.Label67.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label67.Name = "Label67"
        resources.ApplyResources(Me._Option1_1, "_Option1_1")
        Me._Option1_1.Name = "_Option1_1"
        Me._Option1_1.UseVisualStyleBackColor = False
        Me._Option1_0.Checked = True
        resources.ApplyResources(Me._Option1_0, "_Option1_0")
        Me._Option1_0.Name = "_Option1_0"
        Me._Option1_0.TabStop = True
        Me._Option1_0.UseVisualStyleBackColor = False
        Me.MODE.BackColor = System.Drawing.Color.Cyan
        Me.MODE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MODE, "MODE")
        Me.MODE.Name = "MODE"
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.HD_To_Save)
        Me.Frame1.Controls.Add(Me.ALL_SEND)
        Me.Frame1.Controls.Add(Me.CANCEL)
        Me.Frame1.Controls.Add(Me.Menu_Go)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Frame1, "Frame1")
        Me.Frame1.Name = "Frame1"
        Me.Frame1.TabStop = False
    End Sub

End Class

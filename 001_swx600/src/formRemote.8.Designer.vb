Partial Class formRemote
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャはWindows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formRemote))
        resources.ApplyResources(Me.HD_To_Save, "HD_To_Save")
        Me.HD_To_Save.Name = "HD_To_Save"
        Me.HD_To_Save.UseVisualStyleBackColor = False
        Me.ALL_SEND.BackColor = System.Drawing.SystemColors.Control
        Me.ALL_SEND.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.ALL_SEND, "ALL_SEND")
        Me.ALL_SEND.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ALL_SEND.Name = "ALL_SEND"
        Me.ALL_SEND.UseVisualStyleBackColor = False
        Me.CANCEL.BackColor = System.Drawing.SystemColors.Control
        Me.CANCEL.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.CANCEL, "CANCEL")
        Me.CANCEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CANCEL.Name = "CANCEL"
        Me.CANCEL.UseVisualStyleBackColor = False
        Me.Menu_Go.BackColor = System.Drawing.SystemColors.Control
        Me.Menu_Go.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Menu_Go, "Menu_Go")
        Me.Menu_Go.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Menu_Go.Name = "Menu_Go"
        Me.Menu_Go.UseVisualStyleBackColor = False
        Me.comm_break.BackColor = System.Drawing.SystemColors.Control
        Me.comm_break.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.comm_break, "comm_break")
        Me.comm_break.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comm_break.Name = "comm_break"
        Me.comm_break.TabStop = False
        Me.comm_break.UseVisualStyleBackColor = False
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        Me.C_module.BackColor = System.Drawing.Color.Cyan
        Me.C_module.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.C_module.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.C_module, "C_module")
        Me.C_module.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C_module.Name = "C_module"
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.BackColor = System.Drawing.SystemColors.Control
        Me.Label65.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label65.Name = "Label65"
        Me.MP_NM.BackColor = System.Drawing.Color.SpringGreen
        Me.MP_NM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MP_NM.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.MP_NM, "MP_NM")
        Me.MP_NM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MP_NM.Name = "MP_NM"
        Me.MCU_NM.BackColor = System.Drawing.Color.SpringGreen
        Me.MCU_NM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MCU_NM.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.MCU_NM, "MCU_NM")
        Me.MCU_NM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MCU_NM.Name = "MCU_NM"
        Me.CNT_CD.BackColor = System.Drawing.Color.SpringGreen
        Me.CNT_CD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CNT_CD.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.CNT_CD, "CNT_CD")
        Me.CNT_CD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CNT_CD.Name = "CNT_CD"
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Name = "Label17"
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Name = "Label16"
        Me.Timer3.Interval = 10000
        Me.Timer2.Interval = 5000
        Me.Timer1.Interval = 1
        Me.Timer4.Interval = 3000
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        resources.ApplyResources(Me.ImageList1, "ImageList1")
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.Timer5.Interval = 50
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox7.Controls.Add(Me.lbl_ProbeInfo)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        Me.lbl_ProbeInfo.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_ProbeInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ProbeInfo.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lbl_ProbeInfo, "lbl_ProbeInfo")
        Me.lbl_ProbeInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_ProbeInfo.Name = "lbl_ProbeInfo"
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.exec_ymn.BackColor = System.Drawing.SystemColors.Control
        Me.exec_ymn.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.exec_ymn, "exec_ymn")
        Me.exec_ymn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.exec_ymn.Name = "exec_ymn"
        Me.exec_ymn.UseVisualStyleBackColor = False
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Label57)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        Me.Label57.BackColor = System.Drawing.SystemColors.Control
        Me.Label57.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Name = "Label57"
        Me.Timer6.Enabled = True
        Me.Timer6.Interval = 1000
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        Me.HelpProvider1.SetShowHelp(Me.TextBox1, CType(resources.GetObject("TextBox1.ShowHelp"), Boolean))
        Me.lblNewword.BackColor = System.Drawing.SystemColors.Control
        Me.lblNewword.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblNewword, "lblNewword")
        Me.lblNewword.ForeColor = System.Drawing.Color.Red
        Me.lblNewword.Name = "lblNewword"
        Me.HelpProvider1.SetShowHelp(Me.lblNewword, CType(resources.GetObject("lblNewword.ShowHelp"), Boolean))
        Me.Timer7.Interval = 1500
        Me.Timer8.Interval = 3000
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSSL_Comm, Me.TSSL_Link})
        resources.ApplyResources(Me.StatusStrip2, "StatusStrip2")
        Me.StatusStrip2.Name = "StatusStrip2"
        resources.ApplyResources(Me.TSSL_Comm, "TSSL_Comm")
        Me.TSSL_Comm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSSL_Comm.Name = "TSSL_Comm"
        Me.TSSL_Comm.Spring = True
        resources.ApplyResources(Me.TSSL_Link, "TSSL_Link")
        Me.TSSL_Link.Name = "TSSL_Link"
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.StatusStrip2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblNewword)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me._Option1_1)
        Me.Controls.Add(Me._Option1_0)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.MODE)
        Me.Controls.Add(Me.exec_ymn)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.MP_NM)
        Me.Controls.Add(Me.Command11)
        Me.Controls.Add(Me.Command8)
        Me.Controls.Add(Me.comm_break)
        Me.Controls.Add(Me.cmdSystemTime)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.C_module)
        Me.Controls.Add(Me.MCU_NM)
        Me.Controls.Add(Me.CNT_CD)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label65)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "formRemote"
        Me.Frame25.ResumeLayout(False)
        Me.Frame25.PerformLayout()
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.Frame16.ResumeLayout(False)
        Me.Frame16.PerformLayout()
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.Frame23.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me._SSTab1_TabPage2.PerformLayout()
        Me.Frame31.ResumeLayout(False)
        Me.Frame31.PerformLayout()
        Me.Frame22.ResumeLayout(False)
        Me.Frame22.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.CANFrame.ResumeLayout(False)
        Me.CANFrame.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.TabSettingMode.ResumeLayout(False)
        Me.TabPreset.ResumeLayout(False)
        Me.TabPreset.PerformLayout()
        Me.TabManual.ResumeLayout(False)
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        Me.Frame10.ResumeLayout(False)
        Me.Frame10.PerformLayout()
        Me._SSTab1_TabPage3.ResumeLayout(False)
        Me._SSTab1_TabPage3.PerformLayout()
        Me.Frame14.ResumeLayout(False)
        Me.Frame14.PerformLayout()
        Me._SSTab1_TabPage4.ResumeLayout(False)
        Me._SSTab1_TabPage4.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.Frame18.ResumeLayout(False)
        Me.Frame17.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.Frame27.ResumeLayout(False)
        Me.Frame28.ResumeLayout(False)
        Me.Frame29.ResumeLayout(False)
        Me.Frame19.ResumeLayout(False)
        Me._SSTab1_TabPage5.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frm_CM.ResumeLayout(False)
        Me.Frm_CM.PerformLayout()
        Me.Frame20.ResumeLayout(False)
        Me.Frame20.PerformLayout()
        Me.Frame26.ResumeLayout(False)
        Me.Frame26.PerformLayout()
        Me.Frame30.ResumeLayout(False)
        Me.frmLog.ResumeLayout(False)
        Me._SSTab1_TabPage6.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me._SSTab1_TabPage7.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Class frm_BlockConfig
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_BlockConfig))
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me._G_RSZ_13 = New System.Windows.Forms.TextBox
        Me._G_RSZ_12 = New System.Windows.Forms.TextBox
        Me._G_RSZ_11 = New System.Windows.Forms.TextBox
        Me._G_RSZ_10 = New System.Windows.Forms.TextBox
        Me._G_RSZ_9 = New System.Windows.Forms.TextBox
        Me._G_RSZ_8 = New System.Windows.Forms.TextBox
        Me._G_RSZ_7 = New System.Windows.Forms.TextBox
        Me._G_RSZ_6 = New System.Windows.Forms.TextBox
        Me._G_RSZ_5 = New System.Windows.Forms.TextBox
        Me._G_RSZ_4 = New System.Windows.Forms.TextBox
        Me._G_RSZ_3 = New System.Windows.Forms.TextBox
        Me._G_RSZ_2 = New System.Windows.Forms.TextBox
        Me._G_RSZ_1 = New System.Windows.Forms.TextBox
        Me._G_RSZ_0 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._G_MTY_13 = New System.Windows.Forms.TextBox
        Me._G_MTY_12 = New System.Windows.Forms.TextBox
        Me._G_MTY_11 = New System.Windows.Forms.TextBox
        Me._G_MTY_10 = New System.Windows.Forms.TextBox
        Me._G_MTY_9 = New System.Windows.Forms.TextBox
        Me._G_MTY_8 = New System.Windows.Forms.TextBox
        Me._G_MTY_7 = New System.Windows.Forms.TextBox
        Me._G_MTY_6 = New System.Windows.Forms.TextBox
        Me._G_MTY_5 = New System.Windows.Forms.TextBox
        Me._G_MTY_4 = New System.Windows.Forms.TextBox
        Me._G_MTY_3 = New System.Windows.Forms.TextBox
        Me._G_MTY_2 = New System.Windows.Forms.TextBox
        Me._G_MTY_1 = New System.Windows.Forms.TextBox
        Me._G_MTY_0 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me._G_BAS_13 = New System.Windows.Forms.TextBox
        Me._G_BAS_12 = New System.Windows.Forms.TextBox
        Me._G_BAS_11 = New System.Windows.Forms.TextBox
        Me._G_BAS_10 = New System.Windows.Forms.TextBox
        Me._G_BAS_9 = New System.Windows.Forms.TextBox
        Me._G_BAS_8 = New System.Windows.Forms.TextBox
        Me._G_BAS_7 = New System.Windows.Forms.TextBox
        Me._G_BAS_6 = New System.Windows.Forms.TextBox
        Me._G_BAS_5 = New System.Windows.Forms.TextBox
        Me._G_BAS_4 = New System.Windows.Forms.TextBox
        Me._G_BAS_3 = New System.Windows.Forms.TextBox
        Me._G_BAS_2 = New System.Windows.Forms.TextBox
        Me._G_BAS_1 = New System.Windows.Forms.TextBox
        Me._G_BAS_0 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me._G_BSZ_13 = New System.Windows.Forms.TextBox
        Me._G_BSZ_12 = New System.Windows.Forms.TextBox
        Me._G_BSZ_11 = New System.Windows.Forms.TextBox
        Me._G_BSZ_10 = New System.Windows.Forms.TextBox
        Me._G_BSZ_9 = New System.Windows.Forms.TextBox
        Me._G_BSZ_8 = New System.Windows.Forms.TextBox
        Me._G_BSZ_7 = New System.Windows.Forms.TextBox
        Me._G_BSZ_6 = New System.Windows.Forms.TextBox
        Me._G_BSZ_5 = New System.Windows.Forms.TextBox
        Me._G_BSZ_4 = New System.Windows.Forms.TextBox
        Me._G_BSZ_3 = New System.Windows.Forms.TextBox
        Me._G_BSZ_2 = New System.Windows.Forms.TextBox
        Me._G_BSZ_1 = New System.Windows.Forms.TextBox
        Me._G_STS_13 = New System.Windows.Forms.TextBox
        Me._G_STS_12 = New System.Windows.Forms.TextBox
        Me._G_STS_11 = New System.Windows.Forms.TextBox
        Me._G_STS_10 = New System.Windows.Forms.TextBox
        Me._G_STS_9 = New System.Windows.Forms.TextBox
        Me._G_STS_8 = New System.Windows.Forms.TextBox
        Me._G_STS_7 = New System.Windows.Forms.TextBox
        Me._G_STS_6 = New System.Windows.Forms.TextBox
        Me._G_STS_5 = New System.Windows.Forms.TextBox
        Me._G_STS_4 = New System.Windows.Forms.TextBox
        Me._G_STS_3 = New System.Windows.Forms.TextBox
        Me._G_STS_2 = New System.Windows.Forms.TextBox
        Me._G_STS_1 = New System.Windows.Forms.TextBox
        Me._G_BSZ_0 = New System.Windows.Forms.TextBox
        Me._G_STS_0 = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me._Label23_13 = New System.Windows.Forms.Label
        Me._Label23_12 = New System.Windows.Forms.Label
        Me._Label23_11 = New System.Windows.Forms.Label
        Me._Label23_10 = New System.Windows.Forms.Label
        Me._Label23_9 = New System.Windows.Forms.Label
        Me._Label23_8 = New System.Windows.Forms.Label
        Me._Label23_7 = New System.Windows.Forms.Label
        Me._Label23_6 = New System.Windows.Forms.Label
        Me._Label23_5 = New System.Windows.Forms.Label
        Me._Label23_4 = New System.Windows.Forms.Label
        Me._Label23_3 = New System.Windows.Forms.Label
        Me._Label23_2 = New System.Windows.Forms.Label
        Me._Label23_1 = New System.Windows.Forms.Label
        Me._Label23_0 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.BC_F_D6_S = New System.Windows.Forms.TextBox
        Me.BC_F_D6_F = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.btn_Reset = New System.Windows.Forms.Button
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.btn_OK = New System.Windows.Forms.Button
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        'Frame2
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me._G_RSZ_13)
        Me.Frame2.Controls.Add(Me._G_RSZ_12)
        Me.Frame2.Controls.Add(Me._G_RSZ_11)
        Me.Frame2.Controls.Add(Me._G_RSZ_10)
        Me.Frame2.Controls.Add(Me._G_RSZ_9)
        Me.Frame2.Controls.Add(Me._G_RSZ_8)
        Me.Frame2.Controls.Add(Me._G_RSZ_7)
        Me.Frame2.Controls.Add(Me._G_RSZ_6)
        Me.Frame2.Controls.Add(Me._G_RSZ_5)
        Me.Frame2.Controls.Add(Me._G_RSZ_4)
        Me.Frame2.Controls.Add(Me._G_RSZ_3)
        Me.Frame2.Controls.Add(Me._G_RSZ_2)
        Me.Frame2.Controls.Add(Me._G_RSZ_1)
        Me.Frame2.Controls.Add(Me._G_RSZ_0)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me._G_MTY_13)
        Me.Frame2.Controls.Add(Me._G_MTY_12)
        Me.Frame2.Controls.Add(Me._G_MTY_11)
        Me.Frame2.Controls.Add(Me._G_MTY_10)
        Me.Frame2.Controls.Add(Me._G_MTY_9)
        Me.Frame2.Controls.Add(Me._G_MTY_8)
        Me.Frame2.Controls.Add(Me._G_MTY_7)
        Me.Frame2.Controls.Add(Me._G_MTY_6)
        Me.Frame2.Controls.Add(Me._G_MTY_5)
        Me.Frame2.Controls.Add(Me._G_MTY_4)
        Me.Frame2.Controls.Add(Me._G_MTY_3)
        Me.Frame2.Controls.Add(Me._G_MTY_2)
        Me.Frame2.Controls.Add(Me._G_MTY_1)
        Me.Frame2.Controls.Add(Me._G_MTY_0)
        Me.Frame2.Controls.Add(Me.Label28)
        Me.Frame2.Controls.Add(Me._G_BAS_13)
        Me.Frame2.Controls.Add(Me._G_BAS_12)
        Me.Frame2.Controls.Add(Me._G_BAS_11)
        Me.Frame2.Controls.Add(Me._G_BAS_10)
        Me.Frame2.Controls.Add(Me._G_BAS_9)
        Me.Frame2.Controls.Add(Me._G_BAS_8)
        Me.Frame2.Controls.Add(Me._G_BAS_7)
        Me.Frame2.Controls.Add(Me._G_BAS_6)
        Me.Frame2.Controls.Add(Me._G_BAS_5)
        Me.Frame2.Controls.Add(Me._G_BAS_4)
        Me.Frame2.Controls.Add(Me._G_BAS_3)
        Me.Frame2.Controls.Add(Me._G_BAS_2)
        Me.Frame2.Controls.Add(Me._G_BAS_1)
        Me.Frame2.Controls.Add(Me._G_BAS_0)
        Me.Frame2.Controls.Add(Me.Label22)
        Me.Frame2.Controls.Add(Me.Label21)
        Me.Frame2.Controls.Add(Me._G_BSZ_13)
        Me.Frame2.Controls.Add(Me._G_BSZ_12)
        Me.Frame2.Controls.Add(Me._G_BSZ_11)
        Me.Frame2.Controls.Add(Me._G_BSZ_10)
        Me.Frame2.Controls.Add(Me._G_BSZ_9)
        Me.Frame2.Controls.Add(Me._G_BSZ_8)
        Me.Frame2.Controls.Add(Me._G_BSZ_7)
        Me.Frame2.Controls.Add(Me._G_BSZ_6)
        Me.Frame2.Controls.Add(Me._G_BSZ_5)
        Me.Frame2.Controls.Add(Me._G_BSZ_4)
        Me.Frame2.Controls.Add(Me._G_BSZ_3)
        Me.Frame2.Controls.Add(Me._G_BSZ_2)
        Me.Frame2.Controls.Add(Me._G_BSZ_1)
        Me.Frame2.Controls.Add(Me._G_STS_13)
        Me.Frame2.Controls.Add(Me._G_STS_12)
        Me.Frame2.Controls.Add(Me._G_STS_11)
        Me.Frame2.Controls.Add(Me._G_STS_10)
        Me.Frame2.Controls.Add(Me._G_STS_9)
        Me.Frame2.Controls.Add(Me._G_STS_8)
        Me.Frame2.Controls.Add(Me._G_STS_7)
        Me.Frame2.Controls.Add(Me._G_STS_6)
        Me.Frame2.Controls.Add(Me._G_STS_5)
        Me.Frame2.Controls.Add(Me._G_STS_4)
        Me.Frame2.Controls.Add(Me._G_STS_3)
        Me.Frame2.Controls.Add(Me._G_STS_2)
        Me.Frame2.Controls.Add(Me._G_STS_1)
        Me.Frame2.Controls.Add(Me._G_BSZ_0)
        Me.Frame2.Controls.Add(Me._G_STS_0)
        Me.Frame2.Controls.Add(Me.Label38)
        Me.Frame2.Controls.Add(Me._Label23_13)
        Me.Frame2.Controls.Add(Me._Label23_12)
        Me.Frame2.Controls.Add(Me._Label23_11)
        Me.Frame2.Controls.Add(Me._Label23_10)
        Me.Frame2.Controls.Add(Me._Label23_9)
        Me.Frame2.Controls.Add(Me._Label23_8)
        Me.Frame2.Controls.Add(Me._Label23_7)
        Me.Frame2.Controls.Add(Me._Label23_6)
        Me.Frame2.Controls.Add(Me._Label23_5)
        Me.Frame2.Controls.Add(Me._Label23_4)
        Me.Frame2.Controls.Add(Me._Label23_3)
        Me.Frame2.Controls.Add(Me._Label23_2)
        Me.Frame2.Controls.Add(Me._Label23_1)
        Me.Frame2.Controls.Add(Me._Label23_0)
        Me.Frame2.ForeColor = System.Drawing.Color.Blue
        Me.Frame2.Location = New System.Drawing.Point(8, 72)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(458, 286)
        Me.Frame2.TabIndex = 4
        Me.Frame2.TabStop = False
        '_G_RSZ_13
        Me._G_RSZ_13.AcceptsReturn = True
        Me._G_RSZ_13.BackColor = System.Drawing.SystemColors.Window
        Me._G_RSZ_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_RSZ_13.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_RSZ_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_RSZ_13.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_RSZ_13.Location = New System.Drawing.Point(144, 252)
        Me._G_RSZ_13.MaxLength = 8
        Me._G_RSZ_13.Name = "_G_RSZ_13"
        Me._G_RSZ_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_RSZ_13.Size = New System.Drawing.Size(65, 20)
        Me._G_RSZ_13.TabIndex = 378
        '_G_RSZ_12
        Me._G_RSZ_12.AcceptsReturn = True
        Me._G_RSZ_12.BackColor = System.Drawing.SystemColors.Window
        Me._G_RSZ_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_RSZ_12.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_RSZ_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_RSZ_12.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_RSZ_12.Location = New System.Drawing.Point(144, 236)
        Me._G_RSZ_12.MaxLength = 8
        Me._G_RSZ_12.Name = "_G_RSZ_12"
        Me._G_RSZ_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_RSZ_12.Size = New System.Drawing.Size(65, 20)
        Me._G_RSZ_12.TabIndex = 377
        '_G_RSZ_11
        Me._G_RSZ_11.AcceptsReturn = True
        Me._G_RSZ_11.BackColor = System.Drawing.SystemColors.Window
        Me._G_RSZ_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_RSZ_11.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_RSZ_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_RSZ_11.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_RSZ_11.Location = New System.Drawing.Point(144, 220)
        Me._G_RSZ_11.MaxLength = 8
        Me._G_RSZ_11.Name = "_G_RSZ_11"
        Me._G_RSZ_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_RSZ_11.Size = New System.Drawing.Size(65, 20)
        Me._G_RSZ_11.TabIndex = 376
        '_G_RSZ_10
        Me._G_RSZ_10.AcceptsReturn = True
        Me._G_RSZ_10.BackColor = System.Drawing.SystemColors.Window
        Me._G_RSZ_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_RSZ_10.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_RSZ_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_RSZ_10.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_RSZ_10.Location = New System.Drawing.Point(144, 204)
        Me._G_RSZ_10.MaxLength = 8
        Me._G_RSZ_10.Name = "_G_RSZ_10"
        Me._G_RSZ_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_RSZ_10.Size = New System.Drawing.Size(65, 20)
        Me._G_RSZ_10.TabIndex = 375
        '_G_RSZ_9
        Me._G_RSZ_9.AcceptsReturn = True
        Me._G_RSZ_9.BackColor = System.Drawing.SystemColors.Window
        Me._G_RSZ_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_RSZ_9.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_RSZ_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_RSZ_9.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_RSZ_9.Location = New System.Drawing.Point(144, 188)
        Me._G_RSZ_9.MaxLength = 8
        Me._G_RSZ_9.Name = "_G_RSZ_9"
        Me._G_RSZ_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_RSZ_9.Size = New System.Drawing.Size(65, 20)
        Me._G_RSZ_9.TabIndex = 374
        '_G_RSZ_8
        Me._G_RSZ_8.AcceptsReturn = True
        Me._G_RSZ_8.BackColor = System.Drawing.SystemColors.Window
        Me._G_RSZ_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_RSZ_8.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_RSZ_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_RSZ_8.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_RSZ_8.Location = New System.Drawing.Point(144, 172)
        Me._G_RSZ_8.MaxLength = 8
        Me._G_RSZ_8.Name = "_G_RSZ_8"
        Me._G_RSZ_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_RSZ_8.Size = New System.Drawing.Size(65, 20)
        Me._G_RSZ_8.TabIndex = 373
        '_G_RSZ_7
        Me._G_RSZ_7.AcceptsReturn = True
        Me._G_RSZ_7.BackColor = System.Drawing.SystemColors.Window
        Me._G_RSZ_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_RSZ_7.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_RSZ_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_RSZ_7.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_RSZ_7.Location = New System.Drawing.Point(144, 156)
        Me._G_RSZ_7.MaxLength = 8
        Me._G_RSZ_7.Name = "_G_RSZ_7"
        Me._G_RSZ_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_RSZ_7.Size = New System.Drawing.Size(65, 20)
        Me._G_RSZ_7.TabIndex = 372
        '_G_RSZ_6
        Me._G_RSZ_6.AcceptsReturn = True
        Me._G_RSZ_6.BackColor = System.Drawing.SystemColors.Window
        Me._G_RSZ_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_RSZ_6.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_RSZ_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_RSZ_6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_RSZ_6.Location = New System.Drawing.Point(144, 140)
        Me._G_RSZ_6.MaxLength = 8
        Me._G_RSZ_6.Name = "_G_RSZ_6"
        Me._G_RSZ_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_RSZ_6.Size = New System.Drawing.Size(65, 20)
        Me._G_RSZ_6.TabIndex = 371
        '_G_RSZ_5
        Me._G_RSZ_5.AcceptsReturn = True
        Me._G_RSZ_5.BackColor = System.Drawing.SystemColors.Window
        Me._G_RSZ_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_RSZ_5.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_RSZ_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_RSZ_5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_RSZ_5.Location = New System.Drawing.Point(144, 124)
        Me._G_RSZ_5.MaxLength = 8
        Me._G_RSZ_5.Name = "_G_RSZ_5"
        Me._G_RSZ_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_RSZ_5.Size = New System.Drawing.Size(65, 20)
        Me._G_RSZ_5.TabIndex = 370
        '_G_RSZ_4
        Me._G_RSZ_4.AcceptsReturn = True
        Me._G_RSZ_4.BackColor = System.Drawing.SystemColors.Window
        Me._G_RSZ_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_RSZ_4.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_RSZ_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_RSZ_4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_RSZ_4.Location = New System.Drawing.Point(144, 108)
        Me._G_RSZ_4.MaxLength = 8
        Me._G_RSZ_4.Name = "_G_RSZ_4"
        Me._G_RSZ_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_RSZ_4.Size = New System.Drawing.Size(65, 20)
        Me._G_RSZ_4.TabIndex = 369
        '_G_RSZ_3
        Me._G_RSZ_3.AcceptsReturn = True
        Me._G_RSZ_3.BackColor = System.Drawing.SystemColors.Window
        Me._G_RSZ_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_RSZ_3.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_RSZ_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_RSZ_3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_RSZ_3.Location = New System.Drawing.Point(144, 92)
        Me._G_RSZ_3.MaxLength = 8
        Me._G_RSZ_3.Name = "_G_RSZ_3"
        Me._G_RSZ_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_RSZ_3.Size = New System.Drawing.Size(65, 20)
        Me._G_RSZ_3.TabIndex = 368
        '_G_RSZ_2
        Me._G_RSZ_2.AcceptsReturn = True
        Me._G_RSZ_2.BackColor = System.Drawing.SystemColors.Window
        Me._G_RSZ_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_RSZ_2.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_RSZ_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_RSZ_2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_RSZ_2.Location = New System.Drawing.Point(144, 76)
        Me._G_RSZ_2.MaxLength = 8
        Me._G_RSZ_2.Name = "_G_RSZ_2"
        Me._G_RSZ_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_RSZ_2.Size = New System.Drawing.Size(65, 20)
        Me._G_RSZ_2.TabIndex = 367
        '_G_RSZ_1
        Me._G_RSZ_1.AcceptsReturn = True
        Me._G_RSZ_1.BackColor = System.Drawing.SystemColors.Window
        Me._G_RSZ_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_RSZ_1.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_RSZ_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_RSZ_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_RSZ_1.Location = New System.Drawing.Point(144, 60)
        Me._G_RSZ_1.MaxLength = 8
        Me._G_RSZ_1.Name = "_G_RSZ_1"
        Me._G_RSZ_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_RSZ_1.Size = New System.Drawing.Size(65, 20)
        Me._G_RSZ_1.TabIndex = 366
        '_G_RSZ_0
        Me._G_RSZ_0.AcceptsReturn = True
        Me._G_RSZ_0.BackColor = System.Drawing.SystemColors.Window
        Me._G_RSZ_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_RSZ_0.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_RSZ_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_RSZ_0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_RSZ_0.Location = New System.Drawing.Point(144, 44)
        Me._G_RSZ_0.MaxLength = 8
        Me._G_RSZ_0.Name = "_G_RSZ_0"
        Me._G_RSZ_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_RSZ_0.Size = New System.Drawing.Size(65, 20)
        Me._G_RSZ_0.TabIndex = 365
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(142, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(54, 14)
        Me.Label2.TabIndex = 364
        Me.Label2.Text = "ROM Size"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(391, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(71, 14)
        Me.Label1.TabIndex = 349
        Me.Label1.Text = "Memory Type"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '_G_MTY_13
        Me._G_MTY_13.AcceptsReturn = True
        Me._G_MTY_13.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_MTY_13.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_MTY_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_13.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_MTY_13.Location = New System.Drawing.Point(394, 250)
        Me._G_MTY_13.MaxLength = 4
        Me._G_MTY_13.Name = "_G_MTY_13"
        Me._G_MTY_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_MTY_13.Size = New System.Drawing.Size(35, 20)
        Me._G_MTY_13.TabIndex = 56
        Me._G_MTY_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '_G_MTY_12
        Me._G_MTY_12.AcceptsReturn = True
        Me._G_MTY_12.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_MTY_12.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_MTY_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_12.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_MTY_12.Location = New System.Drawing.Point(394, 234)
        Me._G_MTY_12.MaxLength = 4
        Me._G_MTY_12.Name = "_G_MTY_12"
        Me._G_MTY_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_MTY_12.Size = New System.Drawing.Size(35, 20)
        Me._G_MTY_12.TabIndex = 52
        Me._G_MTY_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '_G_MTY_11
        Me._G_MTY_11.AcceptsReturn = True
        Me._G_MTY_11.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_MTY_11.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_MTY_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_11.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_MTY_11.Location = New System.Drawing.Point(394, 218)
        Me._G_MTY_11.MaxLength = 4
        Me._G_MTY_11.Name = "_G_MTY_11"
        Me._G_MTY_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_MTY_11.Size = New System.Drawing.Size(35, 20)
        Me._G_MTY_11.TabIndex = 48
        Me._G_MTY_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '_G_MTY_10
        Me._G_MTY_10.AcceptsReturn = True
        Me._G_MTY_10.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_MTY_10.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_MTY_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_10.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_MTY_10.Location = New System.Drawing.Point(394, 202)
        Me._G_MTY_10.MaxLength = 4
        Me._G_MTY_10.Name = "_G_MTY_10"
        Me._G_MTY_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_MTY_10.Size = New System.Drawing.Size(35, 20)
        Me._G_MTY_10.TabIndex = 44
        Me._G_MTY_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '_G_MTY_9
        Me._G_MTY_9.AcceptsReturn = True
        Me._G_MTY_9.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_MTY_9.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_MTY_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_9.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_MTY_9.Location = New System.Drawing.Point(394, 186)
        Me._G_MTY_9.MaxLength = 4
        Me._G_MTY_9.Name = "_G_MTY_9"
        Me._G_MTY_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_MTY_9.Size = New System.Drawing.Size(35, 20)
        Me._G_MTY_9.TabIndex = 40
        Me._G_MTY_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '_G_MTY_8
        Me._G_MTY_8.AcceptsReturn = True
        Me._G_MTY_8.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_MTY_8.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_MTY_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_8.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_MTY_8.Location = New System.Drawing.Point(394, 170)
        Me._G_MTY_8.MaxLength = 4
        Me._G_MTY_8.Name = "_G_MTY_8"
        Me._G_MTY_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_MTY_8.Size = New System.Drawing.Size(35, 20)
        Me._G_MTY_8.TabIndex = 36
        Me._G_MTY_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '_G_MTY_7
        Me._G_MTY_7.AcceptsReturn = True
        Me._G_MTY_7.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_MTY_7.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_MTY_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_7.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_MTY_7.Location = New System.Drawing.Point(394, 154)
        Me._G_MTY_7.MaxLength = 4
        Me._G_MTY_7.Name = "_G_MTY_7"
        Me._G_MTY_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_MTY_7.Size = New System.Drawing.Size(35, 20)
        Me._G_MTY_7.TabIndex = 32
        Me._G_MTY_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '_G_MTY_6
        Me._G_MTY_6.AcceptsReturn = True
        Me._G_MTY_6.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_MTY_6.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_MTY_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_MTY_6.Location = New System.Drawing.Point(394, 138)
        Me._G_MTY_6.MaxLength = 4
        Me._G_MTY_6.Name = "_G_MTY_6"
        Me._G_MTY_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_MTY_6.Size = New System.Drawing.Size(35, 20)
        Me._G_MTY_6.TabIndex = 28
        Me._G_MTY_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '_G_MTY_5
        Me._G_MTY_5.AcceptsReturn = True
        Me._G_MTY_5.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_MTY_5.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_MTY_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_MTY_5.Location = New System.Drawing.Point(394, 122)
        Me._G_MTY_5.MaxLength = 4
        Me._G_MTY_5.Name = "_G_MTY_5"
        Me._G_MTY_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_MTY_5.Size = New System.Drawing.Size(35, 20)
        Me._G_MTY_5.TabIndex = 24
        Me._G_MTY_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '_G_MTY_4
        Me._G_MTY_4.AcceptsReturn = True
        Me._G_MTY_4.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_MTY_4.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_MTY_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_MTY_4.Location = New System.Drawing.Point(394, 106)
        Me._G_MTY_4.MaxLength = 4
        Me._G_MTY_4.Name = "_G_MTY_4"
        Me._G_MTY_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_MTY_4.Size = New System.Drawing.Size(35, 20)
        Me._G_MTY_4.TabIndex = 21
        Me._G_MTY_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '_G_MTY_3
        Me._G_MTY_3.AcceptsReturn = True
        Me._G_MTY_3.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_MTY_3.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_MTY_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_MTY_3.Location = New System.Drawing.Point(394, 90)
        Me._G_MTY_3.MaxLength = 4
        Me._G_MTY_3.Name = "_G_MTY_3"
        Me._G_MTY_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_MTY_3.Size = New System.Drawing.Size(35, 20)
        Me._G_MTY_3.TabIndex = 17
        Me._G_MTY_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '_G_MTY_2
        Me._G_MTY_2.AcceptsReturn = True
        Me._G_MTY_2.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_MTY_2.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_MTY_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_MTY_2.Location = New System.Drawing.Point(394, 74)
        Me._G_MTY_2.MaxLength = 4
        Me._G_MTY_2.Name = "_G_MTY_2"
        Me._G_MTY_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_MTY_2.Size = New System.Drawing.Size(35, 20)
        Me._G_MTY_2.TabIndex = 13
        Me._G_MTY_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '_G_MTY_1
        Me._G_MTY_1.AcceptsReturn = True
        Me._G_MTY_1.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_MTY_1.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_MTY_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_MTY_1.Location = New System.Drawing.Point(394, 58)
        Me._G_MTY_1.MaxLength = 4
        Me._G_MTY_1.Name = "_G_MTY_1"
        Me._G_MTY_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_MTY_1.Size = New System.Drawing.Size(35, 20)
        Me._G_MTY_1.TabIndex = 9
        Me._G_MTY_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '_G_MTY_0
        Me._G_MTY_0.AcceptsReturn = True
        Me._G_MTY_0.BackColor = System.Drawing.SystemColors.Window
        Me._G_MTY_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_MTY_0.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_MTY_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_MTY_0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_MTY_0.Location = New System.Drawing.Point(394, 42)
        Me._G_MTY_0.MaxLength = 4
        Me._G_MTY_0.Name = "_G_MTY_0"
        Me._G_MTY_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_MTY_0.Size = New System.Drawing.Size(35, 20)
        Me._G_MTY_0.TabIndex = 5
        Me._G_MTY_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label28.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label28.Location = New System.Drawing.Point(229, 11)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(49, 28)
        Me.Label28.TabIndex = 334
        Me.Label28.Text = "Start " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Address"
        '_G_BAS_13
        Me._G_BAS_13.AcceptsReturn = True
        Me._G_BAS_13.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BAS_13.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BAS_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_13.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BAS_13.Location = New System.Drawing.Point(227, 250)
        Me._G_BAS_13.MaxLength = 8
        Me._G_BAS_13.Name = "_G_BAS_13"
        Me._G_BAS_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BAS_13.Size = New System.Drawing.Size(65, 20)
        Me._G_BAS_13.TabIndex = 54
        '_G_BAS_12
        Me._G_BAS_12.AcceptsReturn = True
        Me._G_BAS_12.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BAS_12.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BAS_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_12.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BAS_12.Location = New System.Drawing.Point(227, 234)
        Me._G_BAS_12.MaxLength = 8
        Me._G_BAS_12.Name = "_G_BAS_12"
        Me._G_BAS_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BAS_12.Size = New System.Drawing.Size(65, 20)
        Me._G_BAS_12.TabIndex = 50
        '_G_BAS_11
        Me._G_BAS_11.AcceptsReturn = True
        Me._G_BAS_11.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BAS_11.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BAS_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_11.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BAS_11.Location = New System.Drawing.Point(227, 218)
        Me._G_BAS_11.MaxLength = 8
        Me._G_BAS_11.Name = "_G_BAS_11"
        Me._G_BAS_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BAS_11.Size = New System.Drawing.Size(65, 20)
        Me._G_BAS_11.TabIndex = 46
        '_G_BAS_10
        Me._G_BAS_10.AcceptsReturn = True
        Me._G_BAS_10.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BAS_10.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BAS_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_10.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BAS_10.Location = New System.Drawing.Point(227, 202)
        Me._G_BAS_10.MaxLength = 8
        Me._G_BAS_10.Name = "_G_BAS_10"
        Me._G_BAS_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BAS_10.Size = New System.Drawing.Size(65, 20)
        Me._G_BAS_10.TabIndex = 42
        '_G_BAS_9
        Me._G_BAS_9.AcceptsReturn = True
        Me._G_BAS_9.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BAS_9.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BAS_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_9.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BAS_9.Location = New System.Drawing.Point(227, 186)
        Me._G_BAS_9.MaxLength = 8
        Me._G_BAS_9.Name = "_G_BAS_9"
        Me._G_BAS_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BAS_9.Size = New System.Drawing.Size(65, 20)
        Me._G_BAS_9.TabIndex = 38
        '_G_BAS_8
        Me._G_BAS_8.AcceptsReturn = True
        Me._G_BAS_8.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BAS_8.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BAS_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_8.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BAS_8.Location = New System.Drawing.Point(227, 170)
        Me._G_BAS_8.MaxLength = 8
        Me._G_BAS_8.Name = "_G_BAS_8"
        Me._G_BAS_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BAS_8.Size = New System.Drawing.Size(65, 20)
        Me._G_BAS_8.TabIndex = 34
        '_G_BAS_7
        Me._G_BAS_7.AcceptsReturn = True
        Me._G_BAS_7.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BAS_7.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BAS_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_7.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BAS_7.Location = New System.Drawing.Point(227, 154)
        Me._G_BAS_7.MaxLength = 8
        Me._G_BAS_7.Name = "_G_BAS_7"
        Me._G_BAS_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BAS_7.Size = New System.Drawing.Size(65, 20)
        Me._G_BAS_7.TabIndex = 30
        '_G_BAS_6
        Me._G_BAS_6.AcceptsReturn = True
        Me._G_BAS_6.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BAS_6.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BAS_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BAS_6.Location = New System.Drawing.Point(227, 138)
        Me._G_BAS_6.MaxLength = 8
        Me._G_BAS_6.Name = "_G_BAS_6"
        Me._G_BAS_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BAS_6.Size = New System.Drawing.Size(65, 20)
        Me._G_BAS_6.TabIndex = 26
        '_G_BAS_5
        Me._G_BAS_5.AcceptsReturn = True
        Me._G_BAS_5.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BAS_5.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BAS_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BAS_5.Location = New System.Drawing.Point(227, 122)
        Me._G_BAS_5.MaxLength = 8
        Me._G_BAS_5.Name = "_G_BAS_5"
        Me._G_BAS_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BAS_5.Size = New System.Drawing.Size(65, 20)
        Me._G_BAS_5.TabIndex = 22
        '_G_BAS_4
        Me._G_BAS_4.AcceptsReturn = True
        Me._G_BAS_4.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BAS_4.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BAS_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BAS_4.Location = New System.Drawing.Point(227, 106)
        Me._G_BAS_4.MaxLength = 8
        Me._G_BAS_4.Name = "_G_BAS_4"
        Me._G_BAS_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BAS_4.Size = New System.Drawing.Size(65, 20)
        Me._G_BAS_4.TabIndex = 19
        '_G_BAS_3
        Me._G_BAS_3.AcceptsReturn = True
        Me._G_BAS_3.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BAS_3.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BAS_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BAS_3.Location = New System.Drawing.Point(227, 90)
        Me._G_BAS_3.MaxLength = 8
        Me._G_BAS_3.Name = "_G_BAS_3"
        Me._G_BAS_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BAS_3.Size = New System.Drawing.Size(65, 20)
        Me._G_BAS_3.TabIndex = 15
        '_G_BAS_2
        Me._G_BAS_2.AcceptsReturn = True
        Me._G_BAS_2.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BAS_2.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BAS_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BAS_2.Location = New System.Drawing.Point(227, 74)
        Me._G_BAS_2.MaxLength = 8
        Me._G_BAS_2.Name = "_G_BAS_2"
        Me._G_BAS_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BAS_2.Size = New System.Drawing.Size(65, 20)
        Me._G_BAS_2.TabIndex = 11
        '_G_BAS_1
        Me._G_BAS_1.AcceptsReturn = True
        Me._G_BAS_1.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BAS_1.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BAS_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BAS_1.Location = New System.Drawing.Point(227, 58)
        Me._G_BAS_1.MaxLength = 8
        Me._G_BAS_1.Name = "_G_BAS_1"
        Me._G_BAS_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BAS_1.Size = New System.Drawing.Size(65, 20)
        Me._G_BAS_1.TabIndex = 7
        '_G_BAS_0
        Me._G_BAS_0.AcceptsReturn = True
        Me._G_BAS_0.BackColor = System.Drawing.SystemColors.Window
        Me._G_BAS_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BAS_0.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BAS_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BAS_0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BAS_0.Location = New System.Drawing.Point(227, 42)
        Me._G_BAS_0.MaxLength = 8
        Me._G_BAS_0.Name = "_G_BAS_0"
        Me._G_BAS_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BAS_0.Size = New System.Drawing.Size(65, 20)
        Me._G_BAS_0.TabIndex = 3
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label22.Location = New System.Drawing.Point(315, 10)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(57, 28)
        Me.Label22.TabIndex = 293
        Me.Label22.Text = "Block Size" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(byte)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(65, 21)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(74, 14)
        Me.Label21.TabIndex = 292
        Me.Label21.Text = "ROM Address"
        '_G_BSZ_13
        Me._G_BSZ_13.AcceptsReturn = True
        Me._G_BSZ_13.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BSZ_13.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BSZ_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_13.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BSZ_13.Location = New System.Drawing.Point(311, 250)
        Me._G_BSZ_13.MaxLength = 8
        Me._G_BSZ_13.Name = "_G_BSZ_13"
        Me._G_BSZ_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BSZ_13.Size = New System.Drawing.Size(65, 20)
        Me._G_BSZ_13.TabIndex = 55
        '_G_BSZ_12
        Me._G_BSZ_12.AcceptsReturn = True
        Me._G_BSZ_12.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BSZ_12.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BSZ_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_12.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BSZ_12.Location = New System.Drawing.Point(311, 234)
        Me._G_BSZ_12.MaxLength = 8
        Me._G_BSZ_12.Name = "_G_BSZ_12"
        Me._G_BSZ_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BSZ_12.Size = New System.Drawing.Size(65, 20)
        Me._G_BSZ_12.TabIndex = 51
        '_G_BSZ_11
        Me._G_BSZ_11.AcceptsReturn = True
        Me._G_BSZ_11.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BSZ_11.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BSZ_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_11.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BSZ_11.Location = New System.Drawing.Point(311, 218)
        Me._G_BSZ_11.MaxLength = 8
        Me._G_BSZ_11.Name = "_G_BSZ_11"
        Me._G_BSZ_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BSZ_11.Size = New System.Drawing.Size(65, 20)
        Me._G_BSZ_11.TabIndex = 47
        '_G_BSZ_10
        Me._G_BSZ_10.AcceptsReturn = True
        Me._G_BSZ_10.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BSZ_10.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BSZ_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_10.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BSZ_10.Location = New System.Drawing.Point(311, 202)
        Me._G_BSZ_10.MaxLength = 8
        Me._G_BSZ_10.Name = "_G_BSZ_10"
        Me._G_BSZ_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BSZ_10.Size = New System.Drawing.Size(65, 20)
        Me._G_BSZ_10.TabIndex = 43
        '_G_BSZ_9
        Me._G_BSZ_9.AcceptsReturn = True
        Me._G_BSZ_9.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BSZ_9.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BSZ_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_9.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BSZ_9.Location = New System.Drawing.Point(311, 186)
        Me._G_BSZ_9.MaxLength = 8
        Me._G_BSZ_9.Name = "_G_BSZ_9"
        Me._G_BSZ_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BSZ_9.Size = New System.Drawing.Size(65, 20)
        Me._G_BSZ_9.TabIndex = 39
        '_G_BSZ_8
        Me._G_BSZ_8.AcceptsReturn = True
        Me._G_BSZ_8.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BSZ_8.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BSZ_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_8.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BSZ_8.Location = New System.Drawing.Point(311, 170)
        Me._G_BSZ_8.MaxLength = 8
        Me._G_BSZ_8.Name = "_G_BSZ_8"
        Me._G_BSZ_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BSZ_8.Size = New System.Drawing.Size(65, 20)
        Me._G_BSZ_8.TabIndex = 35
        '_G_BSZ_7
        Me._G_BSZ_7.AcceptsReturn = True
        Me._G_BSZ_7.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BSZ_7.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BSZ_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_7.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BSZ_7.Location = New System.Drawing.Point(311, 154)
        Me._G_BSZ_7.MaxLength = 8
        Me._G_BSZ_7.Name = "_G_BSZ_7"
        Me._G_BSZ_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BSZ_7.Size = New System.Drawing.Size(65, 20)
        Me._G_BSZ_7.TabIndex = 31
        '_G_BSZ_6
        Me._G_BSZ_6.AcceptsReturn = True
        Me._G_BSZ_6.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BSZ_6.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BSZ_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BSZ_6.Location = New System.Drawing.Point(311, 138)
        Me._G_BSZ_6.MaxLength = 8
        Me._G_BSZ_6.Name = "_G_BSZ_6"
        Me._G_BSZ_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BSZ_6.Size = New System.Drawing.Size(65, 20)
        Me._G_BSZ_6.TabIndex = 27
        '_G_BSZ_5
        Me._G_BSZ_5.AcceptsReturn = True
        Me._G_BSZ_5.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BSZ_5.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BSZ_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BSZ_5.Location = New System.Drawing.Point(311, 122)
        Me._G_BSZ_5.MaxLength = 8
        Me._G_BSZ_5.Name = "_G_BSZ_5"
        Me._G_BSZ_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BSZ_5.Size = New System.Drawing.Size(65, 20)
        Me._G_BSZ_5.TabIndex = 23
        '_G_BSZ_4
        Me._G_BSZ_4.AcceptsReturn = True
        Me._G_BSZ_4.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BSZ_4.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BSZ_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BSZ_4.Location = New System.Drawing.Point(311, 106)
        Me._G_BSZ_4.MaxLength = 8
        Me._G_BSZ_4.Name = "_G_BSZ_4"
        Me._G_BSZ_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BSZ_4.Size = New System.Drawing.Size(65, 20)
        Me._G_BSZ_4.TabIndex = 20
        '_G_BSZ_3
        Me._G_BSZ_3.AcceptsReturn = True
        Me._G_BSZ_3.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BSZ_3.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BSZ_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BSZ_3.Location = New System.Drawing.Point(311, 90)
        Me._G_BSZ_3.MaxLength = 8
        Me._G_BSZ_3.Name = "_G_BSZ_3"
        Me._G_BSZ_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BSZ_3.Size = New System.Drawing.Size(65, 20)
        Me._G_BSZ_3.TabIndex = 16
        '_G_BSZ_2
        Me._G_BSZ_2.AcceptsReturn = True
        Me._G_BSZ_2.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BSZ_2.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BSZ_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BSZ_2.Location = New System.Drawing.Point(311, 74)
        Me._G_BSZ_2.MaxLength = 8
        Me._G_BSZ_2.Name = "_G_BSZ_2"
        Me._G_BSZ_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BSZ_2.Size = New System.Drawing.Size(65, 20)
        Me._G_BSZ_2.TabIndex = 12
        '_G_BSZ_1
        Me._G_BSZ_1.AcceptsReturn = True
        Me._G_BSZ_1.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BSZ_1.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BSZ_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BSZ_1.Location = New System.Drawing.Point(311, 58)
        Me._G_BSZ_1.MaxLength = 8
        Me._G_BSZ_1.Name = "_G_BSZ_1"
        Me._G_BSZ_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BSZ_1.Size = New System.Drawing.Size(65, 20)
        Me._G_BSZ_1.TabIndex = 8
        '_G_STS_13
        Me._G_STS_13.AcceptsReturn = True
        Me._G_STS_13.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_STS_13.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_STS_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_13.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_STS_13.Location = New System.Drawing.Point(67, 252)
        Me._G_STS_13.MaxLength = 8
        Me._G_STS_13.Name = "_G_STS_13"
        Me._G_STS_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_STS_13.Size = New System.Drawing.Size(65, 20)
        Me._G_STS_13.TabIndex = 53
        '_G_STS_12
        Me._G_STS_12.AcceptsReturn = True
        Me._G_STS_12.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_STS_12.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_STS_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_12.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_STS_12.Location = New System.Drawing.Point(67, 236)
        Me._G_STS_12.MaxLength = 8
        Me._G_STS_12.Name = "_G_STS_12"
        Me._G_STS_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_STS_12.Size = New System.Drawing.Size(65, 20)
        Me._G_STS_12.TabIndex = 49
        '_G_STS_11
        Me._G_STS_11.AcceptsReturn = True
        Me._G_STS_11.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_STS_11.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_STS_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_11.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_STS_11.Location = New System.Drawing.Point(67, 220)
        Me._G_STS_11.MaxLength = 8
        Me._G_STS_11.Name = "_G_STS_11"
        Me._G_STS_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_STS_11.Size = New System.Drawing.Size(65, 20)
        Me._G_STS_11.TabIndex = 45
        '_G_STS_10
        Me._G_STS_10.AcceptsReturn = True
        Me._G_STS_10.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_STS_10.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_STS_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_10.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_STS_10.Location = New System.Drawing.Point(67, 204)
        Me._G_STS_10.MaxLength = 8
        Me._G_STS_10.Name = "_G_STS_10"
        Me._G_STS_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_STS_10.Size = New System.Drawing.Size(65, 20)
        Me._G_STS_10.TabIndex = 41
        '_G_STS_9
        Me._G_STS_9.AcceptsReturn = True
        Me._G_STS_9.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_STS_9.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_STS_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_9.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_STS_9.Location = New System.Drawing.Point(67, 188)
        Me._G_STS_9.MaxLength = 8
        Me._G_STS_9.Name = "_G_STS_9"
        Me._G_STS_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_STS_9.Size = New System.Drawing.Size(65, 20)
        Me._G_STS_9.TabIndex = 37
        '_G_STS_8
        Me._G_STS_8.AcceptsReturn = True
        Me._G_STS_8.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_STS_8.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_STS_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_8.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_STS_8.Location = New System.Drawing.Point(67, 172)
        Me._G_STS_8.MaxLength = 8
        Me._G_STS_8.Name = "_G_STS_8"
        Me._G_STS_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_STS_8.Size = New System.Drawing.Size(65, 20)
        Me._G_STS_8.TabIndex = 33
        '_G_STS_7
        Me._G_STS_7.AcceptsReturn = True
        Me._G_STS_7.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_STS_7.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_STS_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_7.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_STS_7.Location = New System.Drawing.Point(67, 156)
        Me._G_STS_7.MaxLength = 8
        Me._G_STS_7.Name = "_G_STS_7"
        Me._G_STS_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_STS_7.Size = New System.Drawing.Size(65, 20)
        Me._G_STS_7.TabIndex = 29
        '_G_STS_6
        Me._G_STS_6.AcceptsReturn = True
        Me._G_STS_6.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_STS_6.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_STS_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_STS_6.Location = New System.Drawing.Point(67, 140)
        Me._G_STS_6.MaxLength = 8
        Me._G_STS_6.Name = "_G_STS_6"
        Me._G_STS_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_STS_6.Size = New System.Drawing.Size(65, 20)
        Me._G_STS_6.TabIndex = 25
        '_G_STS_5
        Me._G_STS_5.AcceptsReturn = True
        Me._G_STS_5.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_STS_5.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_STS_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_STS_5.Location = New System.Drawing.Point(67, 124)
        Me._G_STS_5.MaxLength = 8
        Me._G_STS_5.Name = "_G_STS_5"
        Me._G_STS_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_STS_5.Size = New System.Drawing.Size(65, 20)
        Me._G_STS_5.TabIndex = 21
        '_G_STS_4
        Me._G_STS_4.AcceptsReturn = True
        Me._G_STS_4.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_STS_4.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_STS_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_STS_4.Location = New System.Drawing.Point(67, 108)
        Me._G_STS_4.MaxLength = 8
        Me._G_STS_4.Name = "_G_STS_4"
        Me._G_STS_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_STS_4.Size = New System.Drawing.Size(65, 20)
        Me._G_STS_4.TabIndex = 18
        '_G_STS_3
        Me._G_STS_3.AcceptsReturn = True
        Me._G_STS_3.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_STS_3.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_STS_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_STS_3.Location = New System.Drawing.Point(67, 92)
        Me._G_STS_3.MaxLength = 8
        Me._G_STS_3.Name = "_G_STS_3"
        Me._G_STS_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_STS_3.Size = New System.Drawing.Size(65, 20)
        Me._G_STS_3.TabIndex = 14
        '_G_STS_2
        Me._G_STS_2.AcceptsReturn = True
        Me._G_STS_2.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_STS_2.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_STS_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_STS_2.Location = New System.Drawing.Point(67, 76)
        Me._G_STS_2.MaxLength = 8
        Me._G_STS_2.Name = "_G_STS_2"
        Me._G_STS_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_STS_2.Size = New System.Drawing.Size(65, 20)
        Me._G_STS_2.TabIndex = 10
        '_G_STS_1
        Me._G_STS_1.AcceptsReturn = True
        Me._G_STS_1.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_STS_1.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_STS_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_STS_1.Location = New System.Drawing.Point(67, 60)
        Me._G_STS_1.MaxLength = 8
        Me._G_STS_1.Name = "_G_STS_1"
        Me._G_STS_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_STS_1.Size = New System.Drawing.Size(65, 20)
        Me._G_STS_1.TabIndex = 5
        '_G_BSZ_0
        Me._G_BSZ_0.AcceptsReturn = True
        Me._G_BSZ_0.BackColor = System.Drawing.SystemColors.Window
        Me._G_BSZ_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_BSZ_0.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_BSZ_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_BSZ_0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_BSZ_0.Location = New System.Drawing.Point(311, 42)
        Me._G_BSZ_0.MaxLength = 8
        Me._G_BSZ_0.Name = "_G_BSZ_0"
        Me._G_BSZ_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_BSZ_0.Size = New System.Drawing.Size(65, 20)
        Me._G_BSZ_0.TabIndex = 4
        '_G_STS_0
        Me._G_STS_0.AcceptsReturn = True
        Me._G_STS_0.BackColor = System.Drawing.SystemColors.Window
        Me._G_STS_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._G_STS_0.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me._G_STS_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._G_STS_0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._G_STS_0.Location = New System.Drawing.Point(67, 44)
        Me._G_STS_0.MaxLength = 8
        Me._G_STS_0.Name = "_G_STS_0"
        Me._G_STS_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._G_STS_0.Size = New System.Drawing.Size(65, 20)
        Me._G_STS_0.TabIndex = 2
        'Label38
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label38.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label38.Location = New System.Drawing.Point(9, 22)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(55, 12)
        Me.Label38.TabIndex = 319
        Me.Label38.Text = "Group No."
        '_Label23_13
        Me._Label23_13.AutoSize = True
        Me._Label23_13.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._Label23_13.Location = New System.Drawing.Point(9, 255)
        Me._Label23_13.Name = "_Label23_13"
        Me._Label23_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label23_13.Size = New System.Drawing.Size(51, 12)
        Me._Label23_13.TabIndex = 307
        Me._Label23_13.Text = "Group 14"
        '_Label23_12
        Me._Label23_12.AutoSize = True
        Me._Label23_12.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._Label23_12.Location = New System.Drawing.Point(9, 237)
        Me._Label23_12.Name = "_Label23_12"
        Me._Label23_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label23_12.Size = New System.Drawing.Size(51, 12)
        Me._Label23_12.TabIndex = 306
        Me._Label23_12.Text = "Group 13"
        '_Label23_11
        Me._Label23_11.AutoSize = True
        Me._Label23_11.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._Label23_11.Location = New System.Drawing.Point(9, 221)
        Me._Label23_11.Name = "_Label23_11"
        Me._Label23_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label23_11.Size = New System.Drawing.Size(51, 12)
        Me._Label23_11.TabIndex = 305
        Me._Label23_11.Text = "Group 12"
        '_Label23_10
        Me._Label23_10.AutoSize = True
        Me._Label23_10.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._Label23_10.Location = New System.Drawing.Point(9, 205)
        Me._Label23_10.Name = "_Label23_10"
        Me._Label23_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label23_10.Size = New System.Drawing.Size(51, 12)
        Me._Label23_10.TabIndex = 304
        Me._Label23_10.Text = "Group 11"
        '_Label23_9
        Me._Label23_9.AutoSize = True
        Me._Label23_9.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._Label23_9.Location = New System.Drawing.Point(9, 189)
        Me._Label23_9.Name = "_Label23_9"
        Me._Label23_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label23_9.Size = New System.Drawing.Size(51, 12)
        Me._Label23_9.TabIndex = 303
        Me._Label23_9.Text = "Group 10"
        '_Label23_8
        Me._Label23_8.AutoSize = True
        Me._Label23_8.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._Label23_8.Location = New System.Drawing.Point(9, 173)
        Me._Label23_8.Name = "_Label23_8"
        Me._Label23_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label23_8.Size = New System.Drawing.Size(49, 12)
        Me._Label23_8.TabIndex = 302
        Me._Label23_8.Text = "Group  9"
        '_Label23_7
        Me._Label23_7.AutoSize = True
        Me._Label23_7.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._Label23_7.Location = New System.Drawing.Point(9, 157)
        Me._Label23_7.Name = "_Label23_7"
        Me._Label23_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label23_7.Size = New System.Drawing.Size(49, 12)
        Me._Label23_7.TabIndex = 301
        Me._Label23_7.Text = "Group  8"
        '_Label23_6
        Me._Label23_6.AutoSize = True
        Me._Label23_6.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._Label23_6.Location = New System.Drawing.Point(9, 141)
        Me._Label23_6.Name = "_Label23_6"
        Me._Label23_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label23_6.Size = New System.Drawing.Size(49, 12)
        Me._Label23_6.TabIndex = 300
        Me._Label23_6.Text = "Group  7"
        '_Label23_5
        Me._Label23_5.AutoSize = True
        Me._Label23_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._Label23_5.Location = New System.Drawing.Point(9, 125)
        Me._Label23_5.Name = "_Label23_5"
        Me._Label23_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label23_5.Size = New System.Drawing.Size(49, 12)
        Me._Label23_5.TabIndex = 299
        Me._Label23_5.Text = "Group  6"
        '_Label23_4
        Me._Label23_4.AutoSize = True
        Me._Label23_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._Label23_4.Location = New System.Drawing.Point(9, 109)
        Me._Label23_4.Name = "_Label23_4"
        Me._Label23_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label23_4.Size = New System.Drawing.Size(49, 12)
        Me._Label23_4.TabIndex = 298
        Me._Label23_4.Text = "Group  5"
        '_Label23_3
        Me._Label23_3.AutoSize = True
        Me._Label23_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._Label23_3.Location = New System.Drawing.Point(9, 93)
        Me._Label23_3.Name = "_Label23_3"
        Me._Label23_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label23_3.Size = New System.Drawing.Size(49, 12)
        Me._Label23_3.TabIndex = 297
        Me._Label23_3.Text = "Group  4"
        '_Label23_2
        Me._Label23_2.AutoSize = True
        Me._Label23_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._Label23_2.Location = New System.Drawing.Point(9, 77)
        Me._Label23_2.Name = "_Label23_2"
        Me._Label23_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label23_2.Size = New System.Drawing.Size(49, 12)
        Me._Label23_2.TabIndex = 296
        Me._Label23_2.Text = "Group  3"
        '_Label23_1
        Me._Label23_1.AutoSize = True
        Me._Label23_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._Label23_1.Location = New System.Drawing.Point(9, 61)
        Me._Label23_1.Name = "_Label23_1"
        Me._Label23_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label23_1.Size = New System.Drawing.Size(49, 12)
        Me._Label23_1.TabIndex = 295
        Me._Label23_1.Text = "Group  2"
        '_Label23_0
        Me._Label23_0.AutoSize = True
        Me._Label23_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label23_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label23_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label23_0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._Label23_0.Location = New System.Drawing.Point(9, 45)
        Me._Label23_0.Name = "_Label23_0"
        Me._Label23_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label23_0.Size = New System.Drawing.Size(49, 12)
        Me._Label23_0.TabIndex = 294
        Me._Label23_0.Text = "Group  1"
        'Frame1
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.BC_F_D6_S)
        Me.Frame1.Controls.Add(Me.BC_F_D6_F)
        Me.Frame1.Controls.Add(Me.Label20)
        Me.Frame1.Controls.Add(Me.Label19)
        Me.Frame1.ForeColor = System.Drawing.Color.Blue
        Me.Frame1.Location = New System.Drawing.Point(8, 2)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(209, 73)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Flash ROM Area"
        'BC_F_D6_S
        Me.BC_F_D6_S.AcceptsReturn = True
        Me.BC_F_D6_S.BackColor = System.Drawing.SystemColors.Window
        Me.BC_F_D6_S.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.BC_F_D6_S.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BC_F_D6_S.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BC_F_D6_S.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.BC_F_D6_S.Location = New System.Drawing.Point(112, 44)
        Me.BC_F_D6_S.MaxLength = 8
        Me.BC_F_D6_S.Name = "BC_F_D6_S"
        Me.BC_F_D6_S.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BC_F_D6_S.Size = New System.Drawing.Size(65, 20)
        Me.BC_F_D6_S.TabIndex = 1
        'BC_F_D6_F
        Me.BC_F_D6_F.AcceptsReturn = True
        Me.BC_F_D6_F.BackColor = System.Drawing.SystemColors.Window
        Me.BC_F_D6_F.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.BC_F_D6_F.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BC_F_D6_F.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BC_F_D6_F.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.BC_F_D6_F.Location = New System.Drawing.Point(112, 20)
        Me.BC_F_D6_F.MaxLength = 8
        Me.BC_F_D6_F.Name = "BC_F_D6_F"
        Me.BC_F_D6_F.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BC_F_D6_F.Size = New System.Drawing.Size(65, 20)
        Me.BC_F_D6_F.TabIndex = 0
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label20.Location = New System.Drawing.Point(24, 46)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(73, 12)
        Me.Label20.TabIndex = 290
        Me.Label20.Text = "Last Address"
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(24, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(75, 12)
        Me.Label19.TabIndex = 289
        Me.Label19.Text = "First Address"
        'btn_Reset
        Me.btn_Reset.Location = New System.Drawing.Point(307, 379)
        Me.btn_Reset.Name = "btn_Reset"
        Me.btn_Reset.Size = New System.Drawing.Size(65, 23)
        Me.btn_Reset.TabIndex = 418
        Me.btn_Reset.Text = "Reset"
        Me.btn_Reset.UseVisualStyleBackColor = True
        'btn_Cancel
        Me.btn_Cancel.Location = New System.Drawing.Point(389, 379)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(65, 23)
        Me.btn_Cancel.TabIndex = 417
        Me.btn_Cancel.Text = "Cancel"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        'btn_OK
        Me.btn_OK.Location = New System.Drawing.Point(222, 379)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(65, 23)
        Me.btn_OK.TabIndex = 416
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        'frm_BlockConfig
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 410)
        Me.Controls.Add(Me.btn_Reset)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_BlockConfig"
        Me.Text = "ROM Block Configuration"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class

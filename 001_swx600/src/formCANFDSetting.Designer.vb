<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formCANFDSetting
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formCANFDSetting))
        Me.CANSetting2 = New System.Windows.Forms.GroupBox()
        Me.FD_F_bitrate = New System.Windows.Forms.TextBox()
        Me.F_point = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_F_Tseg1 = New System.Windows.Forms.Label()
        Me.lbl_F_Tseg2 = New System.Windows.Forms.Label()
        Me.F_SJW_Pra = New System.Windows.Forms.TextBox()
        Me.F_Tseg1_Pra = New System.Windows.Forms.TextBox()
        Me.lbl_F_Prescaler = New System.Windows.Forms.Label()
        Me.F_Prescaler_Pra = New System.Windows.Forms.TextBox()
        Me.F_Tseg2_Pra = New System.Windows.Forms.TextBox()
        Me.lbl_F_SJW = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.FD_S_bitrate = New System.Windows.Forms.TextBox()
        Me.S_point = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbl_S_Tseg1 = New System.Windows.Forms.Label()
        Me.lbl_S_Tseg2 = New System.Windows.Forms.Label()
        Me.S_SJW_Pra = New System.Windows.Forms.TextBox()
        Me.S_Tseg1_Pra = New System.Windows.Forms.TextBox()
        Me.lbl_S_Prescaler = New System.Windows.Forms.Label()
        Me.S_Prescaler_Pra = New System.Windows.Forms.TextBox()
        Me.S_Tseg2_Pra = New System.Windows.Forms.TextBox()
        Me.lbl_S_SJW = New System.Windows.Forms.Label()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_Reset = New System.Windows.Forms.Button()
        Me.CANSetting2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CANSetting2
        '
        Me.CANSetting2.Controls.Add(Me.FD_F_bitrate)
        Me.CANSetting2.Controls.Add(Me.F_point)
        Me.CANSetting2.Controls.Add(Me.Label4)
        Me.CANSetting2.Controls.Add(Me.Label12)
        Me.CANSetting2.Controls.Add(Me.Label3)
        Me.CANSetting2.Controls.Add(Me.Label1)
        Me.CANSetting2.Controls.Add(Me.lbl_F_Tseg1)
        Me.CANSetting2.Controls.Add(Me.lbl_F_Tseg2)
        Me.CANSetting2.Controls.Add(Me.F_SJW_Pra)
        Me.CANSetting2.Controls.Add(Me.F_Tseg1_Pra)
        Me.CANSetting2.Controls.Add(Me.lbl_F_Prescaler)
        Me.CANSetting2.Controls.Add(Me.F_Prescaler_Pra)
        Me.CANSetting2.Controls.Add(Me.F_Tseg2_Pra)
        Me.CANSetting2.Controls.Add(Me.lbl_F_SJW)
        Me.CANSetting2.Location = New System.Drawing.Point(206, 7)
        Me.CANSetting2.Name = "CANSetting2"
        Me.CANSetting2.Size = New System.Drawing.Size(201, 218)
        Me.CANSetting2.TabIndex = 410
        Me.CANSetting2.TabStop = False
        Me.CANSetting2.Text = "Data Phase Parameters"
        '
        'FD_F_bitrate
        '
        Me.FD_F_bitrate.AcceptsReturn = True
        Me.FD_F_bitrate.BackColor = System.Drawing.SystemColors.Control
        Me.FD_F_bitrate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FD_F_bitrate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FD_F_bitrate.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.FD_F_bitrate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FD_F_bitrate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FD_F_bitrate.Location = New System.Drawing.Point(96, 23)
        Me.FD_F_bitrate.MaxLength = 8
        Me.FD_F_bitrate.Name = "FD_F_bitrate"
        Me.FD_F_bitrate.ReadOnly = True
        Me.FD_F_bitrate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FD_F_bitrate.Size = New System.Drawing.Size(63, 13)
        Me.FD_F_bitrate.TabIndex = 416
        Me.FD_F_bitrate.TabStop = False
        '
        'F_point
        '
        Me.F_point.AcceptsReturn = True
        Me.F_point.BackColor = System.Drawing.SystemColors.Control
        Me.F_point.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.F_point.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.F_point.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.F_point.ForeColor = System.Drawing.SystemColors.WindowText
        Me.F_point.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.F_point.Location = New System.Drawing.Point(96, 196)
        Me.F_point.MaxLength = 8
        Me.F_point.Name = "F_point"
        Me.F_point.ReadOnly = True
        Me.F_point.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.F_point.Size = New System.Drawing.Size(35, 13)
        Me.F_point.TabIndex = 416
        Me.F_point.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(10, 175)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(124, 12)
        Me.Label4.TabIndex = 410
        Me.Label4.Text = "Frequncy  　　  : 40MHz"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(10, 197)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(137, 12)
        Me.Label12.TabIndex = 415
        Me.Label12.Text = "Sampling Point :           %"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(166, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(30, 12)
        Me.Label3.TabIndex = 409
        Me.Label3.Text = "bit/s"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(10, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(62, 12)
        Me.Label1.TabIndex = 407
        Me.Label1.Text = "Bus Speed:"
        '
        'lbl_F_Tseg1
        '
        Me.lbl_F_Tseg1.AutoSize = True
        Me.lbl_F_Tseg1.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_F_Tseg1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_F_Tseg1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_F_Tseg1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_F_Tseg1.Location = New System.Drawing.Point(10, 50)
        Me.lbl_F_Tseg1.Name = "lbl_F_Tseg1"
        Me.lbl_F_Tseg1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_F_Tseg1.Size = New System.Drawing.Size(51, 12)
        Me.lbl_F_Tseg1.TabIndex = 341
        Me.lbl_F_Tseg1.Text = "F_Tseg_1"
        '
        'lbl_F_Tseg2
        '
        Me.lbl_F_Tseg2.AutoSize = True
        Me.lbl_F_Tseg2.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_F_Tseg2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_F_Tseg2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_F_Tseg2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_F_Tseg2.Location = New System.Drawing.Point(10, 82)
        Me.lbl_F_Tseg2.Name = "lbl_F_Tseg2"
        Me.lbl_F_Tseg2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_F_Tseg2.Size = New System.Drawing.Size(51, 12)
        Me.lbl_F_Tseg2.TabIndex = 342
        Me.lbl_F_Tseg2.Text = "F_Tseg_2"
        '
        'F_SJW_Pra
        '
        Me.F_SJW_Pra.AcceptsReturn = True
        Me.F_SJW_Pra.BackColor = System.Drawing.SystemColors.Window
        Me.F_SJW_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.F_SJW_Pra.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.F_SJW_Pra.ForeColor = System.Drawing.SystemColors.WindowText
        Me.F_SJW_Pra.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.F_SJW_Pra.Location = New System.Drawing.Point(97, 112)
        Me.F_SJW_Pra.MaxLength = 8
        Me.F_SJW_Pra.Name = "F_SJW_Pra"
        Me.F_SJW_Pra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.F_SJW_Pra.Size = New System.Drawing.Size(35, 20)
        Me.F_SJW_Pra.TabIndex = 7
        '
        'F_Tseg1_Pra
        '
        Me.F_Tseg1_Pra.AcceptsReturn = True
        Me.F_Tseg1_Pra.BackColor = System.Drawing.SystemColors.Window
        Me.F_Tseg1_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.F_Tseg1_Pra.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.F_Tseg1_Pra.ForeColor = System.Drawing.SystemColors.WindowText
        Me.F_Tseg1_Pra.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.F_Tseg1_Pra.Location = New System.Drawing.Point(97, 48)
        Me.F_Tseg1_Pra.MaxLength = 8
        Me.F_Tseg1_Pra.Name = "F_Tseg1_Pra"
        Me.F_Tseg1_Pra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.F_Tseg1_Pra.Size = New System.Drawing.Size(35, 20)
        Me.F_Tseg1_Pra.TabIndex = 5
        '
        'lbl_F_Prescaler
        '
        Me.lbl_F_Prescaler.AutoSize = True
        Me.lbl_F_Prescaler.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_F_Prescaler.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_F_Prescaler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_F_Prescaler.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_F_Prescaler.Location = New System.Drawing.Point(10, 146)
        Me.lbl_F_Prescaler.Name = "lbl_F_Prescaler"
        Me.lbl_F_Prescaler.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_F_Prescaler.Size = New System.Drawing.Size(64, 12)
        Me.lbl_F_Prescaler.TabIndex = 347
        Me.lbl_F_Prescaler.Text = "F_Prescaler"
        '
        'F_Prescaler_Pra
        '
        Me.F_Prescaler_Pra.AcceptsReturn = True
        Me.F_Prescaler_Pra.BackColor = System.Drawing.SystemColors.Window
        Me.F_Prescaler_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.F_Prescaler_Pra.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.F_Prescaler_Pra.ForeColor = System.Drawing.SystemColors.WindowText
        Me.F_Prescaler_Pra.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.F_Prescaler_Pra.Location = New System.Drawing.Point(97, 144)
        Me.F_Prescaler_Pra.MaxLength = 8
        Me.F_Prescaler_Pra.Name = "F_Prescaler_Pra"
        Me.F_Prescaler_Pra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.F_Prescaler_Pra.Size = New System.Drawing.Size(35, 20)
        Me.F_Prescaler_Pra.TabIndex = 8
        '
        'F_Tseg2_Pra
        '
        Me.F_Tseg2_Pra.AcceptsReturn = True
        Me.F_Tseg2_Pra.BackColor = System.Drawing.SystemColors.Window
        Me.F_Tseg2_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.F_Tseg2_Pra.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.F_Tseg2_Pra.ForeColor = System.Drawing.SystemColors.WindowText
        Me.F_Tseg2_Pra.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.F_Tseg2_Pra.Location = New System.Drawing.Point(97, 80)
        Me.F_Tseg2_Pra.MaxLength = 8
        Me.F_Tseg2_Pra.Name = "F_Tseg2_Pra"
        Me.F_Tseg2_Pra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.F_Tseg2_Pra.Size = New System.Drawing.Size(35, 20)
        Me.F_Tseg2_Pra.TabIndex = 6
        '
        'lbl_F_SJW
        '
        Me.lbl_F_SJW.AutoSize = True
        Me.lbl_F_SJW.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_F_SJW.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_F_SJW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_F_SJW.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_F_SJW.Location = New System.Drawing.Point(10, 114)
        Me.lbl_F_SJW.Name = "lbl_F_SJW"
        Me.lbl_F_SJW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_F_SJW.Size = New System.Drawing.Size(39, 12)
        Me.lbl_F_SJW.TabIndex = 345
        Me.lbl_F_SJW.Text = "F_SJW"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.FD_S_bitrate)
        Me.GroupBox1.Controls.Add(Me.S_point)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lbl_S_Tseg1)
        Me.GroupBox1.Controls.Add(Me.lbl_S_Tseg2)
        Me.GroupBox1.Controls.Add(Me.S_SJW_Pra)
        Me.GroupBox1.Controls.Add(Me.S_Tseg1_Pra)
        Me.GroupBox1.Controls.Add(Me.lbl_S_Prescaler)
        Me.GroupBox1.Controls.Add(Me.S_Prescaler_Pra)
        Me.GroupBox1.Controls.Add(Me.S_Tseg2_Pra)
        Me.GroupBox1.Controls.Add(Me.lbl_S_SJW)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(198, 218)
        Me.GroupBox1.TabIndex = 411
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Arbitration Phase Parameters"
        '
        'FD_S_bitrate
        '
        Me.FD_S_bitrate.AcceptsReturn = True
        Me.FD_S_bitrate.BackColor = System.Drawing.SystemColors.Control
        Me.FD_S_bitrate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FD_S_bitrate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FD_S_bitrate.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.FD_S_bitrate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FD_S_bitrate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FD_S_bitrate.Location = New System.Drawing.Point(96, 23)
        Me.FD_S_bitrate.MaxLength = 8
        Me.FD_S_bitrate.Name = "FD_S_bitrate"
        Me.FD_S_bitrate.ReadOnly = True
        Me.FD_S_bitrate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FD_S_bitrate.Size = New System.Drawing.Size(63, 13)
        Me.FD_S_bitrate.TabIndex = 415
        Me.FD_S_bitrate.TabStop = False
        '
        'S_point
        '
        Me.S_point.AcceptsReturn = True
        Me.S_point.BackColor = System.Drawing.SystemColors.Control
        Me.S_point.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.S_point.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.S_point.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.S_point.ForeColor = System.Drawing.SystemColors.WindowText
        Me.S_point.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.S_point.Location = New System.Drawing.Point(96, 196)
        Me.S_point.MaxLength = 8
        Me.S_point.Name = "S_point"
        Me.S_point.ReadOnly = True
        Me.S_point.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.S_point.Size = New System.Drawing.Size(35, 13)
        Me.S_point.TabIndex = 414
        Me.S_point.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(10, 197)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(137, 12)
        Me.Label11.TabIndex = 413
        Me.Label11.Text = "Sampling Point :           %"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(10, 175)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(124, 12)
        Me.Label2.TabIndex = 410
        Me.Label2.Text = "Frequncy　      : 40MHz"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(165, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(30, 12)
        Me.Label5.TabIndex = 409
        Me.Label5.Text = "bit/s"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(10, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(62, 12)
        Me.Label6.TabIndex = 407
        Me.Label6.Text = "Bus Speed:"
        '
        'lbl_S_Tseg1
        '
        Me.lbl_S_Tseg1.AutoSize = True
        Me.lbl_S_Tseg1.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_S_Tseg1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_S_Tseg1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_S_Tseg1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_S_Tseg1.Location = New System.Drawing.Point(10, 50)
        Me.lbl_S_Tseg1.Name = "lbl_S_Tseg1"
        Me.lbl_S_Tseg1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_S_Tseg1.Size = New System.Drawing.Size(51, 12)
        Me.lbl_S_Tseg1.TabIndex = 341
        Me.lbl_S_Tseg1.Text = "S_Tseg_1"
        '
        'lbl_S_Tseg2
        '
        Me.lbl_S_Tseg2.AutoSize = True
        Me.lbl_S_Tseg2.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_S_Tseg2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_S_Tseg2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_S_Tseg2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_S_Tseg2.Location = New System.Drawing.Point(10, 82)
        Me.lbl_S_Tseg2.Name = "lbl_S_Tseg2"
        Me.lbl_S_Tseg2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_S_Tseg2.Size = New System.Drawing.Size(51, 12)
        Me.lbl_S_Tseg2.TabIndex = 342
        Me.lbl_S_Tseg2.Text = "S_Tseg_2"
        '
        'S_SJW_Pra
        '
        Me.S_SJW_Pra.AcceptsReturn = True
        Me.S_SJW_Pra.BackColor = System.Drawing.SystemColors.Window
        Me.S_SJW_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.S_SJW_Pra.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.S_SJW_Pra.ForeColor = System.Drawing.SystemColors.WindowText
        Me.S_SJW_Pra.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.S_SJW_Pra.Location = New System.Drawing.Point(96, 112)
        Me.S_SJW_Pra.MaxLength = 3
        Me.S_SJW_Pra.Name = "S_SJW_Pra"
        Me.S_SJW_Pra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.S_SJW_Pra.Size = New System.Drawing.Size(35, 20)
        Me.S_SJW_Pra.TabIndex = 3
        '
        'S_Tseg1_Pra
        '
        Me.S_Tseg1_Pra.AcceptsReturn = True
        Me.S_Tseg1_Pra.BackColor = System.Drawing.SystemColors.Window
        Me.S_Tseg1_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.S_Tseg1_Pra.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.S_Tseg1_Pra.ForeColor = System.Drawing.SystemColors.WindowText
        Me.S_Tseg1_Pra.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.S_Tseg1_Pra.Location = New System.Drawing.Point(96, 48)
        Me.S_Tseg1_Pra.MaxLength = 3
        Me.S_Tseg1_Pra.Name = "S_Tseg1_Pra"
        Me.S_Tseg1_Pra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.S_Tseg1_Pra.Size = New System.Drawing.Size(35, 20)
        Me.S_Tseg1_Pra.TabIndex = 1
        '
        'lbl_S_Prescaler
        '
        Me.lbl_S_Prescaler.AutoSize = True
        Me.lbl_S_Prescaler.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_S_Prescaler.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_S_Prescaler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_S_Prescaler.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_S_Prescaler.Location = New System.Drawing.Point(10, 146)
        Me.lbl_S_Prescaler.Name = "lbl_S_Prescaler"
        Me.lbl_S_Prescaler.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_S_Prescaler.Size = New System.Drawing.Size(64, 12)
        Me.lbl_S_Prescaler.TabIndex = 347
        Me.lbl_S_Prescaler.Text = "S_Prescaler"
        '
        'S_Prescaler_Pra
        '
        Me.S_Prescaler_Pra.BackColor = System.Drawing.SystemColors.Window
        Me.S_Prescaler_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.S_Prescaler_Pra.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.S_Prescaler_Pra.ForeColor = System.Drawing.SystemColors.WindowText
        Me.S_Prescaler_Pra.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.S_Prescaler_Pra.Location = New System.Drawing.Point(96, 144)
        Me.S_Prescaler_Pra.MaxLength = 3
        Me.S_Prescaler_Pra.Name = "S_Prescaler_Pra"
        Me.S_Prescaler_Pra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.S_Prescaler_Pra.Size = New System.Drawing.Size(35, 20)
        Me.S_Prescaler_Pra.TabIndex = 4
        '
        'S_Tseg2_Pra
        '
        Me.S_Tseg2_Pra.AcceptsReturn = True
        Me.S_Tseg2_Pra.BackColor = System.Drawing.SystemColors.Window
        Me.S_Tseg2_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.S_Tseg2_Pra.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.S_Tseg2_Pra.ForeColor = System.Drawing.SystemColors.WindowText
        Me.S_Tseg2_Pra.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.S_Tseg2_Pra.Location = New System.Drawing.Point(96, 80)
        Me.S_Tseg2_Pra.MaxLength = 3
        Me.S_Tseg2_Pra.Name = "S_Tseg2_Pra"
        Me.S_Tseg2_Pra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.S_Tseg2_Pra.Size = New System.Drawing.Size(35, 20)
        Me.S_Tseg2_Pra.TabIndex = 2
        '
        'lbl_S_SJW
        '
        Me.lbl_S_SJW.AutoSize = True
        Me.lbl_S_SJW.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_S_SJW.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_S_SJW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_S_SJW.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_S_SJW.Location = New System.Drawing.Point(10, 114)
        Me.lbl_S_SJW.Name = "lbl_S_SJW"
        Me.lbl_S_SJW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_S_SJW.Size = New System.Drawing.Size(39, 12)
        Me.lbl_S_SJW.TabIndex = 345
        Me.lbl_S_SJW.Text = "S_SJW"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Location = New System.Drawing.Point(325, 233)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_Cancel.TabIndex = 10
        Me.btn_Cancel.Text = "Cancel"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        '
        'btn_OK
        '
        Me.btn_OK.Location = New System.Drawing.Point(154, 233)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 9
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_Reset
        '
        Me.btn_Reset.Location = New System.Drawing.Point(241, 233)
        Me.btn_Reset.Name = "btn_Reset"
        Me.btn_Reset.Size = New System.Drawing.Size(75, 23)
        Me.btn_Reset.TabIndex = 412
        Me.btn_Reset.Text = "Reset"
        Me.btn_Reset.UseVisualStyleBackColor = True
        '
        'formCANFDSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(414, 262)
        Me.Controls.Add(Me.btn_Reset)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CANSetting2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "formCANFDSetting"
        Me.Text = "CAN-FD Setting"
        Me.CANSetting2.ResumeLayout(False)
        Me.CANSetting2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CANSetting2 As System.Windows.Forms.GroupBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lbl_F_Tseg1 As System.Windows.Forms.Label
    Public WithEvents lbl_F_Tseg2 As System.Windows.Forms.Label
    Public WithEvents F_SJW_Pra As System.Windows.Forms.TextBox
    Public WithEvents F_Tseg1_Pra As System.Windows.Forms.TextBox
    Public WithEvents lbl_F_Prescaler As System.Windows.Forms.Label
    Public WithEvents F_Prescaler_Pra As System.Windows.Forms.TextBox
    Public WithEvents F_Tseg2_Pra As System.Windows.Forms.TextBox
    Public WithEvents lbl_F_SJW As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lbl_S_Tseg1 As System.Windows.Forms.Label
    Public WithEvents lbl_S_Tseg2 As System.Windows.Forms.Label
    Public WithEvents S_SJW_Pra As System.Windows.Forms.TextBox
    Public WithEvents S_Tseg1_Pra As System.Windows.Forms.TextBox
    Public WithEvents lbl_S_Prescaler As System.Windows.Forms.Label
    Public WithEvents S_Prescaler_Pra As System.Windows.Forms.TextBox
    Public WithEvents S_Tseg2_Pra As System.Windows.Forms.TextBox
    Public WithEvents lbl_S_SJW As System.Windows.Forms.Label
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents F_point As System.Windows.Forms.TextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents S_point As System.Windows.Forms.TextBox
    Public WithEvents FD_F_bitrate As System.Windows.Forms.TextBox
    Public WithEvents FD_S_bitrate As System.Windows.Forms.TextBox
    Friend WithEvents btn_Reset As System.Windows.Forms.Button
End Class

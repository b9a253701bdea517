<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formCANSetting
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formCANSetting))
        Me.lbl_S_Tseg1 = New System.Windows.Forms.Label()
        Me.lbl_S_Tseg2 = New System.Windows.Forms.Label()
        Me.S_Tseg1_Pra = New System.Windows.Forms.TextBox()
        Me.S_Tseg2_Pra = New System.Windows.Forms.TextBox()
        Me.lbl_S_SJW = New System.Windows.Forms.Label()
        Me.S_Prescaler_Pra = New System.Windows.Forms.TextBox()
        Me.S_SJW_Pra = New System.Windows.Forms.TextBox()
        Me.lbl_S_Prescaler = New System.Windows.Forms.Label()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.S_Point = New System.Windows.Forms.TextBox()
        Me.S_bitrate = New System.Windows.Forms.TextBox()
        Me.btn_Reset = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_S_Tseg1
        '
        Me.lbl_S_Tseg1.AutoSize = True
        Me.lbl_S_Tseg1.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_S_Tseg1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_S_Tseg1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_S_Tseg1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_S_Tseg1.Location = New System.Drawing.Point(23, 48)
        Me.lbl_S_Tseg1.Name = "lbl_S_Tseg1"
        Me.lbl_S_Tseg1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_S_Tseg1.Size = New System.Drawing.Size(40, 12)
        Me.lbl_S_Tseg1.TabIndex = 333
        Me.lbl_S_Tseg1.Text = "Tseg_1"
        '
        'lbl_S_Tseg2
        '
        Me.lbl_S_Tseg2.AutoSize = True
        Me.lbl_S_Tseg2.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_S_Tseg2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_S_Tseg2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_S_Tseg2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_S_Tseg2.Location = New System.Drawing.Point(23, 80)
        Me.lbl_S_Tseg2.Name = "lbl_S_Tseg2"
        Me.lbl_S_Tseg2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_S_Tseg2.Size = New System.Drawing.Size(40, 12)
        Me.lbl_S_Tseg2.TabIndex = 334
        Me.lbl_S_Tseg2.Text = "Tseg_2"
        '
        'S_Tseg1_Pra
        '
        Me.S_Tseg1_Pra.BackColor = System.Drawing.SystemColors.Window
        Me.S_Tseg1_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.S_Tseg1_Pra.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.S_Tseg1_Pra.ForeColor = System.Drawing.SystemColors.WindowText
        Me.S_Tseg1_Pra.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.S_Tseg1_Pra.Location = New System.Drawing.Point(104, 46)
        Me.S_Tseg1_Pra.MaxLength = 2
        Me.S_Tseg1_Pra.Name = "S_Tseg1_Pra"
        Me.S_Tseg1_Pra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.S_Tseg1_Pra.Size = New System.Drawing.Size(35, 20)
        Me.S_Tseg1_Pra.TabIndex = 1
        '
        'S_Tseg2_Pra
        '
        Me.S_Tseg2_Pra.BackColor = System.Drawing.SystemColors.Window
        Me.S_Tseg2_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.S_Tseg2_Pra.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.S_Tseg2_Pra.ForeColor = System.Drawing.SystemColors.WindowText
        Me.S_Tseg2_Pra.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.S_Tseg2_Pra.Location = New System.Drawing.Point(104, 78)
        Me.S_Tseg2_Pra.MaxLength = 2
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
        Me.lbl_S_SJW.Location = New System.Drawing.Point(23, 114)
        Me.lbl_S_SJW.Name = "lbl_S_SJW"
        Me.lbl_S_SJW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_S_SJW.Size = New System.Drawing.Size(28, 12)
        Me.lbl_S_SJW.TabIndex = 337
        Me.lbl_S_SJW.Text = "SJW"
        '
        'S_Prescaler_Pra
        '
        Me.S_Prescaler_Pra.BackColor = System.Drawing.SystemColors.Window
        Me.S_Prescaler_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.S_Prescaler_Pra.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.S_Prescaler_Pra.ForeColor = System.Drawing.SystemColors.WindowText
        Me.S_Prescaler_Pra.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.S_Prescaler_Pra.Location = New System.Drawing.Point(104, 142)
        Me.S_Prescaler_Pra.MaxLength = 3
        Me.S_Prescaler_Pra.Name = "S_Prescaler_Pra"
        Me.S_Prescaler_Pra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.S_Prescaler_Pra.Size = New System.Drawing.Size(35, 20)
        Me.S_Prescaler_Pra.TabIndex = 4
        '
        'S_SJW_Pra
        '
        Me.S_SJW_Pra.BackColor = System.Drawing.SystemColors.Window
        Me.S_SJW_Pra.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.S_SJW_Pra.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.S_SJW_Pra.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.S_SJW_Pra.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.S_SJW_Pra.Location = New System.Drawing.Point(104, 110)
        Me.S_SJW_Pra.MaxLength = 2
        Me.S_SJW_Pra.Name = "S_SJW_Pra"
        Me.S_SJW_Pra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.S_SJW_Pra.Size = New System.Drawing.Size(35, 20)
        Me.S_SJW_Pra.TabIndex = 3
        '
        'lbl_S_Prescaler
        '
        Me.lbl_S_Prescaler.AutoSize = True
        Me.lbl_S_Prescaler.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_S_Prescaler.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_S_Prescaler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_S_Prescaler.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_S_Prescaler.Location = New System.Drawing.Point(23, 144)
        Me.lbl_S_Prescaler.Name = "lbl_S_Prescaler"
        Me.lbl_S_Prescaler.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_S_Prescaler.Size = New System.Drawing.Size(53, 12)
        Me.lbl_S_Prescaler.TabIndex = 339
        Me.lbl_S_Prescaler.Text = "Prescaler"
        '
        'btn_OK
        '
        Me.btn_OK.Location = New System.Drawing.Point(7, 219)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(65, 23)
        Me.btn_OK.TabIndex = 5
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Location = New System.Drawing.Point(157, 219)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(65, 23)
        Me.btn_Cancel.TabIndex = 6
        Me.btn_Cancel.Text = "Cancel"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label34.Location = New System.Drawing.Point(23, 15)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(62, 12)
        Me.Label34.TabIndex = 407
        Me.Label34.Text = "Bus Speed:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(23, 196)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(136, 12)
        Me.Label6.TabIndex = 412
        Me.Label6.Text = "Sampling point :           %"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(23, 173)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(124, 12)
        Me.Label5.TabIndex = 411
        Me.Label5.Text = "Frequncy        : 40MHz"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(176, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(30, 12)
        Me.Label2.TabIndex = 408
        Me.Label2.Text = "bit/s"
        '
        'S_Point
        '
        Me.S_Point.AcceptsReturn = True
        Me.S_Point.BackColor = System.Drawing.SystemColors.Control
        Me.S_Point.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.S_Point.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.S_Point.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.S_Point.ForeColor = System.Drawing.SystemColors.WindowText
        Me.S_Point.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.S_Point.Location = New System.Drawing.Point(112, 195)
        Me.S_Point.MaxLength = 8
        Me.S_Point.Name = "S_Point"
        Me.S_Point.ReadOnly = True
        Me.S_Point.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.S_Point.Size = New System.Drawing.Size(35, 13)
        Me.S_Point.TabIndex = 413
        Me.S_Point.TabStop = False
        '
        'S_bitrate
        '
        Me.S_bitrate.BackColor = System.Drawing.SystemColors.Control
        Me.S_bitrate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.S_bitrate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.S_bitrate.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.S_bitrate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.S_bitrate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.S_bitrate.Location = New System.Drawing.Point(104, 15)
        Me.S_bitrate.MaxLength = 8
        Me.S_bitrate.Name = "S_bitrate"
        Me.S_bitrate.ReadOnly = True
        Me.S_bitrate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.S_bitrate.Size = New System.Drawing.Size(65, 13)
        Me.S_bitrate.TabIndex = 414
        Me.S_bitrate.TabStop = False
        '
        'btn_Reset
        '
        Me.btn_Reset.Location = New System.Drawing.Point(83, 219)
        Me.btn_Reset.Name = "btn_Reset"
        Me.btn_Reset.Size = New System.Drawing.Size(65, 23)
        Me.btn_Reset.TabIndex = 415
        Me.btn_Reset.Text = "Reset"
        Me.btn_Reset.UseVisualStyleBackColor = True
        '
        'formCANSetting
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(228, 254)
        Me.Controls.Add(Me.btn_Reset)
        Me.Controls.Add(Me.S_bitrate)
        Me.Controls.Add(Me.S_Point)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.lbl_S_Tseg2)
        Me.Controls.Add(Me.lbl_S_Tseg1)
        Me.Controls.Add(Me.S_Tseg1_Pra)
        Me.Controls.Add(Me.lbl_S_Prescaler)
        Me.Controls.Add(Me.S_Tseg2_Pra)
        Me.Controls.Add(Me.S_SJW_Pra)
        Me.Controls.Add(Me.lbl_S_SJW)
        Me.Controls.Add(Me.S_Prescaler_Pra)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "formCANSetting"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.[Show]
        Me.Text = "CANSetting"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lbl_S_Tseg1 As Label
    Public WithEvents lbl_S_Tseg2 As Label
    Public WithEvents S_Tseg1_Pra As TextBox
    Public WithEvents S_Tseg2_Pra As TextBox
    Public WithEvents lbl_S_SJW As Label
    Public WithEvents S_Prescaler_Pra As TextBox
    Public WithEvents S_SJW_Pra As TextBox
    Public WithEvents lbl_S_Prescaler As Label
    Friend WithEvents btn_OK As Button
    Friend WithEvents btn_Cancel As Button
    Public WithEvents Label34 As Label
    Public WithEvents Label5 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Label6 As Label
    Public WithEvents S_Point As TextBox
    Public WithEvents S_bitrate As TextBox
    Friend WithEvents btn_Reset As Button
End Class

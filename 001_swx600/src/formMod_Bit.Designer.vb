<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class formMod_Bit
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents MOD_PREV As System.Windows.Forms.Button
	Public WithEvents MOD_NEXT As System.Windows.Forms.Button
	Public WithEvents MOD_OK As System.Windows.Forms.Button
	Public WithEvents Mod_ROM As System.Windows.Forms.TextBox
	Public WithEvents Mod_AF As System.Windows.Forms.TextBox
	Public WithEvents Mod_adr As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formMod_Bit))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.MOD_PREV = New System.Windows.Forms.Button
		Me.MOD_NEXT = New System.Windows.Forms.Button
		Me.MOD_OK = New System.Windows.Forms.Button
		Me.Mod_ROM = New System.Windows.Forms.TextBox
		Me.Mod_AF = New System.Windows.Forms.TextBox
		Me.Mod_adr = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'MOD_PREV
		'
		Me.MOD_PREV.BackColor = System.Drawing.SystemColors.Control
		Me.MOD_PREV.Cursor = System.Windows.Forms.Cursors.Default
		Me.MOD_PREV.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MOD_PREV.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MOD_PREV.Location = New System.Drawing.Point(152, 64)
		Me.MOD_PREV.Name = "MOD_PREV"
		Me.MOD_PREV.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MOD_PREV.Size = New System.Drawing.Size(33, 25)
		Me.MOD_PREV.TabIndex = 1
		Me.MOD_PREV.Text = "+"
		Me.MOD_PREV.UseVisualStyleBackColor = False
		'
		'MOD_NEXT
		'
		Me.MOD_NEXT.BackColor = System.Drawing.SystemColors.Control
		Me.MOD_NEXT.Cursor = System.Windows.Forms.Cursors.Default
		Me.MOD_NEXT.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MOD_NEXT.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MOD_NEXT.Location = New System.Drawing.Point(112, 64)
		Me.MOD_NEXT.Name = "MOD_NEXT"
		Me.MOD_NEXT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MOD_NEXT.Size = New System.Drawing.Size(33, 25)
		Me.MOD_NEXT.TabIndex = 2
		Me.MOD_NEXT.Text = "-"
		Me.MOD_NEXT.UseVisualStyleBackColor = False
		'
		'MOD_OK
		'
		Me.MOD_OK.BackColor = System.Drawing.SystemColors.Control
		Me.MOD_OK.Cursor = System.Windows.Forms.Cursors.Default
		Me.MOD_OK.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MOD_OK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MOD_OK.Location = New System.Drawing.Point(8, 64)
		Me.MOD_OK.Name = "MOD_OK"
		Me.MOD_OK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MOD_OK.Size = New System.Drawing.Size(73, 25)
		Me.MOD_OK.TabIndex = 3
		Me.MOD_OK.Text = "Cancel"
		Me.MOD_OK.UseVisualStyleBackColor = False
		'
		'Mod_ROM
		'
		Me.Mod_ROM.AcceptsReturn = True
		Me.Mod_ROM.BackColor = System.Drawing.SystemColors.Window
		Me.Mod_ROM.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Mod_ROM.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Mod_ROM.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Mod_ROM.Location = New System.Drawing.Point(160, 24)
		Me.Mod_ROM.MaxLength = 0
		Me.Mod_ROM.Name = "Mod_ROM"
		Me.Mod_ROM.ReadOnly = True
		Me.Mod_ROM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Mod_ROM.Size = New System.Drawing.Size(25, 25)
		Me.Mod_ROM.TabIndex = 9
		Me.Mod_ROM.TabStop = False
		Me.Mod_ROM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Mod_AF
		'
		Me.Mod_AF.AcceptsReturn = True
		Me.Mod_AF.BackColor = System.Drawing.SystemColors.Window
		Me.Mod_AF.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Mod_AF.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Mod_AF.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Mod_AF.Location = New System.Drawing.Point(96, 24)
		Me.Mod_AF.MaxLength = 0
		Me.Mod_AF.Name = "Mod_AF"
		Me.Mod_AF.ReadOnly = True
		Me.Mod_AF.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Mod_AF.Size = New System.Drawing.Size(25, 25)
		Me.Mod_AF.TabIndex = 8
		Me.Mod_AF.TabStop = False
		Me.Mod_AF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Mod_adr
		'
		Me.Mod_adr.AcceptsReturn = True
		Me.Mod_adr.BackColor = System.Drawing.SystemColors.Window
		Me.Mod_adr.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Mod_adr.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Mod_adr.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Mod_adr.Location = New System.Drawing.Point(8, 24)
		Me.Mod_adr.MaxLength = 0
		Me.Mod_adr.Name = "Mod_adr"
		Me.Mod_adr.ReadOnly = True
		Me.Mod_adr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Mod_adr.Size = New System.Drawing.Size(73, 25)
		Me.Mod_adr.TabIndex = 7
		Me.Mod_adr.TabStop = False
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(136, 24)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(16, 24)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "/"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(160, 8)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(34, 15)
		Me.Label3.TabIndex = 5
		Me.Label3.Text = "Rom"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(96, 8)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(39, 15)
		Me.Label2.TabIndex = 4
		Me.Label2.Text = "Buffer"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(53, 15)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Address"
		'
		'formMod_Bit
		'
		Me.AcceptButton = Me.MOD_PREV
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(192, 93)
		Me.Controls.Add(Me.MOD_PREV)
		Me.Controls.Add(Me.MOD_NEXT)
		Me.Controls.Add(Me.MOD_OK)
		Me.Controls.Add(Me.Mod_ROM)
		Me.Controls.Add(Me.Mod_AF)
		Me.Controls.Add(Me.Mod_adr)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(316, 258)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "formMod_Bit"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Search Modified Bit"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class

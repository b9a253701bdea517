<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formDEV_FUNC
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
	Public WithEvents DEV_NEXT As System.Windows.Forms.Button
	Public WithEvents DEV_OK As System.Windows.Forms.Button
	Public WithEvents Dev_ROM As System.Windows.Forms.Label
	Public WithEvents Dev_AF As System.Windows.Forms.Label
	Public WithEvents Dev_adr As System.Windows.Forms.Label
	Public WithEvents DEV_NM As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formDEV_FUNC))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.DEV_NEXT = New System.Windows.Forms.Button
		Me.DEV_OK = New System.Windows.Forms.Button
		Me.Dev_ROM = New System.Windows.Forms.Label
		Me.Dev_AF = New System.Windows.Forms.Label
		Me.Dev_adr = New System.Windows.Forms.Label
		Me.DEV_NM = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.DEV_NEXT.BackColor = System.Drawing.SystemColors.Control
		Me.DEV_NEXT.Cursor = System.Windows.Forms.Cursors.Default
		Me.DEV_NEXT.Enabled = False
		Me.DEV_NEXT.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DEV_NEXT.ForeColor = System.Drawing.SystemColors.ControlText
		Me.DEV_NEXT.Location = New System.Drawing.Point(128, 96)
		Me.DEV_NEXT.Name = "DEV_NEXT"
		Me.DEV_NEXT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DEV_NEXT.Size = New System.Drawing.Size(73, 33)
		Me.DEV_NEXT.TabIndex = 5
		Me.DEV_NEXT.Text = "Next"
		Me.DEV_NEXT.UseVisualStyleBackColor = False
		Me.DEV_OK.BackColor = System.Drawing.SystemColors.Control
		Me.DEV_OK.Cursor = System.Windows.Forms.Cursors.Default
		Me.DEV_OK.Enabled = False
		Me.DEV_OK.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DEV_OK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.DEV_OK.Location = New System.Drawing.Point(16, 96)
		Me.DEV_OK.Name = "DEV_OK"
		Me.DEV_OK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DEV_OK.Size = New System.Drawing.Size(73, 33)
		Me.DEV_OK.TabIndex = 0
		Me.DEV_OK.Text = "Cancel"
		Me.DEV_OK.UseVisualStyleBackColor = False
		Me.Dev_ROM.BackColor = System.Drawing.Color.White
		Me.Dev_ROM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Dev_ROM.Cursor = System.Windows.Forms.Cursors.Default
		Me.Dev_ROM.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Dev_ROM.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Dev_ROM.Location = New System.Drawing.Point(168, 56)
		Me.Dev_ROM.Name = "Dev_ROM"
		Me.Dev_ROM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Dev_ROM.Size = New System.Drawing.Size(25, 25)
		Me.Dev_ROM.TabIndex = 9
		Me.Dev_AF.BackColor = System.Drawing.Color.White
		Me.Dev_AF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Dev_AF.Cursor = System.Windows.Forms.Cursors.Default
		Me.Dev_AF.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Dev_AF.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Dev_AF.Location = New System.Drawing.Point(104, 56)
		Me.Dev_AF.Name = "Dev_AF"
		Me.Dev_AF.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Dev_AF.Size = New System.Drawing.Size(25, 25)
		Me.Dev_AF.TabIndex = 8
		Me.Dev_adr.BackColor = System.Drawing.Color.White
		Me.Dev_adr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Dev_adr.Cursor = System.Windows.Forms.Cursors.Default
		Me.Dev_adr.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Dev_adr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Dev_adr.Location = New System.Drawing.Point(16, 56)
		Me.Dev_adr.Name = "Dev_adr"
		Me.Dev_adr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Dev_adr.Size = New System.Drawing.Size(73, 25)
		Me.Dev_adr.TabIndex = 7
		Me.DEV_NM.BackColor = System.Drawing.Color.Cyan
		Me.DEV_NM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.DEV_NM.Cursor = System.Windows.Forms.Cursors.Default
		Me.DEV_NM.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DEV_NM.ForeColor = System.Drawing.SystemColors.ControlText
		Me.DEV_NM.Location = New System.Drawing.Point(40, 8)
		Me.DEV_NM.Name = "DEV_NM"
		Me.DEV_NM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DEV_NM.Size = New System.Drawing.Size(137, 25)
		Me.DEV_NM.TabIndex = 6
		Me.DEV_NM.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(144, 56)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(16, 24)
		Me.Label4.TabIndex = 4
		Me.Label4.Text = "/"
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(168, 40)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(34, 15)
		Me.Label3.TabIndex = 3
		Me.Label3.Text = "Rom"
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(104, 40)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(39, 15)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Buffer"
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 40)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(53, 15)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Address"
		Me.AcceptButton = Me.DEV_NEXT
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(212, 140)
		Me.Controls.Add(Me.DEV_NEXT)
		Me.Controls.Add(Me.DEV_OK)
		Me.Controls.Add(Me.Dev_ROM)
		Me.Controls.Add(Me.Dev_AF)
		Me.Controls.Add(Me.Dev_adr)
		Me.Controls.Add(Me.DEV_NM)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(286, 113)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "formDEV_FUNC"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Device Function"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formEDIT_Start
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formEDIT_Start))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.CANCEL = New System.Windows.Forms.Button
		Me.OK = New System.Windows.Forms.Button
		Me.EDIT_ST_AD = New System.Windows.Forms.TextBox
		Me._Label1_0 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.CANCEL.BackColor = System.Drawing.SystemColors.Control
		Me.CANCEL.Cursor = System.Windows.Forms.Cursors.Default
		Me.CANCEL.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CANCEL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CANCEL.Location = New System.Drawing.Point(108, 57)
		Me.CANCEL.Name = "CANCEL"
		Me.CANCEL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CANCEL.Size = New System.Drawing.Size(73, 33)
		Me.CANCEL.TabIndex = 7
		Me.CANCEL.Text = "Cancel"
		Me.CANCEL.UseVisualStyleBackColor = False
		Me.OK.BackColor = System.Drawing.SystemColors.Control
		Me.OK.Cursor = System.Windows.Forms.Cursors.Default
		Me.OK.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OK.Location = New System.Drawing.Point(20, 57)
		Me.OK.Name = "OK"
		Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OK.Size = New System.Drawing.Size(73, 33)
		Me.OK.TabIndex = 6
		Me.OK.Text = "OK"
		Me.OK.UseVisualStyleBackColor = False
		Me.EDIT_ST_AD.AcceptsReturn = True
		Me.EDIT_ST_AD.BackColor = System.Drawing.SystemColors.Window
		Me.EDIT_ST_AD.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EDIT_ST_AD.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EDIT_ST_AD.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EDIT_ST_AD.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.EDIT_ST_AD.Location = New System.Drawing.Point(108, 9)
		Me.EDIT_ST_AD.MaxLength = 8
		Me.EDIT_ST_AD.Name = "EDIT_ST_AD"
		Me.EDIT_ST_AD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EDIT_ST_AD.Size = New System.Drawing.Size(73, 22)
		Me.EDIT_ST_AD.TabIndex = 5
		Me._Label1_0.AutoSize = True
		Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label1_0.Location = New System.Drawing.Point(12, 9)
		Me._Label1_0.Name = "_Label1_0"
		Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_0.Size = New System.Drawing.Size(87, 16)
		Me._Label1_0.TabIndex = 4
		Me._Label1_0.Text = "Start Address"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(200, 108)
		Me.Controls.Add(Me.CANCEL)
		Me.Controls.Add(Me.OK)
		Me.Controls.Add(Me.EDIT_ST_AD)
		Me.Controls.Add(Me._Label1_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(503, 247)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "formEDIT_Start"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "EDIT"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
	Public WithEvents CANCEL As System.Windows.Forms.Button
	Public WithEvents OK As System.Windows.Forms.Button
	Public WithEvents EDIT_ST_AD As System.Windows.Forms.TextBox
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
#End Region 
End Class

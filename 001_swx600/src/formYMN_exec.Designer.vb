<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formYMN_exec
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
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents OK As System.Windows.Forms.Button
	Public WithEvents CANCEL As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formYMN_exec))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.List1 = New System.Windows.Forms.ListBox
		Me.OK = New System.Windows.Forms.Button
		Me.CANCEL = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'List1
		'
		Me.List1.BackColor = System.Drawing.SystemColors.Window
		Me.List1.Cursor = System.Windows.Forms.Cursors.Default
		Me.List1.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.List1.ItemHeight = 15
		Me.List1.Location = New System.Drawing.Point(6, 9)
		Me.List1.Name = "List1"
		Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.List1.Size = New System.Drawing.Size(169, 154)
		Me.List1.TabIndex = 2
		'
		'OK
		'
		Me.OK.BackColor = System.Drawing.SystemColors.Control
		Me.OK.Cursor = System.Windows.Forms.Cursors.Default
		Me.OK.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OK.Location = New System.Drawing.Point(8, 174)
		Me.OK.Name = "OK"
		Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OK.Size = New System.Drawing.Size(73, 33)
		Me.OK.TabIndex = 0
		Me.OK.Text = "Execute"
		Me.OK.UseVisualStyleBackColor = False
		'
		'CANCEL
		'
		Me.CANCEL.BackColor = System.Drawing.SystemColors.Control
		Me.CANCEL.Cursor = System.Windows.Forms.Cursors.Default
		Me.CANCEL.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CANCEL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CANCEL.Location = New System.Drawing.Point(104, 174)
		Me.CANCEL.Name = "CANCEL"
		Me.CANCEL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CANCEL.Size = New System.Drawing.Size(73, 33)
		Me.CANCEL.TabIndex = 1
		Me.CANCEL.Text = "Cancel"
		Me.CANCEL.UseVisualStyleBackColor = False
		'
		'formYMN_exec
		'
		Me.AcceptButton = Me.OK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(188, 218)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me.OK)
		Me.Controls.Add(Me.CANCEL)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "formYMN_exec"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Form1"
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class

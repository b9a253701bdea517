<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class formNETIMPRESSFile
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents File_RW As System.Windows.Forms.Button
	Public WithEvents CANCEL As System.Windows.Forms.Button
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents SavePath As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Public WithEvents optSaveArea_0 As System.Windows.Forms.RadioButton
	Public WithEvents optSaveArea_1 As System.Windows.Forms.RadioButton
	Friend WithEvents fraSaveArea As System.Windows.Forms.GroupBox
	Friend WithEvents ProgressBar1_NETIMPRESS As System.Windows.Forms.ProgressBar
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formNETIMPRESSFile))
Me.Label1 = New System.Windows.Forms.Label()
Me.File_RW = New System.Windows.Forms.Button()
Me.CANCEL = New System.Windows.Forms.Button()
Me.Text1 = New System.Windows.Forms.TextBox()
Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.SavePath = New System.Windows.Forms.TextBox()
Me.Label3 = New System.Windows.Forms.Label()
Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
Me.Label2 = New System.Windows.Forms.Label()
Me.List1 = New System.Windows.Forms.ListBox()
Me.Button1 = New System.Windows.Forms.Button()
Me.optSaveArea_0 = New System.Windows.Forms.RadioButton()
Me.optSaveArea_1 = New System.Windows.Forms.RadioButton()
Me.fraSaveArea = New System.Windows.Forms.GroupBox()
Me.ProgressBar1_NETIMPRESS = New System.Windows.Forms.ProgressBar()
Me.fraSaveArea.SuspendLayout()
Me.SuspendLayout()
'
'Label1
'
Me.Label1.BackColor = System.Drawing.SystemColors.Control
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
Me.Label1.Location = New System.Drawing.Point(17, 210)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(96, 15)
Me.Label1.TabIndex = 430
Me.Label1.Text = "Save File Name"
'
'File_RW
'
Me.File_RW.BackColor = System.Drawing.SystemColors.Control
Me.File_RW.Cursor = System.Windows.Forms.Cursors.Default
Me.File_RW.Font = New System.Drawing.Font("Arial", 11.25!)
Me.File_RW.ForeColor = System.Drawing.SystemColors.ControlText
Me.File_RW.ImeMode = System.Windows.Forms.ImeMode.NoControl
Me.File_RW.Location = New System.Drawing.Point(128, 287)
Me.File_RW.Name = "File_RW"
Me.File_RW.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.File_RW.Size = New System.Drawing.Size(89, 33)
Me.File_RW.TabIndex = 427
Me.File_RW.Text = "OK"
Me.File_RW.UseVisualStyleBackColor = False
'
'CANCEL
'
Me.CANCEL.BackColor = System.Drawing.SystemColors.Control
Me.CANCEL.Cursor = System.Windows.Forms.Cursors.Default
Me.CANCEL.Font = New System.Drawing.Font("Arial", 11.25!)
Me.CANCEL.ForeColor = System.Drawing.SystemColors.ControlText
Me.CANCEL.ImeMode = System.Windows.Forms.ImeMode.NoControl
Me.CANCEL.Location = New System.Drawing.Point(226, 287)
Me.CANCEL.Name = "CANCEL"
Me.CANCEL.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.CANCEL.Size = New System.Drawing.Size(89, 33)
Me.CANCEL.TabIndex = 428
Me.CANCEL.Text = "Cancel"
Me.CANCEL.UseVisualStyleBackColor = False
'
'Text1
'
Me.Text1.AcceptsReturn = True
Me.Text1.BackColor = System.Drawing.SystemColors.Window
Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text1.Font = New System.Drawing.Font("Arial", 11.25!)
Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text1.Location = New System.Drawing.Point(128, 203)
Me.Text1.MaxLength = 0
Me.Text1.Name = "Text1"
Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text1.Size = New System.Drawing.Size(234, 25)
Me.Text1.TabIndex = 429
Me.Text1.TabStop = False
'
'SavePath
'
Me.SavePath.AcceptsReturn = True
Me.SavePath.AllowDrop = True
Me.SavePath.BackColor = System.Drawing.SystemColors.Window
Me.SavePath.Cursor = System.Windows.Forms.Cursors.IBeam
Me.SavePath.Font = New System.Drawing.Font("Arial", 11.25!)
Me.SavePath.ForeColor = System.Drawing.SystemColors.WindowText
Me.SavePath.ImeMode = System.Windows.Forms.ImeMode.NoControl
Me.SavePath.Location = New System.Drawing.Point(128, 232)
Me.SavePath.MaxLength = 0
Me.SavePath.Name = "SavePath"
Me.SavePath.ReadOnly = True
Me.SavePath.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.SavePath.Size = New System.Drawing.Size(234, 25)
Me.SavePath.TabIndex = 437
Me.SavePath.TabStop = False
'
'Label3
'
Me.Label3.BackColor = System.Drawing.SystemColors.Control
Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
Me.Label3.Location = New System.Drawing.Point(17, 239)
Me.Label3.Name = "Label3"
Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label3.Size = New System.Drawing.Size(105, 16)
Me.Label3.TabIndex = 438
Me.Label3.Text = "Save Folder Path"
'
'OpenFileDialog1
'
Me.OpenFileDialog1.FileName = "OpenFileDialog1"
'
'Label2
'
Me.Label2.BackColor = System.Drawing.SystemColors.Control
Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
Me.Label2.Location = New System.Drawing.Point(43, 9)
Me.Label2.Name = "Label2"
Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label2.Size = New System.Drawing.Size(345, 17)
Me.Label2.TabIndex = 431
Me.Label2.Text = "Definition Program          >>   >>   >>        Parsonal Computer"
'
'List1
'
Me.List1.BackColor = System.Drawing.SystemColors.Window
Me.List1.Cursor = System.Windows.Forms.Cursors.Default
Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
Me.List1.ItemHeight = 12
Me.List1.Location = New System.Drawing.Point(19, 29)
Me.List1.Name = "List1"
Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.List1.Size = New System.Drawing.Size(177, 100)
Me.List1.Sorted = True
Me.List1.TabIndex = 425
'
'Button1
'
Me.Button1.Location = New System.Drawing.Point(236, 57)
Me.Button1.Name = "Button1"
Me.Button1.Size = New System.Drawing.Size(126, 30)
Me.Button1.TabIndex = 433
Me.Button1.Text = "Save Folder Select"
Me.Button1.UseVisualStyleBackColor = True
'
'optSaveArea_0
'
Me.optSaveArea_0.BackColor = System.Drawing.SystemColors.Control
Me.optSaveArea_0.Cursor = System.Windows.Forms.Cursors.Default
Me.optSaveArea_0.ForeColor = System.Drawing.SystemColors.ControlText
Me.optSaveArea_0.ImeMode = System.Windows.Forms.ImeMode.NoControl
Me.optSaveArea_0.Location = New System.Drawing.Point(13, 14)
Me.optSaveArea_0.Name = "optSaveArea_0"
Me.optSaveArea_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.optSaveArea_0.Size = New System.Drawing.Size(129, 17)
Me.optSaveArea_0.TabIndex = 9
Me.optSaveArea_0.TabStop = True
Me.optSaveArea_0.Text = "Current Module"
Me.optSaveArea_0.UseVisualStyleBackColor = False
'
'optSaveArea_1
'
Me.optSaveArea_1.BackColor = System.Drawing.SystemColors.Control
Me.optSaveArea_1.Cursor = System.Windows.Forms.Cursors.Default
Me.optSaveArea_1.ForeColor = System.Drawing.SystemColors.ControlText
Me.optSaveArea_1.ImeMode = System.Windows.Forms.ImeMode.NoControl
Me.optSaveArea_1.Location = New System.Drawing.Point(12, 37)
Me.optSaveArea_1.Name = "optSaveArea_1"
Me.optSaveArea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.optSaveArea_1.Size = New System.Drawing.Size(110, 17)
Me.optSaveArea_1.TabIndex = 10
Me.optSaveArea_1.TabStop = True
Me.optSaveArea_1.Text = "Control Area"
Me.optSaveArea_1.UseVisualStyleBackColor = False
'
'fraSaveArea
'
Me.fraSaveArea.Controls.Add(Me.optSaveArea_1)
Me.fraSaveArea.Controls.Add(Me.optSaveArea_0)
Me.fraSaveArea.Location = New System.Drawing.Point(19, 135)
Me.fraSaveArea.Name = "fraSaveArea"
Me.fraSaveArea.Size = New System.Drawing.Size(177, 60)
Me.fraSaveArea.TabIndex = 436
Me.fraSaveArea.TabStop = False
Me.fraSaveArea.Text = "Select File Area"
'
'ProgressBar1_NETIMPRESS
'
Me.ProgressBar1_NETIMPRESS.Location = New System.Drawing.Point(19, 267)
Me.ProgressBar1_NETIMPRESS.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
Me.ProgressBar1_NETIMPRESS.Name = "ProgressBar1_NETIMPRESS"
Me.ProgressBar1_NETIMPRESS.Size = New System.Drawing.Size(341, 11)
Me.ProgressBar1_NETIMPRESS.TabIndex = 439
'
'formNETIMPRESSFile
'
Me.AllowDrop = True
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.ClientSize = New System.Drawing.Size(390, 329)
Me.Controls.Add(Me.ProgressBar1_NETIMPRESS)
Me.Controls.Add(Me.SavePath)
Me.Controls.Add(Me.Label3)
Me.Controls.Add(Me.fraSaveArea)
Me.Controls.Add(Me.Button1)
Me.Controls.Add(Me.Text1)
Me.Controls.Add(Me.CANCEL)
Me.Controls.Add(Me.File_RW)
Me.Controls.Add(Me.List1)
Me.Controls.Add(Me.Label2)
Me.Controls.Add(Me.Label1)
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Name = "formNETIMPRESSFile"
Me.Text = "File Name"
Me.fraSaveArea.ResumeLayout(False)
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
#End Region 
End Class

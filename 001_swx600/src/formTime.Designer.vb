<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formTime
#Region "Windows フォーム デザイナによって生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmbHour As System.Windows.Forms.ComboBox
	Public WithEvents cmbMinute As System.Windows.Forms.ComboBox
	Public WithEvents lblHour As System.Windows.Forms.Label
	Public WithEvents lblMinute As System.Windows.Forms.Label
	Public WithEvents frmTime2 As System.Windows.Forms.GroupBox
	Public WithEvents cmbDay As System.Windows.Forms.ComboBox
	Public WithEvents cmbMonth As System.Windows.Forms.ComboBox
	Public WithEvents cmbYear As System.Windows.Forms.ComboBox
	Public WithEvents lblDay As System.Windows.Forms.Label
	Public WithEvents lblMonth As System.Windows.Forms.Label
	Public WithEvents lblYear As System.Windows.Forms.Label
	Public WithEvents frmDate As System.Windows.Forms.GroupBox
	Public WithEvents lblCaution As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formTime))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.frmTime2 = New System.Windows.Forms.GroupBox()
		Me.cmbHour = New System.Windows.Forms.ComboBox()
		Me.cmbMinute = New System.Windows.Forms.ComboBox()
		Me.lblHour = New System.Windows.Forms.Label()
		Me.lblMinute = New System.Windows.Forms.Label()
		Me.frmDate = New System.Windows.Forms.GroupBox()
		Me.cmbDay = New System.Windows.Forms.ComboBox()
		Me.cmbMonth = New System.Windows.Forms.ComboBox()
		Me.cmbYear = New System.Windows.Forms.ComboBox()
		Me.lblDay = New System.Windows.Forms.Label()
		Me.lblMonth = New System.Windows.Forms.Label()
		Me.lblYear = New System.Windows.Forms.Label()
		Me.lblCaution = New System.Windows.Forms.Label()
		Me.frmTime2.SuspendLayout()
		Me.frmDate.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(204, 231)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(76, 34)
		Me.cmdCancel.TabIndex = 13
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(96, 231)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(76, 34)
		Me.cmdOK.TabIndex = 12
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'frmTime2
		'
		Me.frmTime2.BackColor = System.Drawing.SystemColors.Control
		Me.frmTime2.Controls.Add(Me.cmbHour)
		Me.frmTime2.Controls.Add(Me.cmbMinute)
		Me.frmTime2.Controls.Add(Me.lblHour)
		Me.frmTime2.Controls.Add(Me.lblMinute)
		Me.frmTime2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmTime2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmTime2.Location = New System.Drawing.Point(15, 123)
		Me.frmTime2.Name = "frmTime2"
		Me.frmTime2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmTime2.Size = New System.Drawing.Size(265, 82)
		Me.frmTime2.TabIndex = 7
		Me.frmTime2.TabStop = False
		Me.frmTime2.Text = "Time"
		'
		'cmbHour
		'
		Me.cmbHour.BackColor = System.Drawing.SystemColors.Window
		Me.cmbHour.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbHour.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbHour.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbHour.Location = New System.Drawing.Point(12, 48)
		Me.cmbHour.Name = "cmbHour"
		Me.cmbHour.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbHour.Size = New System.Drawing.Size(67, 23)
		Me.cmbHour.TabIndex = 9
		'
		'cmbMinute
		'
		Me.cmbMinute.BackColor = System.Drawing.SystemColors.Window
		Me.cmbMinute.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbMinute.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbMinute.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbMinute.Location = New System.Drawing.Point(93, 48)
		Me.cmbMinute.Name = "cmbMinute"
		Me.cmbMinute.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbMinute.Size = New System.Drawing.Size(67, 23)
		Me.cmbMinute.TabIndex = 8
		'
		'lblHour
		'
		Me.lblHour.AutoSize = True
		Me.lblHour.BackColor = System.Drawing.SystemColors.Control
		Me.lblHour.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHour.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHour.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHour.Location = New System.Drawing.Point(12, 24)
		Me.lblHour.Name = "lblHour"
		Me.lblHour.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHour.Size = New System.Drawing.Size(34, 15)
		Me.lblHour.TabIndex = 11
		Me.lblHour.Text = "Hour"
		'
		'lblMinute
		'
		Me.lblMinute.AutoSize = True
		Me.lblMinute.BackColor = System.Drawing.SystemColors.Control
		Me.lblMinute.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMinute.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMinute.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMinute.Location = New System.Drawing.Point(93, 24)
		Me.lblMinute.Name = "lblMinute"
		Me.lblMinute.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMinute.Size = New System.Drawing.Size(43, 15)
		Me.lblMinute.TabIndex = 10
		Me.lblMinute.Text = "Minute"
		'
		'frmDate
		'
		Me.frmDate.BackColor = System.Drawing.SystemColors.Control
		Me.frmDate.Controls.Add(Me.cmbDay)
		Me.frmDate.Controls.Add(Me.cmbMonth)
		Me.frmDate.Controls.Add(Me.cmbYear)
		Me.frmDate.Controls.Add(Me.lblDay)
		Me.frmDate.Controls.Add(Me.lblMonth)
		Me.frmDate.Controls.Add(Me.lblYear)
		Me.frmDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmDate.Location = New System.Drawing.Point(15, 27)
		Me.frmDate.Name = "frmDate"
		Me.frmDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmDate.Size = New System.Drawing.Size(265, 82)
		Me.frmDate.TabIndex = 0
		Me.frmDate.TabStop = False
		Me.frmDate.Text = "Date"
		'
		'cmbDay
		'
		Me.cmbDay.BackColor = System.Drawing.SystemColors.Window
		Me.cmbDay.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbDay.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbDay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbDay.Location = New System.Drawing.Point(174, 48)
		Me.cmbDay.Name = "cmbDay"
		Me.cmbDay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbDay.Size = New System.Drawing.Size(67, 23)
		Me.cmbDay.TabIndex = 3
		'
		'cmbMonth
		'
		Me.cmbMonth.BackColor = System.Drawing.SystemColors.Window
		Me.cmbMonth.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbMonth.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbMonth.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbMonth.Location = New System.Drawing.Point(93, 48)
		Me.cmbMonth.Name = "cmbMonth"
		Me.cmbMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbMonth.Size = New System.Drawing.Size(67, 23)
		Me.cmbMonth.TabIndex = 2
		'
		'cmbYear
		'
		Me.cmbYear.BackColor = System.Drawing.SystemColors.Window
		Me.cmbYear.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbYear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbYear.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbYear.Location = New System.Drawing.Point(12, 48)
		Me.cmbYear.Name = "cmbYear"
		Me.cmbYear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbYear.Size = New System.Drawing.Size(67, 23)
		Me.cmbYear.TabIndex = 1
		'
		'lblDay
		'
		Me.lblDay.AutoSize = True
		Me.lblDay.BackColor = System.Drawing.SystemColors.Control
		Me.lblDay.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDay.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDay.Location = New System.Drawing.Point(174, 24)
		Me.lblDay.Name = "lblDay"
		Me.lblDay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDay.Size = New System.Drawing.Size(28, 15)
		Me.lblDay.TabIndex = 6
		Me.lblDay.Text = "Day"
		'
		'lblMonth
		'
		Me.lblMonth.AutoSize = True
		Me.lblMonth.BackColor = System.Drawing.SystemColors.Control
		Me.lblMonth.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMonth.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMonth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMonth.Location = New System.Drawing.Point(93, 24)
		Me.lblMonth.Name = "lblMonth"
		Me.lblMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMonth.Size = New System.Drawing.Size(40, 15)
		Me.lblMonth.TabIndex = 5
		Me.lblMonth.Text = "Month"
		'
		'lblYear
		'
		Me.lblYear.AutoSize = True
		Me.lblYear.BackColor = System.Drawing.SystemColors.Control
		Me.lblYear.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblYear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYear.Location = New System.Drawing.Point(12, 24)
		Me.lblYear.Name = "lblYear"
		Me.lblYear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYear.Size = New System.Drawing.Size(31, 15)
		Me.lblYear.TabIndex = 4
		Me.lblYear.Text = "Year"
		'
		'lblCaution
		'
		Me.lblCaution.AutoSize = True
		Me.lblCaution.BackColor = System.Drawing.SystemColors.Control
		Me.lblCaution.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCaution.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCaution.ForeColor = System.Drawing.Color.Red
		Me.lblCaution.Location = New System.Drawing.Point(57, 210)
		Me.lblCaution.Name = "lblCaution"
		Me.lblCaution.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCaution.Size = New System.Drawing.Size(195, 15)
		Me.lblCaution.TabIndex = 14
		Me.lblCaution.Text = "Caution! System Time is changed."
		'
		'formTime
		'
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(301, 282)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.frmTime2)
		Me.Controls.Add(Me.frmDate)
		Me.Controls.Add(Me.lblCaution)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 30)
		Me.Name = "formTime"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Time Setting"
		Me.frmTime2.ResumeLayout(False)
		Me.frmTime2.PerformLayout()
		Me.frmDate.ResumeLayout(False)
		Me.frmDate.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class

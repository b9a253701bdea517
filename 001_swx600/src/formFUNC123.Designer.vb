<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formFUNC123
#Region "Windows フォーム デザイナにより生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'Form は dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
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
    Public WithEvents filename As System.Windows.Forms.TextBox
    Public WithEvents FL_CANCEL As System.Windows.Forms.Button
    Public WithEvents FL_OK As System.Windows.Forms.Button
    Public WithEvents DOWN As System.Windows.Forms.Button
    Public WithEvents UP As System.Windows.Forms.Button
    Public WithEvents filename_o As System.Windows.Forms.Label
    Public WithEvents MODE As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formFUNC123))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.filename = New System.Windows.Forms.TextBox()
        Me.FL_CANCEL = New System.Windows.Forms.Button()
        Me.FL_OK = New System.Windows.Forms.Button()
        Me.DOWN = New System.Windows.Forms.Button()
        Me.UP = New System.Windows.Forms.Button()
        Me.filename_o = New System.Windows.Forms.Label()
        Me.MODE = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'filename
        '
        Me.filename.AcceptsReturn = True
        Me.filename.BackColor = System.Drawing.SystemColors.Window
        Me.filename.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.filename.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.filename.ForeColor = System.Drawing.SystemColors.WindowText
        Me.filename.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.filename.Location = New System.Drawing.Point(15, 56)
        Me.filename.MaxLength = 0
        Me.filename.Name = "filename"
        Me.filename.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.filename.Size = New System.Drawing.Size(145, 22)
        Me.filename.TabIndex = 0
        '
        'FL_CANCEL
        '
        Me.FL_CANCEL.BackColor = System.Drawing.SystemColors.Control
        Me.FL_CANCEL.Cursor = System.Windows.Forms.Cursors.Default
        Me.FL_CANCEL.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FL_CANCEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FL_CANCEL.Location = New System.Drawing.Point(108, 88)
        Me.FL_CANCEL.Name = "FL_CANCEL"
        Me.FL_CANCEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FL_CANCEL.Size = New System.Drawing.Size(73, 33)
        Me.FL_CANCEL.TabIndex = 2
        Me.FL_CANCEL.Text = "Cancel"
        Me.FL_CANCEL.UseVisualStyleBackColor = False
        '
        'FL_OK
        '
        Me.FL_OK.BackColor = System.Drawing.SystemColors.Control
        Me.FL_OK.Cursor = System.Windows.Forms.Cursors.Default
        Me.FL_OK.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FL_OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FL_OK.Location = New System.Drawing.Point(21, 87)
        Me.FL_OK.Name = "FL_OK"
        Me.FL_OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FL_OK.Size = New System.Drawing.Size(73, 33)
        Me.FL_OK.TabIndex = 1
        Me.FL_OK.Text = "OK"
        Me.FL_OK.UseVisualStyleBackColor = False
        '
        'DOWN
        '
        Me.DOWN.BackColor = System.Drawing.SystemColors.Control
        Me.DOWN.Cursor = System.Windows.Forms.Cursors.Default
        Me.DOWN.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DOWN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DOWN.Location = New System.Drawing.Point(160, 16)
        Me.DOWN.Name = "DOWN"
        Me.DOWN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DOWN.Size = New System.Drawing.Size(33, 33)
        Me.DOWN.TabIndex = 3
        Me.DOWN.Text = "-"
        Me.DOWN.UseVisualStyleBackColor = False
        '
        'UP
        '
        Me.UP.BackColor = System.Drawing.SystemColors.Control
        Me.UP.Cursor = System.Windows.Forms.Cursors.Default
        Me.UP.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UP.Location = New System.Drawing.Point(160, 48)
        Me.UP.Name = "UP"
        Me.UP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UP.Size = New System.Drawing.Size(33, 33)
        Me.UP.TabIndex = 4
        Me.UP.Text = "+"
        Me.UP.UseVisualStyleBackColor = False
        '
        'filename_o
        '
        Me.filename_o.BackColor = System.Drawing.Color.White
        Me.filename_o.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.filename_o.Cursor = System.Windows.Forms.Cursors.Default
        Me.filename_o.ForeColor = System.Drawing.SystemColors.ControlText
        Me.filename_o.Location = New System.Drawing.Point(15, 55)
        Me.filename_o.Name = "filename_o"
        Me.filename_o.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.filename_o.Size = New System.Drawing.Size(145, 25)
        Me.filename_o.TabIndex = 6
        Me.filename_o.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MODE
        '
        Me.MODE.BackColor = System.Drawing.Color.Green
        Me.MODE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MODE.Cursor = System.Windows.Forms.Cursors.Default
        Me.MODE.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MODE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MODE.Location = New System.Drawing.Point(35, 9)
        Me.MODE.Name = "MODE"
        Me.MODE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MODE.Size = New System.Drawing.Size(105, 25)
        Me.MODE.TabIndex = 5
        Me.MODE.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'formFUNC123
        '
        Me.AcceptButton = Me.FL_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(204, 131)
        Me.Controls.Add(Me.filename)
        Me.Controls.Add(Me.FL_CANCEL)
        Me.Controls.Add(Me.FL_OK)
        Me.Controls.Add(Me.DOWN)
        Me.Controls.Add(Me.UP)
        Me.Controls.Add(Me.filename_o)
        Me.Controls.Add(Me.MODE)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(323, 245)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formFUNC123"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "File Name"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class

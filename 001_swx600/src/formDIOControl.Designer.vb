<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formDIOControl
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
        Me.components = New System.ComponentModel.Container
        Me.cmbOutPort = New System.Windows.Forms.ComboBox
        Me.btnOUT = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnLvl = New System.Windows.Forms.Button
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblLvl = New System.Windows.Forms.Label
        Me.cmbInPort = New System.Windows.Forms.ComboBox
        Me.btnLoad = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbOutPort
        '
        Me.cmbOutPort.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmbOutPort.FormattingEnabled = True
        Me.cmbOutPort.Location = New System.Drawing.Point(56, 29)
        Me.cmbOutPort.Name = "cmbOutPort"
        Me.cmbOutPort.Size = New System.Drawing.Size(60, 23)
        Me.cmbOutPort.TabIndex = 0
        '
        'btnOUT
        '
        Me.btnOUT.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnOUT.Location = New System.Drawing.Point(56, 125)
        Me.btnOUT.Name = "btnOUT"
        Me.btnOUT.Size = New System.Drawing.Size(64, 30)
        Me.btnOUT.TabIndex = 1
        Me.btnOUT.Text = "OUT"
        Me.btnOUT.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnLvl)
        Me.GroupBox1.Controls.Add(Me.cmbOutPort)
        Me.GroupBox1.Controls.Add(Me.btnOUT)
        Me.GroupBox1.Location = New System.Drawing.Point(25, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(180, 160)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " OUT Control"
        '
        'btnLvl
        '
        Me.btnLvl.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLvl.Location = New System.Drawing.Point(56, 73)
        Me.btnLvl.Name = "btnLvl"
        Me.btnLvl.Size = New System.Drawing.Size(64, 30)
        Me.btnLvl.TabIndex = 2
        Me.btnLvl.Text = "High"
        Me.btnLvl.UseVisualStyleBackColor = True
        '
        'Timer7
        '
        Me.Timer7.Interval = 5000
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(130, 191)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(205, 30)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblLvl)
        Me.GroupBox2.Controls.Add(Me.cmbInPort)
        Me.GroupBox2.Controls.Add(Me.btnLoad)
        Me.GroupBox2.Location = New System.Drawing.Point(262, 24)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(180, 160)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "IN Control"
        '
        'lblLvl
        '
        Me.lblLvl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLvl.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLvl.Location = New System.Drawing.Point(55, 73)
        Me.lblLvl.Name = "lblLvl"
        Me.lblLvl.Size = New System.Drawing.Size(64, 30)
        Me.lblLvl.TabIndex = 5
        Me.lblLvl.Text = "High"
        Me.lblLvl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbInPort
        '
        Me.cmbInPort.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmbInPort.FormattingEnabled = True
        Me.cmbInPort.Location = New System.Drawing.Point(55, 29)
        Me.cmbInPort.Name = "cmbInPort"
        Me.cmbInPort.Size = New System.Drawing.Size(60, 23)
        Me.cmbInPort.TabIndex = 3
        '
        'btnLoad
        '
        Me.btnLoad.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnLoad.Location = New System.Drawing.Point(55, 124)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(64, 30)
        Me.btnLoad.TabIndex = 4
        Me.btnLoad.Text = "LOAD"
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'formDIOControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(471, 226)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "formDIOControl"
        Me.Text = "frmDIOControl"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbOutPort As System.Windows.Forms.ComboBox
    Friend WithEvents btnOUT As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnLvl As System.Windows.Forms.Button
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLvl As System.Windows.Forms.Label
    Friend WithEvents cmbInPort As System.Windows.Forms.ComboBox
    Friend WithEvents btnLoad As System.Windows.Forms.Button
End Class

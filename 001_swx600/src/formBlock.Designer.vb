<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class formBlock
    Inherits System.Windows.Forms.Form

    'Form は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formBlock))
        Me.OK = New System.Windows.Forms.Button()
        Me.CANCEL = New System.Windows.Forms.Button()
        Me.FUNC1_FAD = New System.Windows.Forms.TextBox()
        Me.FUNC1_LAD = New System.Windows.Forms.TextBox()
        Me.FUNC1_DT = New System.Windows.Forms.TextBox()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OK
        '
        Me.OK.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.OK.Location = New System.Drawing.Point(13, 104)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(86, 38)
        Me.OK.TabIndex = 0
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'CANCEL
        '
        Me.CANCEL.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.CANCEL.Location = New System.Drawing.Point(115, 104)
        Me.CANCEL.Name = "CANCEL"
        Me.CANCEL.Size = New System.Drawing.Size(86, 38)
        Me.CANCEL.TabIndex = 1
        Me.CANCEL.Text = "CANCEL"
        Me.CANCEL.UseVisualStyleBackColor = True
        '
        'FUNC1_FAD
        '
        Me.FUNC1_FAD.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.FUNC1_FAD.Location = New System.Drawing.Point(115, 7)
        Me.FUNC1_FAD.MaxLength = 8
        Me.FUNC1_FAD.Name = "FUNC1_FAD"
        Me.FUNC1_FAD.Size = New System.Drawing.Size(86, 22)
        Me.FUNC1_FAD.TabIndex = 2
        '
        'FUNC1_LAD
        '
        Me.FUNC1_LAD.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.FUNC1_LAD.Location = New System.Drawing.Point(115, 36)
        Me.FUNC1_LAD.MaxLength = 8
        Me.FUNC1_LAD.Name = "FUNC1_LAD"
        Me.FUNC1_LAD.Size = New System.Drawing.Size(85, 22)
        Me.FUNC1_LAD.TabIndex = 3
        '
        'FUNC1_DT
        '
        Me.FUNC1_DT.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.FUNC1_DT.Location = New System.Drawing.Point(115, 65)
        Me.FUNC1_DT.MaxLength = 2
        Me.FUNC1_DT.Name = "FUNC1_DT"
        Me.FUNC1_DT.Size = New System.Drawing.Size(25, 22)
        Me.FUNC1_DT.TabIndex = 4
        '
        '_Label1_0
        '
        Me._Label1_0.AutoSize = True
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 9.75!)
        Me._Label1_0.Location = New System.Drawing.Point(10, 9)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.Size = New System.Drawing.Size(85, 16)
        Me._Label1_0.TabIndex = 5
        Me._Label1_0.Text = "First Address"
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 9.75!)
        Me._Label1_1.Location = New System.Drawing.Point(10, 38)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.Size = New System.Drawing.Size(84, 16)
        Me._Label1_1.TabIndex = 6
        Me._Label1_1.Text = "Last Address"
        '
        '_Label1_2
        '
        Me._Label1_2.AutoSize = True
        Me._Label1_2.Font = New System.Drawing.Font("Arial", 9.75!)
        Me._Label1_2.Location = New System.Drawing.Point(10, 67)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.Size = New System.Drawing.Size(35, 16)
        Me._Label1_2.TabIndex = 7
        Me._Label1_2.Text = "Data"
        '
        'formBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(213, 150)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me.FUNC1_DT)
        Me.Controls.Add(Me.FUNC1_LAD)
        Me.Controls.Add(Me.FUNC1_FAD)
        Me.Controls.Add(Me.CANCEL)
        Me.Controls.Add(Me.OK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formBlock"
        Me.Text = "Store Block"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents OK As Button
    Public WithEvents CANCEL As Button
    Public WithEvents FUNC1_FAD As TextBox
    Public WithEvents FUNC1_LAD As TextBox
    Public WithEvents FUNC1_DT As TextBox
    Public WithEvents _Label1_0 As Label
    Public WithEvents _Label1_1 As Label
    Public WithEvents _Label1_2 As Label
End Class

''' <summary>
''' The program's file dialog; File_ACT says which job it runs.
''' </summary>
Friend Class formFile
    Inherits System.Windows.Forms.Form

    Public WithEvents Text1 As New System.Windows.Forms.TextBox
    Public WithEvents Text3 As New System.Windows.Forms.TextBox
    Public WithEvents ProgressBar1 As New System.Windows.Forms.ProgressBar
    Public WithEvents frmLoadArea As New System.Windows.Forms.GroupBox
    Public WithEvents _optLoadArea_0 As New System.Windows.Forms.RadioButton
    Public WithEvents _optLoadArea_1 As New System.Windows.Forms.RadioButton

    Public Sub New()
        MyBase.New()
        Me.Text = "File"
    End Sub

    Public Function FUNC43_EXECUTE2() As Short
        Return 0
    End Function

    Public Function FUNCB7_EXECUTE2() As Short
        Return 0
    End Function

    Public Function FUNC61_EXECUTE() As Short
        Return 0
    End Function

    Public Function HD_To_Save() As Short
        Return 0
    End Function

    Public Function SaveLicence() As Short
        Return 0
    End Function

    Public Function prm_load_execute() As Short
        Return 0
    End Function

    Public Sub Para_Save_HD(ByVal fname As String)
    End Sub

    Public Sub FUNC41_EXECUTE_END()
    End Sub

    Public Sub FUNC43_EXECUTE_END()
    End Sub
End Class

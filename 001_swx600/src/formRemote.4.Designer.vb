Partial Class formRemote
    Inherits System.Windows.Forms.Form

    Public WithEvents MCU_NM As Label
    Public WithEvents CNT_CD As Label
    Public WithEvents Label17 As Label
    Public WithEvents Label16 As Label
End Class

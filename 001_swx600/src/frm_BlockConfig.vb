' Designer-side partial of a Windows Form that only declares fields: three WithEvents buttons, a
' private Boolean flag, five public TextBox arrays and a public Integer.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_BlockConfig
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btn_Reset As Button
    Friend WithEvents btn_Cancel As Button
    Friend WithEvents btn_OK As Button

    Private SettingFlg As Boolean

    ''' <summary>
    ''' These arrays start as Nothing, so each must be assigned before any element is indexed.
    ''' </summary>
    Public BC_G_STS As TextBox()
    Public BC_G_RSZ As TextBox()
    Public BC_G_BAS As TextBox()
    Public BC_G_BSZ As TextBox()
    Public BC_G_MTY As TextBox()

    Public RSZ_Show As Integer

End Class

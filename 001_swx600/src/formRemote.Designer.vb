Partial Friend Class formRemote
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		ReDim WinSock1(1)
		ReDim sFormat(5)
		ReDim cFormat(5)
		ReDim sUART_Baud(20)
		ReDim sCSI_Baud(20)
		ReDim cUART_Baud(20)
		ReDim cCSI_Baud(20)
		ReDim univcmd_file(15)
		mainPing = Nothing
		CANFrequncy = 40000000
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
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
	End Sub
	Public WithEvents Command11 As System.Windows.Forms.Button
	Public WithEvents cmdSystemTime As System.Windows.Forms.Button
	Public WithEvents Label29 As System.Windows.Forms.Label
	Public WithEvents Label27 As System.Windows.Forms.Label
	Public WithEvents Label58 As System.Windows.Forms.Label
	Public WithEvents Label59 As System.Windows.Forms.Label
	Public WithEvents Label54 As System.Windows.Forms.Label
	Public WithEvents Label55 As System.Windows.Forms.Label
	Public WithEvents Frame25 As System.Windows.Forms.GroupBox
	Public WithEvents Command8 As System.Windows.Forms.Button
	Public WithEvents Timer3 As System.Windows.Forms.Timer
	Public WithEvents Timer2 As System.Windows.Forms.Timer
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents FUNC_93 As System.Windows.Forms.Button
	Public WithEvents EDIT_OFF As System.Windows.Forms.Button
	Public WithEvents EDIT_DOWN As System.Windows.Forms.Button
	Public WithEvents EDIT_UP As System.Windows.Forms.Button
	Public WithEvents FUNC_1 As System.Windows.Forms.Button
	Public WithEvents FUNC_2 As System.Windows.Forms.Button
	Public WithEvents EDIT_ON As System.Windows.Forms.Button
	Public WithEvents file_purge As System.Windows.Forms.Button
	Public WithEvents file_save As System.Windows.Forms.Button
	Public WithEvents file_load As System.Windows.Forms.Button
	Public WithEvents PC_file As System.Windows.Forms.ListBox
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents C_file As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents copy As System.Windows.Forms.Button
	Public WithEvents epr As System.Windows.Forms.Button
	Public WithEvents read As System.Windows.Forms.Button
	Public WithEvents program As System.Windows.Forms.Button
	Public WithEvents blank As System.Windows.Forms.Button
	Public WithEvents erase_Renamed As System.Windows.Forms.Button
	Public WithEvents Verify_MODE As System.Windows.Forms.ComboBox
	Public WithEvents F_F0_L As System.Windows.Forms.TextBox
	Public WithEvents F_F0_F As System.Windows.Forms.TextBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents Label66 As System.Windows.Forms.Label
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents All_Delete As System.Windows.Forms.Button
	Public WithEvents Frame23 As System.Windows.Forms.GroupBox
	Public WithEvents DT_WRITE As System.Windows.Forms.Button
	Public WithEvents DOWN As System.Windows.Forms.Button
	Public WithEvents UP As System.Windows.Forms.Button
	Public WithEvents ED_DT As System.Windows.Forms.TextBox
	Public WithEvents EDIT_Addr As System.Windows.Forms.TextBox
	Public WithEvents ED_ROM As System.Windows.Forms.Label
	Public WithEvents Label44 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents EDIT_List As System.Windows.Forms.ListBox
#End Region 
End Class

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
		Me.components = New System.ComponentModel.Container()
		Me._FUNC8_1_133 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_132 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_131 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_130 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_129 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_128 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_127 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_126 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_125 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_124 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_123 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_122 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_121 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_120 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_119 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_118 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_117 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_116 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_115 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_114 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_113 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_112 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_111 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_110 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_109 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_108 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_107 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_106 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_105 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_104 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_103 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_102 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_101 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_100 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_99 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_98 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_97 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_96 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_95 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_94 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_93 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_92 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_91 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_90 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_89 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_88 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_87 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_86 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_85 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_84 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_83 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_82 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_81 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_80 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_79 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_78 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_77 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_76 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_75 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_74 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_73 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_72 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_71 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_70 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_69 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_68 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_67 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_66 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_65 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_64 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_48 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_49 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_50 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_51 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_52 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_53 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_54 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_55 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_56 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_57 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_58 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_59 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_60 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_61 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_62 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_63 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_32 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_33 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_34 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_35 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_36 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_37 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_38 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_39 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_40 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_41 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_42 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_43 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_44 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_45 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_46 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_47 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_16 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_17 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_18 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_19 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_20 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_21 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_22 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_23 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_24 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_25 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_26 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_27 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_28 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_29 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_30 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_31 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_0 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_1 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_2 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_3 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_4 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_5 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_6 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_7 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_8 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_9 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_10 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_11 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_12 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_13 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_14 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_15 = New System.Windows.Forms.TextBox()
		Me.Frame14 = New System.Windows.Forms.GroupBox()
		Me._Label43_1 = New System.Windows.Forms.Label()
		Me._Label43_0 = New System.Windows.Forms.Label()
		Me.Label42 = New System.Windows.Forms.Label()
		Me.Label41 = New System.Windows.Forms.Label()
		Me.Label40 = New System.Windows.Forms.Label()
		Me.Label39 = New System.Windows.Forms.Label()
		Me._Label28_0 = New System.Windows.Forms.Label()
		Me._Label28_1 = New System.Windows.Forms.Label()
		Me._Label28_2 = New System.Windows.Forms.Label()
		Me._Label28_3 = New System.Windows.Forms.Label()
		Me._Label28_4 = New System.Windows.Forms.Label()
		Me._Label28_5 = New System.Windows.Forms.Label()
		Me._Label28_6 = New System.Windows.Forms.Label()
		Me._Label28_7 = New System.Windows.Forms.Label()
		Me._Label28_8 = New System.Windows.Forms.Label()
		Me._Label28_9 = New System.Windows.Forms.Label()
		Me._Label28_10 = New System.Windows.Forms.Label()
		Me._Label28_11 = New System.Windows.Forms.Label()
		Me._Label28_12 = New System.Windows.Forms.Label()
		Me._Label28_13 = New System.Windows.Forms.Label()
		Me._Label28_14 = New System.Windows.Forms.Label()
		Me._Label28_15 = New System.Windows.Forms.Label()
		Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
		Me.Frame16 = New System.Windows.Forms.GroupBox()
		Me.Label34 = New System.Windows.Forms.Label()
		Me.Comm_Test = New System.Windows.Forms.Button()
		Me.IP_Memo = New System.Windows.Forms.TextBox()
		Me.cmbAddress = New System.Windows.Forms.ComboBox()
		Me.Port = New System.Windows.Forms.TextBox()
		Me.Label51 = New System.Windows.Forms.Label()
		Me.Label52 = New System.Windows.Forms.Label()
		Me._FUNC8_1_CHR_0 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_CHR_8 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_CHR_7 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_CHR_6 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_CHR_5 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_CHR_4 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_CHR_3 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_CHR_2 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_CHR_1 = New System.Windows.Forms.TextBox()
		Me.Label28 = New System.Windows.Forms.Label()
		Me._G_BAS_13 = New System.Windows.Forms.TextBox()
		Me._G_BAS_12 = New System.Windows.Forms.TextBox()
		Me._G_BAS_11 = New System.Windows.Forms.TextBox()
		Me._G_BAS_10 = New System.Windows.Forms.TextBox()
		Me._G_BAS_9 = New System.Windows.Forms.TextBox()
		Me._G_BAS_8 = New System.Windows.Forms.TextBox()
		Me._G_BAS_7 = New System.Windows.Forms.TextBox()
		Me._G_BAS_6 = New System.Windows.Forms.TextBox()
		Me._G_BAS_5 = New System.Windows.Forms.TextBox()
		Me._G_BAS_4 = New System.Windows.Forms.TextBox()
		Me._G_BAS_3 = New System.Windows.Forms.TextBox()
		Me._G_BAS_2 = New System.Windows.Forms.TextBox()
		Me._G_BAS_1 = New System.Windows.Forms.TextBox()
		Me._G_BAS_0 = New System.Windows.Forms.TextBox()
		Me.InterfaceBaudRateList_1 = New System.Windows.Forms.ComboBox()
		Me.InterfaceBaudRateList_2 = New System.Windows.Forms.ComboBox()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.GroupBox6 = New System.Windows.Forms.GroupBox()
		Me.lblProbeFirmwareVer = New System.Windows.Forms.Label()
		Me.Label32 = New System.Windows.Forms.Label()
		Me.lblProbeserial = New System.Windows.Forms.Label()
		Me.Label67 = New System.Windows.Forms.Label()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.Label57 = New System.Windows.Forms.Label()
		Me._Label43_4 = New System.Windows.Forms.Label()
		Me._Label43_3 = New System.Windows.Forms.Label()
		Me._Label43_2 = New System.Windows.Forms.Label()
		Me.lbl_bps = New System.Windows.Forms.Label()
		Me.Label48 = New System.Windows.Forms.Label()
		Me._G_MTY_13 = New System.Windows.Forms.TextBox()
		Me._G_MTY_12 = New System.Windows.Forms.TextBox()
		Me._G_MTY_11 = New System.Windows.Forms.TextBox()
		Me._G_MTY_10 = New System.Windows.Forms.TextBox()
		Me._G_MTY_9 = New System.Windows.Forms.TextBox()
		Me._G_MTY_8 = New System.Windows.Forms.TextBox()
		Me._G_MTY_7 = New System.Windows.Forms.TextBox()
		Me._G_MTY_6 = New System.Windows.Forms.TextBox()
		Me._G_MTY_5 = New System.Windows.Forms.TextBox()
		Me._G_MTY_4 = New System.Windows.Forms.TextBox()
		Me._G_MTY_3 = New System.Windows.Forms.TextBox()
		Me._G_MTY_2 = New System.Windows.Forms.TextBox()
		Me._G_MTY_1 = New System.Windows.Forms.TextBox()
		Me._G_MTY_0 = New System.Windows.Forms.TextBox()
		Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
		Me.lstLicence = New System.Windows.Forms.ListView()
		Me.lstLicenseLicense = New System.Windows.Forms.ColumnHeader()
		Me.lstLicenseSerial = New System.Windows.Forms.ColumnHeader()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.GroupBox11 = New System.Windows.Forms.GroupBox()
		Me.GroupBox12 = New System.Windows.Forms.GroupBox()
		Me.cmdBacklight = New System.Windows.Forms.Button()
		Me.SetHardSerial = New System.Windows.Forms.Button()
		Me.SetSDSerial = New System.Windows.Forms.Button()
		Me.cmbMemo = New System.Windows.Forms.ComboBox()
		Me.cmbPort = New System.Windows.Forms.ComboBox()
		Me._G_RSZ_0 = New System.Windows.Forms.TextBox()
		Me._G_RSZ_13 = New System.Windows.Forms.TextBox()
		Me._G_RSZ_12 = New System.Windows.Forms.TextBox()
		Me._G_RSZ_11 = New System.Windows.Forms.TextBox()
		Me._G_RSZ_10 = New System.Windows.Forms.TextBox()
		Me._G_RSZ_9 = New System.Windows.Forms.TextBox()
		Me._G_RSZ_8 = New System.Windows.Forms.TextBox()
		Me._G_RSZ_7 = New System.Windows.Forms.TextBox()
		Me._G_RSZ_6 = New System.Windows.Forms.TextBox()
		Me._G_RSZ_5 = New System.Windows.Forms.TextBox()
		Me._G_RSZ_4 = New System.Windows.Forms.TextBox()
		Me._G_RSZ_3 = New System.Windows.Forms.TextBox()
		Me._G_RSZ_2 = New System.Windows.Forms.TextBox()
		Me._G_RSZ_1 = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.logwindow = New System.Windows.Forms.TextBox()
		Me.ping_start = New System.Windows.Forms.Button()
		Me.ping_cancel = New System.Windows.Forms.Button()
		Me.GroupBox13 = New System.Windows.Forms.GroupBox()
		Me.GroupBox9 = New System.Windows.Forms.GroupBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Frame31 = New System.Windows.Forms.GroupBox()
		Me.Ram_disk_faddr = New System.Windows.Forms.TextBox()
		Me.Ram_disk_size = New System.Windows.Forms.TextBox()
		Me._Label32_1 = New System.Windows.Forms.Label()
		Me._Label32_0 = New System.Windows.Forms.Label()
		Me.Frame22 = New System.Windows.Forms.GroupBox()
		Me.BA_F5_L = New System.Windows.Forms.TextBox()
		Me.BA_F5_F = New System.Windows.Forms.TextBox()
		Me._Label31_0 = New System.Windows.Forms.Label()
		Me._Label31_1 = New System.Windows.Forms.Label()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.Frame15 = New System.Windows.Forms.GroupBox()
		Me.Frame27 = New System.Windows.Forms.GroupBox()
		Me.sd_format = New System.Windows.Forms.Button()
		Me.GroupBox10 = New System.Windows.Forms.GroupBox()
		Me.GroupBox15 = New System.Windows.Forms.GroupBox()
		Me.GroupBox14 = New System.Windows.Forms.GroupBox()
		Me.lstLicenseExpired = New System.Windows.Forms.ColumnHeader()
		Me.cmbPOFF = New System.Windows.Forms.ComboBox()
		Me.Label30 = New System.Windows.Forms.Label()
		Me._Option1_0 = New System.Windows.Forms.RadioButton()
		Me._Option1_1 = New System.Windows.Forms.RadioButton()
		Me.MODE = New System.Windows.Forms.Label()
		Me.HD_To_Save = New System.Windows.Forms.Button()
		Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
		Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer8 = New System.Windows.Forms.Timer(Me.components)
		Me.btnReset_1B = New System.Windows.Forms.Button()
		Me.btnATT = New System.Windows.Forms.Button()
		Me.btn2D = New System.Windows.Forms.Button()
		Me.ckbDebug = New System.Windows.Forms.CheckBox()
		Me.cmdDIOControl = New System.Windows.Forms.Button()
		Me.GroupBox16 = New System.Windows.Forms.GroupBox()
		Me.GroupBox17 = New System.Windows.Forms.GroupBox()
		Me.TxbUDP_MSG = New System.Windows.Forms.TextBox()
		Me.BtnUDP_Send = New System.Windows.Forms.Button()
		Me.BtnUDP_Close = New System.Windows.Forms.Button()
		Me.BtnUDP_Open = New System.Windows.Forms.Button()
		Me.GroupBox18 = New System.Windows.Forms.GroupBox()
		Me.BtnTCP_FIN = New System.Windows.Forms.Button()
		Me.BtnTCP_SYN = New System.Windows.Forms.Button()
		Me.BtnNetstat = New System.Windows.Forms.Button()
		Me.TxbNetstat = New System.Windows.Forms.TextBox()
		Me.LblNetstat = New System.Windows.Forms.Label()
		Me.Button2 = New System.Windows.Forms.Button()
		Me.GroupBox19 = New System.Windows.Forms.GroupBox()
		Me.Label31 = New System.Windows.Forms.Label()
		Me.Cmb_Adr_Warn_Area = New System.Windows.Forms.ComboBox()
		Me.GroupBox20 = New System.Windows.Forms.GroupBox()
		Me.Button3 = New System.Windows.Forms.Button()
		Me.TabSettingMode = New System.Windows.Forms.TabControl()
		Me.TabPreset = New System.Windows.Forms.TabPage()
		Me.TabManual = New System.Windows.Forms.TabPage()
		Me.RadioButton2 = New System.Windows.Forms.RadioButton()
		Me.RadioButton1 = New System.Windows.Forms.RadioButton()
		Me.Label37 = New System.Windows.Forms.Label()
		Me.lbl_CAN_Header = New System.Windows.Forms.Label()
		Me.CAN_BaudRate_1 = New System.Windows.Forms.ComboBox()
		Me.Sampling_1 = New System.Windows.Forms.ComboBox()
		Me.lbl_CAN_Data = New System.Windows.Forms.Label()
		Me.Label68 = New System.Windows.Forms.Label()
		Me.Sampling_2 = New System.Windows.Forms.ComboBox()
		Me.GroupBox22 = New System.Windows.Forms.GroupBox()
		Me.FD_S_bitrate = New System.Windows.Forms.TextBox()
		Me.S_point = New System.Windows.Forms.TextBox()
		Me.Label73 = New System.Windows.Forms.Label()
		Me.Label74 = New System.Windows.Forms.Label()
		Me.Label76 = New System.Windows.Forms.Label()
		Me.lbl_S_Tseg1 = New System.Windows.Forms.Label()
		Me.lbl_S_Tseg2 = New System.Windows.Forms.Label()
		Me.S_SJW_Pra = New System.Windows.Forms.TextBox()
		Me.S_Tseg1_Pra = New System.Windows.Forms.TextBox()
		Me.lbl_S_Prescaler = New System.Windows.Forms.Label()
		Me.S_Prescaler_Pra = New System.Windows.Forms.TextBox()
		Me.S_Tseg2_Pra = New System.Windows.Forms.TextBox()
		Me.lbl_S_SJW = New System.Windows.Forms.Label()
		Me.GroupBox23 = New System.Windows.Forms.GroupBox()
		Me.FD_F_bitrate = New System.Windows.Forms.TextBox()
		Me.F_point = New System.Windows.Forms.TextBox()
		Me.Label77 = New System.Windows.Forms.Label()
		Me.Label78 = New System.Windows.Forms.Label()
		Me.Label80 = New System.Windows.Forms.Label()
		Me.Label81 = New System.Windows.Forms.Label()
		Me.Label82 = New System.Windows.Forms.Label()
		Me.F_SJW_Pra = New System.Windows.Forms.TextBox()
		Me.F_Tseg1_Pra = New System.Windows.Forms.TextBox()
		Me.Label83 = New System.Windows.Forms.Label()
		Me.F_Prescaler_Pra = New System.Windows.Forms.TextBox()
		Me.F_Tseg2_Pra = New System.Windows.Forms.TextBox()
		Me.Label84 = New System.Windows.Forms.Label()
		Me.TextBox1 = New System.Windows.Forms.TextBox()
		Me.Data_Para = New System.Windows.Forms.TextBox()
		Me.Header_para = New System.Windows.Forms.TextBox()
		Me.txt_F_SJW = New System.Windows.Forms.TextBox()
		Me.txt_S_SJW = New System.Windows.Forms.TextBox()
		Me.CAN_BaudRate_2 = New System.Windows.Forms.ComboBox()
		Me.F_F5_L = New System.Windows.Forms.TextBox()
		Me.F_F5_F = New System.Windows.Forms.TextBox()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Frame7 = New System.Windows.Forms.GroupBox()
		Me.Line4 = New System.Windows.Forms.Label()
		Me.Line2 = New System.Windows.Forms.Label()
		Me.Line1 = New System.Windows.Forms.Label()
		Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
		Me.F_D6_S = New System.Windows.Forms.TextBox()
		Me.F_D6_F = New System.Windows.Forms.TextBox()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.Frame9 = New System.Windows.Forms.GroupBox()
		Me._G_BSZ_13 = New System.Windows.Forms.TextBox()
		Me._G_BSZ_12 = New System.Windows.Forms.TextBox()
		Me._G_BSZ_11 = New System.Windows.Forms.TextBox()
		Me._G_BSZ_10 = New System.Windows.Forms.TextBox()
		Me._G_BSZ_9 = New System.Windows.Forms.TextBox()
		Me._G_BSZ_8 = New System.Windows.Forms.TextBox()
		Me._G_BSZ_7 = New System.Windows.Forms.TextBox()
		Me._G_BSZ_6 = New System.Windows.Forms.TextBox()
		Me._G_BSZ_5 = New System.Windows.Forms.TextBox()
		Me._G_BSZ_4 = New System.Windows.Forms.TextBox()
		Me._G_BSZ_3 = New System.Windows.Forms.TextBox()
		Me._G_BSZ_2 = New System.Windows.Forms.TextBox()
		Me._G_BSZ_1 = New System.Windows.Forms.TextBox()
		Me._G_STS_13 = New System.Windows.Forms.TextBox()
		Me._G_STS_12 = New System.Windows.Forms.TextBox()
		Me._G_STS_11 = New System.Windows.Forms.TextBox()
		Me._G_STS_10 = New System.Windows.Forms.TextBox()
		Me._G_STS_9 = New System.Windows.Forms.TextBox()
		Me._G_STS_8 = New System.Windows.Forms.TextBox()
		Me._G_STS_7 = New System.Windows.Forms.TextBox()
		Me._G_STS_6 = New System.Windows.Forms.TextBox()
		Me._G_STS_5 = New System.Windows.Forms.TextBox()
		Me._G_STS_4 = New System.Windows.Forms.TextBox()
		Me._G_STS_3 = New System.Windows.Forms.TextBox()
		Me._G_STS_2 = New System.Windows.Forms.TextBox()
		Me._G_STS_1 = New System.Windows.Forms.TextBox()
		Me._G_BSZ_0 = New System.Windows.Forms.TextBox()
		Me._G_STS_0 = New System.Windows.Forms.TextBox()
		Me.Label38 = New System.Windows.Forms.Label()
		Me._Label23_13 = New System.Windows.Forms.Label()
		Me._Label23_12 = New System.Windows.Forms.Label()
		Me._Label23_11 = New System.Windows.Forms.Label()
		Me._Label23_10 = New System.Windows.Forms.Label()
		Me._Label23_9 = New System.Windows.Forms.Label()
		Me._Label23_8 = New System.Windows.Forms.Label()
		Me._Label23_7 = New System.Windows.Forms.Label()
		Me._Label23_6 = New System.Windows.Forms.Label()
		Me._Label23_5 = New System.Windows.Forms.Label()
		Me._Label23_4 = New System.Windows.Forms.Label()
		Me._Label23_3 = New System.Windows.Forms.Label()
		Me._Label23_2 = New System.Windows.Forms.Label()
		Me._Label23_1 = New System.Windows.Forms.Label()
		Me._Label23_0 = New System.Windows.Forms.Label()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Frame10 = New System.Windows.Forms.GroupBox()
		Me.TVcc = New System.Windows.Forms.TextBox()
		Me.MCU_Freq = New System.Windows.Forms.TextBox()
		Me.MCU_Type = New System.Windows.Forms.TextBox()
		Me.MCU_OPMD = New System.Windows.Forms.TextBox()
		Me.WDT = New System.Windows.Forms.TextBox()
		Me.BufferRAM_Init = New System.Windows.Forms.ComboBox()
		Me.SUM_MODE = New System.Windows.Forms.ComboBox()
		Me.Label60 = New System.Windows.Forms.Label()
		Me.Label63 = New System.Windows.Forms.Label()
		Me.Label26 = New System.Windows.Forms.Label()
		Me.Label25 = New System.Windows.Forms.Label()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
		Me.Label49 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
		Me.FUNC_61 = New System.Windows.Forms.Button()
		Me.FUNC_62 = New System.Windows.Forms.Button()
		Me.Label46 = New System.Windows.Forms.Label()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.Command10 = New System.Windows.Forms.Button()
		Me.Command6 = New System.Windows.Forms.Button()
		Me.Label64 = New System.Windows.Forms.Label()
		Me.Frm_CM = New System.Windows.Forms.GroupBox()
		Me.Command3 = New System.Windows.Forms.Button()
		Me.ld_chk = New System.Windows.Forms.CheckBox()
		Me.FUNC_42 = New System.Windows.Forms.Button()
		Me.FUNC_41 = New System.Windows.Forms.Button()
		Me.Label33 = New System.Windows.Forms.Label()
		Me.Frame20 = New System.Windows.Forms.GroupBox()
		Me.Command13_ALL = New System.Windows.Forms.Button()
		Me.Command13_Single = New System.Windows.Forms.Button()
		Me.Command4 = New System.Windows.Forms.Button()
		Me.Command5 = New System.Windows.Forms.Button()
		Me.Label53 = New System.Windows.Forms.Label()
		Me.Frame26 = New System.Windows.Forms.GroupBox()
		Me.oFormat = New System.Windows.Forms.ComboBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Save_YIM_Button = New System.Windows.Forms.Button()
		Me.Load_YIM_Button = New System.Windows.Forms.Button()
		Me.Copy_YIM_Button = New System.Windows.Forms.Button()
		Me.Delete_YIM_Button = New System.Windows.Forms.Button()
		Me.Create_YIM_Button = New System.Windows.Forms.Button()
		Me.Select_YIM_Button = New System.Windows.Forms.Button()
		Me.Frame30 = New System.Windows.Forms.GroupBox()
		Me.cmdPurgeAllLog = New System.Windows.Forms.Button()
		Me.cmdPurgeLog = New System.Windows.Forms.Button()
		Me.cmdSaveAllLog = New System.Windows.Forms.Button()
		Me.cmdSaveLog = New System.Windows.Forms.Button()
		Me.frmLog = New System.Windows.Forms.GroupBox()
		Me._SSTab1_TabPage5 = New System.Windows.Forms.TabPage()
		Me.SSTab1 = New System.Windows.Forms.TabControl()
		Me.ALL_SEND = New System.Windows.Forms.Button()
		Me.CANCEL = New System.Windows.Forms.Button()
		Me.Menu_Go = New System.Windows.Forms.Button()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
		Me.comm_break = New System.Windows.Forms.Button()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.C_module = New System.Windows.Forms.Label()
		Me.Label65 = New System.Windows.Forms.Label()
		Me.MP_NM = New System.Windows.Forms.Label()
		Me.lbl_S_Tseg_2 = New System.Windows.Forms.TextBox()
		Me.lbl_S_Tseg_1 = New System.Windows.Forms.TextBox()
		Me.lbl_F_Tseg_2 = New System.Windows.Forms.TextBox()
		Me.lbl_F_Tseg_1 = New System.Windows.Forms.TextBox()
		Me.lbl_Bitrate_1 = New System.Windows.Forms.Label()
		Me.lbl_sampl_1 = New System.Windows.Forms.Label()
		Me.lbl_SJW_1 = New System.Windows.Forms.Label()
		Me.lbl_Bitrate_2 = New System.Windows.Forms.Label()
		Me.lbl_sampl_2 = New System.Windows.Forms.Label()
		Me.lbl_SJW_2 = New System.Windows.Forms.Label()
		Me.lblNewword = New System.Windows.Forms.Label()
		Me.cmdTCKDelay = New System.Windows.Forms.Button()
		Me.MCU_NM = New System.Windows.Forms.Label()
		Me.CNT_CD = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
		Me._SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
		Me.Frame19 = New System.Windows.Forms.GroupBox()
		Me.cmdAddLicence = New System.Windows.Forms.Button()
		Me.Frame18 = New System.Windows.Forms.GroupBox()
		Me.lblLicence = New System.Windows.Forms.Label()
		Me.Frame17 = New System.Windows.Forms.GroupBox()
		Me.cmdSaveLicence = New System.Windows.Forms.Button()
		Me.cmdReadLicence = New System.Windows.Forms.Button()
		Me.GroupBox21 = New System.Windows.Forms.GroupBox()
		Me.InterfaceBaudRateList_0 = New System.Windows.Forms.ComboBox()
		Me.TgtInterfaceType = New System.Windows.Forms.ComboBox()
		Me.lblBaudrate = New System.Windows.Forms.Label()
		Me.lbl_TgtInterfaceType = New System.Windows.Forms.Label()
		Me.R_purge = New System.Windows.Forms.Button()
		Me.R_all_del = New System.Windows.Forms.Button()
		Me.R_save = New System.Windows.Forms.Button()
		Me.Frame28 = New System.Windows.Forms.GroupBox()
		Me.M_list = New System.Windows.Forms.ListBox()
		Me.Frame29 = New System.Windows.Forms.GroupBox()
		Me.R_list = New System.Windows.Forms.ListBox()
		Me.R_load = New System.Windows.Forms.Button()
		Me._SSTab1_TabPage6 = New System.Windows.Forms.TabPage()
		Me.cmdFirmUpdate = New System.Windows.Forms.Button()
		Me.cmdPldUpdate = New System.Windows.Forms.Button()
		Me.cmdDIOFilter = New System.Windows.Forms.Button()
		Me.cmdProbeSelect = New System.Windows.Forms.Button()
		Me.cmdLogSetting = New System.Windows.Forms.Button()
		Me.cmdTime = New System.Windows.Forms.Button()
		Me.GroupBox4 = New System.Windows.Forms.GroupBox()
		Me.GroupBox3 = New System.Windows.Forms.GroupBox()
		Me.GroupBox5 = New System.Windows.Forms.GroupBox()
		Me.Command7 = New System.Windows.Forms.Button()
		Me.cmdProbeUpdate = New System.Windows.Forms.Button()
		Me.CANFrame = New System.Windows.Forms.GroupBox()
		Me.cmbTerminator = New System.Windows.Forms.ComboBox()
		Me.Label35 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.RXIDExSet = New System.Windows.Forms.CheckBox()
		Me.TxCANID = New System.Windows.Forms.TextBox()
		Me.TXIDExSet = New System.Windows.Forms.CheckBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.RxCANID = New System.Windows.Forms.TextBox()
		Me.GroupBox7 = New System.Windows.Forms.GroupBox()
		Me.lbl_ProbeInfo = New System.Windows.Forms.Label()
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
		Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
		Me.exec_ymn = New System.Windows.Forms.Button()
		Me.GroupBox8 = New System.Windows.Forms.GroupBox()
		Me.Lblhardserial = New System.Windows.Forms.Label()
		Me._SSTab1_TabPage7 = New System.Windows.Forms.TabPage()
		Me._FUNC8_1_143 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_142 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_141 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_140 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_139 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_138 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_137 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_136 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_135 = New System.Windows.Forms.TextBox()
		Me._FUNC8_1_134 = New System.Windows.Forms.TextBox()
		Me.Command11 = New System.Windows.Forms.Button()
		Me.cmdSystemTime = New System.Windows.Forms.Button()
		Me.Label29 = New System.Windows.Forms.Label()
		Me.Label27 = New System.Windows.Forms.Label()
		Me.Label58 = New System.Windows.Forms.Label()
		Me.Label59 = New System.Windows.Forms.Label()
		Me.Label54 = New System.Windows.Forms.Label()
		Me.Label55 = New System.Windows.Forms.Label()
		Me.Frame25 = New System.Windows.Forms.GroupBox()
		Me.Command8 = New System.Windows.Forms.Button()
		Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.FUNC_93 = New System.Windows.Forms.Button()
		Me.EDIT_OFF = New System.Windows.Forms.Button()
		Me.EDIT_DOWN = New System.Windows.Forms.Button()
		Me.EDIT_UP = New System.Windows.Forms.Button()
		Me.FUNC_1 = New System.Windows.Forms.Button()
		Me.FUNC_2 = New System.Windows.Forms.Button()
		Me.EDIT_ON = New System.Windows.Forms.Button()
		Me.file_purge = New System.Windows.Forms.Button()
		Me.file_save = New System.Windows.Forms.Button()
		Me.file_load = New System.Windows.Forms.Button()
		Me.PC_file = New System.Windows.Forms.ListBox()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.C_file = New System.Windows.Forms.Label()
		Me.Frame4 = New System.Windows.Forms.GroupBox()
		Me.copy = New System.Windows.Forms.Button()
		Me.epr = New System.Windows.Forms.Button()
		Me.read = New System.Windows.Forms.Button()
		Me.program = New System.Windows.Forms.Button()
		Me.blank = New System.Windows.Forms.Button()
		Me.erase_Renamed = New System.Windows.Forms.Button()
		Me.Verify_MODE = New System.Windows.Forms.ComboBox()
		Me.F_F0_L = New System.Windows.Forms.TextBox()
		Me.F_F0_F = New System.Windows.Forms.TextBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Frame6 = New System.Windows.Forms.GroupBox()
		Me.Label66 = New System.Windows.Forms.Label()
		Me.Frame5 = New System.Windows.Forms.GroupBox()
		Me.All_Delete = New System.Windows.Forms.Button()
		Me.Frame23 = New System.Windows.Forms.GroupBox()
		Me.DT_WRITE = New System.Windows.Forms.Button()
		Me.DOWN = New System.Windows.Forms.Button()
		Me.UP = New System.Windows.Forms.Button()
		Me.ED_DT = New System.Windows.Forms.TextBox()
		Me.EDIT_Addr = New System.Windows.Forms.TextBox()
		Me.ED_ROM = New System.Windows.Forms.Label()
		Me.Label44 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Frame8 = New System.Windows.Forms.GroupBox()
		Me.EDIT_List = New System.Windows.Forms.ListBox()
		Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
		Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
		Me.TSSL_Comm = New System.Windows.Forms.ToolStripStatusLabel()
		Me.TSSL_Link = New System.Windows.Forms.ToolStripStatusLabel()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame25.SuspendLayout()
		Me.SSTab1.SuspendLayout()
		Me._SSTab1_TabPage0.SuspendLayout()
		Me.GroupBox19.SuspendLayout()
		Me.GroupBox18.SuspendLayout()
		Me.GroupBox16.SuspendLayout()
		Me.GroupBox17.SuspendLayout()
		Me.Frame16.SuspendLayout()
		Me._SSTab1_TabPage1.SuspendLayout()
		Me.GroupBox20.SuspendLayout()
		Me.Frame23.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Frame8.SuspendLayout()
		Me.Frame7.SuspendLayout()
		Me.Frame5.SuspendLayout()
		Me.Frame6.SuspendLayout()
		Me._SSTab1_TabPage2.SuspendLayout()
		Me.Frame31.SuspendLayout()
		Me.Frame22.SuspendLayout()
		Me.GroupBox21.SuspendLayout()
		Me.CANFrame.SuspendLayout()
		Me.GroupBox11.SuspendLayout()
		Me.TabSettingMode.SuspendLayout()
		Me.TabPreset.SuspendLayout()
		Me.TabManual.SuspendLayout()
		Me.GroupBox23.SuspendLayout()
		Me.GroupBox22.SuspendLayout()
		Me.Frame9.SuspendLayout()
		Me.Frame10.SuspendLayout()
		Me._SSTab1_TabPage3.SuspendLayout()
		Me.Frame14.SuspendLayout()
		Me._SSTab1_TabPage4.SuspendLayout()
		Me.GroupBox8.SuspendLayout()
		Me.Frame18.SuspendLayout()
		Me.Frame17.SuspendLayout()
		Me.GroupBox15.SuspendLayout()
		Me.GroupBox14.SuspendLayout()
		Me.GroupBox10.SuspendLayout()
		Me.Frame27.SuspendLayout()
		Me.Frame28.SuspendLayout()
		Me.Frame29.SuspendLayout()
		Me.Frame19.SuspendLayout()
		Me._SSTab1_TabPage5.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frm_CM.SuspendLayout()
		Me.Frame20.SuspendLayout()
		Me.Frame26.SuspendLayout()
		Me.Frame30.SuspendLayout()
		Me.frmLog.SuspendLayout()
		Me._SSTab1_TabPage6.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		Me.GroupBox5.SuspendLayout()
		Me.GroupBox12.SuspendLayout()
		Me._SSTab1_TabPage7.SuspendLayout()
		Me.GroupBox13.SuspendLayout()
		Me.GroupBox9.SuspendLayout()
		Me.GroupBox6.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.GroupBox7.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.StatusStrip1.SuspendLayout()
		Me.StatusStrip2.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame25
		'
		Me.Frame25.Controls.Add(Me.Label59)
		Me.Frame25.Controls.Add(Me.Label54)
		Me.Frame25.Location = New System.Drawing.Point(8, 64)
		Me.Frame25.Name = "Frame25"
		Me.Frame25.Size = New System.Drawing.Size(320, 52)
		Me.Frame25.TabIndex = 1
		Me.Frame25.Text = "Hardware"
		'
		'Label59
		'
		Me.Label59.Location = New System.Drawing.Point(124, 20)
		Me.Label59.Name = "Label59"
		Me.Label59.Size = New System.Drawing.Size(190, 22)
		Me.Label59.TabIndex = 1
		'
		'Label54
		'
		Me.Label54.Location = New System.Drawing.Point(10, 23)
		Me.Label54.Name = "Label54"
		Me.Label54.Size = New System.Drawing.Size(110, 17)
		Me.Label54.TabIndex = 0
		Me.Label54.Text = "Version"
		'
		'SSTab1
		'
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage3)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage4)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage5)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage6)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage7)
		Me.SSTab1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
		Me.SSTab1.ItemSize = New System.Drawing.Size(118, 22)
		Me.SSTab1.Location = New System.Drawing.Point(4, 78)
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.SelectedIndex = 0
		Me.SSTab1.Size = New System.Drawing.Size(992, 536)
		Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
		Me.SSTab1.TabIndex = 15
		'
		'_SSTab1_TabPage0
		'
		Me._SSTab1_TabPage0.Controls.Add(Me.GroupBox19)
		Me._SSTab1_TabPage0.Controls.Add(Me.GroupBox18)
		Me._SSTab1_TabPage0.Controls.Add(Me.GroupBox16)
		Me._SSTab1_TabPage0.Controls.Add(Me.GroupBox17)
		Me._SSTab1_TabPage0.Controls.Add(Me.Frame16)
		Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 26)
		Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
		Me._SSTab1_TabPage0.Size = New System.Drawing.Size(984, 506)
		Me._SSTab1_TabPage0.TabIndex = 0
		Me._SSTab1_TabPage0.Text = "Interface"
		'
		'GroupBox19
		'
		Me.GroupBox19.Controls.Add(Me.BtnTCP_FIN)
		Me.GroupBox19.Controls.Add(Me.BtnTCP_SYN)
		Me.GroupBox19.Controls.Add(Me.BtnNetstat)
		Me.GroupBox19.Controls.Add(Me.TxbNetstat)
		Me.GroupBox19.Controls.Add(Me.LblNetstat)
		Me.GroupBox19.Controls.Add(Me.Button2)
		Me.GroupBox19.Location = New System.Drawing.Point(490, 104)
		Me.GroupBox19.Name = "GroupBox19"
		Me.GroupBox19.Size = New System.Drawing.Size(480, 112)
		Me.GroupBox19.TabIndex = 4
		Me.GroupBox19.Text = "TCP"
		'
		'BtnTCP_FIN
		'
		Me.BtnTCP_FIN.Location = New System.Drawing.Point(102, 20)
		Me.BtnTCP_FIN.Name = "BtnTCP_FIN"
		Me.BtnTCP_FIN.Size = New System.Drawing.Size(86, 28)
		Me.BtnTCP_FIN.TabIndex = 1
		Me.BtnTCP_FIN.Text = "FIN"
		'
		'BtnTCP_SYN
		'
		Me.BtnTCP_SYN.Location = New System.Drawing.Point(10, 20)
		Me.BtnTCP_SYN.Name = "BtnTCP_SYN"
		Me.BtnTCP_SYN.Size = New System.Drawing.Size(86, 28)
		Me.BtnTCP_SYN.TabIndex = 0
		Me.BtnTCP_SYN.Text = "SYN"
		'
		'BtnNetstat
		'
		Me.BtnNetstat.Location = New System.Drawing.Point(194, 20)
		Me.BtnNetstat.Name = "BtnNetstat"
		Me.BtnNetstat.Size = New System.Drawing.Size(86, 28)
		Me.BtnNetstat.TabIndex = 2
		Me.BtnNetstat.Text = "Netstat"
		'
		'TxbNetstat
		'
		Me.TxbNetstat.Location = New System.Drawing.Point(74, 57)
		Me.TxbNetstat.Name = "TxbNetstat"
		Me.TxbNetstat.Size = New System.Drawing.Size(396, 20)
		Me.TxbNetstat.TabIndex = 5
		'
		'LblNetstat
		'
		Me.LblNetstat.Location = New System.Drawing.Point(10, 60)
		Me.LblNetstat.Name = "LblNetstat"
		Me.LblNetstat.Size = New System.Drawing.Size(60, 17)
		Me.LblNetstat.TabIndex = 4
		Me.LblNetstat.Text = "Netstat"
		'
		'Button2
		'
		Me.Button2.Location = New System.Drawing.Point(286, 20)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(86, 28)
		Me.Button2.TabIndex = 3
		Me.Button2.Text = "Test"
		'
		'GroupBox18
		'
		Me.GroupBox18.Controls.Add(Me.TxbUDP_MSG)
		Me.GroupBox18.Controls.Add(Me.BtnUDP_Send)
		Me.GroupBox18.Controls.Add(Me.BtnUDP_Close)
		Me.GroupBox18.Controls.Add(Me.BtnUDP_Open)
		Me.GroupBox18.Location = New System.Drawing.Point(490, 6)
		Me.GroupBox18.Name = "GroupBox18"
		Me.GroupBox18.Size = New System.Drawing.Size(480, 90)
		Me.GroupBox18.TabIndex = 3
		Me.GroupBox18.Text = "UDP"
		'
		'TxbUDP_MSG
		'
		Me.TxbUDP_MSG.Location = New System.Drawing.Point(10, 22)
		Me.TxbUDP_MSG.Name = "TxbUDP_MSG"
		Me.TxbUDP_MSG.Size = New System.Drawing.Size(460, 20)
		Me.TxbUDP_MSG.TabIndex = 0
		'
		'BtnUDP_Send
		'
		Me.BtnUDP_Send.Location = New System.Drawing.Point(102, 50)
		Me.BtnUDP_Send.Name = "BtnUDP_Send"
		Me.BtnUDP_Send.Size = New System.Drawing.Size(86, 28)
		Me.BtnUDP_Send.TabIndex = 2
		Me.BtnUDP_Send.Text = "Send"
		'
		'BtnUDP_Close
		'
		Me.BtnUDP_Close.Location = New System.Drawing.Point(194, 50)
		Me.BtnUDP_Close.Name = "BtnUDP_Close"
		Me.BtnUDP_Close.Size = New System.Drawing.Size(86, 28)
		Me.BtnUDP_Close.TabIndex = 3
		Me.BtnUDP_Close.Text = "Close"
		'
		'BtnUDP_Open
		'
		Me.BtnUDP_Open.Location = New System.Drawing.Point(10, 50)
		Me.BtnUDP_Open.Name = "BtnUDP_Open"
		Me.BtnUDP_Open.Size = New System.Drawing.Size(86, 28)
		Me.BtnUDP_Open.TabIndex = 1
		Me.BtnUDP_Open.Text = "Open"
		'
		'GroupBox16
		'
		Me.GroupBox16.Controls.Add(Me.btnReset_1B)
		Me.GroupBox16.Controls.Add(Me.btnATT)
		Me.GroupBox16.Controls.Add(Me.btn2D)
		Me.GroupBox16.Location = New System.Drawing.Point(8, 184)
		Me.GroupBox16.Name = "GroupBox16"
		Me.GroupBox16.Size = New System.Drawing.Size(250, 60)
		Me.GroupBox16.TabIndex = 1
		Me.GroupBox16.Text = "Debug Command"
		'
		'btnReset_1B
		'
		Me.btnReset_1B.Location = New System.Drawing.Point(8, 22)
		Me.btnReset_1B.Name = "btnReset_1B"
		Me.btnReset_1B.Size = New System.Drawing.Size(84, 28)
		Me.btnReset_1B.TabIndex = 0
		Me.btnReset_1B.Text = "Reset (1B)"
		'
		'btnATT
		'
		Me.btnATT.Location = New System.Drawing.Point(98, 22)
		Me.btnATT.Name = "btnATT"
		Me.btnATT.Size = New System.Drawing.Size(70, 28)
		Me.btnATT.TabIndex = 1
		Me.btnATT.Text = "ATT (@)"
		'
		'btn2D
		'
		Me.btn2D.Location = New System.Drawing.Point(174, 22)
		Me.btn2D.Name = "btn2D"
		Me.btn2D.Size = New System.Drawing.Size(68, 28)
		Me.btn2D.TabIndex = 2
		Me.btn2D.Text = "2D (-)"
		'
		'GroupBox17
		'
		Me.GroupBox17.Controls.Add(Me.ckbDebug)
		Me.GroupBox17.Location = New System.Drawing.Point(266, 184)
		Me.GroupBox17.Name = "GroupBox17"
		Me.GroupBox17.Size = New System.Drawing.Size(130, 60)
		Me.GroupBox17.TabIndex = 2
		Me.GroupBox17.Text = "Debug"
		'
		'ckbDebug
		'
		Me.ckbDebug.Location = New System.Drawing.Point(10, 26)
		Me.ckbDebug.Name = "ckbDebug"
		Me.ckbDebug.Size = New System.Drawing.Size(110, 20)
		Me.ckbDebug.TabIndex = 0
		Me.ckbDebug.Text = "Debug"
		'
		'Frame16
		'
		Me.Frame16.Controls.Add(Me.Label34)
		Me.Frame16.Controls.Add(Me.Comm_Test)
		Me.Frame16.Controls.Add(Me.IP_Memo)
		Me.Frame16.Controls.Add(Me.cmbAddress)
		Me.Frame16.Controls.Add(Me.Port)
		Me.Frame16.Controls.Add(Me.Label51)
		Me.Frame16.Controls.Add(Me.Label52)
		Me.Frame16.Controls.Add(Me.cmbMemo)
		Me.Frame16.Controls.Add(Me.cmbPort)
		Me.Frame16.Controls.Add(Me.ping_start)
		Me.Frame16.Controls.Add(Me.ping_cancel)
		Me.Frame16.Controls.Add(Me.Label6)
		Me.Frame16.Controls.Add(Me.Label7)
		Me.Frame16.Location = New System.Drawing.Point(8, 6)
		Me.Frame16.Name = "Frame16"
		Me.Frame16.Size = New System.Drawing.Size(470, 170)
		Me.Frame16.TabIndex = 0
		Me.Frame16.Text = "Communication"
		'
		'Label34
		'
		Me.Label34.Location = New System.Drawing.Point(10, 23)
		Me.Label34.Name = "Label34"
		Me.Label34.Size = New System.Drawing.Size(90, 17)
		Me.Label34.TabIndex = 0
		Me.Label34.Text = "IP Address"
		'
		'Comm_Test
		'
		Me.Comm_Test.Location = New System.Drawing.Point(274, 18)
		Me.Comm_Test.Name = "Comm_Test"
		Me.Comm_Test.Size = New System.Drawing.Size(186, 28)
		Me.Comm_Test.TabIndex = 10
		Me.Comm_Test.Text = "Communication Test"
		'
		'IP_Memo
		'
		Me.IP_Memo.Location = New System.Drawing.Point(104, 128)
		Me.IP_Memo.Name = "IP_Memo"
		Me.IP_Memo.Size = New System.Drawing.Size(250, 20)
		Me.IP_Memo.TabIndex = 9
		'
		'cmbAddress
		'
		Me.cmbAddress.Location = New System.Drawing.Point(104, 20)
		Me.cmbAddress.Name = "cmbAddress"
		Me.cmbAddress.Size = New System.Drawing.Size(160, 21)
		Me.cmbAddress.TabIndex = 1
		'
		'Port
		'
		Me.Port.Location = New System.Drawing.Point(104, 101)
		Me.Port.Name = "Port"
		Me.Port.Size = New System.Drawing.Size(60, 20)
		Me.Port.TabIndex = 7
		'
		'Label51
		'
		Me.Label51.Location = New System.Drawing.Point(10, 50)
		Me.Label51.Name = "Label51"
		Me.Label51.Size = New System.Drawing.Size(90, 17)
		Me.Label51.TabIndex = 2
		Me.Label51.Text = "Port No."
		'
		'Label52
		'
		Me.Label52.Location = New System.Drawing.Point(10, 77)
		Me.Label52.Name = "Label52"
		Me.Label52.Size = New System.Drawing.Size(90, 17)
		Me.Label52.TabIndex = 4
		Me.Label52.Text = "Memo"
		'
		'cmbMemo
		'
		Me.cmbMemo.Location = New System.Drawing.Point(104, 74)
		Me.cmbMemo.Name = "cmbMemo"
		Me.cmbMemo.Size = New System.Drawing.Size(250, 21)
		Me.cmbMemo.TabIndex = 5
		'
		'cmbPort
		'
		Me.cmbPort.Location = New System.Drawing.Point(104, 47)
		Me.cmbPort.Name = "cmbPort"
		Me.cmbPort.Size = New System.Drawing.Size(100, 21)
		Me.cmbPort.TabIndex = 3
		'
		'ping_start
		'
		Me.ping_start.Location = New System.Drawing.Point(274, 48)
		Me.ping_start.Name = "ping_start"
		Me.ping_start.Size = New System.Drawing.Size(90, 24)
		Me.ping_start.TabIndex = 11
		Me.ping_start.Text = "Ping"
		'
		'ping_cancel
		'
		Me.ping_cancel.Location = New System.Drawing.Point(370, 48)
		Me.ping_cancel.Name = "ping_cancel"
		Me.ping_cancel.Size = New System.Drawing.Size(90, 24)
		Me.ping_cancel.TabIndex = 12
		Me.ping_cancel.Text = "Cancel Ping"
		'
		'Label6
		'
		Me.Label6.Location = New System.Drawing.Point(10, 104)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(90, 17)
		Me.Label6.TabIndex = 6
		Me.Label6.Text = "Host Port"
		'
		'Label7
		'
		Me.Label7.Location = New System.Drawing.Point(10, 131)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(90, 17)
		Me.Label7.TabIndex = 8
		Me.Label7.Text = "IP Memo"
		'
		'_SSTab1_TabPage1
		'
		Me._SSTab1_TabPage1.Controls.Add(Me.GroupBox20)
		Me._SSTab1_TabPage1.Controls.Add(Me.Frame23)
		Me._SSTab1_TabPage1.Controls.Add(Me.Frame8)
		Me._SSTab1_TabPage1.Controls.Add(Me.Frame7)
		Me._SSTab1_TabPage1.Controls.Add(Me.Frame5)
		Me._SSTab1_TabPage1.Controls.Add(Me.All_Delete)
		Me._SSTab1_TabPage1.Controls.Add(Me.FUNC_1)
		Me._SSTab1_TabPage1.Controls.Add(Me.FUNC_2)
		Me._SSTab1_TabPage1.Controls.Add(Me.FUNC_93)
		Me._SSTab1_TabPage1.Controls.Add(Me.EDIT_ON)
		Me._SSTab1_TabPage1.Controls.Add(Me.EDIT_OFF)
		Me._SSTab1_TabPage1.Controls.Add(Me.EDIT_UP)
		Me._SSTab1_TabPage1.Controls.Add(Me.EDIT_DOWN)
		Me._SSTab1_TabPage1.Controls.Add(Me.EDIT_List)
		Me._SSTab1_TabPage1.Controls.Add(Me.Line1)
		Me._SSTab1_TabPage1.Controls.Add(Me.Line2)
		Me._SSTab1_TabPage1.Controls.Add(Me.Line4)
		Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 26)
		Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
		Me._SSTab1_TabPage1.Size = New System.Drawing.Size(984, 506)
		Me._SSTab1_TabPage1.TabIndex = 1
		Me._SSTab1_TabPage1.Text = "Basic"
		'
		'GroupBox20
		'
		Me.GroupBox20.Controls.Add(Me.Button3)
		Me.GroupBox20.Location = New System.Drawing.Point(316, 324)
		Me.GroupBox20.Name = "GroupBox20"
		Me.GroupBox20.Size = New System.Drawing.Size(330, 60)
		Me.GroupBox20.TabIndex = 9
		Me.GroupBox20.Text = "Test"
		'
		'Button3
		'
		Me.Button3.Location = New System.Drawing.Point(10, 22)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(100, 28)
		Me.Button3.TabIndex = 0
		Me.Button3.Text = "Test"
		'
		'FUNC_2
		'
		Me.FUNC_2.Location = New System.Drawing.Point(160, 302)
		Me.FUNC_2.Name = "FUNC_2"
		Me.FUNC_2.Size = New System.Drawing.Size(148, 28)
		Me.FUNC_2.TabIndex = 3
		Me.FUNC_2.Text = "Clear Buffer (FUNC 2)"
		'
		'FUNC_93
		'
		Me.FUNC_93.Location = New System.Drawing.Point(160, 336)
		Me.FUNC_93.Name = "FUNC_93"
		Me.FUNC_93.Size = New System.Drawing.Size(148, 28)
		Me.FUNC_93.TabIndex = 5
		Me.FUNC_93.Text = "Check Sum (FUNC 93)"
		'
		'EDIT_ON
		'
		Me.EDIT_ON.Location = New System.Drawing.Point(662, 448)
		Me.EDIT_ON.Name = "EDIT_ON"
		Me.EDIT_ON.Size = New System.Drawing.Size(76, 28)
		Me.EDIT_ON.TabIndex = 13
		Me.EDIT_ON.Text = "EDIT"
		'
		'EDIT_OFF
		'
		Me.EDIT_OFF.Location = New System.Drawing.Point(741, 448)
		Me.EDIT_OFF.Name = "EDIT_OFF"
		Me.EDIT_OFF.Size = New System.Drawing.Size(76, 28)
		Me.EDIT_OFF.TabIndex = 14
		Me.EDIT_OFF.Text = "EDIT OFF"
		'
		'EDIT_UP
		'
		Me.EDIT_UP.Location = New System.Drawing.Point(820, 448)
		Me.EDIT_UP.Name = "EDIT_UP"
		Me.EDIT_UP.Size = New System.Drawing.Size(76, 28)
		Me.EDIT_UP.TabIndex = 15
		Me.EDIT_UP.Text = "Page Up"
		'
		'EDIT_DOWN
		'
		Me.EDIT_DOWN.Location = New System.Drawing.Point(899, 448)
		Me.EDIT_DOWN.Name = "EDIT_DOWN"
		Me.EDIT_DOWN.Size = New System.Drawing.Size(77, 28)
		Me.EDIT_DOWN.TabIndex = 16
		Me.EDIT_DOWN.Text = "Page Down"
		'
		'EDIT_List
		'
		Me.EDIT_List.Location = New System.Drawing.Point(662, 126)
		Me.EDIT_List.Name = "EDIT_List"
		Me.EDIT_List.Size = New System.Drawing.Size(314, 316)
		Me.EDIT_List.TabIndex = 12
		'
		'Command11
		'
		Me.Command11.Location = New System.Drawing.Point(866, 626)
		Me.Command11.Name = "Command11"
		Me.Command11.Size = New System.Drawing.Size(110, 28)
		Me.Command11.TabIndex = 21
		Me.Command11.Text = "Command 11"
		'
		'cmdSystemTime
		'
		Me.cmdSystemTime.Location = New System.Drawing.Point(750, 626)
		Me.cmdSystemTime.Name = "cmdSystemTime"
		Me.cmdSystemTime.Size = New System.Drawing.Size(110, 28)
		Me.cmdSystemTime.TabIndex = 20
		Me.cmdSystemTime.Text = "System Time"
		'
		'Label29
		'
		Me.Label29.Location = New System.Drawing.Point(124, 20)
		Me.Label29.Name = "Label29"
		Me.Label29.Size = New System.Drawing.Size(190, 22)
		Me.Label29.TabIndex = 1
		'
		'Label27
		'
		Me.Label27.Location = New System.Drawing.Point(10, 23)
		Me.Label27.Name = "Label27"
		Me.Label27.Size = New System.Drawing.Size(110, 17)
		Me.Label27.TabIndex = 0
		Me.Label27.Text = "Version"
		'
		'Label58
		'
		Me.Label58.Location = New System.Drawing.Point(124, 20)
		Me.Label58.Name = "Label58"
		Me.Label58.Size = New System.Drawing.Size(190, 22)
		Me.Label58.TabIndex = 1
		'
		'Label55
		'
		Me.Label55.Location = New System.Drawing.Point(10, 23)
		Me.Label55.Name = "Label55"
		Me.Label55.Size = New System.Drawing.Size(110, 17)
		Me.Label55.TabIndex = 0
		Me.Label55.Text = "Version"
		'
		'btn_CANSetting
		'
		Me.btn_CANSetting = New System.Windows.Forms.Button()
		Me.btn_CANSetting.Location = New System.Drawing.Point(330, 14)
		Me.btn_CANSetting.Name = "btn_CANSetting"
		Me.btn_CANSetting.Size = New System.Drawing.Size(100, 24)
		Me.btn_CANSetting.Text = "Setting"
		Me.GroupBox11.Controls.Add(Me.btn_CANSetting)
		'
		'Command8
		'
		Me.Command8.Location = New System.Drawing.Point(558, 626)
		Me.Command8.Name = "Command8"
		Me.Command8.Size = New System.Drawing.Size(84, 28)
		Me.Command8.TabIndex = 18
		Me.Command8.Text = "Refresh"
		Me.InitializeComponentPart2()
		Me.InitializeComponentPart3()
		Me.InitializeComponentPart4()
		Me.InitializeComponentPart5()
		Me.InitializeComponentPart6()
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

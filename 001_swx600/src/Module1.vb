' Holds the application-wide state of a tool that talks to a peer over a socket owned by the
' Remote form. That state covers install and version data read from the registry, constants,
' shared flags and buffers, and one global instance of each form. The App field is built when the
' module is first used, and its constructor calls IsOSchk so the registry paths are filled before
' they are read. Main creates the forms and runs the message loop on Remote. Send, Receive,
' BufferClear and Dummy_Recv then use Remote's sockets and timers, spinning until a completion
' flag or a timeout flag turns True. The remaining functions are independent helpers for file
' names, hex strings and per-user folders.
Imports System.Runtime.InteropServices
Imports System.IO

Module Module1

    ' File : Module1.bas
    '
    ' $Revision: 4 $
    ' $Date: 15/03/02 10:43

    Public Structure sApp
        ''' <summary>
        ''' The constructor fills every field: StartMode is always 0, Text is always "Init", and the
        ''' name, path and version values come from the running assembly and the registry.
        ''' </summary>
        Dim StartMode As Integer
        Dim AssemblyName As String
        Dim DirectoryPath As String
        Dim VersionMajor As Integer
        Dim VersionMinor As Integer
        Dim Text As String

        ''' <summary>
        ''' Reads the file version of the executing assembly and the install directory from the
        ''' registry key chosen by IsOSchk. Any failure in the registry reads leaves DirectoryPath
        ''' empty, including a missing key, where GetValue yields Nothing and the following ToString
        ''' throws into the Catch.
        ''' </summary>
        Public Sub New(ByVal mode As Integer)
            Dim BaseCDirectory As String = ""
            Dim regkey64 As Microsoft.Win32.RegistryKey
            Dim regkey64sub As Microsoft.Win32.RegistryKey

            '+++ バージョン 情報（App.Major、App.Minor）代わり +++
            Dim ver As System.Diagnostics.FileVersionInfo
            Dim asm As System.Reflection.Assembly
            Dim name As System.Reflection.AssemblyName
            Dim path As String

            asm = System.Reflection.Assembly.GetExecutingAssembly()

            ' CodeBase is a file URI, so Uri.LocalPath turns it into a plain file path that
            ' GetVersionInfo accepts.
            path = New Uri(asm.CodeBase).LocalPath
            ver = System.Diagnostics.FileVersionInfo.GetVersionInfo(path)
            name = asm.GetName()
            ' Must run before the Select below: it fills REG_HKLM_BASIC and swx_environment, which
            ' decide which registry location is read.
            IsOSchk()

            StartMode = 0
            AssemblyName = name.Name

            Try
                Select Case swx_environment
                    Case "x64_64"
                        BaseCDirectory = My.Computer.Registry.GetValue(REG_HKLM_BASIC, "ExePath", "").ToString()
                        ' A 64-bit process opens the 64-bit registry view explicitly; if the
                        ' subkey is absent OpenSubKey returns Nothing, the next line throws, and
                        ' the Catch leaves DirectoryPath empty.
                        regkey64 = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
                        regkey64sub = regkey64.OpenSubKey("Software\RALMEDEX INSIGHT Tools\SWX600\Basic")
                        DirectoryPath = regkey64sub.GetValue("ExePath", "").ToString()
                        regkey64sub.Close()
                        regkey64.Close()
                    Case "x64_32"
                        DirectoryPath = My.Computer.Registry.GetValue(REG_HKLM_BASIC, "ExePath", "").ToString()
                    Case "x86_32"
                        DirectoryPath = My.Computer.Registry.GetValue(REG_HKLM_BASIC, "ExePath", "").ToString()
                    Case Else
                        MsgBox("DirectoryPath : ????")
                End Select
            Catch ex As Exception
                DirectoryPath = ""
            End Try

            VersionMajor = ver.FileMajorPart
            ' The build number is folded into the minor part: version 3.2.5 gives VersionMajor 3
            ' and VersionMinor 25, and a build of 10 or more spills into the tens digit, so 1.2.10
            ' and 1.3.0 both give 30.
            VersionMinor = ver.FileMinorPart * 10 + ver.FileBuildPart
            Text = "Init"

        End Sub

    End Structure

    ''' <summary>
    ''' IsOSchk fills these three; they hold "" until the App field further down is constructed.
    ''' </summary>
    Public REG_HKLM As String = "" 'OS Modeに応じて、変わるregistryパス
    Public REG_HKLM_BASIC As String = "" 'OS Modeに応じて、変わるregistryパス
    Public swx_environment As String = "" 'OS Modeに応じて、変わるregistryパス

    ''' <summary>
    ''' MF_BYCOMMAND and the SC_ values are the Win32 menu flag and system-command identifiers; the
    ''' hex Short literals wrap, so &amp;HF060S is stored as -4000 and &amp;HF030S as -4048.
    ''' </summary>
    Public Const MF_BYCOMMAND As Integer = &H0

    Public Const SC_CLOSE As Short = &HF060S '閉じる
    Public Const SC_MAXIMIZE As Short = &HF030S ' 最大化
    Public Const SC_MINIMIZE As Short = &HF020S ' 最小化
    Public Const SC_RESTORE As Short = &HF120S ' 元に戻す

    ''' <summary>
    ''' These 2048 limits equal the size of the pcfile, rtfile and mfolder arrays below, which are
    ''' declared with upper bound 2047.
    ''' </summary>
    Public Const Folder_Count As Short = 2048
    Public Const RootFile_Count As Short = 2048
    Public Const File_InFolder_Count As Short = 2048
    Public Const COM_MODE As Short = 1
    Public Const TXRXSIZE_1M As Short = 1
    Public Const RET_NOERR As Short = 0
    Public Const RET_ERR1 As Short = 1 'time out
    Public Const RET_ERR2 As Short = 2 'unsupported command
    Public Const RET_ERR3 As Short = 3 'device error
    Public Const STS_FILE_CMD_ERR As Short = 255
    Public Const MNL_WAIT As Short = 0
    Public Const cr As String = vbCr
    Public Const Func_E0_Flag As Boolean = True
    Public Const LnOnFlag As Boolean = False
    Public Const DosAreaCmd As Boolean = True
    Public Const Over64mFlag As Boolean = True
    Public Const FAST_UPDATE_VERSION As Integer = 5911
    Public Const MAX_BAUD_LIST As Integer = 216

    ''' <summary>
    ''' Main fills each of these pairs from a single New call, assigning the second name from the
    ''' first.
    ''' </summary>
    Public E_ParaChr As _E_ParaChr
    Public E_Para1K As _E_ParaChr

    Public E_ParaAll As _E_ParaAll
    Public E_Para66 As _E_ParaAll

    Public M_ParaAll As _S_ParaAll 'Mem View primary, Block Fill primary
    Public M_Para66 As _S_ParaAll 'Mem View secondary, Block Fill secondary, Block Move primary, Block Move secondary, Mem File Operation, H/W I/O, Edit Start

    Public M_ParaChr As _S_ParaChr 'Mem View primary
    Public P_Moji1K As _S_ParaChr 'for String for RALMEDEX

    '画面データの内部処理の統一化（D-File,S-File,E-Fileでの処理の共用のために作成）
    Public Temp_Para As _S_ParaChr 'call 元の型は任意

    Public ParaFileBuf As _S_Para1K

    Public temp_arry_sjis() As Byte

    Public Const vbSModeStandalone = 0
    Public Const vbSModeAutomation = 1
    Public FactoryMode As Boolean
    Public Connect_Type As Short
    Public Connect_Mode_CheckIP As Boolean
    Public File_MODE As String
    Public MIN_adr As String
    Public MAX_adr As String
    Public File_ACT As String
    Public EDIT_ST As String
    Public EDIT_ED As String
    Public EDIT_NO As String
    Public E_OLD_ST As String
    Public E_OLD_ED As String
    Public E_HOJI As String
    Public iEDIT As Short
    Public iEDIT_P As Short
    Public Key As Short
    Public edit_ad As String
    Public file_in As Short
    Public file_list As Short
    Public addr_set As Short
    Public sstab_p3 As Short
    Public fromDLL As Boolean
    Public plus_button As Short
    Public minus_button As Short
    Public time_out As Boolean
    Public command_mode As Short
    Public command_err As String
    Public command_str As String
    Public command_str2 As String
    Public command_sum As Integer
    Public over_min As Short
    Public command_disp As Boolean

    Public DBG_FFG As Boolean = True

    ''' <summary>
    ''' Both start as eight zero digits; funcRomAreaAddrUpdate overwrites them with the addresses it
    ''' is given.
    ''' </summary>
    Public G_First_Address As String = "00000000"
    Public G_Last_Address As String = "00000000"

    'File of forms
    Public buf_size_from_reg As UInt32
    Public current_tab_index As UInt32

    Public func41_file As String
    Public func42_file As String
    Public func43_file As String
    Public func44_file As String
    Public func45_file As String
    Public func61_file As String
    Public func62_file As String
    Public prm_load_file As String
    Public func4B_file As String
    Public funcB7_folder As String
    Public funcB8_folder As String
    Public funcCA4_file As String
    Public licence_text As String
    Public licence_file As String
    Public update_file As String
    ''' <summary>
    ''' VB arrays are declared by upper bound, so Find_Data holds 10 entries, 0 to 9.
    ''' </summary>
    Public Find_Data(9) As String
    Public serch_file() As String

    Public socket_no As Short
    Public TIME_OUT_SEC As Short
    Public time_out2 As Boolean
    Public time_out3 As Boolean
    Public winsock_complete As Boolean
    Public Ex_exec_flg As Boolean
    Public exchange_flg As Boolean
    Public iInit_Port As Short
    Public Edit_Flag As Boolean
    Public all_ok As Short
    Public tout_err_msg As String
    Public Time_Out_Set_Dev As Integer
    Public Time_Out_Set_Fun As Integer
    Public Sleep_Time As Integer
    Public Option1() As System.Windows.Forms.RadioButton
    Public Opt1_Data As Short
    Public GrLst(,) As String
    Public com_if_exec As Boolean
    Public Purge_flag As Short
    Public Etr2ToutFlag As Boolean
    Public Etr2IPAddress As String
    Public Etr2Port As String
    Public Etr2StartFlag As Boolean
    Public Etr2e_type As String
    Public Etr2e_soft As String
    Public Etr2e_hard As String
    Public YSV_flag As Boolean
    Public Com_flag As Boolean
    Public Select_flag As Boolean
    Public Treeview_clk_flag As Boolean
    Public current_purge_flag As Boolean
    Public Dummy_Cmd_Flag As Boolean
    Public ether_msg As String
    Public Para_Rcv_Flag As Boolean
    Public Para_Get_Flag As Short
    Public Display_Flag As Boolean
    Public FuncB0Mode As Short
    Public FuncB0Stat As String
    Public FuncB0Temp As String
    Public FuncB0Err As String
    Public LnCurFold As String
    Public com_check_flag As Boolean
    Public Null_flag As Boolean
    Public FileFolder_Full As String
    Public FileFolder_List_Flag As Boolean
    Public func4x_filename As String

    Public flg_CAN_Load_Phase As Boolean

    Public Device_Type As Short 'F3,F4A:1,F4B,F4T8,F4BZ,F4T8Z:2,6,7
    Public IRQ_Data As String
    Public EVENT_STATUS As Short
    Public CreateTime As Integer
    Public IRQ_Flag As Boolean

    Public G_STS() As System.Windows.Forms.TextBox
    Public G_RSZ() As System.Windows.Forms.TextBox
    Public G_BAS() As System.Windows.Forms.TextBox
    Public G_BSZ() As System.Windows.Forms.TextBox
    Public G_MTY() As System.Windows.Forms.TextBox
    Public FUNC8_1() As System.Windows.Forms.TextBox
    Public FUNC8_1_CHR() As System.Windows.Forms.TextBox

    Public TgtBaudRateList() As System.Windows.Forms.ComboBox
    Public S_TgtInterfaceType As String
    Public S_Tseg_1 As Integer
    Public S_Tseg_2 As Integer
    Public S_SJW, S_PRESC As Integer
    Public F_Tseg_1 As Integer
    Public F_Tseg_2 As Integer
    Public F_SJW, F_PRESC As Integer
    Public D_POFF As Integer

    ''' <summary>
    ''' Declared by upper bounds: CAN_Baudrate_Pattern is 5 by 7 by 5, the arbitration table 5 by 6
    ''' by 5, and the data table 6 by 6 by 5.
    ''' </summary>
    Public CAN_Baudrate_Pattern(4, 6, 4) As Integer
    Public CANFD_Arbitration_Baudrate_Pattern(4, 5, 4) As Integer
    Public CANFD_Data_Baudrate_Pattern(5, 5, 4) As Integer

    Public CAN_Extended_Setting_Flg As Boolean  ' (Fal:0, Tri:0)
    Public CANFD_Extended_Setting_Flg As Boolean  ' (Fal:0, Tri:0)

    Public IsResetting As Boolean


    Public Command_Send3_End_Data As String
    Public UNIV_opt1 As String
    Public UNIV_opt2 As String
    Public cmdsend2rcvdata As String
    Public SerialNo As String
    Public SystemTime As Boolean
    Public AFX_SerialNo As String
    Public ProbeSerialNo As String
    Public Probe_channel As String
    Public AFX_FPGA_Ver As String
    Public Probe_FPGA_Ver As String
    Public Probe_firm_Ver As String
    Public BackLight As String
    Public UpFilePath As String
    Public CachePath As String
    Public NewValue As UInt32

    Public COM_form_shown As Boolean
    Public Thread_Enable_flg As Boolean
    Public KA_Exec_Type As String
    Public KA_Pre_Type As String

    Public another_Trig_DataArrival As Boolean = False

    ''' <summary>
    ''' Send_Para and Send_Para2 have 129 slots each (0 to 128); the three file arrays have 2048
    ''' each.
    ''' </summary>
    Public Send_Para(128) As String
    Public Send_Para2(128) As String
    Public pcfile(2047) As String
    Public rtfile(2047) As String
    Public mfolder(2047) As String

    Public NETIMPRESSFile As formNETIMPRESSFile
    Public Block As formBlock
    Public Check_Sum As formCheck_Sum
    Public D_File As formD_File
    Public DEV_FUNC As formDEV_FUNC
    Public EDIT_Start As formEDIT_Start
    Public File As formFile
    Public Remote As formRemote
    Public frmDIOFilter As formDIOFilter
    Public frmFind As formFind
    Public passwd As formpasswd
    Public frmLogSetting As formLogSetting
    Public frmProbeSelect As formProbeSelect
    Public frmPurgeLogFile As formPurgeLogFile
    Public frmTime As formTime
    Public frmTreeView As formTreeView


    Public Mod_Bit As formMod_Bit
    Public FUNC123 As formFUNC123
    Public KEY10 As formKEY10
    Public Licence_list As formLicence_list
    Public YMN_exec As formYMN_exec
    Public Time_Out_Frm As formTime_Out_Frm
    Public univ_cmd As formuniv_cmd
    Public WAIT_DISP As formWAIT_DISP
    Public frmLCDBackLight As frmBacklight
    Public BlockConfig As frm_BlockConfig
    Public CANSetting As formCANSetting
    Public CANFDSetting As formCANFDSetting
    Public frmSerial As frmSerialSet
    Public SetSDSerial As frmSerialSet
    Public frmDIOControl As formDIOControl

    Public from_dll As Boolean
    Public result_for_dll As String  '使っていない

    ''' <summary>
    ''' Module field initializers run in declaration order, so this runs after the REG_HKLM fields
    ''' above have been set to "". If it were moved above them, their "" initializers would wipe
    ''' what IsOSchk writes during this construction.
    ''' </summary>
    Public App As sApp = New sApp(0)

    ''' <summary>
    ''' Picks the registry root for the current bitness: a 32-bit process on 64-bit Windows uses the
    ''' WOW6432Node path, while 64-bit and pure 32-bit cases use the plain path. Returns the tag
    ''' "x64_64", "x64_32" or "x86_32" and also stores it in swx_environment.
    ''' </summary>
    Public Function IsOSchk() As String
        If Environment.Is64BitOperatingSystem = True Then
            If Environment.Is64BitProcess = True Then
                REG_HKLM = "HKEY_LOCAL_MACHINE\Software\RALMEDEX INSIGHT Tools\SWX600"
                REG_HKLM_BASIC = REG_HKLM & "\Basic"
                swx_environment = "x64_64"
            Else
                REG_HKLM = "HKEY_LOCAL_MACHINE\Software\WOW6432Node\RALMEDEX INSIGHT Tools\SWX600"
                REG_HKLM_BASIC = REG_HKLM & "\Basic"
                swx_environment = "x64_32"
            End If
        Else
            REG_HKLM = "HKEY_LOCAL_MACHINE\Software\RALMEDEX INSIGHT Tools\SWX600"
            REG_HKLM_BASIC = REG_HKLM & "\Basic"
            swx_environment = "x86_32"
        End If
        Return swx_environment
    End Function

    ''' <summary>
    ''' Creates the shared parameter values, then takes one of two branches. In automation mode it
    ''' starts the COM thread. Otherwise it builds every form, shows the wait display and runs the
    ''' message loop on Remote until that form closes.
    ''' </summary>
    Sub Main()

        Application.EnableVisualStyles()
        COM_form_shown = False

        E_ParaChr = New _E_ParaChr
        E_Para1K = E_ParaChr

        E_ParaAll = New _E_ParaAll
        E_Para66 = E_ParaAll

        M_ParaAll = New _S_ParaAll 'Mem View primary, Block Fill primary
        M_Para66 = M_ParaAll 'Mem View secondary, Block Fill secondary, Block Move primary, Block Move secondary, Mem File Operation, H/W I/O, Edit Start

        M_ParaChr = New _S_ParaChr 'Mem View primary
        P_Moji1K = M_ParaChr 'for String for RALMEDEX

        Temp_Para = New _S_ParaChr 'call 元の型は任意

        ParaFileBuf = New _S_Para1K

        FuncB0Mode = 0 'init
        Display_Flag = False

        If App.StartMode = vbSModeAutomation Then

            Com_flag = True

            ReDim Option1(1)

            Connect_Mode_CheckIP = True

            ' command_mode is -1 only while COM_Thread_Start runs and is set back to 0 once it
            ' returns.
            command_mode = -1
            command_disp = False
            COM_Thread.COM_Thread_Start()
            command_mode = 0
            Para_Rcv_Flag = False
            Para_Get_Flag = 0


        Else

            command_mode = 0

            ReDim Option1(1)
            Com_flag = False

            'form instance
            NETIMPRESSFile = New formNETIMPRESSFile
            Block = New formBlock
            Check_Sum = New formCheck_Sum
            D_File = New formD_File
            DEV_FUNC = New formDEV_FUNC
            EDIT_Start = New formEDIT_Start
            File = New formFile
            Remote = New formRemote
            frmDIOFilter = New formDIOFilter
            frmFind = New formFind
            passwd = New formpasswd
            frmLogSetting = New formLogSetting
            frmProbeSelect = New formProbeSelect
            frmPurgeLogFile = New formPurgeLogFile
            frmTime = New formTime
            frmTreeView = New formTreeView

            Mod_Bit = New formMod_Bit
            FUNC123 = New formFUNC123
            KEY10 = New formKEY10
            Licence_list = New formLicence_list
            YMN_exec = New formYMN_exec
            Time_Out_Frm = New formTime_Out_Frm
            univ_cmd = New formuniv_cmd
            WAIT_DISP = New formWAIT_DISP

            frmLCDBackLight = New frmBacklight
            BlockConfig = New frm_BlockConfig
            CANSetting = New formCANSetting
            CANFDSetting = New formCANFDSetting
            SetSDSerial = New frmSerialSet("CF3")

            frmDIOControl = New formDIOControl

            Remote.Comm_Err = 1

            ' DoEvents lets the wait display paint now, because Application.Run has not started
            ' yet and nothing else would process its messages.
            WAIT_DISP.Show()
            System.Windows.Forms.Application.DoEvents()

            command_disp = True
            com_if_exec = False
            Para_Rcv_Flag = True
            Para_Get_Flag = 0

            Connect_Mode_CheckIP = True

            ' ESC to previous form
            Remote.tab_stop()

            ' Mono makes each message box an owned form of the window whose message loop shows it
            ' (a dialog's own while the dialog is up) and disposes neither. A form finalized while
            ' it still owns its boxes lays itself out on the finalizer thread, where its fonts may
            ' be gone already, and the program dies: each form lets its boxes go when it closes.
            AddHandler Application.Idle, Sub()
                                             ' Runs on every idle pass, so forms opened later also
                                             ' get the handler. Removing before adding keeps
                                             ' exactly one Boxes_Go subscription per form, since
                                             ' RemoveHandler of a handler that is not attached
                                             ' does nothing.
                                             For Each f As Form In Application.OpenForms
                                                 RemoveHandler f.FormClosed, AddressOf Boxes_Go
                                                 AddHandler f.FormClosed, AddressOf Boxes_Go
                                             Next
                                         End Sub

            ' Blocks until the Remote form closes; only Remote is then disposed below.
            Application.Run(Remote)

            ' Dispose form instance
            Remote.Dispose()
            Remote = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Detaches every form owned by the closing form, so the closed form no longer holds references
    ''' to them.
    ''' </summary>
    Private Sub Boxes_Go(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        For Each box As Form In CType(sender, Form).OwnedForms
            CType(sender, Form).RemoveOwnedForm(box)
        Next
    End Sub

    ''' <summary>
    ''' Waits for socket data with Timer2 as the deadline. In MODE 1 it returns once at least size
    ''' bytes are buffered, reading them into strdata through GetData. Any other MODE never reads
    ''' and just waits for the timeout. The inner loop ends only on that byte count or when
    ''' time_out2 turns True, which nothing in this module sets. Returns True when data arrived,
    ''' False after a second timeout or on any error.
    ''' </summary>
    Function Receive(ByRef MODE As Short, ByRef size As Short, ByRef strdata As String) As Boolean
        Dim no As Short

        On Error GoTo ERROR_Receive

        no = 0
        Do
            time_out2 = False
            Remote.Timer2.Enabled = True
            Do
                ' DoEvents lets pending events, including Timer2's, run while this loop spins.
                Application.DoEvents()
                If MODE = 1 Then
                    If Remote.WinSock1(socket_no).BytesReceived >= size Then
                        Remote.WinSock1(socket_no).GetData(strdata)
                        Exit Do
                    End If
                End If

                If time_out2 Then
                    Exit Do
                End If

            Loop
            Remote.Timer2.Enabled = False
            ' Exits after success, or after the second timeout: on the retry no is -1, so the
            ' retry condition is false and the caller has waited up to two Timer2 periods.
            If Not (time_out2 And no = 0) Then
                Exit Do
            End If
            no = no - 1
        Loop

        If time_out2 Then
            Receive = False
        Else
            Receive = True
        End If
        Exit Function

ERROR_Receive:
        Remote.Timer2.Enabled = False
        Receive = False
    End Function

    ''' <summary>
    ''' Discards any bytes already waiting on the socket by reading them into a local that is then
    ''' dropped; only MODE 1 touches the socket.
    ''' </summary>
    Function BufferClear(ByRef MODE As Short) As Boolean
        Dim strdata As String

        On Error GoTo ERROR_BufferClear

        strdata = ""
        If MODE = 1 Then
            If Remote.WinSock1(socket_no).BytesReceived > 0 Then
                Remote.WinSock1(socket_no).GetData(strdata)
            End If
        End If

ERROR_BufferClear:
    End Function

    ''' <summary>
    ''' Sends data on the socket and spins until winsock_complete or time_out3, with Timer3 as the
    ''' deadline. A lone ESC or "@" temporarily raises Timer3 to one minute, and "@" also resets the
    ''' OS keep-alive to 60000/60000 with type "NRM". Other data reapplies keep-alive only when the
    ''' type has changed; "DEV" and "FUN" scale their settings by 60000, so Time_Out_Set_Dev 5 gives
    ''' 300000.
    ''' </summary>
    Function Send(ByRef MODE As Short, ByRef data As String) As Boolean
        Dim warning_time As Integer

        On Error GoTo ERROR_Send

        warning_time = 0
        ' Only a data string that is exactly one ESC or one "@" character takes this branch; the
        ' current Timer3 interval is kept in warning_time and written back after the send.
        If (data = Chr(&H1B) Or data = Chr(&H40)) Then
            warning_time = Remote.Timer3.Interval
            Remote.Timer3.Interval = 60000
            If (data = Chr(&H40)) Then
                Remote.WinSock1(socket_no).ConfigureOsKeepAlive(True, 60000, 60000)
                KA_Exec_Type = "NRM"
                KA_Pre_Type = KA_Exec_Type
            End If
        Else
            ' KA_Pre_Type remembers the last applied keep-alive type, so the socket is
            ' reconfigured only when KA_Exec_Type has changed since then.
            If Not (KA_Pre_Type = KA_Exec_Type) Then
                If (KA_Exec_Type = "DEV") Then
                    Remote.WinSock1(socket_no).ConfigureOsKeepAlive(True, (Time_Out_Set_Dev * 60000), 60000)
                ElseIf (KA_Exec_Type = "FUN") Then
                    Remote.WinSock1(socket_no).ConfigureOsKeepAlive(True, (Time_Out_Set_Fun * 60000), 60000)
                Else
                    Remote.WinSock1(socket_no).ConfigureOsKeepAlive(True, 60000, 60000)
                End If
                KA_Pre_Type = KA_Exec_Type
            End If
        End If
        time_out3 = False
        Remote.Timer3.Enabled = True
        ' Only MODE 1 actually sends; other modes enable and immediately disable Timer3 and return
        ' True.
        If MODE = 1 Then
            winsock_complete = False
            Remote.WinSock1(socket_no).SendData(data)

            Do
                If winsock_complete Or time_out3 Then
                    Exit Do
                End If
            Loop

        End If
        Remote.Timer3.Enabled = False
        If (data = Chr(&H1B) Or data = Chr(&H40)) Then
            Remote.Timer3.Interval = warning_time
        Else
        End If
        If time_out3 Then
            Send = False
        Else
            Send = True
        End If
        Exit Function

ERROR_Send:
        Remote.Timer3.Enabled = False
        Send = False
        ' The interval is restored only if warning_time had already been captured as a positive
        ' value before the error.
        If (data = Chr(&H1B) Or data = Chr(&H40)) And warning_time > 0 Then
            Remote.Timer3.Interval = warning_time
        End If
        ' A failed "@" still resets keep-alive and marks the type "NRM", but leaves KA_Pre_Type as
        ' it was. If that differs, the next ordinary send reapplies the default keep-alive.
        If (data = Chr(&H40)) Then
            Remote.WinSock1(socket_no).ConfigureOsKeepAlive(True, 60000, 60000)
            KA_Exec_Type = "NRM"
        End If
    End Function

    ''' <summary>
    ''' Returns True only when every character code lies between 32 and 127 inclusive; an empty
    ''' string gives True. "abc" gives True, while a tab or any non-ASCII character gives False, as
    ''' does any runtime error.
    ''' </summary>
    Public Function isKanji(ByRef data As String) As Boolean
        Dim ii As Integer
        Dim num As Integer
        Dim old_data As String
        Dim tmp_num As Integer

        On Error GoTo ERROR_isKanji

        num = Len(data)

        isKanji = True

        For ii = 1 To num
            old_data = Mid(data, ii, 1)
            tmp_num = Asc(old_data)
            If (tmp_num < 32) Or (tmp_num > 127) Then
                isKanji = False
                Exit Function
            End If
        Next

        Exit Function

ERROR_isKanji:
        isKanji = False

    End Function

    ''' <summary>
    ''' Rejects a name containing any of % \ / , ; : * ? &lt; &gt; | or a double quote; any other
    ''' text, including an empty string, passes.
    ''' </summary>
    Public Function check_filename(ByRef filename As String) As Boolean
        If InStr(filename, "%") <> 0 Then
            check_filename = False
            Exit Function
        End If
        If InStr(filename, "\") <> 0 Then
            check_filename = False
            Exit Function
        End If
        If InStr(filename, "/") <> 0 Then
            check_filename = False
            Exit Function
        End If
        If InStr(filename, ",") <> 0 Then
            check_filename = False
            Exit Function
        End If
        If InStr(filename, ";") <> 0 Then
            check_filename = False
            Exit Function
        End If

        If InStr(filename, ":") <> 0 Then
            check_filename = False
            Exit Function
        End If

        If InStr(filename, "*") <> 0 Then
            check_filename = False
            Exit Function
        End If

        If InStr(filename, "?") <> 0 Then
            check_filename = False
            Exit Function
        End If

        If InStr(filename, "<") <> 0 Then
            check_filename = False
            Exit Function
        End If
        If InStr(filename, ">") <> 0 Then
            check_filename = False
            Exit Function
        End If
        If InStr(filename, "|") <> 0 Then
            check_filename = False
            Exit Function
        End If
        If InStr(filename, Chr(34)) <> 0 Then
            check_filename = False
            Exit Function
        End If

        check_filename = True
    End Function

    ''' <summary>
    ''' Accepts only drive-rooted paths, because characters 2 and 3 must be ":\": "C:\data\a.bin"
    ''' passes while "data\a.bin" and "\\host\x" fail. After the first three characters backslashes
    ''' are allowed, but none of % / , ; : * ? &lt; &gt; | or a double quote, so "C:\a:b" fails.
    ''' </summary>
    Public Function check_pathname(ByRef strPath As String) As Boolean
        Dim pathonly As String

        On Error GoTo ERROR_check_pathname
        If UCase(Mid(strPath, 2, 2)) <> ":\" Then
            check_pathname = False
            Exit Function
        End If
        ' Strings shorter than three characters have already failed the prefix test, so Len - 3 is
        ' never negative here; "C:\" alone leaves pathonly empty and passes.
        pathonly = Microsoft.VisualBasic.Right(strPath, Len(strPath) - 3)
        If InStr(pathonly, "%") <> 0 Then
            check_pathname = False
            Exit Function
        End If
        If InStr(pathonly, "/") <> 0 Then
            check_pathname = False
            Exit Function
        End If
        If InStr(pathonly, ",") <> 0 Then
            check_pathname = False
            Exit Function
        End If
        If InStr(pathonly, ";") <> 0 Then
            check_pathname = False
            Exit Function
        End If
        If InStr(pathonly, ":") <> 0 Then
            check_pathname = False
            Exit Function
        End If
        If InStr(pathonly, "*") <> 0 Then
            check_pathname = False
            Exit Function
        End If
        If InStr(pathonly, "?") <> 0 Then
            check_pathname = False
            Exit Function
        End If
        If InStr(pathonly, "<") <> 0 Then
            check_pathname = False
            Exit Function
        End If
        If InStr(pathonly, ">") <> 0 Then
            check_pathname = False
            Exit Function
        End If
        If InStr(pathonly, "|") <> 0 Then
            check_pathname = False
            Exit Function
        End If
        If InStr(pathonly, Chr(34)) <> 0 Then
            check_pathname = False
            Exit Function
        End If

        check_pathname = True

        Exit Function
ERROR_check_pathname:
        check_pathname = False
        Exit Function
    End Function

    ''' <summary>
    ''' Drains a reply that may still be pending from an earlier command. It reads one byte at a
    ''' time under a one-minute Timer1 until the buffer holds ESC "[C]" or a "%", sends "@", and
    ''' then waits once more. If a "%" arrived it returns False with the last reply in recv_data;
    ''' otherwise it returns True with recv_data empty. Timer1's interval and over_min are restored
    ''' on both exits.
    ''' </summary>
    Public Function Dummy_Recv(ByRef recv_data As String) As Boolean
        Dim bret As Boolean
        Dim tmp_str As String
        Dim i As Short
        Dim num As Short
        Dim str1 As String
        Dim timer1_tmp As Integer
        Dim timer1_loop As Short

        On Error GoTo ERROR_Dummy_Recv

        Dummy_Recv = False
        bret = False
        tmp_str = ""
        recv_data = ""

        timer1_loop = over_min
        timer1_tmp = Remote.Timer1.Interval

        ' While draining, over_min is set to one less than Time_Out_Set_Dev; its old value is kept
        ' in timer1_loop and put back on both exits.
        over_min = Time_Out_Set_Dev - 1

        Remote.Timer1.Interval = 60000

        time_out = False
        Remote.Timer1.Enabled = True
        Do
            ' InStr returns positions, and Or of two non-negative positions is non-zero whenever
            ' either text is found.
            If (InStr(tmp_str, Chr(&H1B) & "[C]") Or InStr(tmp_str, Chr(&H25))) Then
                Remote.Timer1.Enabled = False
                bret = True
                Send(1, Chr(&H40))
                Exit Do
            End If
            If time_out = True Then
                Remote.Timer1.Enabled = False
                GoTo ERROR_Dummy_Recv
            End If
            str1 = ""
            If Receive(1, 1, str1) Then
                tmp_str = tmp_str & str1
            End If
        Loop
        str1 = ""
        ' With MODE 0 Receive never reads, so str1 stays empty and this call only acts as a timed
        ' pause after the "@" is sent.
        Receive(0, 0, str1)
        tmp_str = tmp_str & str1

        Dummy_Cmd_Flag = False
        If InStr(tmp_str, Chr(&H25)) Then
            bret = False
            ' Cuts trailing characters back to the last "%"; the loop ends because a "%" is known
            ' to be present.
            Do
                If (Microsoft.VisualBasic.Right(tmp_str, 1)) = Chr(&H25) Then
                    Exit Do
                End If
                tmp_str = Microsoft.VisualBasic.Left(tmp_str, Len(tmp_str) - 1)
            Loop
            ' Scans left from the character before that "%" for an earlier "%" or "]" and keeps
            ' only what follows it. For example, "x]12:OK%zz" is trimmed to "x]12:OK%", the scan
            ' stops at "]", and "12:OK%" remains. If neither character is found, the whole trimmed
            ' text is kept.
            num = Len(tmp_str) - 1
            For i = num To 1 Step -1
                If Mid(tmp_str, i, 1) = Chr(&H25) Or Mid(tmp_str, i, 1) = Chr(&H5D) Then
                    tmp_str = Microsoft.VisualBasic.Right(tmp_str, Len(tmp_str) - i)
                    Exit For
                End If
            Next
            recv_data = "(Previous Command)" & tmp_str
        Else
            bret = True
            recv_data = ""
        End If
        Remote.Reset_ESC()
        over_min = timer1_loop
        Remote.Timer1.Interval = timer1_tmp
        Dummy_Recv = bret
        Exit Function

ERROR_Dummy_Recv:
        ' A Timer1 timeout and any runtime error both land here and report a fixed "111:" timeout
        ' message that ends in "%".
        recv_data = "111:NETIMPRESS Time Out 01" & Chr(&H25)
        Dummy_Cmd_Flag = False
        Dummy_Recv = False
        Remote.Timer1.Enabled = False
        over_min = timer1_loop
        Remote.Timer1.Interval = timer1_tmp
    End Function

    ''' <summary>
    ''' Returns the text after the last backslash (or "/" under Mono): "C:\a\b.txt" gives "b.txt". Inputs shorter than 4
    ''' characters, without a backslash, or ending in one give "". The Short index overflows past
    ''' 32767 characters, which lands in the error handler and also gives "".
    ''' </summary>
    Public Function get_file_name(ByRef strPath As String) As String
        Const PATH As String = "\"
        Dim i As Short

        On Error GoTo ERROR_get_file_name

        get_file_name = ""

        If Len(strPath) < 4 Then
            Exit Function
        End If

        If InStr(strPath, PATH) = 0 And InStr(strPath, IO.Path.DirectorySeparatorChar) = 0 Then
            Exit Function
        End If

        For i = Len(strPath) To 1 Step -1
            If Mid(strPath, i, 1) = PATH Or Mid(strPath, i, 1) = IO.Path.DirectorySeparatorChar Then
                get_file_name = Microsoft.VisualBasic.Right(strPath, Len(strPath) - i)
                Exit Function
            End If
        Next

        Exit Function

ERROR_get_file_name:
        get_file_name = ""

    End Function

    ''' <summary>
    ''' Drops the first two characters, expected to be a prefix such as "&amp;H", and parses the
    ''' rest as hex: "&amp;H1F" gives 31. Base-16 parsing takes up to eight digits as a 32-bit
    ''' pattern, so "&amp;HFFFFFFFF" gives -1. More digits or non-hex characters throw, and input
    ''' shorter than two characters makes Mid throw.
    ''' </summary>
    Public Function CInt32(ByVal hex As String) As Integer

        Dim str As String
        Dim Length As Integer

        Length = hex.Length
        str = Mid(hex, 3, Length - 2)

        Dim l As Integer

        Try
            l = Convert.ToInt32(str, 16)
        Catch ex As Exception
            Throw ex
        End Try

        Return l

    End Function

    ''' <summary>
    ''' Same prefix stripping as CInt32 but unsigned: "&amp;HFFFFFFFF" gives 4294967295, and a value
    ''' needing nine or more significant digits throws an overflow.
    ''' </summary>
    Public Function CUInt32(ByVal hex As String) As UInteger

        Dim str As String
        Dim Length As Integer

        Length = hex.Length
        str = Mid(hex, 3, Length - 2)

        Dim l As UInteger

        Try
            l = Convert.ToUInt32(str, 16)
        Catch ex As Exception
            Throw ex
        End Try

        Return l

    End Function

    Public Function CInt64(ByVal hex As String) As Long

        Dim str As String
        Dim Length As Integer

        '-------------------------------
        Length = hex.Length
        ' "&H180000" leaves "180000", which parses to 1572864.
        str = Mid(hex, 3, Length - 2)

        Dim l As Long

        ' An empty value returns 0. Other values parse as
        ' unsigned and throw if above 7FFFFFFFFFFFFFFF when stored in Long.
        If str.Length = 0 Then
            Return 0
        End If

        Try
            l = Convert.ToUInt64(str, 16)
        Catch ex As Exception
            Throw ex
        End Try

        Return l

    End Function

    ''' <summary>
    ''' Returns the per-user copy of fname under the local application data folder named after the
    ''' assembly. If that copy is missing, it is first copied from App.DirectoryPath; a failed copy,
    ''' for example from a missing source, returns "". An existing copy is returned as is and is
    ''' never refreshed from the install directory.
    ''' </summary>
    Public Function GetIniFilePath(ByVal fname As String) As String

        Dim strAppRoamDirPath As String
        Dim strIniFilePath As String
        Dim strTempFilePath As String

        strIniFilePath = ""

        ' アプリ用フォルダパス取得（ない場合は作成）
        strAppRoamDirPath = Module1.GetAppFolderPath(Module1.App.AssemblyName)

        If strAppRoamDirPath <> "" Then

            ' アプリ用 INI ファイルパス取得（ない場合はコピー）
            strIniFilePath = strAppRoamDirPath & "\" & fname

            If Not IO.File.Exists(strIniFilePath) Then

                Try

                    strTempFilePath = Module1.App.DirectoryPath & "\" & fname

                    IO.File.Copy(strTempFilePath, strIniFilePath)

                Catch ex As Exception

                    ' 上書きコピーされることをとりあえず無視
                    strIniFilePath = ""

                End Try

            End If

        End If

        GetIniFilePath = strIniFilePath

    End Function

    ' Temporary フォルダパス取得（なければ作成）
    Public Function GetTempPath() As String

        ' Returns the "Temp" subfolder of the per-user application folder, creating it on demand;
        ' it returns "" if either folder cannot be created.
        Dim strAppRoamDirPath As String
        Dim strTempFolderPath As String

        strTempFolderPath = ""

        ' アプリ用フォルダパス取得（ない場合は作成）
        strAppRoamDirPath = Module1.GetAppFolderPath(Module1.App.AssemblyName)

        If strAppRoamDirPath <> "" Then

            ' Temporary フォルダパス
            strTempFolderPath = strAppRoamDirPath & "\" & "Temp"

            If Not IO.Directory.Exists(strTempFolderPath) Then

                Try

                    IO.Directory.CreateDirectory(strTempFolderPath)

                Catch ex As Exception

                    strTempFolderPath = ""

                End Try

            End If

        End If

        GetTempPath = strTempFolderPath

    End Function

    ' アプリ用 ファイルパス取得（ない場合は作成）
    Function GetAppFolderPath(ByVal name As String) As String
        ' ローカルアプリケーション
        Dim localPath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        ' The result is LocalApplicationData, then "\", then name. A CreateDirectory failure
        ' returns "", which GetIniFilePath and GetTempPath treat as no folder available.
        Dim appFolderPath As String

        appFolderPath = localPath & "\" & name

        ' ファイルがなければここで作成する
        If Not IO.Directory.Exists(appFolderPath) Then
            Try
                IO.Directory.CreateDirectory(appFolderPath)
            Catch ex As Exception
                appFolderPath = ""
            End Try
        End If

        Return appFolderPath
    End Function

    Public Sub Dump(ByRef data() As Byte)
        Dim ii As Integer, num As Integer
        Dim counter As Integer
        Dim dumpstr As String

        counter = 0

        num = data.Length
        dumpstr = ""

        For ii = 0 To num - 1
            ' Hex gives one or two digits; prefixing "00" and keeping the right two turns 10 into
            ' "0A".
            dumpstr = dumpstr & Microsoft.VisualBasic.Right("00" & Hex(data(ii)), 2)
            If counter = 15 Then
                counter = 0
                dumpstr = ""
            Else
                dumpstr = dumpstr & " "
                counter = counter + 1
            End If
        Next ii

        If counter > 0 Then
        End If

    End Sub

    ''' <summary>
    ''' Turns a string of hex digit pairs into characters, skipping zero bytes: "41420043" gives
    ''' "ABC". An odd length, or any pair that is not valid hex, gives "" and drops the characters
    ''' already built.
    ''' </summary>
    Function AsciiToString(ByVal strAscii As String) As String
        ' 引数 strAscii にはスペースを含まない16進数値文字列を指定
        Dim i As Integer
        Dim j As Integer
        Dim newStr As String

        newStr = ""

        ' 文字数カウント、奇数の場合は Asciiコードとして不正なので即返す
        If (strAscii.Length Mod 2) = 0 Then
            Try
                For i = 0 To strAscii.Length - 1 Step 2
                    j = Int32.Parse(strAscii.Substring(i, 2), Globalization.NumberStyles.AllowHexSpecifier)

                    If (j <> 0) Then
                        newStr &= Chr(j)
                    End If
                Next

            Catch ex As Exception
                newStr = ""
            End Try
        Else
            newStr = ""
        End If

        Return newStr
    End Function

    'Memory View 専用
    Public Function funcRomAreaAddrUpdate(ByVal strFirstAddr As String, ByVal strLastAddr As String) As Boolean
        ' Recomputes MAX_adr from the target buffer size in M_ParaChr and the first address, then
        ' records both given addresses. With the code as written it returns True on every call.
        Dim bRet As Boolean
        Dim lLastAddr As Long

        bRet = False

        bRet = True


        If bRet = True Then
            ' MAX_adr is buffer size plus first address, kept to the low 8 hex digits: size
            ' "100000" and first "00080000" give "00180000". An empty size
            ' counts as 0 here, as CInt64 returns 0 for that.
            lLastAddr = CInt64("&H" & M_ParaChr.s_tgt_buf_size) + CInt64("&H" & strFirstAddr)

            MAX_adr = Microsoft.VisualBasic.Right("00000000" & Hex(lLastAddr), 8)

            ' The addresses are stored exactly as passed; strLastAddr plays no part in computing
            ' MAX_adr.
            G_First_Address = strFirstAddr
            G_Last_Address = strLastAddr

            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True when the file can be opened for binary read while denying other writers. It
    ''' returns False on any failure, including a missing file or a sharing conflict with another
    ''' open. It uses file number 1, which must not already be open, and closes it again at once.
    ''' </summary>
    Function FileOpenCheck(ByVal filename As String) As Boolean
        Dim ret As Boolean

        ret = True

        Try
            FileOpen(1, filename, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
            FileClose(1)
        Catch ex As Exception

            ' ファイルが存在しない場合にも発生
            If TypeOf ex Is FileNotFoundException Then
            End If

            ret = False
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Checks a save target by deleting it. A missing file gives True, and an existing file is
    ''' deleted and gives True. A delete that fails, such as for a file held open elsewhere, gives
    ''' False. Callers therefore lose the old file before writing the new one.
    ''' </summary>
    Public Function FileSave_OpenCheck(ByVal filename As String) As Boolean

        ' 指定ファイルが存在しない場合、保存先に問題はないので True 返し
        Dim ret As Boolean = True

        Try
            If System.IO.File.Exists(filename) = False Then
                ret = True
                GoTo original
            End If
        Catch ex As Exception
        End Try

        Try

            System.IO.File.Delete(filename)

        Catch ex As Exception

            'ダイアログ表示中にファイルを開いていればエラー
            ret = False

        End Try

original:
        Return ret

    End Function

End Module

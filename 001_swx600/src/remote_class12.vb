''' <summary>
''' The automation engine that swx600_Com.remote_class13 creates in its own AppDomain and calls
''' through a proxy. New starts the program as Main's automation branch does (the forms on their
''' own STA thread, Remote hidden); each job then runs on that thread through Remote.Invoke with
''' command_mode at the job's FUNC code, so that errors land in command_err instead of a box, and
''' the member returns when the job has ended.
''' </summary>
Public Class remote_class12
    Inherits MarshalByRefObject

    Public Sub New()
        MyBase.New()
        ' sApp.New always starts in standalone mode; the automation start is chosen here.
        App.StartMode = vbSModeAutomation
        Main()
    End Sub

    ''' <summary>
    ''' The engine lives as long as the caller's remote_class13 holds it, not for the remoting
    ''' lease's default few minutes.
    ''' </summary>
    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function

    ' Runs one step on the forms' thread and waits for it.
    Private Sub Run(ByVal job As MethodInvoker)
        Remote.Invoke(job)
    End Sub

    ' A job: command_mode at its FUNC code while body runs on the forms' thread. True when it left
    ' no error.
    Private Function Job(ByVal code As Short, ByVal body As MethodInvoker) As Boolean
        Run(Sub()
                command_err = ""
                command_mode = code
                body()
                command_mode = 0
            End Sub)
        Return command_err = ""
    End Function

    ' An asynchronous job keeps EVENT_STATUS at busy until its _END or Timeout path has run on the
    ' forms' thread.
    Private Sub WaitEnd(ByVal busy As Short)
        Do While EVENT_STATUS = busy
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ' A job whose program code is not there: the program's own text for a command it cannot run.
    Private Function Unsupported() As Boolean
        command_err = "999:Unsupported Command."
        Return False
    End Function

    Public Sub FormClose()
        Run(Sub() Remote.FormClose())
    End Sub

    Public Sub thread_abort()
        threadA.Abort()
        threadA.Join()
    End Sub

    Public Function GetAppText() As String
        Return App.Text
    End Function

    Public Sub SetAppText(ByVal str As String)
        App.Text = str
    End Sub

    ''' <summary>
    ''' The engine's side of remote_class13.GetInfo (which answers 12 itself), in its layout: the
    ''' program's assembly and the folder the installer recorded, for every number.
    ''' </summary>
    Public Function GetInfo(ByVal No As Integer) As String
        Dim assm As System.Reflection.Assembly = GetType(remote_class12).Assembly
        Dim aName As System.Reflection.AssemblyName = assm.GetName()
        Dim str_temp As String = ""

        str_temp = str_temp & "Location" & vbTab & "= " & assm.Location & " " & vbCrLf
        str_temp = str_temp & "Name" & vbTab & vbTab & "= " & aName.Name & " " & vbCrLf
        str_temp = str_temp & "FullName" & vbTab & "= " & aName.FullName & " " & vbCrLf
        str_temp = str_temp & "Version" & vbTab & vbTab & "= " & aName.Version.ToString & " " & vbCrLf
        str_temp = str_temp & "CurrentDir" & vbTab & "= " & System.IO.Directory.GetCurrentDirectory() & vbCrLf
        str_temp = str_temp & "ExePath" & vbTab & vbTab & "= " & App.DirectoryPath
        Return str_temp
    End Function

    ' FUNC 98: Check_YSM_main (U098).
    Public Function check_ysm_swx610() As Boolean
        Return Job(&H98, Sub() Remote.Check_YSM_main())
    End Function

    ' FUNC 93: formCheck_Sum's query without showing the dialog; command_sum holds the device's sum.
    Public Function request_sum_swx610(ByRef sum As Integer) As Boolean
        Dim ok As Boolean = Job(&H93, Sub()
                                          Check_Sum = New formCheck_Sum
                                          Check_Sum.Check_Sum_Shown(Nothing, Nothing)
                                      End Sub)
        sum = command_sum
        Return ok
    End Function

    ' FUNC 1: formBlock's OK with the range and the byte typed in.
    Public Function block_store_swx610(ByVal block_first As Integer, ByVal block_last As Integer, ByVal block_data As Integer) As Boolean
        Return Job(1, Sub()
                          Block = New formBlock
                          Block.FUNC1_FAD.Text = Hex(block_first)
                          Block.FUNC1_LAD.Text = Hex(block_last)
                          Block.FUNC1_DT.Text = Hex(block_data)
                          Block.OK_Click(Nothing, Nothing)
                      End Sub)
    End Function

    ' FUNC 2: FUNC_2_Click, which takes mode 2 without asking and waits for the reply itself.
    Public Function START_buffer_clear_swx610() As Boolean
        Return Job(2, Sub() Remote.FUNC_2_Click(Nothing, Nothing))
    End Function

    ' FUNC F1: formD_File's Load, which takes the file name from command_str in command mode.
    Public Function file_load_swx610(ByVal data As String) As Boolean
        Return Job(&HF1, Sub()
                             command_str = data
                             D_File = New formD_File
                             D_File.D_Load_Click(Nothing, Nothing)
                         End Sub)
    End Function

    ' FUNC F3: formD_File's Delete; mode 243 sends the confirmation and waits for the reply.
    Public Function START_file_purge_swx610(ByVal data As String) As Boolean
        Return Job(&HF3, Sub()
                             command_str = data
                             D_File = New formD_File
                             D_File.D_Purge_Click(Nothing, Nothing)
                         End Sub)
    End Function

    Public Function file_select_swx610(ByVal data As String) As Boolean
        Return Unsupported()
    End Function

    ' FUNC F7: All_Delete_Click, which takes mode F7 without asking.
    Public Function file_all_purge_swx610() As Boolean
        Return Job(&HF7, Sub() Remote.All_Delete_Click(Nothing, Nothing))
    End Function

    ' FUNC 41: the object file data into the buffer, as FUNC41_EXECUTE chooses (".BIN" binary,
    ' U047; else the HEX or S-record text, U041), started without waiting; Pro_(bin_)Send_End or
    ' its Timeout ends in File.FUNC41_EXECUTE_END, which frees EVENT_STATUS 21 / 22.
    Public Function START_file_download_swx610(ByVal data As String) As Boolean
        Dim busy As Short = 22
        If UCase(Microsoft.VisualBasic.Right(data, 4)) = ".BIN" Then busy = 21
        Run(Sub()
                Dim data2 As Short = 0
                command_err = ""
                command_mode = &H41
                EVENT_STATUS = busy
                ' As FUNC41_EXECUTE: ESC first ends what the device still takes as data.
                If Remote.Reset_ESC() = 0 Then
                    command_err = "111:NETIMPRESS Time Out 01"
                    File.FUNC41_EXECUTE_END()
                ElseIf busy = 21 Then
                    If Remote.Pro_bin_Send_start(data, data2) <> 1 Then File.FUNC41_EXECUTE_END()
                Else
                    If Remote.Pro_Send_start(data) <> 1 Then File.FUNC41_EXECUTE_END()
                End If
            End Sub)
        WaitEnd(busy)
        Run(Sub() command_mode = 0)
        Return command_err = ""
    End Function

    ' FUNC 42: the buffer's I/O area into the PC file data (formFile.FUNC42_EXECUTE).
    Public Function file_upload_swx610(ByVal data As String) As Boolean
        Return Job(&H42, Sub()
                             File_ACT = "FUNC 42"
                             File = New formFile
                             File.Text1.Text = System.IO.Path.GetFileName(data)
                             File.Text3.Text = System.IO.Path.GetDirectoryName(data) & "\"
                             func42_file = System.IO.Path.GetDirectoryName(data)
                             File.FUNC42_EXECUTE()
                         End Sub)
    End Function

    ' FUNC 43 as the program loads a file (formFile.FUNC43_EXECUTE2: File_bin_Send_start, whose
    ' modes 323 and 1488 send U049 to the current module and U4D2 to the root), started without
    ' waiting; File_bin_Send_end or its Timeout ends in FUNC43_EXECUTE_END, which frees
    ' EVENT_STATUS 61.
    Private Function File_Load(ByVal code As Short, ByVal root As Boolean, ByVal data As String) As Boolean
        Run(Sub()
                command_err = ""
                command_mode = code
                Ex_exec_flg = root
                File_ACT = "FUNC 43"
                func43_file = data
                File.FUNC43_EXECUTE2()
            End Sub)
        WaitEnd(61)
        Run(Sub()
                Ex_exec_flg = False
                command_mode = 0
            End Sub)
        Return command_err = ""
    End Function

    Public Function START_dosfile_download_swx610(ByVal data As String) As Boolean
        Return File_Load(323, False, data)
    End Function

    ' FUNC 44: the module's file named like data into the PC file data (formNETIMPRESSFile, U04A;
    ' in command mode it takes the path from command_str).
    Public Function dosfile_upload_swx610(ByVal data As String) As Boolean
        Return Job(&H44, Sub()
                             File_ACT = "FUNC 44"
                             Ex_exec_flg = False
                             command_str = data
                             NETIMPRESSFile = New formNETIMPRESSFile
                             NETIMPRESSFile.File_RW_Click(Nothing, Nothing)
                         End Sub)
    End Function

    ' FUNC 45: the control module file data into the device (formFile.FUNC45_EXECUTE: Cm_Send
    ' U045, Cm_Bin_Send U046 for ".BIN"), which reconnects afterwards.
    Public Function control_module_download_swx610(ByVal data As String) As Boolean
        Return Job(&H45, Sub()
                             File_ACT = "FUNC 45"
                             File = New formFile
                             File.Text1.Text = System.IO.Path.GetFileName(data)
                             File.Text3.Text = System.IO.Path.GetDirectoryName(data) & "\"
                             func45_file = System.IO.Path.GetDirectoryName(data)
                             File.FUNC45_EXECUTE()
                             File_ACT = ""
                         End Sub)
    End Function

    ' FUNC 61: the .prm file data into the device, as FUNC_61_Click does with the chosen file.
    Public Function parameter_download_swx610(ByVal data As String) As Boolean
        Return Job(&H61, Sub()
                             File_ACT = "FUNC 61"
                             File.Text1.Text = System.IO.Path.GetFileName(data)
                             func61_file = System.IO.Path.GetDirectoryName(data)
                             If File.FUNC61_EXECUTE() = 1 Then
                                 File_ACT = ""
                                 iEDIT = 0
                             End If
                         End Sub)
    End Function

    ' COMM_TEST_GO with Para_Rcv for this once (Main's automation start leaves it to the NAK dump):
    ' the device's status and parameter block are read and shown. 1 when connected.
    Private Function Read_Block() As Short
        Dim rcv_flag As Boolean = Para_Rcv_Flag
        Para_Rcv_Flag = True
        Read_Block = Remote.COMM_TEST_GO()
        Para_Rcv_Flag = rcv_flag
    End Function

    ' FUNC 62: the device's parameter block, read (mode 98 shows no box), into the .prm file data
    ' as ParameterSave writes it.
    Public Function parameter_upload_swx610(ByVal data As String) As Boolean
        Return Job(&H62, Sub()
                             File_ACT = "FUNC 62"
                             If Read_Block() = 1 Then
                                 File.Text1.Text = System.IO.Path.GetFileName(data)
                                 func62_file = System.IO.Path.GetDirectoryName(data)
                                 If File.HD_To_Save() = 1 Then
                                     File_ACT = ""
                                     iEDIT = 0
                                 End If
                             End If
                         End Sub)
    End Function

    ' formDEV_FUNC with Dev_mode mode, its dialog not shown; command_mode is the device command's
    ' code (VC, V9, VD, ...), outside 30-35, so Func_Exec hands the reply to Dev_End (EVENT_STATUS
    ' 11), which, or Dev_Timeout, sets 12 for this caller.
    Private Function Device_Function(ByVal mode As Short, ByVal code As Short) As Boolean
        Run(Sub()
                command_err = ""
                command_mode = code
                Remote.Dev_mode = mode
                DEV_FUNC = New formDEV_FUNC
                DEV_FUNC.DEV_FUNC_Shown(Nothing, Nothing)
            End Sub)
        WaitEnd(11)
        Run(Sub() command_mode = 0)
        Return command_err = ""
    End Function

    Public Function START_device_erase_swx610() As Boolean
        Return Device_Function(3, &HC)
    End Function

    Public Function START_program_swx610() As Boolean
        Return Device_Function(6, &HD)
    End Function

    Public Function START_read_swx610() As Boolean
        Return Device_Function(4, &HE)
    End Function

    Public Function START_epr_swx610() As Boolean
        Return Device_Function(1, &HF)
    End Function

    Public Function START_copy_swx610() As Boolean
        Return Device_Function(2, &H8)
    End Function

    Public Function START_blank_swx610() As Boolean
        Return Device_Function(5, &H9)
    End Function

    ' The communication test on address:port (the port box holds hex); mode 40 shows no
    ' "Connected" box. The status is read as the window's connect reads it (lists and tree).
    Public Function com_check_swx610(ByVal com_port As Integer, ByVal com_address As String) As Boolean
        Return Job(&H28, Sub()
                             Remote.cmbAddress.Text = com_address
                             Remote.cmbPort.Text = Hex(com_port)
                             Read_Block()
                         End Sub)
    End Function

    ' The last job's error text; every member returns when its job has ended.
    Public Function status_swx610(ByRef data As String) As Boolean
        data = command_err
        Return command_err = ""
    End Function

    ' The universal command V00 in mode 255, which waits for the reply itself.
    Public Function univ_cmd_swx610(ByVal cmd_file As String, ByVal res_file As String) As Boolean
        Return Job(255, Sub()
                            UNIV_opt1 = ""
                            UNIV_opt2 = ""
                            Remote.univ_cmd_exec(cmd_file, res_file, UNIV_opt1, UNIV_opt2, 0)
                        End Sub)
    End Function

    Public Function START_univ_cmd_swx610(ByVal cmd_file As String, ByVal res_file As String) As Boolean
        Return univ_cmd_swx610(cmd_file, res_file)
    End Function

    ' Modules: formFUNC123's OK with Ex_exec_flg, as the update handlers use it; mode B0 makes the
    ' select wait for its reply.
    Private Function Module_Job(ByVal code As Short, ByVal mode As String, ByVal data As String) As Boolean
        Return Job(code, Sub()
                             Ex_exec_flg = True
                             FUNC123.filename.Text = data
                             FUNC123.MODE.Text = mode
                             FUNC123.FL_OK_Click(Nothing, New System.EventArgs())
                             Ex_exec_flg = False
                         End Sub)
    End Function

    Public Function START_select_module_swx610(ByVal data As String) As Boolean
        Return Module_Job(&HB0, "Select", data)
    End Function

    Public Function create_module_swx610(ByVal data As String) As Boolean
        Return Module_Job(&HB1, "Create", data)
    End Function

    Public Function delete_module_swx610(ByVal data As String) As Boolean
        Return Module_Job(&HB2, "Delete", data)
    End Function

    Public Function copy_module_swx610(ByVal data As String) As Boolean
        Return Module_Job(&HB3, "Copy", data)
    End Function

    Public Function START_ctrl_dosfile_download_swx610(ByVal data As String) As Boolean
        Return File_Load(1488, True, data)
    End Function

    ' FUNC 4D3: the root file named like data into the PC file data (formNETIMPRESSFile, U4D3).
    Public Function ctrl_dosfile_upload_swx610(ByVal data As String) As Boolean
        Return Job(&H4D3, Sub()
                              File_ACT = "FUNC 44"
                              Ex_exec_flg = True
                              command_str = data
                              NETIMPRESSFile = New formNETIMPRESSFile
                              NETIMPRESSFile.File_RW_Click(Nothing, Nothing)
                              Ex_exec_flg = False
                          End Sub)
    End Function

    ' FUNC F8: the root file data purged, as the update handlers purge their file.
    Public Function ctrl_file_purge_swx610(ByVal data As String) As Boolean
        Return Module_Job(&HF8, "Purge", UCase(data))
    End Function

    ' FUNC F9: R_all_del_Click, which takes mode F9 without asking.
    Public Function ctrl_file_all_purge_swx610() As Boolean
        Return Job(&HF9, Sub() Remote.R_all_del_Click(Nothing, Nothing))
    End Function

    ' FUNC BC: formYMN_exec's OK with the name in command_str (U0BC).
    Public Function ymn_set_swx610(ByVal data As String) As Boolean
        Return Job(&HBC, Sub()
                             command_str = data
                             YMN_exec = New formYMN_exec
                             YMN_exec.Text = "File Name"
                             YMN_exec.OK_Click(Nothing, Nothing)
                         End Sub)
    End Function

    ' FUNC BD: the set, then ymn_exec (U0BD), as the dialog's OK does for the user.
    Public Function ymn_exec_swx610(ByVal data As String) As Boolean
        Return Job(&HBD, Sub()
                             command_str = data
                             YMN_exec = New formYMN_exec
                             YMN_exec.Text = "File Name"
                             YMN_exec.OK_Click(Nothing, Nothing)
                             If command_err = "" Then YMN_exec.ymn_exec()
                         End Sub)
    End Function

    ' The version tab's three values as the device reports them: hardware, control module (from
    ' the parameter block) and software.
    Public Function get_ver_swx610(ByRef impress_ver As String, ByRef module_ver As String, ByRef soft_ver As String) As Boolean
        Dim hard As String = "", modv As String = "", soft As String = ""
        Dim ok As Boolean = Job(&H28, Sub()
                                          If Read_Block() = 1 Then
                                              hard = Str(Val(Microsoft.VisualBasic.Left(E_ParaChr.e_hard, 2))) & "." & Microsoft.VisualBasic.Right(E_ParaChr.e_hard, 2)
                                              soft = Str(Val(Microsoft.VisualBasic.Left(E_ParaChr.e_soft, 2))) & "." & Microsoft.VisualBasic.Right(E_ParaChr.e_soft, 2)
                                              modv = Remote.ByteToMoji(M_ParaChr.s_version_no)
                                          End If
                                      End Sub)
        impress_ver = hard
        module_ver = modv
        soft_ver = soft
        Return ok
    End Function

    ' FUNC C00: com_folder_info3.
    Public Function folder_file_get_swx610(ByVal search_place As String, ByVal search_name As String, ByRef f_list As String) As Boolean
        Dim list As String = ""
        Dim ok As Boolean = Job(&HC00, Sub() com_folder_info3(search_place, search_name, list))
        f_list = list
        Return ok
    End Function

    Public Function select_module2_swx610(ByVal module_name As String) As Boolean
        Return Module_Job(&HB0, "Select", module_name)
    End Function

    ' The select waits for its reply, so its status is the last job's error text.
    Public Function select_status_swx610(ByRef data As String) As Boolean
        data = command_err
        Return command_err = ""
    End Function

    Public Function dos_area_get_swx610(ByRef size As String) As Boolean
        Return Unsupported()
    End Function

    ' FUNC FC: fold_file.SD_Format_Cmd (U0FC), which reconnects afterwards.
    Public Function control_module_format2_swx610() As Boolean
        Return Job(&HFC, Sub() SD_Format_Cmd())
    End Function

    ' The universal command V01 with two options, which the reply replaces.
    Public Function univ_cmd2_swx610(ByVal cmd_file As String, ByVal res_file As String, ByRef arg1 As String, ByRef arg2 As String) As Boolean
        Dim opt1 As String = arg1, opt2 As String = arg2
        Dim ok As Boolean = Job(255, Sub()
                                         UNIV_opt1 = opt1
                                         UNIV_opt2 = opt2
                                         Remote.univ_cmd_exec(cmd_file, res_file, UNIV_opt1, UNIV_opt2, 1)
                                     End Sub)
        arg1 = UNIV_opt1
        arg2 = UNIV_opt2
        Return ok
    End Function

    ' The reply of the last asynchronous command (Command_Send3_End).
    Public Function END_status_swx610(ByRef data As String) As Boolean
        data = Command_Send3_End_Data
        Return command_err = ""
    End Function

    Public Function univ_cmd2_status_swx610(ByRef data As String, ByRef arg1 As String, ByRef arg2 As String) As Boolean
        data = command_err
        arg1 = UNIV_opt1
        arg2 = UNIV_opt2
        Return command_err = ""
    End Function

    ' The universal command files of the PC (V02), new_univ_cmd_exec; it waits for each reply
    ' while EVENT_STATUS is not 91.
    Public Function new_univ_cmd_swx610(ByVal cmd_file As String, ByVal res_file As String) As Boolean
        Return Job(255, Sub() Remote.new_univ_cmd_exec(cmd_file, res_file))
    End Function

    ' FUNC B7: the YIM folder folderpath into the device (formFile.FUNCB7_EXECUTE2, 1 = done).
    Public Function YIM_folder_load_swx610(ByVal folderpath As String) As Boolean
        Dim ret As Short
        Dim ok As Boolean = Job(&HB7, Sub()
                                          File_ACT = "FUNC B7"
                                          funcB7_folder = folderpath
                                          ret = File.FUNCB7_EXECUTE2()
                                      End Sub)
        Return ok And ret = 1
    End Function

    ' FUNC B8: the YIM folder foldername into savepath (formNETIMPRESSFile's FB8_Execute takes
    ' both from command_str and command_str2).
    Public Function YIM_folder_save_swx610(ByVal foldername As String, ByVal savepath As String) As Boolean
        Return Job(&HB8, Sub()
                             File_ACT = "FUNC B8"
                             command_str = foldername
                             command_str2 = savepath
                             NETIMPRESSFile = New formNETIMPRESSFile
                             NETIMPRESSFile.File_RW_Click(Nothing, Nothing)
                         End Sub)
    End Function

    ' FUNC AF: cmdAddLicence_Click with the file in command_str.
    Public Function add_license_swx610(ByVal filepath As String) As Boolean
        Return Job(&HAF, Sub()
                             command_str = filepath
                             Remote.cmdAddLicence_Click(Nothing, Nothing)
                         End Sub)
    End Function

    ' FUNC 9B: cmdReadLicence_Click, which leaves the list in command_str.
    Public Function read_license_swx610(ByRef licence As String) As Boolean
        Dim ok As Boolean = Job(&H9B, Sub()
                                          command_str = ""
                                          Remote.cmdReadLicence_Click(Nothing, Nothing)
                                      End Sub)
        licence = command_str
        Return ok
    End Function

    ' The current module, its version, the MP name and code and the current file, as the status
    ' read shows them (C_module, Label29, MP_NM, CNT_CD, C_file).
    Public Function get_currentyim_info_swx610(ByRef cm_name As String, ByRef cm_ver As String, ByRef mp_name As String, ByRef prm_ver As String, ByRef current_file As String) As Boolean
        Dim info() As String = {"", "", "", "", ""}
        Dim ok As Boolean = Job(&H28, Sub()
                                          If Read_Block() = 1 Then info = New String() {Remote.Get_Cmodule(), Remote.Label29.Text, Remote.MP_NM.Text, Remote.CNT_CD.Text, Remote.C_file.Text}
                                      End Sub)
        cm_name = info(0)
        cm_ver = info(1)
        mp_name = info(2)
        prm_ver = info(3)
        current_file = info(4)
        Return ok
    End Function

    ' FUNC AE: SD_Serial returns "" and leaves the number in SerialNo, or returns the error text.
    Public Function get_sd_serial_swx610(ByRef serial_no As String) As Boolean
        Dim ok As Boolean = Job(&HAE, Sub() command_err = Remote.SD_Serial())
        serial_no = SerialNo
        Return ok
    End Function

    ' FUNC CA2: formTime.Set_Time (the writer time) from "yyyy/MM/dd hh:mm".
    Public Function set_programmer_time_swx610(ByVal programmer_time As String) As Boolean
        Return Job(&HCA2, Sub()
                              SystemTime = False
                              frmTime.Set_Time(Mid(programmer_time, 1, 4), Mid(programmer_time, 6, 2), Mid(programmer_time, 9, 2), Mid(programmer_time, 12, 2), Mid(programmer_time, 15, 2))
                          End Sub)
    End Function

    ' FUNC CA0 / CD0: the setting written (mode 1) by the dialogs' own routine.
    Public Function set_log_parameter_swx610(ByVal lngdata As Integer) As Boolean
        Return Job(&HCA0, Sub() frmLogSetting.FCA0_Exec(1, lngdata))
    End Function

    Public Function set_probe_select_swx610(ByVal lngdata As Integer) As Boolean
        Return Job(&HCD0, Sub() frmProbeSelect.FCD0_Exec(1, lngdata))
    End Function

    ' FUNC CA4: the log file named like filepath into filepath (formNETIMPRESSFile, UCA4).
    Public Function logfile_upload_swx610(ByVal filepath As String) As Boolean
        Return Job(&HCA4, Sub()
                              File_ACT = "FUNC CA4"
                              command_str = filepath
                              NETIMPRESSFile = New formNETIMPRESSFile
                              NETIMPRESSFile.File_RW_Click(Nothing, Nothing)
                          End Sub)
    End Function

    ' Every log file into the folder filepath (formNETIMPRESSFile.Save_AllLogFiles).
    Public Function logfile_allupload_swx610(ByVal filepath As String) As Boolean
        Return Job(&HCA4, Sub()
                              File_ACT = "SAVE ALL LOG"
                              command_str = filepath
                              NETIMPRESSFile = New formNETIMPRESSFile
                              NETIMPRESSFile.File_RW_Click(Nothing, Nothing)
                          End Sub)
    End Function

    ' FUNC CA5 / CA6: one log file, or all, deleted.
    Public Function logfile_purge_swx610(ByVal logfile As String) As Boolean
        Return Job(&HCA5, Sub()
                              frmPurgeLogFile = New formPurgeLogFile
                              frmPurgeLogFile.FCA5_Exec(logfile)
                          End Sub)
    End Function

    Public Function logfile_allpurge_swx610() As Boolean
        Return Job(&HCA6, Sub() Remote.FCA6_Exec())
    End Function

    Public Function add_probe_license_swx610(ByVal filepath As String) As Boolean
        Return Unsupported()
    End Function

    Public Function read_probe_license_swx610(ByRef licence As String) As Boolean
        Return Unsupported()
    End Function

    ' FUNC AD / 101: the routines return "" and leave the number in AFX_SerialNo / ProbeSerialNo,
    ' or return the error text.
    Public Function get_hardware_serial_swx610(ByRef serial_no As String) As Boolean
        Dim ok As Boolean = Job(&HAD, Sub() command_err = Remote.Hard_Serial())
        serial_no = AFX_SerialNo
        Return ok
    End Function

    Public Function get_hardware_probe_swx610(ByRef serial_no As String) As Boolean
        Dim ok As Boolean = Job(&H101, Sub() command_err = Remote.Probe_Hard_Serial())
        serial_no = ProbeSerialNo
        Return ok
    End Function

    ' FUNC BE as the PLD update below: cmdFirmUpdate_Click shares its routine (Update_Execute).
    Public Function netimpress_firmware_update_swx610(ByRef filepath As String) As Boolean
        Dim path As String = filepath
        Return Job(&HBE, Sub()
                             command_str = path
                             Remote.cmdFirmUpdate_Click(Nothing, Nothing)
                         End Sub)
    End Function

    ' FUNC BE: cmdPldUpdate_Click takes mode 190 with the file in command_str.
    Public Function netimpress_pld_update_swx610(ByRef filepath As String) As Boolean
        Dim path As String = filepath
        Return Job(&HBE, Sub()
                             command_str = path
                             Remote.cmdPldUpdate_Click(Nothing, Nothing)
                         End Sub)
    End Function

    ' FUNC 102: the display (backlight) setting written by F102_Exec.
    Public Function Display_Type_swx610(ByVal data As String) As Boolean
        Return Job(&H102, Sub() Remote.F102_Exec(1, CInt(Val(data))))
    End Function

    ' The writer time (FUNC CA2's) as formTime's Get_WriterTime works it out from the status read,
    ' in set_programmer_time's form ("yyyy/MM/dd hh:mm").
    Public Function Get_Programmer_Time_swx610(ByRef programmer_time As String) As Boolean
        Dim time As String = ""
        Dim ok As Boolean = Job(&HCA2, Sub()
                                           Dim y, mo, d, h, mi As Short
                                           If Read_Block() = 1 Then
                                               If frmTime.Get_WriterTime(y, mo, d, h, mi) Then
                                                   time = New Date(y, mo, d, h, mi, 0).ToString("yyyy/MM/dd HH:mm", Globalization.CultureInfo.InvariantCulture)
                                               Else
                                                   command_err = "129:Writer Time Error!"
                                               End If
                                           End If
                                       End Sub)
        programmer_time = time
        Return ok
    End Function

    Public Function get_Subsystemver_swx610(ByRef Subsystemver As String) As Boolean
        Return Unsupported()
    End Function

    ' FUNC CA2: formTime.fSet_Time (the writer time) from "yyyy/MM/dd hh:mm:ss".
    Public Function fset_programmer_time_swx610(ByVal fprogrammer_time As String) As Boolean
        Return Job(&HCA2, Sub()
                              SystemTime = False
                              frmTime.fSet_Time(Mid(fprogrammer_time, 1, 4), Mid(fprogrammer_time, 6, 2), Mid(fprogrammer_time, 9, 2), Mid(fprogrammer_time, 12, 2), Mid(fprogrammer_time, 15, 2), Mid(fprogrammer_time, 18, 2))
                          End Sub)
    End Function

    ' FUNC CF2 / CF3: frmSerialSet's length check and own write for cmd ("CF2" the hardware number,
    ' else the SD's).
    Public Function Set_SerialNumber_swx610(ByVal cmd As String, ByVal serial_no As String) As Boolean
        Dim code As Short = &HCF3
        If cmd = "CF2" Then code = &HCF2
        Return Job(code, Sub()
                             Dim formSerial As New frmSerialSet(cmd)
                             If Len(serial_no) <> 10 Then
                                 command_err = "Serial Number Length Error."
                             Else
                                 formSerial.SetSerialNumber_CFx(serial_no)
                             End If
                         End Sub)
    End Function

    ' FUNC 120: cmdProbeUpdate_Click takes mode 1232 with the file in command_str.
    Public Function netimpress_phx_update_swx610(ByRef filepath As String) As Boolean
        Dim path As String = filepath
        Return Job(1232, Sub()
                             command_str = path
                             Remote.cmdProbeUpdate_Click(Nothing, Nothing)
                         End Sub)
    End Function

    ' FUNC 206 / 205: formDIOControl's own routines.
    Public Function DIO_Set_Outport_Level_Exec_swx610(ByVal port_num As String, ByVal port_level As String) As Boolean
        Return Job(&H206, Sub() frmDIOControl.DIO_Set_Outport_Level_Exec(CInt(port_num), CInt(port_level)))
    End Function

    Public Function DIO_Get_Inport_Level_Exec_swx610(ByVal port_num As String, ByRef port_level As String) As Boolean
        Dim level As String = ""
        Dim ok As Boolean = Job(&H205, Sub() frmDIOControl.DIO_Get_Inport_Level_Exec(port_num, level))
        port_level = level
        Return ok
    End Function

    ' FUNC 130: the TCK delay; F130_Exec returns it, or a "nnn:text" error or "" as the TCK button
    ' takes them.
    Public Function Func130_Exec_swx610(ByRef newvalue As String) As Boolean
        Dim value As String = ""
        Dim ok As Boolean = Job(&H130, Sub()
                                           value = Remote.F130_Exec()
                                           If value = "" Then
                                               command_err = tout_err_msg
                                           ElseIf InStr(value, ":") <> 0 Then
                                               command_err = value
                                           End If
                                       End Sub)
        newvalue = value
        Return ok
    End Function

    ' FUNC 131: the TCK delay set to setval; F131_Exec returns the value taken.
    Public Function Func131_Exec_swx610(ByVal setval As Integer, ByRef newvalue As String) As Boolean
        Dim value As String = ""
        Dim ok As Boolean = Job(&H131, Sub() value = Remote.F131_Exec(setval))
        newvalue = value
        Return ok
    End Function
End Class

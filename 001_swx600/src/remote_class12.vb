''' <summary>
''' The automation engine that swx600_Com.remote_class13 creates in its own AppDomain and calls
''' through a proxy.
''' </summary>
Public Class remote_class12
    Inherits MarshalByRefObject

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub FormClose()
    End Sub

    Public Sub thread_abort()
    End Sub

    Public Function GetAppText() As String
        Return ""
    End Function

    Public Sub SetAppText(ByVal str As String)
    End Sub

    Public Function GetInfo(ByVal No As Integer) As String
        Return ""
    End Function

    Public Function check_ysm_swx610() As Boolean
        Return False
    End Function

    Public Function request_sum_swx610(ByRef sum As Integer) As Boolean
        Return False
    End Function

    Public Function block_store_swx610(ByVal block_first As Integer, ByVal block_last As Integer, ByVal block_data As Integer) As Boolean
        Return False
    End Function

    Public Function START_buffer_clear_swx610() As Boolean
        Return False
    End Function

    Public Function file_load_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function START_file_purge_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function file_select_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function file_all_purge_swx610() As Boolean
        Return False
    End Function

    Public Function START_file_download_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function file_upload_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function START_dosfile_download_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function dosfile_upload_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function control_module_download_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function parameter_download_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function parameter_upload_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function START_device_erase_swx610() As Boolean
        Return False
    End Function

    Public Function START_program_swx610() As Boolean
        Return False
    End Function

    Public Function START_read_swx610() As Boolean
        Return False
    End Function

    Public Function START_epr_swx610() As Boolean
        Return False
    End Function

    Public Function START_copy_swx610() As Boolean
        Return False
    End Function

    Public Function START_blank_swx610() As Boolean
        Return False
    End Function

    Public Function com_check_swx610(ByVal com_port As Integer, ByVal com_address As String) As Boolean
        Return False
    End Function

    Public Function status_swx610(ByRef data As String) As Boolean
        Return False
    End Function

    Public Function univ_cmd_swx610(ByVal cmd_file As String, ByVal res_file As String) As Boolean
        Return False
    End Function

    Public Function START_univ_cmd_swx610(ByVal cmd_file As String, ByVal res_file As String) As Boolean
        Return False
    End Function

    Public Function START_select_module_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function create_module_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function delete_module_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function copy_module_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function START_ctrl_dosfile_download_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function ctrl_dosfile_upload_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function ctrl_file_purge_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function ctrl_file_all_purge_swx610() As Boolean
        Return False
    End Function

    Public Function ymn_set_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function ymn_exec_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function get_ver_swx610(ByRef impress_ver As String, ByRef module_ver As String, ByRef soft_ver As String) As Boolean
        Return False
    End Function

    Public Function folder_file_get_swx610(ByVal search_place As String, ByVal search_name As String, ByRef f_list As String) As Boolean
        Return False
    End Function

    Public Function select_module2_swx610(ByVal module_name As String) As Boolean
        Return False
    End Function

    Public Function select_status_swx610(ByRef data As String) As Boolean
        Return False
    End Function

    Public Function dos_area_get_swx610(ByRef size As String) As Boolean
        Return False
    End Function

    Public Function control_module_format2_swx610() As Boolean
        Return False
    End Function

    Public Function univ_cmd2_swx610(ByVal cmd_file As String, ByVal res_file As String, ByRef arg1 As String, ByRef arg2 As String) As Boolean
        Return False
    End Function

    Public Function END_status_swx610(ByRef data As String) As Boolean
        Return False
    End Function

    Public Function univ_cmd2_status_swx610(ByRef data As String, ByRef arg1 As String, ByRef arg2 As String) As Boolean
        Return False
    End Function

    Public Function new_univ_cmd_swx610(ByVal cmd_file As String, ByVal res_file As String) As Boolean
        Return False
    End Function

    Public Function YIM_folder_load_swx610(ByVal folderpath As String) As Boolean
        Return False
    End Function

    Public Function YIM_folder_save_swx610(ByVal foldername As String, ByVal savepath As String) As Boolean
        Return False
    End Function

    Public Function add_license_swx610(ByVal filepath As String) As Boolean
        Return False
    End Function

    Public Function read_license_swx610(ByRef licence As String) As Boolean
        Return False
    End Function

    Public Function get_currentyim_info_swx610(ByRef cm_name As String, ByRef cm_ver As String, ByRef mp_name As String, ByRef prm_ver As String, ByRef current_file As String) As Boolean
        Return False
    End Function

    Public Function get_sd_serial_swx610(ByRef serial_no As String) As Boolean
        Return False
    End Function

    Public Function set_programmer_time_swx610(ByVal programmer_time As String) As Boolean
        Return False
    End Function

    Public Function set_log_parameter_swx610(ByVal lngdata As Integer) As Boolean
        Return False
    End Function

    Public Function set_probe_select_swx610(ByVal lngdata As Integer) As Boolean
        Return False
    End Function

    Public Function logfile_upload_swx610(ByVal filepath As String) As Boolean
        Return False
    End Function

    Public Function logfile_allupload_swx610(ByVal filepath As String) As Boolean
        Return False
    End Function

    Public Function logfile_purge_swx610(ByVal logfile As String) As Boolean
        Return False
    End Function

    Public Function logfile_allpurge_swx610() As Boolean
        Return False
    End Function

    Public Function add_probe_license_swx610(ByVal filepath As String) As Boolean
        Return False
    End Function

    Public Function read_probe_license_swx610(ByRef licence As String) As Boolean
        Return False
    End Function

    Public Function get_hardware_serial_swx610(ByRef serial_no As String) As Boolean
        Return False
    End Function

    Public Function get_hardware_probe_swx610(ByRef serial_no As String) As Boolean
        Return False
    End Function

    Public Function netimpress_firmware_update_swx610(ByRef filepath As String) As Boolean
        Return False
    End Function

    Public Function netimpress_pld_update_swx610(ByRef filepath As String) As Boolean
        Return False
    End Function

    Public Function Display_Type_swx610(ByVal data As String) As Boolean
        Return False
    End Function

    Public Function Get_Programmer_Time_swx610(ByRef programmer_time As String) As Boolean
        Return False
    End Function

    Public Function get_Subsystemver_swx610(ByRef Subsystemver As String) As Boolean
        Return False
    End Function

    Public Function fset_programmer_time_swx610(ByVal fprogrammer_time As String) As Boolean
        Return False
    End Function

    Public Function Set_SerialNumber_swx610(ByVal cmd As String, ByVal serial_no As String) As Boolean
        Return False
    End Function

    Public Function netimpress_phx_update_swx610(ByRef filepath As String) As Boolean
        Return False
    End Function

    Public Function DIO_Set_Outport_Level_Exec_swx610(ByVal port_num As String, ByVal port_level As String) As Boolean
        Return False
    End Function

    Public Function DIO_Get_Inport_Level_Exec_swx610(ByVal port_num As String, ByRef port_level As String) As Boolean
        Return False
    End Function

    Public Function Func130_Exec_swx610(ByRef newvalue As String) As Boolean
        Return False
    End Function

    Public Function Func131_Exec_swx610(ByVal setval As Integer, ByRef newvalue As String) As Boolean
        Return False
    End Function
End Class

' Builds a COM-visible wrapper that, when constructed, reads an installation directory from the
' local-machine registry, creates a separate AppDomain rooted there with that directory's config
' file, and instantiates remote_class12 inside it through reflection. Nearly all public methods
' then hand their arguments to the matching _swx610 method on that object and return its Boolean
' result, passing ByRef outputs back to the caller. The object held in az_cls is the shared state
' these calls depend on; if creation failed it stays Nothing and each forwarding call throws
' NullReferenceException. Dispose calls thread_abort on it, drops it and unloads the AppDomain,
' while GetInfo with No equal to 12 is answered locally from the executing assembly and the
' registry.
Imports System.Reflection
Imports swx600
''' <summary>
''' ComClass takes the three GUID constants below so COM registration gets fixed class, interface
''' and events identifiers; changing any of them changes what existing COM clients bind to.
''' </summary>
<ComClass(remote_class13.ClassId, remote_class13.InterfaceId, remote_class13.EventsId)>
Public Class remote_class13
    Implements IDisposable
    Public Const ClassId As String = "1842adf2-b206-4b3e-9ce4-2f72a644114c"
    Public Const InterfaceId As String = "a586956a-ddc7-4681-b14a-5617570d1bce"
    Public Const EventsId As String = "59745a74-ed1a-435e-a39c-a424bfa9d9ad"

    ''' <summary>
    ''' Guards Dispose so the teardown sequence runs at most once; it is set at the end of Dispose
    ''' whether or not disposing was True.
    ''' </summary>
    Protected disposed As Boolean = False
    ''' <summary>
    ''' Registry paths for the install key and its Basic subkey; both Class_Init and GetInfo
    ''' overwrite them according to OS and process bitness.
    ''' </summary>
    Dim __REG_HKLM As String = ""
    Dim __REG_HKLM_BASIC As String = ""
    ''' <summary>
    ''' setup and domain describe the child AppDomain created in Class_Init and unloaded in Dispose.
    ''' </summary>
    Dim setup As AppDomainSetup
    Dim domain As AppDomain
    ''' <summary>
    ''' Reference to the remote_class12 instance created inside domain; every forwarding method
    ''' dereferences it without a Nothing check.
    ''' </summary>
    Dim az_cls As remote_class12
    Public Do_exec_Flag As Boolean = False
    Public dummyyyy As String = "dts"

    ''' <summary>
    ''' Runs only from New, in three stages: resolve the install directory from the registry, create
    ''' the child AppDomain on it, then create remote_class12 in that domain by assembly display
    ''' name. Failures in each stage are caught, so the constructor itself does not throw; the
    ''' visible results are message boxes and an az_cls left as Nothing.
    ''' </summary>
    Private Sub Class_Init()

        Dim exe_file As String
        ' n is the upper bound of both attempt loops below; at 0 each loop body runs once, and
        ' raising it allows further attempts after a caught exception.
        Dim n As Int16 = 0
        Dim i As Int16
        Dim remote_access_object_name As String
        Const AsmName As String = "swx600"
        Dim cls12Name As String = "swx600.remote_class12"
        Dim TypeName As String = ""
        ' The wrapper's own assembly version goes into the display name, so the child domain is
        ' asked for the same version as the assembly running this code.
        Dim ver As System.Version = Assembly.GetExecutingAssembly.GetName.Version

        Try
            ' Three cases: a 64-bit process on a 64-bit OS reads the 64-bit registry view
            ' explicitly; a 32-bit process on a 64-bit OS reads the WOW6432Node path; a 32-bit OS
            ' reads the plain path. TypeName becomes AMD64 or x86 to match the process
            ' architecture in the display name.
            If Environment.Is64BitOperatingSystem Then
                If Environment.Is64BitProcess Then
                    __REG_HKLM = "HKEY_LOCAL_MACHINE\Software\SYVAREL Tools\SWX600"
                    __REG_HKLM_BASIC = __REG_HKLM & "\Basic"

                    ' This value is read through My.Computer.Registry; exe_file itself is taken
                    ' from the explicit 64-bit view below.
                    Dim reg_str = My.Computer.Registry.GetValue(__REG_HKLM_BASIC, "ExePath", "").ToString()

                    ' If OpenSubKey returns Nothing because the key is missing, the GetValue call
                    ' throws; Finally still closes the base key, and the outer Catch sets exe_file
                    ' to an empty string.
                    Dim _RegKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
                    Try
                        Dim RegKey_sub As Microsoft.Win32.RegistryKey = _RegKey.OpenSubKey("Software\SYVAREL Tools\SWX600\Basic")
                        exe_file = RegKey_sub.GetValue("ExePath", "").ToString()
                        RegKey_sub.Close()
                    Finally
                        _RegKey.Close()
                    End Try
                    TypeName = "AMD64"
                Else
                    __REG_HKLM = "HKEY_LOCAL_MACHINE\Software\WOW6432Node\SYVAREL Tools\SWX600"
                    __REG_HKLM_BASIC = __REG_HKLM & "\Basic"
                    ' Registry.GetValue returns the "" default when the value name is absent but
                    ' Nothing when the key is absent, in which case ToString throws and the Catch
                    ' below supplies an empty path.
                    exe_file = My.Computer.Registry.GetValue(__REG_HKLM_BASIC, "ExePath", "").ToString()
                    TypeName = "x86"
                End If
            Else
                __REG_HKLM = "HKEY_LOCAL_MACHINE\Software\SYVAREL Tools\SWX600"
                __REG_HKLM_BASIC = __REG_HKLM & "\Basic"
                exe_file = My.Computer.Registry.GetValue(__REG_HKLM_BASIC, "ExePath", "").ToString()
                TypeName = "x86"
            End If
        Catch ex As Exception
            exe_file = ""
        End Try

        ' Each pass tries to build the domain; an exception skips to the next pass via Continue
        ' For, success leaves via Exit For. If every pass fails, domain stays Nothing and the
        ' object creation below fails as well.
        For i = 0 To n
            Try
                setup = New AppDomainSetup
                ' ApplicationBase is the registry directory, so the child domain probes for
                ' assemblies there. The config path is that directory plus a backslash and file
                ' name, e.g. C:\Inst gives C:\Inst\SWX600.exe.config.
                setup.ApplicationBase = exe_file
                setup.ApplicationName = "SWX600"
                setup.ConfigurationFile = exe_file & "\SWX600.exe.config"
                ' Passing Nothing for evidence makes the new domain use the creating domain's
                ' evidence.
                domain = AppDomain.CreateDomain("exec", Nothing, setup)
            Catch ex As Exception
                Dim str As String = Date.Now & "AppDomainSetup Failed:" & i & vbCrLf
                Continue For
            End Try
            Exit For
        Next

        ' refelection
        For i = 0 To n
            Try
                If Environment.Is64BitOperatingSystem Then
                    If Environment.Is64BitProcess Then
                        remote_access_object_name = AsmName & ", Version =" & ver.ToString & ", Culture =neutral, PublicKeyToken =AC56F6A8D2C9573A, ProcessorArchitecture =" & TypeName
                    Else
                        remote_access_object_name = AsmName & ", Version =" & ver.ToString & ", Culture =neutral, PublicKeyToken =AC56F6A8D2C9573A, ProcessorArchitecture =" & TypeName
                    End If
                Else
                    remote_access_object_name = AsmName & ", Version =" & ver.ToString & ", Culture =neutral, PublicKeyToken =AC56F6A8D2C9573A, ProcessorArchitecture =" & TypeName
                End If

                Try
                    ' CreateInstanceAndUnwrap loads the assembly by that display name inside
                    ' domain and returns the created object, or a proxy to it when the type
                    ' marshals by reference. It throws if domain is Nothing or the assembly cannot
                    ' be resolved from ApplicationBase.
                    az_cls = domain.CreateInstanceAndUnwrap(remote_access_object_name, cls12Name)
                Catch ex As Exception
                    ' MsgBox is modal, so a failed construction blocks the calling thread until
                    ' the user closes the box.
                    MsgBox("Object creation failed")
                End Try


                ' After a caught failure above, az_cls is still Nothing, so the user sees the same
                ' message a second time here.
                If IsNothing(az_cls) Then
                    MsgBox("Object creation failed")
                End If

            Catch ex As Exception
                ' Only exceptions outside the inner Try reach here; the loop then moves on to the
                ' next attempt.
                MsgBox("object fail: " & ex.Message)
                Continue For
            End Try
            Exit For
        Next

    End Sub

    ''' <summary>
    ''' A public parameterless constructor is what COM uses to create the object, so creating it
    ''' from COM performs the whole registry, domain and reflection sequence synchronously.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Init()
    End Sub

    ''' <summary>
    ''' Calls FormClose on the remote object; unlike Dispose it has no Nothing check and throws if
    ''' construction failed.
    ''' </summary>
    Private Sub Class_Term()
        az_cls.FormClose()
    End Sub

    ''' <summary>
    ''' Standard dispose pattern: does the managed teardown, then tells the GC not to run a
    ''' finalizer for this instance.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' With disposing True, the remote object is told to stop before the domain is unloaded,
    ''' because calls through az_cls cannot succeed once its domain is gone.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Dim i As Integer
        Dim count As Integer = 5

        If Not Me.disposed Then
            If disposing Then
                If az_cls IsNot Nothing Then az_cls.thread_abort()
                Me.Finalize()
                az_cls = Nothing
                ' Up to six unload attempts (i from 0 to 5). An exception from Unload, for example
                ' when domain is already Nothing or the domain cannot be unloaded yet, leaves
                ' domain set and tries again; success sets domain to Nothing and exits. After six
                ' failures it gives up silently.
                For i = 0 To count
                    Try
                        setup = Nothing
                        domain.Unload(domain)
                        domain = Nothing
                    Catch ex As Exception
                        Continue For
                    End Try
                    Exit For
                Next
            End If

        End If
        ' Set even when disposing is False, so a later Dispose(True) skips the teardown.
        Me.disposed = True
    End Sub


    '
    ' GetAppText
    '
    'swx600_Comのプロパティ値を取得します
    'swx600_Comのプロパティ値を取得します
    Public Function GetAppText() As String

        ' Forwarded to the remote object; throws if az_cls is Nothing.
        Return az_cls.GetAppText()


    End Function

    'swx600_Comのプロパティ値を設定します
    'swx600_Comのプロパティ値を設定します
    Public Sub SetAppText(str As String)

        az_cls.SetAppText(str)


    End Sub

    'クラス（swx600_Com)メソッド（GetInfo）を
    'リモート実行し、バージョン情報を取得する。
    Public Function GetInfo(No As Integer) As String
        ' No equal to 12 is answered in this domain from the executing assembly and the registry;
        ' any other value is forwarded to az_cls.GetInfo.
        Dim str_temp As String = ""

        If No = 12 Then


            ' 実行中のアセンブリのアセンブリ情報を取得する
            Dim assm As Assembly = Assembly.GetExecutingAssembly()
            Dim aName As AssemblyName = assm.GetName()


            str_temp = ""

            ' Each entry is a name, tabs, "= " and a value, followed by a space and CRLF; the
            ' final ExePath entry has no trailing space or newline.
            str_temp = str_temp & "Location" & vbTab & "= " & assm.Location & " " & vbCrLf
            'アセンブリの名前
            str_temp = str_temp & "Name" & vbTab & vbTab & "= " & aName.Name & " " & vbCrLf
            'アセンブリの完全な名前
            str_temp = str_temp & "FullName" & vbTab & "= " & aName.FullName & " " & vbCrLf

            'アセンブリのバージョン
            str_temp = str_temp & "Version" & vbTab & vbTab & "= " & aName.Version.Major.ToString & "." & aName.Version.Minor.ToString _
                & "." & aName.Version.Build.ToString & "." & aName.Version.Revision.ToString & " " & vbCrLf

            'カレントディレクトリの取得
            str_temp = str_temp & "CurrentDir" & vbTab & "= " & System.IO.Directory.GetCurrentDirectory() & vbCrLf

            Dim exe_file As String

            ' Repeats the registry lookup from Class_Init and overwrites the two path fields; a
            ' lookup failure yields an empty ExePath value instead of an exception.
            Try
                If Environment.Is64BitOperatingSystem Then
                    If Environment.Is64BitProcess Then
                        __REG_HKLM = "HKEY_LOCAL_MACHINE\Software\SYVAREL Tools\SWX600"
                        __REG_HKLM_BASIC = __REG_HKLM & "\Basic"

                        Dim reg_str = My.Computer.Registry.GetValue(__REG_HKLM_BASIC, "ExePath", "").ToString()

                        Dim _RegKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
                        Try
                            Dim RegKey_sub As Microsoft.Win32.RegistryKey = _RegKey.OpenSubKey("Software\SYVAREL Tools\SWX600\Basic")
                            exe_file = RegKey_sub.GetValue("ExePath", "").ToString()
                            RegKey_sub.Close()
                        Finally
                            _RegKey.Close()
                        End Try
                    Else
                        __REG_HKLM = "HKEY_LOCAL_MACHINE\Software\WOW6432Node\SYVAREL Tools\SWX600"
                        __REG_HKLM_BASIC = __REG_HKLM & "\Basic"
                        exe_file = My.Computer.Registry.GetValue(__REG_HKLM_BASIC, "ExePath", "").ToString()
                    End If
                Else
                    __REG_HKLM = "HKEY_LOCAL_MACHINE\Software\SYVAREL Tools\SWX600"
                    __REG_HKLM_BASIC = __REG_HKLM & "\Basic"
                    exe_file = My.Computer.Registry.GetValue(__REG_HKLM_BASIC, "ExePath", "").ToString()
                End If
            Catch ex As Exception
                exe_file = ""
            End Try

            str_temp = str_temp & "ExePath" & vbTab & vbTab & "= " & exe_file
        Else
            ' Any number other than 12 is passed through unchanged, and the remote result is
            ' returned as is.
            str_temp = az_cls.GetInfo(No)
        End If

        Return str_temp
    End Function

    ''' <summary>
    ''' Most methods from here on pass their arguments to the _swx610 method of the same name on
    ''' az_cls and return its Boolean; exceptions from the remote call are not caught and reach the
    ''' COM caller.
    ''' </summary>
    Public Function check_ysm() As Boolean

        Dim ret As Boolean

        ret = az_cls.check_ysm_swx610()

        Return ret
    End Function
    ''' <summary>
    ''' sum is ByRef, so the value set by the remote call is copied back into the caller's variable
    ''' after the call returns.
    ''' </summary>
    Public Function request_sum(ByRef sum As Integer) As Boolean
        Dim ret As Boolean

        ret = az_cls.request_sum_swx610(sum)

        Return ret
    End Function
    ''' <summary>
    ''' The three block integers are forwarded unchanged; no range checks are made on this side.
    ''' </summary>
    Public Function block_store(block_first As Integer, block_last As Integer, block_data As Integer) As Boolean
        Dim ret As Boolean

        ret = az_cls.block_store_swx610(block_first, block_last, block_data)

        Return ret
    End Function
    Public Function START_buffer_clear() As Boolean
        Dim ret As Boolean

        ret = az_cls.START_buffer_clear_swx610()

        Return ret
    End Function
    Public Function file_load(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.file_load_swx610(data)

        Return ret
    End Function
    Public Function START_file_purge(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.START_file_purge_swx610(data)

        Return ret
    End Function
    Public Function file_select(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.file_select_swx610(data)

        Return ret
    End Function
    Public Function file_all_purge() As Boolean
        Dim ret As Boolean

        ret = az_cls.file_all_purge_swx610()

        Return ret
    End Function
    Public Function START_file_download(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.START_file_download_swx610(data)

        Return ret
    End Function
    Public Function file_upload(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.file_upload_swx610(data)

        Return ret
    End Function
    Public Function START_dosfile_download(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.START_dosfile_download_swx610(data)

        Return ret
    End Function
    Public Function dosfile_upload(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.dosfile_upload_swx610(data)

        Return ret
    End Function
    Public Function control_module_download(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.control_module_download_swx610(data)

        Return ret
    End Function
    Public Function parameter_download(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.parameter_download_swx610(data)

        Return ret
    End Function
    Public Function parameter_upload(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.parameter_upload_swx610(data)

        Return ret
    End Function
    Public Function START_device_erase() As Boolean
        Dim ret As Boolean

        ret = az_cls.START_device_erase_swx610()

        Return ret
    End Function
    Public Function START_program() As Boolean
        Dim ret As Boolean

        ret = az_cls.START_program_swx610()

        Return ret
    End Function
    Public Function START_read() As Boolean
        Dim ret As Boolean

        ret = az_cls.START_read_swx610()

        Return ret
    End Function
    Public Function START_epr() As Boolean
        Dim ret As Boolean

        ret = az_cls.START_epr_swx610()

        Return ret
    End Function
    Public Function START_copy() As Boolean
        Dim ret As Boolean

        ret = az_cls.START_copy_swx610()

        Return ret
    End Function
    Public Function START_blank() As Boolean
        Dim ret As Boolean

        ret = az_cls.START_blank_swx610()

        Return ret
    End Function

    Public Function com_check(com_port As Integer, com_address As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.com_check_swx610(com_port, com_address)

        Return ret
    End Function

    ''' <summary>
    ''' Assigns the result to the function name instead of a local ret; the returned value is the
    ''' same as in the other wrappers.
    ''' </summary>
    Public Function status(ByRef data As String) As Boolean
        status = az_cls.status_swx610(data)
    End Function

    Public Function univ_cmd(cmd_file As String, res_file As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.univ_cmd_swx610(cmd_file, res_file)

        Return ret
    End Function
    Public Function START_univ_cmd(cmd_file As String, res_file As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.START_univ_cmd_swx610(cmd_file, res_file)

        Return ret
    End Function
    Public Function START_select_module(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.START_select_module_swx610(data)

        Return ret
    End Function
    Public Function create_module(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.create_module_swx610(data)

        Return ret
    End Function
    Public Function delete_module(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.delete_module_swx610(data)

        Return ret
    End Function
    Public Function copy_module(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.copy_module_swx610(data)

        Return ret
    End Function
    Public Function START_ctrl_dosfile_download(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.START_ctrl_dosfile_download_swx610(data)

        Return ret
    End Function
    Public Function ctrl_dosfile_upload(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.ctrl_dosfile_upload_swx610(data)

        Return ret
    End Function
    Public Function ctrl_file_purge(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.ctrl_file_purge_swx610(data)

        Return ret
    End Function
    Public Function ctrl_file_all_purge() As Boolean
        Dim ret As Boolean

        ret = az_cls.ctrl_file_all_purge_swx610()

        Return ret
    End Function

    Public Function ymn_set(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.ymn_set_swx610(data)

        Return ret
    End Function

    Public Function ymn_exec(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.ymn_exec_swx610(data)

        Return ret
    End Function

    ''' <summary>
    ''' All three version strings are ByRef outputs filled by the remote call.
    ''' </summary>
    Public Function get_ver(ByRef impress_ver As String, ByRef module_ver As String, ByRef soft_ver As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.get_ver_swx610(impress_ver, module_ver, soft_ver)

        Return ret
    End Function

    Public Function folder_file_get(search_place As String, search_name As String, ByRef f_list As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.folder_file_get_swx610(search_place, search_name, f_list)

        Return ret
    End Function

    Public Function select_module2(module_name As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.select_module2_swx610(module_name)

        Return ret
    End Function

    Public Function select_status(ByRef data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.select_status_swx610(data)

        Return ret
    End Function

    Public Function dos_area_get(ByRef size As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.dos_area_get_swx610(size)

        Return ret
    End Function

    Public Function control_module_format2(Format_Mode As Integer) As Boolean
        Dim ret As Boolean

        ret = az_cls.control_module_format2_swx610

        Return ret
    End Function

    ''' <summary>
    ''' arg1 and arg2 are ByRef, so the remote call can both read and replace them.
    ''' </summary>
    Public Function univ_cmd2(cmd_file As String, res_file As String, ByRef arg1 As String, ByRef arg2 As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.univ_cmd2_swx610(cmd_file, res_file, arg1, arg2)

        Return ret
    End Function

    Public Function END_status(ByRef data As String) As Boolean

        Dim ret = az_cls.END_status_swx610(data)
        Return ret
    End Function

    ''' <summary>
    ''' data, arg1 and arg2 all come back from the remote call through ByRef.
    ''' </summary>
    Public Function univ_cmd2_status(ByRef data As String, ByRef arg1 As String, ByRef arg2 As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.univ_cmd2_status_swx610(data, arg1, arg2)

        Return ret
    End Function

    Public Function new_univ_cmd(cmd_file As String, res_file As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.new_univ_cmd_swx610(cmd_file, res_file)

        Return ret
    End Function

    Public Function YIM_folder_load(folderpath As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.YIM_folder_load_swx610(folderpath)

        Return ret
    End Function
    Public Function YIM_folder_save(foldername As String, savepath As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.YIM_folder_save_swx610(foldername, savepath)

        Return ret
    End Function

    Public Function add_license(filepath As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.add_license_swx610(filepath)

        Return ret
    End Function

    Public Function read_license(ByRef licence As String) As Boolean

        Dim ret As Boolean

        ret = az_cls.read_license_swx610(licence)

        Return ret
    End Function

    ''' <summary>
    ''' Five ByRef strings receive the remote call's values together in one call.
    ''' </summary>
    Public Function get_currentyim_info(ByRef cm_name As String, ByRef cm_ver As String, ByRef mp_name As String, ByRef prm_ver As String, ByRef current_file As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.get_currentyim_info_swx610(cm_name, cm_ver, mp_name, prm_ver, current_file)

        Return ret
    End Function

    Public Function get_sd_serial(ByRef serial_no As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.get_sd_serial_swx610(serial_no)

        Return ret
    End Function

    Public Function set_programmer_time(programmer_time As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.set_programmer_time_swx610(programmer_time)

        Return ret
    End Function

    Public Function set_log_parameter(lngdata As Integer) As Boolean
        Dim ret As Boolean

        ret = az_cls.set_log_parameter_swx610(lngdata)

        Return ret
    End Function
    Public Function set_probe_select(lngdata As Integer) As Boolean
        Dim ret As Boolean

        ret = az_cls.set_probe_select_swx610(lngdata)

        Return ret
    End Function
    Public Function logfile_upload(filepath As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.logfile_upload_swx610(filepath)

        Return ret
    End Function

    Public Function logfile_allupload(filepath As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.logfile_allupload_swx610(filepath)

        Return ret
    End Function

    Public Function logfile_purge(logfile As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.logfile_purge_swx610(logfile)

        Return ret
    End Function

    Public Function logfile_allpurge() As Boolean
        Dim ret As Boolean

        ret = az_cls.logfile_allpurge_swx610()

        Return ret
    End Function

    Public Function add_probe_license(filepath As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.add_probe_license_swx610(filepath)

        Return ret
    End Function

    Public Function read_probe_license(ByRef licence As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.read_probe_license_swx610(licence)

        Return ret
    End Function

    Public Function get_hardware_serial(ByRef serial_no As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.get_hardware_serial_swx610(serial_no)

        Return ret
    End Function

    ''' <summary>
    ''' Forwards to get_hardware_probe_swx610, so the remote method name does not follow this
    ''' wrapper's name.
    ''' </summary>
    Public Function get_probe_ID(ByRef serial_no As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.get_hardware_probe_swx610(serial_no)

        Return ret
    End Function

    Public Function netimpress_firmware_update(ByRef filepath As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.netimpress_firmware_update_swx610(filepath)

        Return ret
    End Function

    Public Function netimpress_pld_update(ByRef filepath As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.netimpress_pld_update_swx610(filepath)

        Return ret
    End Function

    ''' <summary>
    ''' VB names are case-insensitive, so the Display_Type_swx610 casing resolves like the other
    ''' forwarders.
    ''' </summary>
    Public Function display_type(data As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.Display_Type_swx610(data)

        Return ret
    End Function

    Public Function get_programmer_time(ByRef programmer_time As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.Get_Programmer_Time_swx610(programmer_time)

        Return ret
    End Function
    Public Function get_Subsystemver(ByRef Subsystemver As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.get_Subsystemver_swx610(Subsystemver)

        Return ret
    End Function

    Public Function fset_programmer_time(fprogrammer_time As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.fset_programmer_time_swx610(fprogrammer_time)

        Return ret
    End Function

    Public Function Set_SerialNumber(cmd As String, serial_no As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.Set_SerialNumber_swx610(cmd, serial_no)

        Return ret
    End Function

    Public Function netimpress_phx_update(ByRef filepath As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.netimpress_phx_update_swx610(filepath)

        Return ret
    End Function

    Public Function DIO_Set_Outport_Level_Exec(port_num As String, port_level As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.DIO_Set_Outport_Level_Exec_swx610(port_num, port_level)

        Return ret
    End Function

    Public Function DIO_Get_Inport_Level_Exec(port_num As String, ByRef port_level As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.DIO_Get_Inport_Level_Exec_swx610(port_num, port_level)

        Return ret
    End Function

    Public Function Func130_Exec(ByRef newvalue As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.Func130_Exec_swx610(newvalue)

        Return ret
    End Function

    ''' <summary>
    ''' setval goes in by value; newvalue is returned through ByRef alongside the Boolean result.
    ''' </summary>
    Public Function Func131_Exec(setval As Integer, ByRef newvalue As String) As Boolean
        Dim ret As Boolean

        ret = az_cls.Func131_Exec_swx610(setval, newvalue)

        Return ret
    End Function
End Class

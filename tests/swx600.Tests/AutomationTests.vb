Imports Xunit
Imports swx600

''' <summary>
''' The automation engine as remote_class13 makes it: remote_class12 created in an AppDomain of
''' its own (Module1's globals are per domain, so it runs apart from the standalone program of the
''' "Program" collection), against a device stand-in of its own, whose trace lines are kept.
''' </summary>
Public Class AutomationFixture
    Implements IDisposable

    Public ReadOnly Engine As remote_class12
    Public ReadOnly DevicePort As Integer
    Private ReadOnly _device As Process
    Private ReadOnly _trace As New List(Of String)

    Public Sub New()
        Dim exeDir As String = IO.Path.GetDirectoryName(GetType(remote_class12).Assembly.Location)
        ' The installer's value: the program finds its INI file there. Flushed at once, as the
        ' engine's AppDomain reads the key from the disk (Mono writes a change some seconds later).
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\RALMEDEX INSIGHT Tools\SWX600\Basic")
            key.SetValue("ExePath", exeDir)
            key.Flush()
        End Using

        ' A free port below 8000 hex: the program reads its port box with Val("&h" & text), which
        ' gives a negative Short from 8000 up.
        DevicePort = 20000 + Process.GetCurrentProcess().Id Mod 10000
        Do
            Try
                Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, DevicePort)
                listener.Start()
                listener.Stop()
                Exit Do
            Catch ex As Net.Sockets.SocketException
                DevicePort += 1
            End Try
        Loop
        Dim device As String = IO.Path.Combine(ProgramFixture.RepoRoot, "stubs/device/bin/Debug/net48/device.exe")
        _device = Process.Start(New ProcessStartInfo("mono", """" & device & """ " & DevicePort) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler _device.OutputDataReceived, Sub(s, e)
                                                   If e.Data IsNot Nothing Then SyncLock _trace : _trace.Add(e.Data) : End SyncLock
                                               End Sub
        _device.BeginOutputReadLine()
        Traced(Function(l) True)

        Dim domain As AppDomain = AppDomain.CreateDomain("exec", Nothing, New AppDomainSetup With {.ApplicationBase = exeDir})
        Engine = CType(domain.CreateInstanceAndUnwrap(GetType(remote_class12).Assembly.FullName, GetType(remote_class12).FullName), remote_class12)
    End Sub

    ''' <summary>
    ''' Whether the stand-in has printed a trace line (one per command) that matches, waiting up to
    ''' 20 s: the lines come in on a reader thread of their own, which can lag behind the replies.
    ''' </summary>
    Public Function Traced(ByVal match As Predicate(Of String)) As Boolean
        Dim until As Date = Date.Now.AddSeconds(20)
        Do
            SyncLock _trace
                If _trace.Exists(match) Then Return True
            End SyncLock
            Threading.Thread.Sleep(20)
        Loop While Date.Now < until
        Return False
    End Function

    ''' <summary>The error text of the last job, as status returns it.</summary>
    Public Function LastError() As String
        Dim data As String = ""
        Engine.status_swx610(data)
        Return data
    End Function

    ' The engine's link is closed; its thread (a background one) and domain end with the process:
    ' Mono now and then aborts the process when it aborts that thread (thread_abort, Unload) while
    ' the thread is running a posted call.
    Public Sub Dispose() Implements IDisposable.Dispose
        Engine.FormClose()
        If Not _device.HasExited Then _device.Kill()
    End Sub
End Class

''' <summary>
''' One test per job family of the automation API, each through remote_class12 as remote_class13
''' calls it. Every job runs in command mode: a failure is a False result and its text in
''' command_err (status), never a box.
''' </summary>
<Collection("Automation")>
Public Class AutomationTests
    Implements IClassFixture(Of AutomationFixture)

    Private ReadOnly _a As AutomationFixture
    Private ReadOnly _e As remote_class12

    Public Sub New(ByVal automation As AutomationFixture)
        _a = automation
        _e = automation.Engine
        Assert.True(_e.com_check_swx610(_a.DevicePort, "127.0.0.1"), _a.LastError())
    End Sub

    <Fact>
    Public Sub Connection_and_information()
        Assert.True(_e.com_check_swx610(_a.DevicePort, "127.0.0.1"))
        Assert.True(_a.Traced(Function(l) l.Contains("U06F -> DEVICE STATUS")))

        Dim impress_ver As String = "", module_ver As String = "", soft_ver As String = ""
        Assert.True(_e.get_ver_swx610(impress_ver, module_ver, soft_ver))
        Assert.Equal(" 1.02", impress_ver)
        Assert.Equal("1.00", module_ver)
        Assert.Equal(" 1.23", soft_ver)
        Assert.True(_e.check_ysm_swx610(), _a.LastError())
    End Sub

    <Fact>
    Public Sub Parameters_go_to_a_prm_file_and_back()
        Dim prm As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".prm")
        Try
            Assert.True(_e.parameter_upload_swx610(prm), _a.LastError())
            Dim lines() As String = IO.File.ReadAllLines(prm)
            Assert.Equal(128, lines.Length)
            Assert.True(_a.Traced(Function(l) l.Contains("U06F -> DEVICE STATUS")))

            Assert.True(_e.parameter_download_swx610(prm), _a.LastError())
            Assert.True(_a.Traced(Function(l) l.Contains("U061")))
        Finally
            IO.File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub Buffer_fill_changes_the_checksum_and_clear_restores_it()
        Dim cleared, filled, again As Integer
        Assert.True(_e.START_buffer_clear_swx610(), _a.LastError())
        Assert.True(_e.request_sum_swx610(cleared), _a.LastError())
        Assert.True(_e.block_store_swx610(&H10, &H2F, &H5A), _a.LastError())
        Assert.True(_a.Traced(Function(l) l.Contains("U001 00000010 0000002F 5A")))
        Assert.True(_e.request_sum_swx610(filled))
        Assert.NotEqual(cleared, filled)

        ' A range past the buffer's last address is refused before anything is sent.
        Assert.False(_e.block_store_swx610(&H0, &H7FFFFFFF, &H0))
        Assert.Equal("112:Invalid data.", _a.LastError())

        Assert.True(_e.START_buffer_clear_swx610())
        Assert.True(_e.request_sum_swx610(again))
        Assert.Equal(cleared, again)
    End Sub

    <Fact>
    Public Sub Device_functions_report_the_device_s_answer()
        Assert.True(_e.START_buffer_clear_swx610())
        Assert.True(_e.block_store_swx610(&H0, &HFF, &H55))
        Assert.True(_e.START_program_swx610(), _a.LastError())
        Assert.False(_e.START_blank_swx610())
        Assert.StartsWith("150:BLANK CHECK ERROR", _a.LastError())
        Assert.True(_e.START_read_swx610(), _a.LastError())

        Assert.True(_e.START_device_erase_swx610(), _a.LastError())
        Assert.True(_e.START_blank_swx610(), _a.LastError())
        Assert.False(_e.START_read_swx610())
        Assert.StartsWith("151:READ ERROR", _a.LastError())

        Assert.True(_e.START_epr_swx610(), _a.LastError())
        Assert.True(_e.START_copy_swx610(), _a.LastError())
        Assert.True(_a.Traced(Function(l) l.Contains("VF -> ")))
        Assert.True(_a.Traced(Function(l) l.Contains("V8 -> ")))
    End Sub

    ' One Intel HEX data record: length, address, type 00, the bytes, the check byte.
    Private Shared Function HexRecord(ByVal address As Integer, ByVal data() As Byte) As String
        Dim rec As New List(Of Byte) From {CByte(data.Length), CByte(address >> 8), CByte(address And &HFF), 0}
        rec.AddRange(data)
        Dim sum As Integer = 0
        For Each b As Byte In rec
            sum += b
        Next
        rec.Add(CByte((256 - (sum And &HFF)) And &HFF))
        Return ":" & String.Concat(rec.ConvertAll(Function(b) b.ToString("X2")))
    End Function

    ' The callers' paths are Windows paths; the program takes a file's name after the last "\"
    ' (MONO_IOMAP=all maps them here).
    Friend Shared Function WinPath(ByVal path As String) As String
        Return path.Replace("/", "\")
    End Function

    <Fact>
    Public Sub Files_go_to_the_buffer_and_back_and_to_the_module()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Dim back As String = IO.Path.Combine(folder, "back")
        IO.Directory.CreateDirectory(back)
        Try
            ' An object file into the buffer, the buffer's I/O area out again.
            Dim cleared, loaded As Integer
            Assert.True(_e.START_buffer_clear_swx610())
            Assert.True(_e.request_sum_swx610(cleared))
            Dim obj As String = IO.Path.Combine(folder, "OBJ.HEX")
            IO.File.WriteAllLines(obj, {HexRecord(&H100, {1, 2, 3, 4, 5, 6, 7, 8}), ":00000001FF"})
            ' A file that is not there leaves the device in its data mode; the next download ends it.
            Assert.False(_e.START_file_download_swx610(WinPath(IO.Path.Combine(folder, "NONE.HEX"))))
            Assert.True(_e.START_file_download_swx610(WinPath(obj)), _a.LastError())
            Assert.True(_e.request_sum_swx610(loaded))
            Assert.NotEqual(cleared, loaded)
            Dim up As String = IO.Path.Combine(back, "UP.HEX")
            Assert.True(_e.file_upload_swx610(WinPath(up)), _a.LastError())
            Assert.Contains(HexRecord(&H100, {1, 2, 3, 4, 5, 6, 7, 8, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF}), IO.File.ReadAllLines(up))

            ' A PC file into the current module.
            Dim dos As String = IO.Path.Combine(folder, "NOTE.TXT")
            IO.File.WriteAllText(dos, "automation" & vbCrLf)
            Assert.True(_e.START_dosfile_download_swx610(WinPath(dos)), _a.LastError())
            Assert.True(_a.Traced(Function(l) l.Contains("U049 NOTE.TXT")))
            ' Loaded and deleted at the device's file prompts; a name it does not list is not found.
            Assert.True(_e.file_load_swx610("NOTE.TXT"), _a.LastError())
            Assert.True(_a.Traced(Function(l) l.Contains("U0F1 -> [C]")))
            Dim cm_name As String = "", cm_ver As String = "", mp_name As String = "", prm_ver As String = "", current As String = ""
            Assert.True(_e.get_currentyim_info_swx610(cm_name, cm_ver, mp_name, prm_ver, current), _a.LastError())
            Assert.Equal({"DEFAULT.YIM", "1.00", "STANDIN-MP", "SI-FLASH128", "NOTE.TXT"}, {cm_name, cm_ver, mp_name, prm_ver, current})
            Assert.True(_e.START_file_purge_swx610("NOTE.TXT"), _a.LastError())
            Assert.True(_a.Traced(Function(l) l.Contains("U0F3 -> [C]")))
            Assert.False(_e.file_load_swx610("NOTE.TXT"))
            Assert.Equal("100:File not found.", _a.LastError())
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub A_module_goes_to_a_YIM_folder_and_back()
        Dim folder As String = FileJobTests.TempFolder()
        Try
            Dim data As Byte() = Enumerable.Range(0, 5000).Select(Function(i) CByte((i * 7) And 255)).ToArray()
            IO.File.WriteAllBytes(IO.Path.Combine(folder, "PART.BIN"), data)
            Assert.True(_e.create_module_swx610("AUTO.YIM"), _a.LastError())
            Assert.True(_e.select_module2_swx610("AUTO.YIM"), _a.LastError())
            Assert.True(_e.START_dosfile_download_swx610(WinPath(IO.Path.Combine(folder, "PART.BIN"))), _a.LastError())
            Assert.True(_e.YIM_folder_save_swx610("AUTO.YIM", WinPath(folder)), _a.LastError())
            Dim yim As String = IO.Path.Combine(folder, "AUTO.YIM")
            Assert.Equal(data, IO.File.ReadAllBytes(IO.Path.Combine(yim, "PART.BIN")))

            Assert.True(_e.delete_module_swx610("AUTO.YIM"), _a.LastError())
            Assert.True(_e.YIM_folder_load_swx610(WinPath(yim)), _a.LastError())
            Assert.True(_a.Traced(Function(l) l.Contains("U0B1 AUTO.YIM -> [C]")))
            IO.Directory.Delete(yim, True)
            Assert.True(_e.YIM_folder_save_swx610("AUTO.YIM", WinPath(folder)), _a.LastError())
            Assert.Equal(data, IO.File.ReadAllBytes(IO.Path.Combine(yim, "PART.BIN")))
            ' Only a folder named *.YIM is a module.
            Assert.False(_e.YIM_folder_load_swx610(WinPath(folder)))
            Assert.Equal("124:YIM Folder Name Error", _a.LastError())
        Finally
            _e.select_module2_swx610("DEFAULT.YIM")
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    ' The device's root lists its modules before "//" and its root files after it.
    <Fact>
    Public Sub Folders_and_files_are_listed_by_mask()
        Dim folder As String = FileJobTests.TempFolder()
        Try
            IO.File.WriteAllText(IO.Path.Combine(folder, "LISTED.TXT"), "root" & vbCrLf)
            Assert.True(_e.START_ctrl_dosfile_download_swx610(WinPath(IO.Path.Combine(folder, "LISTED.TXT"))), _a.LastError())
            Assert.True(_e.create_module_swx610("LISTED.YIM"), _a.LastError())
            Dim list As String = ""
            Assert.True(_e.folder_file_get_swx610(":\", "LISTED*", list), _a.LastError())
            Assert.Equal("LISTED.YIM//LISTED.TXT", list)
            Assert.False(_e.folder_file_get_swx610(":\NONE.YIM", "*", list))
            Assert.Equal("201:MODULE NOT FOUND", _a.LastError())
        Finally
            _e.delete_module_swx610("LISTED.YIM")
            _e.ctrl_file_purge_swx610("LISTED.TXT")
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub Logs_are_saved_and_purged()
        Dim folder As String = FileJobTests.TempFolder()
        Try
            Assert.True(_e.logfile_allupload_swx610(WinPath(folder)), _a.LastError())
            Dim saved As String() = IO.Directory.GetFiles(folder)
            Assert.NotEmpty(saved)
            Dim name As String = IO.Path.GetFileName(saved(0))
            Dim one As String = IO.Path.Combine(folder, "one")
            IO.Directory.CreateDirectory(one)
            Assert.True(_e.logfile_upload_swx610(WinPath(IO.Path.Combine(one, name))), _a.LastError())
            Assert.Contains("U0B8 LOG OK", IO.File.ReadAllText(saved(0)))
            Assert.Equal(IO.File.ReadAllText(saved(0)), IO.File.ReadAllText(IO.Path.Combine(one, name)))

            Assert.True(_e.logfile_purge_swx610(name), _a.LastError())
            Assert.False(_e.logfile_upload_swx610(WinPath(IO.Path.Combine(one, name))))
            Assert.StartsWith("200:FILE NOT FOUND", _a.LastError())
            Assert.True(_e.logfile_allpurge_swx610(), _a.LastError())
            Assert.True(_a.Traced(Function(l) l.Contains("UCA6 -> [C]")))
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub Service_values_are_set_and_read_back()
        Assert.True(_e.Set_SerialNumber_swx610("CF3", "SD87654321"), _a.LastError())
        Assert.False(_e.Set_SerialNumber_swx610("CF3", "SD876"))
        Assert.Equal("Serial Number Length Error.", _a.LastError())
        Dim serial As String = ""
        Assert.True(_e.get_sd_serial_swx610(serial), _a.LastError())
        Assert.Equal("SD87654321", serial)
        Assert.True(_e.DIO_Set_Outport_Level_Exec_swx610("3", "1"), _a.LastError())
        Dim level As String = ""
        Assert.True(_e.DIO_Get_Inport_Level_Exec_swx610("3", level), _a.LastError())
        Assert.Equal("1", level)
        Assert.False(_e.DIO_Set_Outport_Level_Exec_swx610("8", "1"))
        Assert.Equal("400:INVALID OUTPORT", _a.LastError())
        Assert.True(_e.set_programmer_time_swx610("2031/12/31 23:59"), _a.LastError())
        Dim time As String = ""
        Assert.True(_e.Get_Programmer_Time_swx610(time), _a.LastError())
        Assert.Equal("2031/12/31 23:59", time)
        Dim delay As String = ""
        Assert.True(_e.Func131_Exec_swx610(50, delay), _a.LastError())
        Assert.True(_e.Func130_Exec_swx610(delay), _a.LastError())
        Assert.Equal("50", delay)
        Assert.True(_e.set_log_parameter_swx610(2), _a.LastError())
        Assert.True(_a.Traced(Function(l) l.StartsWith("UCA0") OrElse l.Contains(" UCA0 ")))
    End Sub

    <Fact>
    Public Sub Control_files_and_licences()
        Dim folder As String = FileJobTests.TempFolder()
        Try
            IO.File.WriteAllText(IO.Path.Combine(folder, "CTRL.TXT"), "control" & vbCrLf)
            Assert.True(_e.START_ctrl_dosfile_download_swx610(WinPath(IO.Path.Combine(folder, "CTRL.TXT"))), _a.LastError())
            Dim back As String = IO.Path.Combine(folder, "back")
            IO.Directory.CreateDirectory(back)
            Assert.True(_e.ctrl_dosfile_upload_swx610(WinPath(IO.Path.Combine(back, "CTRL.TXT"))), _a.LastError())
            Assert.Equal("control" & vbCrLf, IO.File.ReadAllText(IO.Path.Combine(back, "CTRL.TXT")))
            Assert.True(_e.ctrl_file_purge_swx610("CTRL.TXT"), _a.LastError())
            Assert.False(_e.ctrl_dosfile_upload_swx610(WinPath(IO.Path.Combine(back, "CTRL.TXT"))))
            Assert.True(_e.ctrl_file_all_purge_swx610(), _a.LastError())

            Dim licence As String = ""
            Assert.True(_e.read_license_swx610(licence), _a.LastError())
            ' No licence on the device: the list is its lead separator alone.
            Assert.Equal("//", licence)
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub
End Class

''' <summary>
''' A program of its own, whose one call before the job is com_check: the licence addition's end
''' (func_97) works on the tree that com_check's status read fills. In the automation collection, so
''' that the two engines run one after the other.
''' </summary>
<Collection("Automation")>
Public Class FreshAutomationTests
    Implements IClassFixture(Of AutomationFixture)

    Private ReadOnly _a As AutomationFixture

    Public Sub New(ByVal automation As AutomationFixture)
        _a = automation
    End Sub

    <Fact>
    Public Sub A_licence_addition_right_after_com_check_gets_the_device_s_refusal()
        Dim folder As String = FileJobTests.TempFolder()
        Try
            Assert.True(_a.Engine.com_check_swx610(_a.DevicePort, "127.0.0.1"), _a.LastError())
            IO.File.WriteAllText(IO.Path.Combine(folder, "TEST.LCT"), "LICENCE" & vbCrLf)
            Assert.False(_a.Engine.add_license_swx610(AutomationTests.WinPath(IO.Path.Combine(folder, "TEST.LCT"))))
            Assert.Contains("170:LICENSE ADD ERROR", _a.LastError())
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub
End Class

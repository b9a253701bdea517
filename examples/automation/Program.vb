''' <summary>
''' The COM caller's part: records the program's folder as an installer would, then drives the
''' programmer through swx600_Com.remote_class13. Argument: the device's TCP port (decimal).
''' </summary>
Module Program

    Private com As swx600_Com.remote_class13

    Sub Main(ByVal args() As String)
        Dim port As Integer = CInt(args(0))
        Dim exeDir As String = IO.Path.GetDirectoryName(GetType(swx600.remote_class12).Assembly.Location)
        ' remote_class13 finds the program under SYVAREL Tools, the program its INI file under
        ' RALMEDEX INSIGHT Tools.
        SetExePath("Software\SYVAREL Tools\SWX600\Basic", exeDir)
        SetExePath("Software\RALMEDEX INSIGHT Tools\SWX600\Basic", exeDir)

        com = New swx600_Com.remote_class13
        Report("com_check", com.com_check(port, "127.0.0.1"), "127.0.0.1:" & port)

        Dim impress_ver As String = "", module_ver As String = "", soft_ver As String = ""
        Report("get_ver", com.get_ver(impress_ver, module_ver, soft_ver), "hardware " & Trim(impress_ver) & ", module " & Trim(module_ver) & ", software " & Trim(soft_ver))

        Dim prm As String = IO.Path.Combine(IO.Path.GetTempPath(), "automation.prm")
        Report("parameter_upload", com.parameter_upload(prm), prm)

        Dim sum As Integer
        Report("START_buffer_clear", com.START_buffer_clear())
        Report("request_sum", com.request_sum(sum), "SUM " & Hex(sum))
        Report("block_store", com.block_store(&H0, &HFF, &H55), "00000000-000000FF = 55")
        Report("request_sum", com.request_sum(sum), "SUM " & Hex(sum))
        Report("START_program", com.START_program())
        Report("START_blank", com.START_blank())
        ' A bundle file in the current module for file_load to find.
        Dim sample As String = IO.Path.Combine(IO.Path.GetTempPath(), "SAMPLE.HEX")
        IO.File.WriteAllText(sample, ":0400000001020304F2" & vbCrLf & ":00000001FF" & vbCrLf)
        Report("START_dosfile_download", com.START_dosfile_download(sample), sample)
        Report("file_load", com.file_load("SAMPLE.HEX"), "SAMPLE.HEX")

        Dim data As String = ""
        Dim ok As Boolean = com.status(data)
        Console.WriteLine("status -> " & ok & "  " & data)

        com.Dispose()
    End Sub

    ' Flushed at once: the program's AppDomain reads the key from the disk (Mono writes a changed
    ' key some seconds later).
    Private Sub SetExePath(ByVal key As String, ByVal dir As String)
        Using k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(key)
            k.SetValue("ExePath", dir)
            k.Flush()
        End Using
    End Sub

    ' One line per call; a call that failed also shows the error text that status returns.
    Private Sub Report(ByVal name As String, ByVal ok As Boolean, Optional ByVal answer As String = "")
        Dim err As String = ""
        If Not ok Then com.status(err)
        Console.WriteLine(name & " -> " & ok & "  " & answer & If(err = "", "", "  " & err))
    End Sub

End Module

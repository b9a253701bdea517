Imports System.Windows.Forms
Imports Xunit
Imports swx600

' The configuration and service jobs on the running program against the device stand-in: the
' buttons of the Configuration tab, the serial numbers, the keypad, the updates and the universal
' command. The dialogs are answered as a user would, by a timer on the program's thread that also
' closes message boxes and keeps their text.
<Collection("Program")>
Public Class ConfigurationTests
    ''' <summary>
    ''' The program fixture that xUnit hands to every test of the "Program" collection; each test
    ''' reaches the running program only through its Run and its DeviceTrace.
    ''' </summary>
    Private ReadOnly _program As ProgramFixture
    ''' <summary>
    ''' Texts of the message boxes that Answering closed, in the order they came. xUnit builds a new
    ''' instance for each test, so the list starts empty in every test, and Assert.Empty(_messages)
    ''' means that test raised no box.
    ''' </summary>
    Private ReadOnly _messages As New List(Of String)

    Public Sub New(ByVal program As ProgramFixture)
        _program = program
    End Sub

    ' Runs body (a click that opens dialogs) while each new visible T is given to answer, posted
    ' after the timer's tick so that the dialogs it opens do not stop the timer. Message boxes are
    ' closed and their text kept.
    Private Sub Answering(Of T As Form)(ByVal answer As Action(Of T), ByVal body As Action)
        ' Forms already answered or closed. A dialog stays in OpenForms over several ticks, so
        ' without this set it would be answered again on every tick.
        Dim handled As New HashSet(Of Form)
        ' Set by the posted answer call, which runs outside body's call stack and cannot throw
        ' into the test; it is rethrown once body has returned.
        Dim failure As Exception = Nothing
        ' A Windows Forms timer ticks on the thread that pumps messages. It keeps firing inside
        ' the modal loop of whatever dialog body opened, which is what lets it answer that dialog.
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                ' A copy of the list, because closing a box or opening a dialog
                                ' during the loop changes Application.OpenForms.
                                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                    ' The main window, hidden forms and forms already dealt with
                                    ' are never answered.
                                    If f Is Module1.Remote OrElse Not f.Visible OrElse handled.Contains(f) Then Continue For
                                    ' The message box's class is not public here, so it is known
                                    ' by its type name and its text is read by reflection.
                                    If f.GetType().Name = "MessageBoxForm" Then
                                        handled.Add(f)
                                        ' If there is no private msgbox_text field, the box's
                                        ' caption (f.Text) is kept instead.
                                        Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                        _messages.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                                        ' Setting DialogResult on a modal form closes it, so the
                                        ' program's MessageBox call returns OK and the program
                                        ' goes on.
                                        f.DialogResult = DialogResult.OK
                                    ElseIf TypeOf f Is T AndAlso Not f.UseWaitCursor Then
                                        ' Mono shows a form before its Load ends; formTime's Load
                                        ' keeps the wait cursor until its lists are filled.
                                        handled.Add(f)
                                        ' Captured before posting, so the posted call answers this
                                        ' form even if the loop has moved on.
                                        Dim d As T = CType(f, T)
                                        f.BeginInvoke(New MethodInvoker(Sub()
                                                                            Try
                                                                                answer(d)
                                                                            Catch ex As Exception
                                                                                ' Only the first lost failure matters to the test.
                                                                                ' Closing the dialog ends its modal loop, so body
                                                                                ' returns and the failure is reported instead of the
                                                                                ' test hanging.
                                                                                failure = ex
                                                                                d.Close()
                                                                            End Try
                                                                        End Sub))
                                    End If
                                Next
                            End Sub
        ' Started before body, because body blocks in the dialog's modal loop until something
        ' answers it.
        tm.Start()
        Try
            body()
        Finally
            ' Stopped and disposed even when body throws, so no stray ticks answer dialogs of a
            ' later test.
            tm.Stop()
            tm.Dispose()
        End Try
        ' The answer's own exception is the inner one; the outer one names the dialog type that
        ' was being answered.
        If failure IsNot Nothing Then Throw New Exception("answering " & GetType(T).Name, failure)
    End Sub

    ''' <summary>
    ''' Searches all nested controls and takes the first match. A missing name throws on the (0)
    ''' index, and a control that is not a Button fails the cast.
    ''' </summary>
    Private Shared Function Named(ByVal f As Form, ByVal name As String) As Button
        Return CType(f.Controls.Find(name, True)(0), Button)
    End Function

    ' Connects and shows the Configuration tab (a button clicks only while it can be seen).
    Private Shared Sub Connect(ByVal r As formRemote)
        ' The link test runs with command_mode 40 and must return 1. command_mode is set back to 0
        ' afterwards, the value that later tests assert after each job.
        Module1.command_mode = 40
        Assert.Equal(1S, r.COMM_TEST_GO())
        Module1.command_mode = 0
        r.SSTab1.SelectedIndex = 6
    End Sub

    ' Opens a setting dialog with its button, reads what it selected, selects newIndex(old) and
    ' presses OK (or Cancel when newIndex is Nothing); returns the index it had read.
    Private Function SettingDialog(Of T As Form)(ByVal button As Button, ByVal combo As Func(Of T, ComboBox), ByVal newIndex As Func(Of Integer, Integer)) As Integer
        ' -2 is no combo index (-1 means no selection), so if the answer never ran, the caller's
        ' range check fails.
        Dim read As Integer = -2
        Answering(Of T)(Sub(d)
                      ' The index the dialog loaded from the device, read before anything is
                      ' changed.
                      read = combo(d).SelectedIndex
                      If newIndex Is Nothing Then
                          Named(d, "cmdCancel").PerformClick()
                      Else
                          ' newIndex gets the old index. With (i + 1) Mod 3, for example, a read
                          ' of 2 becomes 0.
                          combo(d).SelectedIndex = newIndex(read)
                          Named(d, "cmdOK").PerformClick()
                      End If
                  End Sub, Sub() button.PerformClick())
        ' Set inside the posted answer; that has finished, because the dialog only closes once OK
        ' or Cancel is pressed in it.
        Return read
    End Function

    ' The device's status reads (U06F) so far, once the stand-in's trace has caught up.
    Private Function StatusReads() As Integer
        ' The trace comes in on the fixture's reader thread and can lag behind the replies; the
        ' half-second pause lets it catch up.
        Threading.Thread.Sleep(500)
        ' Locked, because the reader thread appends to the same list.
        SyncLock _program.DeviceTrace
            Return _program.DeviceTrace.Where(Function(l) l.Contains("U06F ->")).Count()
        End SyncLock
    End Function

    <Fact>
    Public Sub Time_sets_the_writer_time_and_reads_it_back()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         ' Five hours after the current hour, wrapping at midnight (21 gives 2),
                         ' so the value read back can only come from this dialog.
                         Dim hour As Integer = (Date.Now.Hour + 5) Mod 24
                         Dim shown As Integer = -1
                         Answering(Of formTime)(Sub(d)
                                                    d.cmbHour.SelectedIndex = hour
                                                    d.cmdOK.PerformClick()
                                                End Sub, Sub() r.cmdTime.PerformClick())
                         Assert.Contains("Writer Time was set.", _messages)
                         ' The Time button leaves SystemTime False; the System Time button in the
                         ' next test sets it.
                         Assert.False(SystemTime)
                         ' A second link test refreshes e_system_time from the device.
                         Connect(r)
                         ' In the device's yyMMddHHmmss string, characters 7 and 8 are the hour;
                         ' for "311231235900" that is "23".
                         Assert.Equal(hour.ToString("00"), Mid(E_ParaChr.e_system_time, 7, 2))

                         ' Opened again, the dialog shows the time just set, after one link test.
                         Dim reads As Integer = StatusReads()
                         Answering(Of formTime)(Sub(d)
                                                    shown = d.cmbHour.SelectedIndex
                                                    d.cmdCancel.PerformClick()
                                                End Sub, Sub() r.cmdTime.PerformClick())
                         Assert.Equal(hour, shown)
                         Assert.Equal(reads + 1, StatusReads())
                     End Sub)
    End Sub

    <Fact>
    Public Sub System_time_sets_the_device_clock_from_the_pc_time()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         Dim caution As Boolean = False
                         Dim now As Date
                         Answering(Of formTime)(Sub(d)
                                       ' Read before anything is changed; it shows that this
                                       ' button opened the dialog in its system-time form.
                                       caution = d.lblCaution.Visible
                                       now = Date.Now
                                       ' The year list starts at 2000 and the month and day lists
                                       ' at 1, so 2031-12-31 gives indexes 31, 11 and 30. The hour
                                       ' and minute lists start at 0 and take the values
                                       ' unchanged.
                                       d.cmbYear.SelectedIndex = now.Year - 2000
                                       d.cmbMonth.SelectedIndex = now.Month - 1
                                       d.cmbDay.SelectedIndex = now.Day - 1
                                       d.cmbHour.SelectedIndex = now.Hour
                                       d.cmbMinute.SelectedIndex = now.Minute
                                       d.cmdOK.PerformClick()
                                   End Sub, Sub() r.cmdSystemTime.PerformClick())
                         Assert.True(caution)
                         Assert.True(SystemTime)
                         Connect(r)
                         ' Parsed with the invariant culture, so the result does not depend on the
                         ' test machine's locale.
                         Dim deviceTime As Date = Date.ParseExact(E_ParaChr.e_system_time, "yyMMddHHmmss", Globalization.CultureInfo.InvariantCulture)
                         ' The dialog holds minutes only, so up to 59 seconds are lost; 90 seconds
                         ' also leaves room for the time the set and the re-read take.
                         Assert.InRange((deviceTime - now).TotalSeconds, -90, 90)
                     End Sub)
    End Sub

    <Fact>
    Public Sub Log_setting_is_set_and_read_back()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         ' Moves the log setting one step on among its three values, so the new
                         ' value always differs from the old.
                         Dim old As Integer = SettingDialog(Of formLogSetting)(r.cmdLogSetting, Function(d) d.cmbLog, Function(i) (i + 1) Mod 3)
                         Assert.InRange(old, 0, 2)
                         ' Reopened and cancelled, the dialog shows the stored value: the old
                         ' index plus one, wrapped.
                         Assert.Equal((old + 1) Mod 3, SettingDialog(Of formLogSetting)(r.cmdLogSetting, Function(d) d.cmbLog, Nothing))
                         Assert.Empty(_messages)
                     End Sub)
    End Sub

    <Fact>
    Public Sub Probe_select_is_set_read_back_and_shown()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         ' Index 2 is chosen whatever the old value was, and the main window's
                         ' probe label must follow at once.
                         Dim old As Integer = SettingDialog(Of formProbeSelect)(r.cmdProbeSelect, Function(d) d.cmbProbeSelect, Function(i) 2)
                         Assert.InRange(old, 0, 2)
                         Assert.Equal("PROBE2", r.lbl_ProbeInfo.Text)
                         ' The device reports it as its probe channel.
                         Connect(r)
                         ' After the fresh link test the label comes from the device's status, not
                         ' from the dialog.
                         Assert.Equal("PROBE2", r.lbl_ProbeInfo.Text)
                         ' Reopening reads 2 back from the device; setting 0 turns the label to
                         ' "H/W".
                         Assert.Equal(2, SettingDialog(Of formProbeSelect)(r.cmdProbeSelect, Function(d) d.cmbProbeSelect, Function(i) 0))
                         Assert.Equal("H/W", r.lbl_ProbeInfo.Text)
                         ' A final read with Cancel confirms that 0 was stored.
                         Assert.Equal(0, SettingDialog(Of formProbeSelect)(r.cmdProbeSelect, Function(d) d.cmbProbeSelect, Nothing))
                         Assert.Empty(_messages)
                     End Sub)
    End Sub

    <Fact>
    Public Sub Dio_filter_is_set_and_read_back()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         ' Index 24 is 25 ms.
                         SettingDialog(Of formDIOFilter)(r.cmdDIOFilter, Function(d) d.cmbDIO, Function(i) 24)
                         ' Read back with Cancel, which changes nothing.
                         Assert.Equal(24, SettingDialog(Of formDIOFilter)(r.cmdDIOFilter, Function(d) d.cmbDIO, Nothing))
                         Assert.Empty(_messages)
                     End Sub)
    End Sub

    <Fact>
    Public Sub Setting_buttons_refuse_while_parameters_are_edited()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         ' Simulates parameters being edited. The Finally resets it, because the
                         ' program and its globals are shared with the rest of the collection.
                         iEDIT = 1
                         Try
                             Answering(Of formLogSetting)(Sub(d) d.cmdCancel.PerformClick(), Sub() r.cmdLogSetting.PerformClick())
                         Finally
                             iEDIT = 0
                         End Try
                         ' The only box is the refusal, and no setting message follows it.
                         Assert.Equal(1, _messages.Count)
                         Assert.StartsWith("Parameters are not set into NETIMPRESS.", _messages(0))
                     End Sub)
    End Sub

    <Fact>
    Public Sub Dio_output_is_read_back_on_its_input()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         Dim level As String = ""
                         ' The DIO calls run with command_mode 1, as the automation jobs use them;
                         ' the Finally restores 0 for the tests that follow.
                         Module1.command_mode = 1
                         Try
                             Assert.True(frmDIOControl.DIO_Set_Outport_Level_Exec(4, 1))
                             Assert.True(frmDIOControl.DIO_Get_Inport_Level_Exec("4", level))
                             Assert.Equal("1", level)
                             Assert.True(frmDIOControl.DIO_Set_Outport_Level_Exec(4, 0))
                             Assert.True(frmDIOControl.DIO_Get_Inport_Level_Exec("4", level))
                             Assert.Equal("0", level)
                         Finally
                             Module1.command_mode = 0
                         End Try
                     End Sub)
    End Sub

    <Fact>
    Public Sub Tck_delay_is_set_and_read_back()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         Module1.command_mode = 1
                         ' Cleared, so any error text found afterwards came from these two calls.
                         command_err = ""
                         Try
                             ' F131 returns the delay it set and F130 the delay it reads back;
                             ' both must be "7".
                             Assert.Equal("7", r.F131_Exec(7))
                             Assert.Equal("7", r.F130_Exec())
                             Assert.Equal("", command_err)
                         Finally
                             Module1.command_mode = 0
                         End Try
                     End Sub)
    End Sub

    <Fact>
    Public Sub Backlight_button_switches_and_the_device_reports_it()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         ' The button's caption before the click; it must change and, after a
                         ' second click, come back, which leaves the device as later tests expect.
                         Dim before As String = r.cmdBacklight.Text
                         r.cmdBacklight.PerformClick()
                         Assert.NotEqual(before, r.cmdBacklight.Text)
                         Connect(r)
                         ' After the refresh, the device's BackLight value must be "0001" when the
                         ' caption reads "ON", and "0000" otherwise.
                         Assert.Equal(If(r.cmdBacklight.Text = "ON", "0001", "0000"), BackLight)
                         r.cmdBacklight.PerformClick()
                         Assert.Equal(before, r.cmdBacklight.Text)
                     End Sub)
    End Sub

    <Fact>
    Public Sub Serial_numbers_are_set_and_read_back()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         Module1.command_mode = 1
                         Try
                             ' The serial numbers are set without showing the dialog; the argument
                             ' selects which number (CF2 or CF3) the object writes.
                             Assert.True(New frmSerialSet("CF2").SetSerialNumber_CFx("HWTEST0042"))
                             Assert.True(New frmSerialSet("CF3").SetSerialNumber_CFx("SDTEST0042"))
                             ' Each read returns "" when it succeeds and leaves its value in a
                             ' label or a global; both hardware reads give the CF2 number.
                             Assert.Equal("", r.Hard_Serial())
                             Assert.Equal("HWTEST0042", r.Lblhardserial.Text)
                             Assert.Equal("", r.AFX_Hard_Serial())
                             Assert.Equal("HWTEST0042", AFX_SerialNo)
                             Assert.Equal("", r.SD_Serial())
                             Assert.Equal("SDTEST0042", SerialNo)
                             Assert.Equal("", r.Probe_Hard_Serial())
                             Assert.Equal("1", ProbeSerialNo)
                         Finally
                             Module1.command_mode = 0
                         End Try
                     End Sub)
    End Sub

    <Fact>
    Public Sub Serial_number_of_the_wrong_length_is_refused()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         ' Shows the tab that holds the serial button, since a button only clicks
                         ' while it can be seen.
                         r.SSTab1.SelectedIndex = 4
                         Answering(Of frmSerialSet)(Sub(d)
                                       d.txtSerialNo.Text = "HW123"
                                       ' OK with five characters raises the length box. That box
                                       ' opens inside the posted answer, and a later tick closes
                                       ' it; then Cancel closes the dialog.
                                       d.cmdOK.PerformClick()
                                       d.cmdCancel.PerformClick()
                                   End Sub, Sub() r.SetHardSerial.PerformClick())
                         Assert.Equal({"Serial Number Length Error."}, _messages.ToArray())
                         ' The refused set leaves command_mode at 0.
                         Assert.Equal(0, Module1.command_mode)
                     End Sub)
    End Sub

    <Fact>
    Public Sub Keypad_sends_keys_and_shows_the_answer()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         Dim shown As String = Nothing, typed As String = Nothing
                         Answering(Of formKEY10)(Sub(d)
                                       ' FUNC 1 3 0 SET FUNC SET: the TCK delay.
                                       For Each k As Button In {d._Key_16, d._Key_1, d._Key_3, d._Key_0, d._Key_5, d._Key_16, d._Key_5}
                                           k.PerformClick()
                                       Next
                                       shown = d.Display.Text
                                       ' FUNC 0 9 3 SET FUNC SET typed, as the focused "0" button gets the keys (the
                                       ' form previews them). D0..D9 and Space have their characters' codes, so one
                                       ' wParam serves WM_KEYDOWN, WM_CHAR and WM_KEYUP.
                                       d.Display.Text = ""
                                       ' A protected Control method, reached by reflection, so the
                                       ' messages go through the control's normal key path as real
                                       ' keystrokes would.
                                       Dim processKey = GetType(Control).GetMethod("ProcessKeyMessage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                       For Each k As Keys In {Keys.F1, Keys.D0, Keys.D9, Keys.D3, Keys.Space, Keys.F1, Keys.Space}
                                           ' F1 produces no character, so it gets only a key-down
                                           ' and a key-up; the digits and Space also get WM_CHAR
                                           ' between them.
                                           For Each msg As Integer In If(k = Keys.F1, {&H100, &H101}, {&H100, &H102, &H101})
                                               ' Sent to the focused "0" button's handle, with the
                                               ' key code as wParam and no lParam.
                                               processKey.Invoke(d._Key_0, {Message.Create(d._Key_0.Handle, msg, New IntPtr(k), IntPtr.Zero)})
                                           Next
                                       Next
                                       ' Read before Command1 closes the keypad.
                                       typed = d.Display.Text
                                       d.Command1.PerformClick()
                                   End Sub, Sub() r.Command7.PerformClick())
                         Assert.Contains("[C]", shown)
                         ' The display starts with the digits typed, "093", then a line break, and
                         ' later shows the device's answer.
                         Assert.StartsWith("093" & vbCrLf, typed)
                         Assert.Contains("[C]", typed)
                         Assert.Equal(0, Module1.command_mode)
                         ' Closing the keypad also stops its receive timer, so nothing more is
                         ' read from the link.
                         Assert.False(Module1.KEY10.tmrRecv.Enabled)
                     End Sub)
    End Sub

    <Fact>
    Public Sub Modified_bit_search_steps_through_the_buffer_and_rom()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         Dim first As String = Nothing, second As String = Nothing, data As String = Nothing
                         Answering(Of formMod_Bit)(Sub(d)
                                       ' Two steps forward give two consecutive hits of the
                                       ' search.
                                       d.MOD_NEXT.PerformClick()
                                       first = d.Mod_adr.Text
                                       d.MOD_NEXT.PerformClick()
                                       second = d.Mod_adr.Text
                                       data = d.Mod_AF.Text & d.Mod_ROM.Text
                                       d.MOD_OK.PerformClick()
                                   End Sub, Sub() r.Command11.PerformClick())
                         ' Addresses are shown as eight hex digits.
                         Assert.Equal(8, first.Length)
                         ' The two addresses are read as hex, and the second must be the first
                         ' plus one.
                         Assert.Equal(Convert.ToInt64(first, 16) + 1, Convert.ToInt64(second, 16))
                         ' The buffer and ROM values together are four characters.
                         Assert.Equal(4, data.Length)
                         Assert.Equal(0, Module1.command_mode)
                     End Sub)
    End Sub

    <Fact>
    Public Sub Universal_command_from_a_pc_file_writes_its_result_log()
        ' The program takes only drive-rooted paths ("C:\..."); Mono maps "C:\UNIV\..." to the
        ' folder "C:/UNIV" below the current directory, so the test works in one of its own.
        Dim work As String = IO.Path.Combine(IO.Path.GetTempPath(), "swx600-univ-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        ' On Unix this makes a real folder named "C:" inside work.
        Dim dir As String = IO.Path.Combine(work, "C:", "UNIV")
        IO.Directory.CreateDirectory(dir)
        ' Records: #0021, #0004 (page header), #00FF (end); S-records with their checksums.
        IO.File.WriteAllLines(IO.Path.Combine(dir, "CMD.YU0"), {SRecord("0021", ""), SRecord("0004", "0000"), SRecord("00FF", ""), "S9030000FC"})
        ' The current directory is changed so that the program's "C:\UNIV" path lands inside work.
        ' The Finally restores it before work is deleted, so later tests resolve paths as before.
        Dim cwd As String = IO.Directory.GetCurrentDirectory()
        IO.Directory.SetCurrentDirectory(work)
        Try
            _program.Run(Sub()
                             Dim r As formRemote = Module1.Remote
                             Connect(r)
                             Answering(Of formuniv_cmd)(Sub(d)
                                                            ' Given without extension; the log's header line
                                                            ' shows the program adding ".YU0".
                                                            d.Text1.Text = "C:\UNIV\CMD"
                                                            d.Text2.Text = "C:\UNIV\RESULT.LOG"
                                                            d.exec.PerformClick()
                                                            ' Enabled again at once only when the command did not go out.
                                                            If d.exec.Enabled Then d.cancel.PerformClick()
                                                        End Sub, Sub() univ_cmd.ShowDialog())
                             Assert.Empty(_messages)
                             ' When the job ends, exec is enabled again and EVENT_STATUS is back
                             ' to 0.
                             Assert.True(univ_cmd.exec.Enabled)
                             Assert.Equal(0, Module1.EVENT_STATUS)
                         End Sub)
            ' Read only after Run has returned, once the program has finished writing the log.
            Dim log As String = IO.File.ReadAllText(IO.Path.Combine(dir, "RESULT.LOG"))
            Assert.Contains("/*C:\UNIV\CMD.YU0*/", log)
            Assert.Contains("#0004 2 BYTES OK", log)
            Assert.Contains("#00FF 0 BYTES OK", log)
        Finally
            IO.Directory.SetCurrentDirectory(cwd)
            IO.Directory.Delete(work, True)
        End Try
    End Sub

    <Fact>
    Public Sub Universal_command_on_the_device_reports_a_missing_command_file()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         Answering(Of formuniv_cmd)(Sub(d)
                                       d.Text1.Text = "NOFILE.CMD"
                                       d.Text2.Text = "RES.TXT"
                                       d.exec.PerformClick()
                                       If d.exec.Enabled Then d.cancel.PerformClick()
                                   End Sub, Sub() univ_cmd.ShowDialog())
                         ' The device's refusal reaches the user as exactly one box, with the
                         ' device's own text.
                         Assert.Equal({"001:COMMAND FILE NOT FOUND"}, _messages.ToArray())
                         Assert.Equal(0, Module1.EVENT_STATUS)
                         Assert.True(univ_cmd.exec.Enabled)
                     End Sub)
    End Sub

    <Fact>
    Public Sub Universal_command_on_the_device_writes_its_result_file()
        ' A random, upper-case name keeps repeated runs apart and matches how names are compared
        ' in the program's lists.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "UCMD" & Guid.NewGuid().ToString("N").Substring(0, 4).ToUpper() & ".TXT")
        IO.File.WriteAllLines(file, {SRecord("0021", ""), SRecord("0004", "0000"), SRecord("00FF", ""), "S9030000FC"})
        Try
            _program.Run(Sub()
                             Dim r As formRemote = Module1.Remote
                             Connect(r)
                             ' The command file goes into the current module as a bundle file would.
                             command_mode = 323
                             command_err = ""
                             Ex_exec_flg = False
                             File_ACT = "FUNC 43"
                             ' The program expects backslash paths.
                             func43_file = file.Replace("/", "\")
                             ' 1 means the download started. The loop then pumps messages until
                             ' the job sets command_mode back to 0.
                             Assert.Equal(1S, Module1.File.FUNC43_EXECUTE2())
                             While command_mode <> 0
                                 Application.DoEvents()
                             End While
                             Assert.Equal("", command_err)
                             ' The PC file list must now hold the downloaded file's name.
                             Assert.Contains(IO.Path.GetFileName(file), r.PC_file.Items.Cast(Of Object)().Select(Function(o) o.ToString()))

                             Answering(Of formuniv_cmd)(Sub(d)
                                                            d.Text1.Text = IO.Path.GetFileName(file)
                                                            d.Text2.Text = "RESULT.TXT"
                                                            d.Text3.Text = "AB"
                                                            d.Text4.Text = "CD"
                                                            d.exec.PerformClick()
                                                            If d.exec.Enabled Then d.cancel.PerformClick()
                                                        End Sub, Sub() univ_cmd.ShowDialog())
                             Assert.Empty(_messages)
                             Assert.Equal(0, Module1.EVENT_STATUS)
                             Assert.True(univ_cmd.exec.Enabled)
                             ' A fresh link test refreshes the file list, which must now include
                             ' the result file the device wrote.
                             Connect(r)
                             Assert.Contains("RESULT.TXT", r.PC_file.Items.Cast(Of Object)().Select(Function(o) o.ToString()))
                         End Sub)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    ' The update waits count Timer6's ticks (220 with this hardware version); a short interval
    ' makes the wait short.
    Private Sub Updating(ByVal r As formRemote, ByVal body As Action)
        ' Times the whole job, so the check below can confirm the full tick wait ran.
        Dim watch As Stopwatch = Stopwatch.StartNew()
        ' At 20 ms, the 220 ticks take about 4.4 s, instead of 220 s at the 1000 ms the Finally
        ' restores.
        r.Timer6.Interval = 20
        command_err = ""
        Try
            body()
        Finally
            r.Timer6.Interval = 1000
        End Try
        ' The upload and the purge leave their errors here; the wait ran its 220 ticks.
        Assert.Equal("", command_err)
        ' At least 220 × 20 = 4400 ms; the 60-second ceiling catches a wait that ran at the normal
        ' interval.
        Assert.InRange(watch.ElapsedMilliseconds, 220 * 20, 60000)
        ' After the wait, the program must be connected again on its current socket.
        Assert.Equal(WinSock.sckConnected, r.WinSock1(Module1.socket_no).CtlState)
        Assert.Equal(0, Module1.command_mode)
        Assert.False(Ex_exec_flg)
        ' The update button is enabled again once the job has finished.
        Assert.True(r.cmdFirmUpdate.Enabled)
    End Sub

    <Fact>
    Public Sub Firmware_update_uploads_the_file_and_reconnects()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "FIRM" & Guid.NewGuid().ToString("N").Substring(0, 4).ToUpper() & ".BIN")
        IO.File.WriteAllBytes(file, New Byte() {1, 2, 3, 4, 5, 6, 7, 8})
        Try
            _program.Run(Sub()
                             Dim r As formRemote = Module1.Remote
                             Connect(r)
                             Updating(r, Sub()
                                             ' Answering(Of Form) passes any new visible form to
                                             ' ChooseFile, here the file dialog opened by the
                                             ' button.
                                             Answering(Of Form)(Sub(d) ProgramFixture.ChooseFile(d, file), Sub() r.cmdFirmUpdate.PerformClick())
                                         End Sub)
                             Assert.Empty(_messages)
                             ' update_file keeps the folder of the chosen file, not its full path.
                             Assert.Equal(IO.Path.GetDirectoryName(file), update_file)
                             ' Stored on the device for the update, then purged.
                             Connect(r)
                             ' The device's list is refreshed first, so this checks the device's
                             ' own listing.
                             Assert.DoesNotContain(IO.Path.GetFileName(file), r.R_list.Items.Cast(Of Object)().Select(Function(o) o.ToString()))
                         End Sub)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub Probe_update_uploads_the_file_and_Add_License_then_asks_and_shows_the_refusal()
        Dim folder As String = FileJobTests.TempFolder()
        Dim file As String = IO.Path.Combine(folder, "PROBE.PHX")
        Dim lct As String = IO.Path.Combine(folder, "TEST.LCT")
        IO.File.WriteAllBytes(file, New Byte() {5, 4, 3, 2})
        IO.File.WriteAllBytes(lct, Text.Encoding.ASCII.GetBytes("LICENCE TEST" & vbCrLf))
        Try
            _program.Run(Sub()
                             Dim r As formRemote = Module1.Remote
                             Connect(r)
                             ' Cleared, so the check below sees only the probe update's errors.
                             command_err = ""
                             Answering(Of Form)(Sub(d) ProgramFixture.ChooseFile(d, file), Sub() r.cmdProbeUpdate.PerformClick())
                             Assert.Equal("", command_err)
                             Assert.Empty(_messages)
                             ' The update leaves the window's jobs interactive: Add License asks first.
                             Connect(r)
                             r.SSTab1.SelectedIndex = 4
                             ' PerformClick does nothing on a disabled button, so the button is
                             ' enabled by hand before the click.
                             r.cmdAddLicence.Enabled = True
                             Answering(Of Form)(Sub(d) ProgramFixture.ChooseFile(d, lct), Sub() r.cmdAddLicence.PerformClick())
                             ' The question comes first; the device's refusal follows among the
                             ' later boxes, which are joined so their order after it does not
                             ' matter.
                             Assert.Equal("License Addition ?", _messages(0))
                             Assert.Contains("170:LICENSE ADD ERROR", String.Join("|", _messages))
                         End Sub)
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    ' An S1 record: count, the 4-digit address (here the command type), data, checksum.
    Private Shared Function SRecord(ByVal address As String, ByVal data As String) As String
        ' The count byte covers the two address bytes, the data bytes and the check byte.
        ' SRecord("0004", "0000") gives 2 + 2 + 1 = 5, so the body is "0500040000".
        Dim body As String = (2 + data.Length \ 2 + 1).ToString("X2") & address & data
        Dim sum As Integer = 0
        ' Adds the body's bytes, two hex digits at a time. For "0500040000" that is 5 + 0 + 4 + 0
        ' + 0 = 9.
        For i As Integer = 0 To body.Length - 1 Step 2
            sum += Convert.ToInt32(body.Substring(i, 2), 16)
        Next
        ' The check byte is the ones' complement of the sum's low byte: 255 − 9 = 246 gives
        ' "S10500040000F6", and "0021" with no data gives "S1030021DB".
        Return "S1" & body & ((255 - (sum And 255)) And 255).ToString("X2")
    End Function
End Class

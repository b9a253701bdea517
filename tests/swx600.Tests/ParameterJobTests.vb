Imports Xunit
Imports swx600

' The parameter jobs on the running program: the block shown on the tabs and taken back, Cancel,
' the field checks and the .prm file. Each test puts the block back as it found it.
<Collection("Program")>
Public Class ParameterJobTests
    Private ReadOnly _program As ProgramFixture

    Public Sub New(ByVal program As ProgramFixture)
        _program = program
    End Sub

    ' A block with Target 1 values, stored as if read from the device (M_Para66) and taken into
    ' M_ParaChr by Para_Set, which also fills the SUM_MODE and BufferRAM_Init lists.
    Private Shared Sub StoreSampleBlock(ByVal r As formRemote)
        For i As Integer = 0 To 127
            M_Para66(i) = New String("0"c, 66) & vbCrLf
        Next
        r.Para_Set()
        ' The MCU name goes in through MojiToByte with length 40, and the first test reads it back
        ' as "R5F100LE" on MCU_Type.
        M_ParaChr.s_mcu = r.MojiToByte("R5F100LE", 40)
        M_ParaChr.s_tgt_buf_size = "00080000"
        M_ParaChr.s_mcu_first = "00100000"
        M_ParaChr.s_mcu_last = "0017FFFF"
        M_ParaChr.s_out_first = "00001000"
        M_ParaChr.s_out_last = "0007FFFF"
        M_ParaChr.s_ram_disk_first = "00002000"
        M_ParaChr.s_ram_disk_size = "00001000"
        M_ParaChr.s_erase_block(0) = "0000000000010000"
        M_ParaChr.s_erase_block(1) = "0001000000010000"
        ' The stored values are hex-digit strings. The first test shows how some come out: "0350"
        ' as TVcc 3.5, "1200" as 12.0, and s_ram_disk_first 00002000 added to s_mcu_first 00100000
        ' as 00102000.
        M_ParaChr.s_tgt_tvcc_threshold = "0350"
        M_ParaChr.s_tgt_freq = "1200"
        M_ParaChr.s_wdt = "0010"
        M_ParaChr.s_sum_mode = "01"
        M_ParaChr.s_buffer_ram_initial_moder = "01"
        M_ParaChr.s_f0_ff5_AddrWarn = "0001"
        ' SendBuf_Make builds Send_Para from M_ParaChr. Copying it into M_Para66 and running
        ' Para_Set again makes the values arrive by the same route as a block read from the
        ' device.
        r.SendBuf_Make()
        For i As Integer = 0 To 127
            M_Para66(i) = Send_Para(i)
        Next
        r.Para_Set()
        ' CRT_Set puts the block on the tabs. iEDIT is cleared after it because changing a field's
        ' text counts as an edit, as the tab 2 test shows.
        r.CRT_Set()
        iEDIT = 0
    End Sub

    ''' <summary>
    ''' Runs body on the program's thread with the sample block loaded. Even when an assert fails,
    ''' it puts back ParaAll, the tabs, the title, the SJW validation and the edit flag, so the next
    ''' test in the shared program starts from the same state.
    ''' </summary>
    Private Sub WithSampleBlock(ByVal body As Action(Of formRemote))
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         ' Taken before StoreSampleBlock overwrites the block. The Finally writes
                         ' it back and reruns Para_Set so M_ParaChr matches it again.
                         Dim saved As String = M_ParaAll.ParaAll
                         Dim title As String = r.Text
                         ' Para_Set changes the tab; the empty txt_F_SJW would stop the test with its
                         ' Validating box if it held the focus.
                         r.txt_F_SJW.CausesValidation = False
                         ' No edit left pending by an earlier test: a tab change would ask about it.
                         iEDIT = 0
                         Try
                             StoreSampleBlock(r)
                             body(r)
                         Finally
                             M_ParaAll.ParaAll = saved
                             r.Para_Set()
                             ' A block never read holds NULs, which CRT_Set cannot show.
                             If InStr(saved, vbNullChar) = 0 Then r.CRT_Set()
                             r.Text = title
                             r.txt_F_SJW.CausesValidation = True
                             iEDIT = 0
                         End Try
                     End Sub)
    End Sub

    <Fact>
    Public Sub Target1_shown_then_taken_back_leaves_the_block_unchanged()
        WithSampleBlock(Sub(r)
                            Assert.Equal("R5F100LE", r.MCU_Type.Text)
                            Assert.Equal("3.5", r.TVcc.Text)
                            Assert.Equal("12.0", r.MCU_Freq.Text)
                            ' 00110000 equals s_mcu_first 00100000 plus 00010000, the first eight
                            ' digits of s_erase_block(1).
                            Assert.Equal("00110000", Module1.G_BAS(1).Text)
                            Assert.Equal("", Module1.G_BAS(2).Text)
                            Assert.Equal("00102000", r.Ram_disk_faddr.Text)
                            ' Moto4K is compared as a whole, so any field that D_Set_Tgt1 writes
                            ' back differently from how it was shown fails the test.
                            Dim before As String = M_ParaChr.Moto4K
                            r.D_Set_Tgt1()
                            Assert.Equal(before, M_ParaChr.Moto4K)
                        End Sub)
    End Sub

    ' Refresh connects; OK sends the Target 1 tab (the stand-in's zero TVcc, clock and WDT would
    ' fail CHK_Tgt1) and Refresh reads it back. Then CAN with a preset rate shows its timing.
    <Fact>
    Public Sub Target1_interface_and_rate_sent_with_OK_come_back_after_Refresh()
        Dim messages As New List(Of String)
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         ' With an answer that always returns False, Answering only clicks message
                         ' boxes. Here Refresh (Command8) connects before the tab is edited.
                         ProgramFixture.Answering(messages, Function(f) False, Sub() r.Command8.PerformClick())
                         r.SSTab1.SelectedIndex = 2
                         r.TVcc.Text = "3.3"
                         r.MCU_Freq.Text = "12"
                         r.WDT.Text = "10"
                         r.TgtInterfaceType.SelectedItem = "CSI"
                         r.InterfaceBaudRateList_0.SelectedItem = "38400"
                         ' OK sends the tab and Refresh reads it back. The tab is selected again
                         ' afterwards so the asserts read the Target 1 fields.
                         ProgramFixture.Answering(messages, Function(f) False, Sub() r.ALL_SEND.PerformClick())
                         ProgramFixture.Answering(messages, Function(f) False, Sub() r.Command8.PerformClick())
                         r.SSTab1.SelectedIndex = 2
                         Assert.Equal("CSI", r.TgtInterfaceType.Text)
                         Assert.Equal("38400", r.InterfaceBaudRateList_0.Text)

                         r.TgtInterfaceType.SelectedItem = "CAN"
                         ' Choosing CAN shows the CAN frame. Picking a rate and a sampling point
                         ' fills the timing boxes without any send.
                         Assert.True(r.CANFrame.Visible)
                         r.CAN_BaudRate_1.SelectedItem = "500Kbps"
                         r.Sampling_1.SelectedItem = "75%"
                         Assert.Equal("15", r.S_Tseg1_Pra.Text)
                         Assert.Equal("5", r.S_Tseg2_Pra.Text)
                         Assert.Equal("4", r.S_Prescaler_Pra.Text)
                         ' Cancel clears the pending edit (iEDIT back to 0, as the Cancel test
                         ' checks), so the CAN choice is not left for the next test.
                         r.CANCEL.PerformClick()
                     End Sub)
    End Sub

    <Fact>
    Public Sub Fields_edited_on_tab_2_reach_the_block()
        WithSampleBlock(Sub(r)
                            r.Ram_disk_size.Text = "00004000"
                            ' One changed field is enough to set iEDIT to 1.
                            Assert.Equal(1, CInt(iEDIT))
                            r.WDT.Text = "25"
                            ' BA_F5_F takes an absolute address, and D_Set_Tgt1 stores it relative
                            ' to s_mcu_first: 00102000 - 00100000 = 00002000. F_F5_F then shows
                            ' the same absolute address.
                            r.BA_F5_F.Text = "00102000"
                            r.D_Set_Tgt1()
                            Assert.Equal("0025", M_ParaChr.s_wdt)
                            Assert.Equal("00004000", M_ParaChr.s_ram_disk_size)
                            Assert.Equal("00002000", M_ParaChr.s_out_first)
                            Assert.Equal("00102000", r.F_F5_F.Text)
                        End Sub)
    End Sub

    <Fact>
    Public Sub Cancel_shows_the_stored_value_again()
        WithSampleBlock(Sub(r)
                            ' The edit also reaches M_ParaChr, as after a send that failed.
                            r.WDT.Text = "25"
                            r.D_Set_Tgt1()
                            ' PerformClick does nothing on a disabled button, so Cancel is enabled
                            ' first.
                            r.CANCEL.Enabled = True
                            r.CANCEL.PerformClick()
                            ' Cancel shows the stored "0010" as "10" and also replaces the "0025"
                            ' that D_Set_Tgt1 put into M_ParaChr.
                            Assert.Equal("10", r.WDT.Text)
                            Assert.Equal("0010", M_ParaChr.s_wdt)
                            Assert.Equal(0, CInt(iEDIT))
                        End Sub)
    End Sub

    <Fact>
    Public Sub RAM_disk_address_refuses_a_non_hex_key_and_the_file_name_gets_its_tip()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         r.C_file.Text = "A_LONG_OBJECT_FILE_NAME.HEX"
                         ' The tooltip repeats the full file name. It is cleared again along with
                         ' the text so later tests see an empty C_file.
                         Assert.Equal("A_LONG_OBJECT_FILE_NAME.HEX", r.ToolTip1.GetToolTip(r.C_file))
                         r.C_file.Text = ""
                         r.ToolTip1.SetToolTip(r.C_file, "")

                         Dim box As TextBox = r.Ram_disk_faddr
                         ' OnKeyPress is protected on Control, so it is called through reflection
                         ' to run the box's KeyPress handling as a typed key would.
                         Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                         Dim refused As New KeyPressEventArgs("G"c)
                         onKeyPress.Invoke(box, {refused})
                         ' G is not a hex digit, so it is marked handled and never reaches the
                         ' box. A lower-case hex digit passes and comes out upper case in KeyChar.
                         Assert.True(refused.Handled)
                         Dim taken As New KeyPressEventArgs("a"c)
                         onKeyPress.Invoke(box, {taken})
                         Assert.False(taken.Handled)
                         Assert.Equal("A"c, taken.KeyChar)
                     End Sub)
    End Sub

    <Fact>
    Public Sub Save_to_PC_then_Edit_Mode_loads_the_prm_file_and_Remote_Mode_gives_every_tab_back()
        ' The folder is deleted in the Finally whether or not the test passes.
        Dim folder As String = FileJobTests.TempFolder()
        Dim messages As New List(Of String)
        Try
            WithSampleBlock(Sub(r)
                                Dim prm As String = IO.Path.Combine(folder, "t.prm")
                                Dim stored As String = M_ParaChr.Moto4K
                                ProgramFixture.Answering(messages, Function(f) ProgramFixture.ChooseFile(f, prm), Sub() r.HD_To_Save.PerformClick())
                                ' One line for each entry of the 128-line block.
                                Assert.Equal(128, IO.File.ReadAllLines(prm).Length)

                                ' Changed after saving, so only loading the file can bring "0010"
                                ' back for the asserts below.
                                M_ParaChr.s_wdt = "0099"
                                ' Selecting Option1(1) asks the two listed questions, and the yes
                                ' list answers both with Yes. ChooseFile answers the open dialog
                                ' with the same t.prm.
                                ProgramFixture.Answering(messages, Function(f) ProgramFixture.ChooseFile(f, prm), Sub() Module1.Option1(1).Checked = True,
                                                         {"Change Edit Mode ?", "Load a parameter file?"})
                                Assert.Equal(stored, M_ParaChr.Moto4K)
                                Assert.Equal("10", r.WDT.Text)
                                Assert.Equal("Edit Mode / t.prm", r.Text)
                                ' In Edit Mode tab 0 is disabled, and the title names the loaded
                                ' file.
                                Assert.False(r.SSTab1.TabPages(0).Enabled)
                                ' Remote Mode reconnects and gives every tab back, the Interface tab too.
                                ProgramFixture.Answering(messages, Function(f) False, Sub() Module1.Option1(0).Checked = True)
                                Assert.True(r.SSTab1.TabPages(0).Enabled)
                                Assert.True(r.SSTab1.TabPages(1).Enabled)
                            End Sub)
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub OK_sends_an_edited_Basic_field_every_time()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Dim messages As New List(Of String)
                         ' COMM_TEST_GO must return 1 with command_mode at 40. command_mode then
                         ' goes back to 0 and iEDIT is cleared, so the sends start with no pending
                         ' edit.
                         Module1.command_mode = 40
                         Assert.Equal(1S, r.COMM_TEST_GO())
                         Module1.command_mode = 0
                         iEDIT = 0
                         r.SSTab1.SelectedIndex = 1
                         Dim last As String = r.F_F0_L.Text
                         ' Six sends, the last one putting the area back: each answer comes a while after the echo.
                         For i As Integer = 5 To 0 Step -1
                             ' If F_F0_L showed 0017FFFF, the sends would be 0017FFFA, 0017FFFB
                             ' and so on up to 0017FFFF. Each OK then carries a value different
                             ' from the one before, and the last one restores the start.
                             Dim sent As String = Hex(CLng("&H" & last) - i).PadLeft(8, "0"c)
                             r.F_F0_L.Text = sent
                             messages.Clear()
                             ProgramFixture.Answering(messages, Function(f) False, Sub() r.ALL_SEND.PerformClick())
                             ' Each OK must bring exactly the one confirmation box; a skipped send
                             ' or an added error box fails the test.
                             Assert.Equal({"Set parameter to NETIMPRESS."}, messages)
                             Assert.Equal(0, CInt(iEDIT))
                             Assert.Equal(sent, r.F_F0_L.Text)
                         Next
                     End Sub)
    End Sub

    <Fact>
    Public Sub CAN_Para_set_shows_the_CAN_bit_timing_of_the_block()
        WithSampleBlock(Sub(r)
                            ' Tseg1 - 2, Tseg2 - 1, SJW - 1, prescaler - 1.
                            M_ParaChr.s_tgt_define1 = "0C040003" & New String("0"c, 120)
                            r.CAN_Para_set("CAN")
                            Assert.Equal("14", r.S_Tseg1_Pra.Text)
                            Assert.Equal("5", r.S_Tseg2_Pra.Text)
                            Assert.Equal("1", r.S_SJW_Pra.Text)
                            Assert.Equal("4", r.S_Prescaler_Pra.Text)
                            ' CAN_Para_set also leaves Tseg1 in the module variable S_Tseg_1.
                            Assert.Equal(14, S_Tseg_1)
                        End Sub)
    End Sub

    <Fact>
    Public Sub Maintenance_software_locks_the_parameter_tabs()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         ' The Enabled state of all eight tabs is saved and put back, since the
                         ' Edit Mode and Remote Mode test asserts on it.
                         Dim was(7) As Boolean
                         For i As Integer = 0 To 7
                             was(i) = r.SSTab1.TabPages(i).Enabled
                         Next
                         ' tab_disp(1) disables the Target 1 tab (index 2) and leaves tab 5
                         ' usable.
                         r.tab_disp(1)
                         Assert.False(r.SSTab1.TabPages(2).Enabled)
                         Assert.True(r.SSTab1.TabPages(5).Enabled)
                         For i As Integer = 0 To 7
                             r.SSTab1.TabPages(i).Enabled = was(i)
                         Next
                     End Sub)
    End Sub
End Class

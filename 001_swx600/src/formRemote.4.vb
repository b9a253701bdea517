' Provides the remote form's connection and UI plumbing: owner-drawn tab headers, per-tab enabling
' of control groups, socket event handlers, timeout timers, settings loading from the INI file and
' the registry, and TCP connection setup. Comm_Init_Set and Comm_RESET start Timer1 and poll the
' socket state through DoEvents until it connects, errors or times out. Timer1_Tick raises
' time_out. Winsock1_DataArrival collects reply text into IRQ_Data while IRQ_Flag is set, then
' dispatches a completion routine chosen by EVENT_STATUS. The flags time_out, time_out2 and
' time_out3 are shared: the timers set them, the socket close and error events force them true,
' and polling code elsewhere reads them.
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Threading
Imports System.IO.Ports
Imports Microsoft.Win32


Partial Friend Class formRemote
    Inherits System.Windows.Forms.Form


#Disable Warning BC42105
#Disable Warning BC42376
    ''' <summary>
    ''' Owner-draws every tab header. The selected tab gets bold black text on white. An unselected
    ''' tab is drawn gray on dark gray when Opt1_Data is 1 and its index is 0, 4, 6 or 7. Otherwise,
    ''' indexes 1 to 3 are grayed when the module text is "CM UNDEFINED" or C_module is empty. For
    ''' example, with Opt1_Data 0, a filled C_module and index 2, the tab is drawn black on
    ''' Gainsboro. This only changes the appearance; tab_stop is what enables the controls.
    ''' </summary>
    Private Sub SSTab1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles SSTab1.DrawItem
        Dim tc As TabControl = CType(sender, TabControl)
        Dim TabText As String = tc.TabPages(e.Index).Text
        Dim b As Brush
        Dim tb As Brush
        Dim myFont As New Font("@Arial", 10, FontStyle.Bold)
        Dim myFont_n As New Font("@Arial", 9, FontStyle.Regular)
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        ' State is a bit mask, so the Selected bit is tested with And rather than by equality.
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            b = Brushes.Black
            tb = Brushes.White
            e.Graphics.FillRectangle(tb, e.Bounds)
            e.Graphics.DrawString(TabText, myFont, b, e.Bounds, sf)
        Else
            ' Opt1_Data mirrors the Start_Mode setting loaded in Reg_LOAD (1 means the setting was
            ' False).
            If Opt1_Data = 1 Then
                If (e.Index = 0 Or e.Index = 4 Or e.Index = 6 Or e.Index = 7) Then
                    b = Brushes.Gray
                    tb = Brushes.DarkGray
                Else
                    b = Brushes.Black
                    tb = Brushes.Gainsboro
                End If
            Else
                ' This check runs before the C_module test, so an undefined module grays tabs 1 to
                ' 3 even when C_module has text.
                If ByteToMoji(M_ParaChr.s_mcu) = "CM UNDEFINED" And (e.Index = 1 Or e.Index = 2 Or e.Index = 3) Then
                    b = Brushes.Gray
                    tb = Brushes.DarkGray
                Else
                    If C_module.Text = "" And (e.Index = 1 Or e.Index = 2 Or e.Index = 3) Then
                        b = Brushes.Gray
                        tb = Brushes.DarkGray
                    Else
                        b = Brushes.Black
                        tb = Brushes.Gainsboro
                    End If
                End If
            End If
            e.Graphics.FillRectangle(tb, e.Bounds)
            e.Graphics.DrawString(TabText, myFont_n, b, e.Bounds, sf)
        End If
        ' The fonts and StringFormat are created on every draw, so they are disposed here; the
        ' brushes come from the shared Brushes class and are left alone.
        sf.Dispose()
        myFont.Dispose()
        myFont_n.Dispose()

    End Sub
#Enable Warning BC42105
#Enable Warning BC42376
    ''' <summary>
    ''' COM_form_shown is set before hiding, so code waiting for the form counts it as shown even
    ''' when StartMode 1 keeps it invisible.
    ''' </summary>
    Private Sub formRemote_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        COM_form_shown = True

        If App.StartMode = 1 Then
            Me.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Settings are saved before teardown. Each socket is closed and set to Nothing, and the null
    ''' checks let this run after FormClose has already released them.
    ''' </summary>
    Private Sub Remote_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Reg_Save()
        If Not IsNothing(WinSock1(0)) Then
            WinSock1(0).Close()
            WinSock1(0) = Nothing
        End If
        If Not IsNothing(WinSock1(1)) Then
            WinSock1(1).Close()
            WinSock1(1) = Nothing
        End If
        If Not IsNothing(frmTreeView) Then
            frmTreeView.Dispose()
            frmTreeView = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Both branches close both sockets; only when com_if_exec is False is frmTreeView also
    ''' disposed.
    ''' </summary>
    Public Sub FormClose()
        Reg_Save()
        If Not com_if_exec Then
            If Not IsNothing(WinSock1(0)) Then
                WinSock1(0).Close()
                WinSock1(0) = Nothing
            End If
            If Not IsNothing(WinSock1(1)) Then
                WinSock1(1).Close()
                WinSock1(1) = Nothing
            End If
            If Not IsNothing(frmTreeView) Then
                frmTreeView.Dispose()
                frmTreeView = Nothing
            End If
        Else
            If Not IsNothing(WinSock1(0)) Then
                WinSock1(0).Close()
                WinSock1(0) = Nothing
            End If
            If Not IsNothing(WinSock1(1)) Then
                WinSock1(1).Close()
                WinSock1(1) = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only pauses briefly. A successful connection is detected by the polling loops that read
    ''' CtlState, not by this event.
    ''' </summary>
    Private Sub Winsock1_ConnectEvent(ByVal eventSender As System.Object, ByVal eventArgs As WinSockEventArgs)
        Dim eventSocket As WinSock = CType(eventSender, WinSock)
        Dim index As Short = eventSocket.Index
        System.Threading.Thread.Sleep(5)


    End Sub
    ''' <summary>
    ''' Forcing all three timeout flags true ends any loop waiting on them. ether_msg and Comm_Err
    ''' record the dropped connection for the caller.
    ''' </summary>
    Public Sub Winsock1_CloseEvent(ByVal eventSender As Object, ByVal eventArgs As WinSockEventArgs)
        Dim eventSocket As WinSock = CType(eventSender, WinSock)
        Dim index As Short = eventSocket.Index
        time_out = True
        time_out2 = True
        time_out3 = True
        Etr2StartFlag = False
        ether_msg = ":12"
        Comm_Err = 1

    End Sub
    ''' <summary>
    ''' Reads only while IRQ_Flag is set. Each arrival is appended to IRQ_Data until the accumulated
    ''' text contains "]" or "%". Then the flag and Timer1 are stopped and the completion routine
    ''' for EVENT_STATUS runs.
    ''' </summary>
    Private Sub Winsock1_DataArrival(ByVal eventSender As System.Object, ByVal eventArgs As WinSockEventArgs)
        Dim eventSocket As WinSock = CType(eventSender, WinSock)
        Dim index As Short = eventSocket.Index
        Dim tmp As String
        Dim STX As String = "["
        Dim ETX As String = "]"
        Dim ERR_MSG As String = "<"
        Dim ETX_C As String = "[C]"
        Dim ETX_P As String = "%"
        Dim ETX_D As String = "[D]"

        tmp = ""
        If IRQ_Flag Then
            eventSocket.GetData(tmp, 0, -1)
            IRQ_Data = IRQ_Data + tmp
            ' The search covers all of IRQ_Data, so a terminator arriving in a later chunk is
            ' still found: "[OK" followed by "]" completes on the second arrival.
            If InStr(IRQ_Data, ETX) <> 0 Or InStr(IRQ_Data, ETX_P) <> 0 Then
                IRQ_Flag = False
                Timer1.Enabled = False
                If another_Trig_DataArrival Then
                    another_Trig_DataArrival = False
                End If
                ' Codes 31, 41 and 51 share Command_Send3_End and then run their own follow-up; 71
                ' and 81 share univ_cmd_exec_END. An unlisted code still clears IRQ_Flag but calls
                ' nothing.
                Select Case EVENT_STATUS
                    Case 11
                        DEV_FUNC.Dev_End()
                    Case 21
                        Pro_bin_Send_End()
                    Case 22
                        Pro_Send_End()
                    Case 31
                        Command_Send3_End()
                        formPurgeLogFile.exec_cmd_end()
                    Case 41
                        Command_Send3_End()
                        FUNC_2_ClickEnd()
                    Case 51
                        Command_Send3_End()
                        D_File.D_Purge_ClickEnd()
                    Case 61
                        File_bin_Send_end()
                    Case 71
                        univ_cmd_exec_END()
                    Case 81
                        univ_cmd_exec_END()
                    Case 91
                        new_univ_cmd_exec_END()
                End Select
            End If
        End If
    End Sub


    ''' <summary>
    ''' Like CloseEvent, this ends all waits, but it leaves ether_msg and Comm_Err untouched.
    ''' </summary>
    Private Sub Winsock1_Error(ByVal eventSender As System.Object, ByVal eventArgs As WinSockEventArgs)
        Dim eventSocket As WinSock = CType(eventSender, WinSock)
        Dim index As Short = eventSocket.Index
        time_out = True
        time_out2 = True
        time_out3 = True
    End Sub
    ''' <summary>
    ''' winsock_complete lets code that sends data poll for the end of the send.
    ''' </summary>
    Private Sub Winsock1_SendComplete(ByVal eventSender As System.Object, ByVal eventArgs As WinSockEventArgs)
        Dim eventSocket As WinSock = CType(eventSender, WinSock)
        Dim index As Short = eventSocket.Index
        winsock_complete = True
    End Sub

    ''' <summary>
    ''' over_min counts extra whole minutes to wait beyond the first interval. While it is above 0,
    ''' each tick decrements it and switches to 60000 ms. At 0 the wait times out: IRQ_Flag is
    ''' cleared so DataArrival stops collecting, and the timeout routine for EVENT_STATUS runs.
    ''' Example: over_min 2 with a 10000 ms start times out on the third tick, at 130 s. The timer
    ''' is not stopped here; callers disable it.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

        If over_min < 1 Then
            time_out = True
            IRQ_Flag = False
            If EVENT_STATUS = 11 Then
                DEV_FUNC.Dev_Timeout()
            End If

            If EVENT_STATUS = 21 Then ' command execution
                Pro_bin_Send_Timeout()
            End If
            If EVENT_STATUS = 22 Then ' command execution
                Pro_Send_Timeout()
            End If

            If EVENT_STATUS = 31 Or EVENT_STATUS = 41 Or EVENT_STATUS = 51 Then ' command execution
                Command_Send3_Timeout()
            End If
            If EVENT_STATUS = 61 Then ' command execution
                File_bin_Send_Timeout()
            End If
            If EVENT_STATUS = 71 Or EVENT_STATUS = 81 Then ' command execution
                univ_cmd_exec_Timeout()
            End If
            If EVENT_STATUS = 91 Then ' command execution
                univ_cmd_exec_Timeout()
            End If

        Else
            over_min -= 1
            Timer1.Interval = 60000
        End If

    End Sub

    ''' <summary>
    ''' Timer2 and Timer3 only raise their flags and keep running; the code that enabled them must
    ''' stop them.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
        time_out2 = True

    End Sub

    Private Sub Timer3_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer3.Tick
        time_out3 = True

    End Sub

    ''' <summary>
    ''' Disabling itself first makes Timer4 a one-shot, so Etr2ToutFlag is raised once per enable.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer4.Tick
        Timer4.Enabled = False
        Etr2ToutFlag = True
    End Sub


    ''' <summary>
    ''' Disables every control group, then re-enables only those on the selected tab, so controls on
    ''' hidden pages cannot receive input. Any index outside 0 to 5 leaves all groups disabled.
    ''' </summary>
    Sub tab_stop()
        Frame16.Enabled = False
        Frame5.Enabled = False
        Frame7.Enabled = False
        Frame8.Enabled = False
        Frame23.Enabled = False
        Frame9.Enabled = False
        Frame10.Enabled = False
        Frame22.Enabled = False
        Frame31.Enabled = False
        Frame14.Enabled = False
        Frame17.Enabled = False
        Frame18.Enabled = False
        Frame19.Enabled = False
        Frame27.Enabled = False
        Frame2.Enabled = False
        Frame20.Enabled = False
        Frame26.Enabled = False
        Frm_CM.Enabled = False
        Frame27.Enabled = False
        Frame30.Enabled = False
        frmLog.Enabled = False

        Select Case SSTab1.SelectedIndex

            Case 0
                Frame16.Enabled = True
            Case 1
                Frame5.Enabled = True
                Frame7.Enabled = True
                Frame8.Enabled = True
                Frame23.Enabled = True

            Case 2
                Frame9.Enabled = True
                Frame10.Enabled = True
                Frame22.Enabled = True
                Frame31.Enabled = True

            Case 3
                Frame14.Enabled = True

            Case 4
                Frame17.Enabled = True
                Frame18.Enabled = True
                Frame19.Enabled = True
                Frame27.Enabled = True

            Case 5
                Frame2.Enabled = True
                Frame20.Enabled = True
                Frame26.Enabled = True
                Frm_CM.Enabled = True
                Frame30.Enabled = True
                frmLog.Enabled = True

        End Select


    End Sub

    ''' <summary>
    ''' Loads startup values from INIFILE through the Win32 profile functions. It sets the default
    ''' edit range, seeds the memo, port and address combos with one INI entry each, and parses the
    ''' host format names and codes.
    ''' </summary>
    Sub Init_Set()
        Dim tmpCount As Short
        Dim i As Short
        Dim tmpStart As Short
        Dim tmpEnd As Short
        Dim tmpNext As Short

        Dim strValue As New StringBuilder(1024)

        EDIT_ST = "00000000"
        EDIT_ED = "000000FF"

        Dim tmpString As String
        Dim j As Integer

        tmpCount = GetPrivateProfileInt("TARGET_ADDRESS", "TARGET_ADDRESS_COMM", 0, INIFILE)
        ' One 1024-character buffer is reused for every key and emptied before each read.
        strValue.Length = 0
        strValue.Clear()
        i = GetPrivateProfileString("TARGET_ADDRESS", "TARGET_ADDRESS_MEMO", "", strValue, 1024, INIFILE)
        ' A missing key still adds an empty item and sets the combo text to "".
        If strValue.Length = 0 Then
            tmpString = ""
        Else
            tmpString = strValue.ToString
        End If

        cmbMemo.DroppedDown = False
        cmbMemo.Items.Add(tmpString)
        cmbMemo.Text = tmpString
        strValue.Length = 0
        strValue.Clear()
        i = GetPrivateProfileString("TARGET_ADDRESS", "TARGET_ADDRESS_PORT", "", strValue, 1024, INIFILE)
        If strValue.Length = 0 Then
            tmpString = ""
        Else
            tmpString = strValue.ToString
        End If

        cmbPort.DroppedDown = False
        cmbPort.Items.Add(tmpString)
        cmbPort.Text = tmpString
        strValue.Length = 0
        strValue.Clear()
        i = GetPrivateProfileString("TARGET_ADDRESS", "TARGET_ADDRESS", "", strValue, 1024, INIFILE)
        If strValue.Length = 0 Then
            tmpString = ""
        Else
            tmpString = strValue.ToString
        End If

        cmbAddress.Items.Add(tmpString)
        cmbAddress.Text = tmpString

        tmpCount = GetPrivateProfileInt("HOST_FORMAT", "HOST_FORMAT_NUM", 0, INIFILE)
        strValue.Length = 0
        strValue.Clear()
        i = GetPrivateProfileString("HOST_FORMAT", "HOST_FORMAT", "", strValue, 1024, INIFILE)
        tmpString = strValue.ToString
        ' Each pass finds the next comma from tmpStart. tmpNext searches from that comma, so it
        ' equals tmpEnd, and the item is the text up to the comma. Example "A,BB," with count 2:
        ' j=0 gives "A" and tmpStart 3; j=1 gives "BB". An item needs a trailing comma; without
        ' one it is skipped, and its sFormat slot and list entry are not set.
        tmpStart = 1
        For j = 0 To tmpCount - 1
            tmpEnd = InStr(tmpStart, tmpString, ",")
            If tmpEnd <> 0 Then
                tmpNext = InStr(tmpEnd, tmpString, ",")
                sFormat(j) = Mid$(tmpString, tmpStart, tmpNext - tmpStart)
                tmpStart = tmpEnd + 1
                oFormat.Items.Insert(j, sFormat(j))
            End If
        Next
        strValue.Length = 0
        strValue.Clear()
        i = GetPrivateProfileString("HOST_FORMAT", "HOST_FORMAT_CODE", "", strValue, 1024, INIFILE)
        tmpString = strValue.ToString
        tmpStart = 1
        ' Codes are parsed the same way into cFormat, matched to sFormat by index, but they are
        ' not added to any list.
        For j = 0 To tmpCount - 1
            tmpEnd = InStr(tmpStart, tmpString, ",")
            If tmpEnd <> 0 Then
                tmpNext = InStr(tmpEnd, tmpString, ",")
                cFormat(j) = Mid$(tmpString, tmpStart, tmpNext - tmpStart)
                tmpStart = tmpEnd + 1
            End If
        Next
        strValue.Length = 0
        strValue.Clear()
    End Sub

    ''' <summary>
    ''' Loads the install path, start mode, buffer size, last-used file paths and up to seven saved
    ''' addresses. GetSetting reads the per-user Visual Basic program settings area of the registry.
    ''' </summary>
    Sub Reg_LOAD()
        Dim tmpstr As String
        Dim i As Short
        Dim swx_app_path_64 As String = ""
        Dim swx_app_path As String = ""
        Dim df As Boolean
        '64bit対応 --->
        Try
            ' "x64_64" reads App_Path both through the default view and through the 64-bit
            ' registry view. A missing key makes OpenSubKey or GetValue return Nothing, and the
            ' resulting exception falls to the Catch, which empties the path.
            Select Case swx_environment
                Case "x64_64"
                    swx_app_path = My.Computer.Registry.GetValue(REG_HKLM_BASIC, "App_Path", "").ToString
                    Dim swx64_reg As RegistryKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64)
                    Dim swx_sub_key As RegistryKey
                    swx_sub_key = swx64_reg.OpenSubKey("Software\SYVAREL Tools\SWX600\Basic")
                    swx_app_path_64 = swx_sub_key.GetValue("App_Path", "").ToString
                    swx_sub_key.Close()
                    swx64_reg.Close()
                Case "x64_32"
                    swx_app_path_64 = My.Computer.Registry.GetValue(REG_HKLM_BASIC, "App_Path", "").ToString
                Case "x86_32"
                    swx_app_path_64 = My.Computer.Registry.GetValue(REG_HKLM_BASIC, "App_Path", "").ToString
            End Select
        Catch ex As Exception
            swx_app_path_64 = ""
        End Try
        '<---64bit対応
        df = GetSetting("SWX600", "Basic", "Start_Mode", "True")
        Option1(0).Checked = df
        If df Then
            Opt1_Data = 0
        Else
            Opt1_Data = 1
        End If
        ' BUF_SIZE is stored as hex digits without a prefix; the default "4000" becomes &H4000,
        ' which is 16384.
        buf_size_from_reg = CInt("&H" & GetSetting("SWX600", "Basic", "BUF_SIZE", "4000"))
        'Initial Distribution Path Setting
        func62_file = GetSetting("SWX600", "Dir", "func62_file", "")
        func61_file = GetSetting("SWX600", "Dir", "func61_file", "")
        func41_file = GetSetting("SWX600", "Dir", "func41_file", "")
        func42_file = GetSetting("SWX600", "Dir", "func42_file", "")
        func43_file = GetSetting("SWX600", "Dir", "func43_file", "")
        func44_file = GetSetting("SWX600", "Dir", "func44_file", "")
        func45_file = GetSetting("SWX600", "Dir", "func45_file", "")
        func4B_file = GetSetting("SWX600", "Dir", "func4B_file", "")
        funcB7_folder = GetSetting("SWX600", "Dir", "funcB7_folder", "")
        funcB8_folder = GetSetting("SWX600", "Dir", "funcB8_folder", "")
        funcCA4_file = GetSetting("SWX600", "Dir", "funcCA4_file", "")
        licence_text = GetSetting("SWX600", "Dir", "licence_text", "")
        licence_file = GetSetting("SWX600", "Dir", "licence_file", "")
        update_file = GetSetting("SWX600", "Dir", "update_file", "")

        ' Str puts a leading space before positive numbers, so Trim makes the key "IP1". An empty
        ' address skips its memo and port too, which keeps the three combos index-aligned.
        For i = 1 To 7
            tmpstr = GetSetting("SWX600", "IP", "IP" & Trim(Str(i)), "")
            If tmpstr <> "" Then
                cmbAddress.Items.Add(tmpstr)
                cmbMemo.Items.Add(GetSetting("SWX600", "IP_MEMO", "MEMO" & Trim(Str(i)), ""))
                cmbPort.Items.Add(GetSetting("SWX600", "IP_PORT", "PORT" & Trim(Str(i)), ""))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Sets the default host format from the HOST_FORMAT_DEF index (0 if absent) and picks the
    ''' initial port. StartMode 1 always takes the INI value. Otherwise a command line takes
    ''' priority, parsed with Val, so "3" gives 3 and non-numeric text gives 0.
    ''' </summary>
    Sub Comm_Init()
        Dim tmpCount As Short

        tmpCount = GetPrivateProfileInt("HOST_FORMAT", "HOST_FORMAT_DEF", 0, INIFILE)
        oFormat.Text = sFormat(tmpCount)

        If App.StartMode = 1 Then
            tmpCount = GetPrivateProfileInt("HOST_PORT", "HOST_PORT_DEF", 0, INIFILE)
            iInit_Port = tmpCount
        Else

            If Command$ <> "" Then
                tmpCount = CShort(Val(Command$))
                iInit_Port = tmpCount
            Else
                tmpCount = GetPrivateProfileInt("HOST_PORT", "HOST_PORT_DEF", 0, INIFILE)
                iInit_Port = tmpCount
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the TCP connection and runs Reset_ESC. Returns 1 when the connection and the reset
    ''' succeed, 4 when Reset_ESC returns 2, 2 for any other reset result or a dummy failure, and 3
    ''' when the connection fails or times out.
    ''' </summary>
    Function Comm_Init_Set() As Short
        Dim buff As Boolean
        Dim Recv_Data As String = ""

        ' In dummy mode a failed Dummy_Recv returns early without touching the socket. The message
        ' is the text before the first "%", so Recv_Data must contain "%".
        If Dummy_Cmd_Flag Then
            buff = Dummy_Recv(Recv_Data)
            If Not buff Then
                tout_err_msg = Microsoft.VisualBasic.Left(Recv_Data, InStr(Recv_Data, "%") - 1)
                Comm_Init_Set = 2
                ether_msg = ":02"
                Exit Function
            End If
        End If


        Dim Check_Data As Short

        Dim Ready_Flag As Short
        ' From here on, runtime errors are skipped, so a failed Connect shows up only through
        ' CtlState or the timeout.
        On Error Resume Next
        Ready_Flag = 1
        ' With over_min 0, the first Timer1 tick at 10 s is the timeout.
        over_min = 0
        Timer1.Interval = 10000
        time_out = False
        Timer1.Enabled = True

        WinSock1(socket_no).Protocol = WinSock.sckTCPProtocol
        WinSock1(socket_no).RemoteHost = cmbAddress.Text
        ' The port text is read as hex: "1F90" gives 8080.
        WinSock1(socket_no).RemotePort = CInt(Val("&h" & cmbPort.Text))
        Connect_Type = 0
        WinSock1(socket_no).Connect()

        ' DoEvents lets socket events and Timer1 ticks run during the wait, and other UI handlers
        ' as well. The loop ends on connected, timeout or error.
        While 1


            System.Windows.Forms.Application.DoEvents()
            If WinSock1(socket_no).CtlState = WinSock.sckConnected Then
                Ready_Flag = 0
                Exit While
            End If
            If time_out Then
                Timer1.Enabled = False
                Exit While
            End If
            If WinSock1(socket_no).CtlState = WinSock.sckError Then
                Ready_Flag = 1
                Exit While
            End If
        End While
        Timer1.Enabled = False
        If Ready_Flag = 1 Or time_out = True Then
            Ready_Flag = 1
        Else
            Ready_Flag = 0
        End If

        If Ready_Flag = 0 Then
            Check_Data = Reset_ESC()
            If Check_Data = 1 Then
                ' Success moves to tab 1 unless File_ACT is "FUNC 61", which keeps the current
                ' tab; every failure moves to tab 0.
                If File_ACT <> "FUNC 61" Then
                    Comm_Init_Set = 1
                    iEDIT = 0
                    SSTab1.SelectedIndex = 1
                Else
                    Comm_Init_Set = 1
                    iEDIT = 0
                End If
            Else
                If Check_Data = 2 Then
                    ether_msg = ":40"
                    SSTab1.SelectedIndex = 0
                    Comm_Init_Set = 4
                Else
                    ether_msg = ":01"
                    SSTab1.SelectedIndex = 0
                    Comm_Init_Set = 2
                End If

            End If
        Else
            ether_msg = ":02"
            SSTab1.SelectedIndex = 0
            Comm_Init_Set = 3
        End If

    End Function


    ''' <summary>
    ''' Reconnects the socket to the host and port in the combos. Returns 0 when connected and 1 on
    ''' error or timeout, with ether_msg ":14". A dummy failure returns 2, with its text sent to
    ''' command_err when command_mode &gt; 0 and shown in a message box otherwise.
    ''' </summary>
    Function Comm_RESET() As Short
        On Error Resume Next
        Dim Recv_Data As String = ""
        Dim buff As Boolean
        Dim Ready_Flag As Short

        If Dummy_Cmd_Flag Then
            buff = Dummy_Recv(Recv_Data)
            If Not buff Then
                If command_mode > 0 Then
                    command_err = Microsoft.VisualBasic.Left(Recv_Data, InStr(Recv_Data, "%") - 1)
                Else
                    Call MessageBox.Show(Microsoft.VisualBasic.Left(Recv_Data, InStr(Recv_Data, "%") - 1),
                     "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End If
                Comm_RESET = 2
                Exit Function
            End If
        End If
        Application.DoEvents()

        ' The current connection is closed only if the target changed or the socket is not
        ' connected, after a 50 ms pause.
        If WinSock1(socket_no).RemoteHost <> cmbAddress.Text Or _
        WinSock1(socket_no).RemotePort <> Val("&H" & cmbPort.Text) Or _
        WinSock1(socket_no).CtlState <> WinSock.sckConnected Then
            Thread.Sleep(50)
            WinSock1(socket_no).Close()
        End If

        Ready_Flag = 1
        over_min = 0
        ' The reconnect waits up to 20 s, twice the initial connect timeout.
        Timer1.Interval = 20000
        time_out = False
        Timer1.Enabled = True
        Dim chaddr As Boolean

        ' chaddr must be computed before RemoteHost is overwritten below, or it would always be
        ' False.
        If WinSock1(socket_no).RemoteHost <> cmbAddress.Text Then
            chaddr = True
        Else
            chaddr = False
        End If
        WinSock1(socket_no).Protocol = WinSock.sckTCPProtocol
        WinSock1(socket_no).RemoteHost = cmbAddress.Text
        WinSock1(socket_no).RemotePort = CInt(Val("&h" & cmbPort.Text))
        Connect_Type = 1
        ' The third argument is True only when the status text reads "Connected" and the address
        ' changed.
        If CommStatusToText(WinSock1(socket_no).CurrentCommStatus) = "Connected" AndAlso chaddr Then
            WinSock1(socket_no).ConnectTo(WinSock1(socket_no).RemoteHost, WinSock1(socket_no).RemotePort, True)
        Else
            WinSock1(socket_no).ConnectTo(WinSock1(socket_no).RemoteHost, WinSock1(socket_no).RemotePort, False)
        End If
        ' Refreshes the status label for the socket as soon as the connect has been issued.
        Call UpdateCommLabel(socket_no)
        ' Same wait as in Comm_Init_Set. Ready_Flag starts at 1, so leaving on time_out also
        ' returns 1.
        While 1
            System.Windows.Forms.Application.DoEvents()
            If WinSock1(socket_no).CtlState = WinSock.sckConnected Then
                Ready_Flag = 0
                Exit While
            End If
            If time_out Then
                Timer1.Enabled = False
                Exit While
            End If
            If WinSock1(socket_no).CtlState = WinSock.sckError Then
                Ready_Flag = 1
                Exit While
            End If
        End While
        Timer1.Enabled = False

        If Ready_Flag = 1 Then
            ether_msg = ":14"
            Return 1
        Else
            Return 0
        End If

    End Function

End Class

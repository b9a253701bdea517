' Backs part of a remote-settings form. Key presses in the S_ and F_ timing boxes accept only
' digits and backspace and clear IsResetting once a box already holds a number. After that, text
' changes recalculate through CAN_ReSetting and mark the form edited through iEdit_set. The
' fromCrtSetTgt1, IsResetting and fromManual flags decide whether a text change is acted on. The
' TCK delay is read and written by resetting the link, sending a command and cutting the reply at
' "%". WinSock link and connection events are posted to the UI thread to redraw the status bar.
Option Strict Off
Option Explicit On 
Imports System.Net.Sockets

Partial Friend Class formRemote
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each member has an explicit code from 11001 to 11020, so a raw numeric status can be cast
    ''' straight to a member; renumbering would break that mapping.
    ''' </summary>
    Public Enum Ping_Error_Code
        Buffer_Too_Small = 11001
        Destination_Net_Unreachable = 11002
        Destination_Host_Unreachable = 11003
        Destination_Protocol_Unreachable = 11004
        Destination_Port_Unreachable = 11005
        No_Resources = 11006
        Bad_Option = 11007
        Hardware_Error = 11008
        Packet_Too_Big = 11009
        Request_Timed_Out = 11010
        Bad_Request = 11011
        Bad_Route = 11012
        TimeToLive_Expired_Transit = 11013
        TimeToLive_Expired_Reassembly = 11014
        Parameter_Problem = 11015
        Source_Quench = 11016
        Option_OnOnOnOnOnToo_Big = 11017
        Bad_Destination = 11018
        Negotiating_IPSEC = 11019
        General_Failure = 11020
    End Enum

    ''' <summary>
    ''' Chr(Keys.D0) and Chr(Keys.D9) are '0' and '9', so any other character except backspace is
    ''' swallowed. KeyPress runs before the key reaches Text, so the TryParse sees the old text.
    ''' Typing "5" into an empty box leaves IsResetting unchanged, and the TextChanged for that
    ''' digit does nothing if IsResetting was True. The next key, with "5" already present, clears
    ''' it.
    ''' </summary>
    Private Sub S_Tseg2_Pra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles S_Tseg2_Pra.KeyPress

        If (e.KeyChar < Chr(Keys.D0) OrElse Chr(Keys.D9) < e.KeyChar) And e.KeyChar <> vbBack Then
            e.Handled = True
        Else
            SettingFlg = True
            Dim dchk As Double
            If Double.TryParse(S_Tseg2_Pra.Text, dchk) Then
                IsResetting = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Skipped while fromCrtSetTgt1 is set. Non-integer text leaves S_SJW at its previous value,
    ''' but the raw text is still copied into txt_S_SJW. fromManual is True only while that copy and
    ''' iEdit_set run.
    ''' </summary>
    Private Sub S_SJW_Pra_TextChanged(sender As Object, e As EventArgs) Handles S_SJW_Pra.TextChanged

        If fromCrtSetTgt1 Then Exit Sub

        If IsResetting = False Then
            fromManual = True
            Dim sjw As Integer
            If Integer.TryParse(S_SJW_Pra.Text, sjw) Then S_SJW = sjw
            txt_S_SJW.Text = S_SJW_Pra.Text
            iEdit_set()
            fromManual = False
        End If

    End Sub

    Private Sub S_SJW_Pra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles S_SJW_Pra.KeyPress

        If (e.KeyChar < Chr(Keys.D0) OrElse Chr(Keys.D9) < e.KeyChar) And e.KeyChar <> vbBack Then
            e.Handled = True
        Else
            SettingFlg = True
            Dim dchk As Double
            If Double.TryParse(S_SJW_Pra.Text, dchk) Then
                IsResetting = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Recalculation runs only when all three S_ boxes are non-empty and parse as numbers. The
    ''' parsed value in dchk is discarded; only success counts. Because And does not short-circuit,
    ''' all three TryParse calls run. The form is refreshed whenever all three boxes are non-empty,
    ''' even if parsing fails.
    ''' </summary>
    Private Sub S_Prescaler_Pra_TextChanged(sender As Object, e As EventArgs) Handles S_Prescaler_Pra.TextChanged

        If fromCrtSetTgt1 Then Exit Sub

        If IsResetting = False Then
            fromManual = True
            If S_Tseg1_Pra.Text <> "" And S_Tseg2_Pra.Text <> "" And S_Prescaler_Pra.Text <> "" Then
                Dim dchk As Double
                If Double.TryParse(S_Tseg1_Pra.Text, dchk) And Double.TryParse(S_Tseg2_Pra.Text, dchk) And Double.TryParse(S_Prescaler_Pra.Text, dchk) Then
                    CAN_ReSetting(2)
                    iEdit_set()
                End If
                Me.Refresh()
            End If
            fromManual = False
        End If

    End Sub

    Private Sub S_Prescaler_Pra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles S_Prescaler_Pra.KeyPress

        If (e.KeyChar < Chr(Keys.D0) OrElse Chr(Keys.D9) < e.KeyChar) And e.KeyChar <> vbBack Then
            e.Handled = True
        Else
            SettingFlg = True
            Dim dchk As Double
            If Double.TryParse(S_Prescaler_Pra.Text, dchk) Then
                IsResetting = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same rule as the S_ prescaler handler, but it reads the three F_ boxes and calls
    ''' CAN_ReSetting with 3.
    ''' </summary>
    Private Sub F_Tseg1_Pra_TextChanged(sender As Object, e As EventArgs) Handles F_Tseg1_Pra.TextChanged

        If fromCrtSetTgt1 Then Exit Sub

        If IsResetting = False Then
            fromManual = True
            If F_Tseg1_Pra.Text <> "" And F_Tseg2_Pra.Text <> "" And F_Prescaler_Pra.Text <> "" Then
                Dim dchk As Double
                If Double.TryParse(F_Tseg1_Pra.Text, dchk) And Double.TryParse(F_Tseg2_Pra.Text, dchk) And Double.TryParse(F_Prescaler_Pra.Text, dchk) Then
                    CAN_ReSetting(3)
                    iEdit_set()
                End If
                Me.Refresh()
            End If
            fromManual = False
        End If

    End Sub

    Private Sub F_Tseg1_Pra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles F_Tseg1_Pra.KeyPress

        If (e.KeyChar < Chr(Keys.D0) OrElse Chr(Keys.D9) < e.KeyChar) And e.KeyChar <> vbBack Then
            e.Handled = True
        Else
            SettingFlg = True
            Dim dchk As Double
            If Double.TryParse(F_Tseg1_Pra.Text, dchk) Then
                IsResetting = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same as the F_ Tseg1 handler, so a change in either F_ segment box triggers the same
    ''' recalculation.
    ''' </summary>
    Private Sub F_Tseg2_Pra_TextChanged(sender As Object, e As EventArgs) Handles F_Tseg2_Pra.TextChanged

        If fromCrtSetTgt1 Then Exit Sub

        If IsResetting = False Then
            fromManual = True
            If F_Tseg1_Pra.Text <> "" And F_Tseg2_Pra.Text <> "" And F_Prescaler_Pra.Text <> "" Then
                Dim dchk As Double
                If Double.TryParse(F_Tseg1_Pra.Text, dchk) And Double.TryParse(F_Tseg2_Pra.Text, dchk) And Double.TryParse(F_Prescaler_Pra.Text, dchk) Then
                    CAN_ReSetting(3)
                    iEdit_set()
                End If
                Me.Refresh()
            End If
            fromManual = False
        End If

    End Sub

    Private Sub F_Tseg2_Pra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles F_Tseg2_Pra.KeyPress

        If (e.KeyChar < Chr(Keys.D0) OrElse Chr(Keys.D9) < e.KeyChar) And e.KeyChar <> vbBack Then
            e.Handled = True
        Else
            SettingFlg = True
            Dim dchk As Double
            If Double.TryParse(F_Tseg2_Pra.Text, dchk) Then
                IsResetting = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' F_ counterpart of the S_SJW handler: integer text updates F_SJW, and the raw text is always
    ''' mirrored into txt_F_SJW.
    ''' </summary>
    Private Sub F_SJW_Pra_TextChanged(sender As Object, e As EventArgs) Handles F_SJW_Pra.TextChanged

        If fromCrtSetTgt1 Then Exit Sub

        If IsResetting = False Then
            fromManual = True
            Dim sjw As Integer
            If Integer.TryParse(F_SJW_Pra.Text, sjw) Then F_SJW = sjw
            txt_F_SJW.Text = F_SJW_Pra.Text
            iEdit_set()
            fromManual = False
        End If

    End Sub

    Private Sub F_SJW_Pra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles F_SJW_Pra.KeyPress

        If (e.KeyChar < Chr(Keys.D0) OrElse Chr(Keys.D9) < e.KeyChar) And e.KeyChar <> vbBack Then
            e.Handled = True
        Else
            SettingFlg = True
            Dim dchk As Double
            If Double.TryParse(F_SJW_Pra.Text, dchk) Then
                IsResetting = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Unlike the Tseg handlers, this one always copies F_SJW_Pra into txt_F_SJW and calls
    ''' iEdit_set. That happens after the recalculation when all three boxes parse, and without any
    ''' recalculation when one of them is empty.
    ''' </summary>
    Private Sub F_Prescaler_Pra_TextChanged(sender As Object, e As EventArgs) Handles F_Prescaler_Pra.TextChanged

        If fromCrtSetTgt1 Then Exit Sub

        If IsResetting = False Then
            fromManual = True
            If F_Tseg1_Pra.Text <> "" And F_Tseg2_Pra.Text <> "" And F_Prescaler_Pra.Text <> "" Then
                Dim dchk As Double
                If Double.TryParse(F_Tseg1_Pra.Text, dchk) And Double.TryParse(F_Tseg2_Pra.Text, dchk) And Double.TryParse(F_Prescaler_Pra.Text, dchk) Then
                    CAN_ReSetting(3)
                    txt_F_SJW.Text = F_SJW_Pra.Text
                    iEdit_set()
                End If
                Me.Refresh()
            Else
                txt_F_SJW.Text = F_SJW_Pra.Text
                iEdit_set()
            End If
            fromManual = False
        End If

    End Sub

    Private Sub F_Prescaler_Pra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles F_Prescaler_Pra.KeyPress

        If (e.KeyChar < Chr(Keys.D0) OrElse Chr(Keys.D9) < e.KeyChar) And e.KeyChar <> vbBack Then
            e.Handled = True
        Else
            SettingFlg = True
            Dim dchk As Double
            If Double.TryParse(F_Prescaler_Pra.Text, dchk) Then
                IsResetting = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Changing the selection only marks the form as edited; nothing is recalculated.
    ''' </summary>
    Private Sub Cmb_Adr_Warn_Area_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cmb_Adr_Warn_Area.SelectedIndexChanged

        iEdit_set()

    End Sub

    ''' <summary>
    ''' Setting e.Cancel keeps focus in the box until the text is numeric. IsNumeric also accepts
    ''' decimals, so "3.7" passes and CInt stores 4 in F_SJW.
    ''' </summary>
    Private Sub txt_F_SJW_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txt_F_SJW.Validating

        If Not (IsNumeric(txt_F_SJW.Text)) Then
            MessageBox.Show("F_SJW" & vbCrLf & "Data Error", "Irregal parameter", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
        Else
            iEdit_set()
            F_SJW = CInt(txt_F_SJW.Text)
        End If

    End Sub

    ''' <summary>
    ''' S_ counterpart of the txt_F_SJW check, writing to S_SJW instead.
    ''' </summary>
    Private Sub _txt_S_SJW__Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txt_S_SJW.Validating

        If Not (IsNumeric(txt_S_SJW.Text)) Then
            MessageBox.Show("S_SJW" & vbCrLf & "Data Error", "Irregal parameter", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
        Else
            iEdit_set()
            S_SJW = CInt(txt_S_SJW.Text)
        End If

    End Sub

    Private Sub _SSTab1_TabPage0_Click(sender As Object, e As EventArgs) Handles _SSTab1_TabPage0.Click

    End Sub

    ''' <summary>
    ''' Returns one of four things: the timeout message when the reset fails, "" when no reply
    ''' arrives, the text before "%" when the reply contains one, or otherwise the reply minus its
    ''' last three characters. A reply of "ABCDEF" gives "ABC".
    ''' </summary>
    Function F130_Exec() As String
        '
        ' Read TCK Delay
        '
        Dim ret1 As Short
        Dim sndstr As String = ""
        Dim rtnstr As String = ""
        Dim pos1 As Integer
        Const comm As String = "U130" & vbCr & "U" & vbCr

        '
        ' Reset ESC
        '
        ret1 = Reset_ESC()
        ' A zero from Reset_ESC stops here. If no timeout message was already recorded, one is
        ' set first.
        If ret1 = 0 Then
            If tout_err_msg = "" Then
                tout_err_msg = "111:NETIMPRESS Time Out 01"
            End If
            Return tout_err_msg
        End If

        '
        ' Send A
        '
        sndstr = comm
        rtnstr = Command_SendA(sndstr)
        If Len(rtnstr) <= 0 Then
            ret1 = Reset_ESC()
            Return ""
        Else
            ' Only the "%" branch resets the link again before returning; the plain-reply branch
            ' leaves it as is.
            pos1 = InStr(rtnstr, "%")
            If pos1 <> 0 Then
                ret1 = Reset_ESC()
                Return Microsoft.VisualBasic.Left(rtnstr, pos1 - 1)
            Else
                Return Microsoft.VisualBasic.Left(rtnstr, Len(rtnstr) - 3)
            End If
        End If

    End Function

    ''' <summary>
    ''' Writes the delay in three steps: reset, send the command, send the value. Each step must
    ''' succeed before the next runs. When command_mode is positive, failures are stored in
    ''' command_err instead of being shown, so command-driven runs are not blocked by a dialog. Any
    ''' runtime error jumps to ErrProc.
    ''' </summary>
    Function F131_Exec(ns As Integer) As String
        '
        ' Set TCK Delay
        '
        Dim ret1 As Short
        Dim pos1 As Integer
        Dim sndstr As String = ""
        Dim rtnstr As String = ""
        Dim retstr As String

        Const comm As String = "U131" & vbCr & "U" & vbCr

        On Error GoTo ErrProc

        '
        ' Reset ESC
        '
        ret1 = Remote.Reset_ESC()
        If ret1 <> 1 Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MsgBox(tout_err_msg, MsgBoxStyle.Critical, "Set TCK Delay")
            End If
            Return tout_err_msg
        End If

        '
        ' Send 2A
        '
        sndstr = comm
        ' False is zero, so any non-zero result from Command_Send2A counts as failure.
        ret1 = Remote.Command_Send2A(sndstr)
        If ret1 <> False Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MsgBox(tout_err_msg, MsgBoxStyle.Critical, "Set TCK Delay")
            End If
            Return tout_err_msg
        End If

        '
        ' Send4
        '
        sndstr = ns.ToString("0000000000")
        rtnstr = Remote.Command_Send4(sndstr)
        If rtnstr = "" Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MsgBox(tout_err_msg, MsgBoxStyle.Critical, "Set TCK Delay")
            End If
            Return tout_err_msg
        End If

        pos1 = InStr(rtnstr, "%")
        If pos1 <> 0 Then
            retstr = Microsoft.VisualBasic.Left(rtnstr, pos1 - 1)
            Return retstr
        Else
            If command_mode > 0 Then
                ' In command mode, a reply without "%" returns the requested value as text to
                ' confirm it.
                retstr = ns.ToString
            End If
            Return retstr
        End If

ErrProc:
        If command_mode > 0 Then
            command_err = "170:TCK Delay set Error"
        Else
            MsgBox("170:TCK Delay set Error", MsgBoxStyle.Critical, "Set TCK Delay")
        End If
        Return False
    End Function

    Private Sub cmdTCKDelay_Click(sender As Object, e As EventArgs) Handles cmdTCKDelay.Click

        Dim s_rtn As String
        Dim tmp As DialogResult

        ' command_mode is non-zero while another command runs, and the device is not touched in
        ' that case.
        If command_mode Then
            tmp = MessageBox.Show("Other command executing." & vbCrLf & "NETIMPRESS is busy.", "NETIMPRESS ERROR",
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        s_rtn = F130_Exec()
        ' Error messages such as "111:NETIMPRESS Time Out 01" contain a colon, so a colon or an
        ' empty string from F130_Exec means the read failed.
        If InStr(s_rtn, ":") <> 0 Or s_rtn = "" Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        'TCK Setting Dialog -> Initialize
        If s_rtn <> tout_err_msg Then
            Me.Cursor = Cursors.WaitCursor
            ' Key_onoff(0) runs before the modal dialog opens and Key_onoff(1) only after it
            ' closes. Using disposes the dialog once it closes.
            Key_onoff(0)

            '
            ' Dialog open
            '
            Using frm As New frmTCKDelay(s_rtn, 250)
                frm.ShowDialog()
            End Using

            Key_onoff(1)
            Me.Cursor = Cursors.Default
        End If

    End Sub


    ''' <summary>
    ''' ステータスバー上のネットワークの状態表示を更新
    ''' </summary>
    ''' <param name="i">通信チャンネル</param>
    Private Sub UpdateCommLabel(ByVal i As Integer)
        ' Builds "LocalIP : x", then appends " / name" and " (description)" only when they are
        ' non-empty. Both labels are recoloured as a side effect, so this must run on the UI
        ' thread.
        Dim ws As WinSock = WinSock1(i)
        Dim comm As String = String.Format("LocalIP : {0}", ws.LocalIP)
        If Not String.IsNullOrEmpty(ws.LocalAdapterName) Then
            comm &= String.Format(" / {0}", ws.LocalAdapterName)
        End If
        If Not String.IsNullOrEmpty(ws.LocalAdapterDescription) Then
            comm &= String.Format(" ({0})", ws.LocalAdapterDescription)
        End If
        TSSL_Link.Text = String.Format("   LINK : {0}   ", LinkStatusToText(ws.CurrentLinkStatus))
        TSSL_Comm.Text = String.Format(" AFX [ {0} ] <-- {1} --> {2}", ws.RemoteIP, CommStatusToText(ws.CurrentCommStatus), comm)
    End Sub

    ''' <summary>
    ''' Besides returning the text, this sets TSSL_Link's colour; any status other than Up or Down
    ''' shows "Unknown" on the default colour.
    ''' </summary>
    Private Function LinkStatusToText(ByVal st As TcpClientHandler.LinkStatus) As String
        Select Case st
            Case TcpClientHandler.LinkStatus.Up
                Me.TSSL_Link.BackColor = Color.SpringGreen
                Return "Up"
            Case TcpClientHandler.LinkStatus.Down
                Me.TSSL_Link.BackColor = SystemColors.Control
                Return "Down"
            Case Else
                Me.TSSL_Link.BackColor = SystemColors.Control
                Return "Unknown"
        End Select
    End Function

    ''' <summary>
    ''' Also sets TSSL_Comm's colour. Every status not listed, including unexpected ones, is shown
    ''' as "Disconnected".
    ''' </summary>
    Private Function CommStatusToText(ByVal st As TcpClientHandler.CommStatus) As String
        Select Case st
            Case TcpClientHandler.CommStatus.Connected
                Me.TSSL_Comm.BackColor = Color.Cyan
                Return "Connected"
            Case TcpClientHandler.CommStatus.Connecting
                Me.TSSL_Comm.BackColor = Color.LightYellow
                Return "Connecting"
            Case TcpClientHandler.CommStatus.Reconnecting
                Me.TSSL_Comm.BackColor = Color.LightCoral
                Return "ReConnect"
            Case Else
                Me.TSSL_Comm.BackColor = SystemColors.Control
                Return "Disconnected"
        End Select
    End Function

    ''' <summary>
    ''' Any sender that is not a WinSock maps to channel 0, so such events redraw channel 0's
    ''' labels.
    ''' </summary>
    Private Function GetIndexFromSender(ByVal sender As Object) As Integer
        Dim t As WinSock = TryCast(sender, WinSock)
        If t Is Nothing Then
            Return 0
        End If
        Return t.Index
    End Function

    ''' <summary>
    ''' The event may come from a socket thread. BeginInvoke queues the redraw without blocking that
    ''' thread, and the channel index is computed before queuing. The event args are ignored: the
    ''' labels show the WinSock's status when the redraw runs, which may already include later
    ''' changes.
    ''' </summary>
    Private Sub OnLinkStatusChanged(ByVal sender As Object, ByVal e As TcpClientHandler.LinkStatusChangedEventArgs)
        Dim i As Integer = GetIndexFromSender(sender)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Sub() UpdateCommLabel(i)))
        Else
            UpdateCommLabel(i)
        End If
    End Sub

    ''' <summary>
    ''' Same marshalling as the link handler; both event kinds rebuild the whole status bar text.
    ''' </summary>
    Private Sub OnConnectionStatusChanged(ByVal sender As Object, ByVal e As TcpClientHandler.ConnectionStatusChangedEventArgs)
        Dim i As Integer = GetIndexFromSender(sender)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Sub() UpdateCommLabel(i)))
        Else
            UpdateCommLabel(i)
        End If
    End Sub

End Class

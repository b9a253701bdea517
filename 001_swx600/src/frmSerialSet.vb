' Dialog that writes a 10-character serial number to the connected instrument through the Remote
' helpers. The constructor fixes which device command the form sends. The OK handler checks the
' length and calls SetSerialNumber_CFx. It then clears the shared command_mode, exchange_flg and
' Connect_Mode_CheckIP flags around a communication test before closing. Both set functions run
' the same steps: reset escape, send the command line, send the serial, then inspect the reply.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Public Class frmSerialSet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Command prefix chosen once in the constructor and read by SetSerialNumber_CFx; nothing shown
    ''' here changes it afterwards.
    ''' </summary>
    Dim strCommand As String

    Public Sub New(ByVal strFunction As String)

        '僐僐偱 Windows 僼僅乕儉 僨僓僀儞僫偱昚梡偝傟傞 Visual Basic 僼僅乕儉傪弶婥壔偑昉偹傜傟傑偡乛

        InitializeComponent()

        ' Only the exact string "CF2" selects UCF2; any other value, including lowercase or
        ' Nothing, falls through to UCF3.
        If strFunction = "CF2" Then
            strCommand = "UCF2"
            Me.Text = "AFX Serial(Func CF2)"
            Me.frameTitle.Text = Me.Text
        Else
            strCommand = "UCF3"
            Me.Text = "SD Serial(Func CF3)"
            Me.frameTitle.Text = Me.Text
        End If

        '僐僐偵弶婜壔悢妎傪捛壛偟偰壓偝偄乛

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        '幨恖偟偰夝曻
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        'LAN 偱冇弶婜宍偱偼巆傝偺慜偵壨暘傪壛偊偰Set暘棷偵抲偐傟傞偙偲偑妋擣偝傟偰偄傞偨傔丄
        '丂丂彮側偔偲傕 GPIB/GPIB 偱偼偙偺傑傑偩偲僼儅乕儚乕傊僨乕僞岝懌偱巆傝偺壨暘偑棷偰傜傟側偄偺傛偆偩

        Dim ret As Boolean

        ' Controls are disabled for the whole exchange; only the length-error branch re-enables
        ' them, because every other path closes the form.
        Call EnableSerialSetWindowControl(False)

        'Serial Number 偼侾侽寑晄懳
        If Me.txtSerialNo.TextLength = 10 Then
            'Serial Number 偺愝掕
            ret = SetSerialNumber_CFx(Me.txtSerialNo.Text)
            ' A False result shows nothing here, and the communication test and close below still
            ' run whatever the outcome.
            If ret = True Then
                MsgBox("Serial Number Setting Finished.", MsgBoxStyle.Information, "SetSerialNumber")
            End If
            ' Shared mode flags are reset before the communication test, and exchange_flg is
            ' raised only for the duration of that call.
            command_mode = 0
            '僔儕傾儖偼暘棷阜摦懳墳夞楬
            exchange_flg = True
            Connect_Mode_CheckIP = False
            'Module1偵偁傞
            'Remote傪Module1偐傜 frmSerialSet傪扗晍偵敪楬偟涀偟偰偄傞揰梡
            'frmSerialSet偱Remote傪敪楬偡傞偐偺傛偆偵妋擣偝傟偨偑偙偙偱巜懳偟偰偄傞偺偼Form1偩偲巚傢傟傞
            'frmSerialSet偵Remote偑偁傞偺偑桳棙偵堄摦偡傞崄傞偐懳嵼宍偱妋擣偺偙偲
            Call Remote.Comm_Test_Click(Nothing, New System.EventArgs())
            exchange_flg = False
            Me.Close()
        Else
            MsgBox("Serial Number Length Error.", MsgBoxStyle.Critical, "Irregal Serial Number")
            Call EnableSerialSetWindowControl(True)
        End If

    End Sub

    ''' <summary>
    ''' Returns True only if every step succeeds; each early Exit Function leaves the result at its
    ''' default False.
    ''' </summary>
    Public Function SetSerialNumber_CFx(ByVal strSerial As String) As Boolean

        On Error GoTo ErrorHand

        'Reset ESC
        If Remote.Reset_ESC <> 1 Then
            ' When command_mode is positive the error goes into command_err instead of a message
            ' box, so no dialog blocks the caller.
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MsgBox(tout_err_msg, MsgBoxStyle.Critical, "SetSerialNumber")
            End If
            Exit Function
        End If

        'write Command
        Dim strCmd_send As String
        Dim ret As Short
        ' Example: with strCommand "UCF2" the line sent is "UCF2", CR, "U", CR.
        strCmd_send = strCommand & Chr(&HD) & "U" & Chr(&HD)

        ret = Remote.Command_Send2A(strCmd_send)
        If ret <> 0 Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MsgBox(tout_err_msg, MsgBoxStyle.Critical, "SetSerialNumber")
            End If
            Exit Function
        End If

        Dim strReply As String
        strReply = Remote.Command_Send4(strSerial)
        ' An empty reply is treated as a timeout.
        If strReply = "" Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MsgBox(tout_err_msg, MsgBoxStyle.Critical, "SetSerialNumber")
            End If
            Exit Function
        End If

        ' A "%" anywhere in the reply marks a rejection by the device; this path returns False
        ' without setting command_err or showing a message.
        If InStr(strReply, "%") <> 0 Then
            'ERROR
            SetSerialNumber_CFx = False
            Exit Function
        End If

        SetSerialNumber_CFx = True
        Exit Function

' Any runtime error in the sequence lands here and is reported as error 170, in the same way as
' the other failures.
ErrorHand:
        If command_mode > 0 Then
            command_err = "170:Serial Number set Error"
        Else
            MsgBox("170:Serial Number set Error", MsgBoxStyle.Critical, "SetSerialNumber")
        End If
        SetSerialNumber_CFx = False

    End Function

    ' SetSerialNumber
    ' 嵶怉攇擼 2005.04.20 Version 1.01.14
    ' 2005.04.20 Modified: SD揢峴帪偺僔儕傾儖斣崋愝掕傪僒億乕僩攇擼丄嵶怉攇擼偵婓慉
    Private Sub EnableSerialSetWindowControl(ByVal blnmode As Boolean)

        frameTitle.Enabled = blnmode
        cmdOK.Enabled = blnmode
        cmdCancel.Enabled = blnmode

    End Sub

    ''' <summary>
    ''' Same sequence as SetSerialNumber_CFx, but the command comes from the caller instead of
    ''' strCommand, so it does not depend on the constructor's choice.
    ''' </summary>
    Public Function SetSerialNumber(ByVal strCmd As String, ByVal strSerial As String) As Boolean

        On Error GoTo ErrorHand

        'Reset ESC
        If Remote.Reset_ESC <> 1 Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MsgBox(tout_err_msg, MsgBoxStyle.Critical, "SetSerialNumber")
            End If
            Exit Function
        End If

        'write Command
        Dim strCmd_send As String
        Dim ret As Short
        strCmd_send = strCmd & Chr(&HD) & "U" & Chr(&HD)

        ret = Remote.Command_Send2A(strCmd_send)
        If ret <> 0 Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MsgBox(tout_err_msg, MsgBoxStyle.Critical, "SetSerialNumber")
            End If
            Exit Function
        End If

        Dim strReply As String
        strReply = Remote.Command_Send4(strSerial)
        If strReply = "" Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MsgBox(tout_err_msg, MsgBoxStyle.Critical, "SetSerialNumber")
            End If
            Exit Function
        End If

        If InStr(strReply, "%") <> 0 Then
            'ERROR
            SetSerialNumber = False
            Exit Function
        End If

        SetSerialNumber = True
        Exit Function

ErrorHand:
        If command_mode > 0 Then
            command_err = "170:Serial Number set Error"
        Else
            MsgBox("170:Serial Number set Error", MsgBoxStyle.Critical, "SetSerialNumber")
        End If
        SetSerialNumber = False

    End Function

End Class

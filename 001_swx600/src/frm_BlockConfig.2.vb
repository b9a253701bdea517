Imports swx600.Module1
Partial Public Class frm_BlockConfig
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナーで生成されたコード "

    ''' <summary>
    ''' The two D6 boxes are wired through Handles clauses and are padded to eight characters on
    ''' every Leave, even when empty.
    ''' </summary>
    Public WithEvents BC_F_D6_F As System.Windows.Forms.TextBox
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents _G_RSZ_13 As System.Windows.Forms.TextBox
    Public WithEvents _G_RSZ_12 As System.Windows.Forms.TextBox
    Public WithEvents _G_RSZ_11 As System.Windows.Forms.TextBox
    Public WithEvents _G_RSZ_10 As System.Windows.Forms.TextBox
    Public WithEvents _G_RSZ_9 As System.Windows.Forms.TextBox
    Public WithEvents _G_RSZ_8 As System.Windows.Forms.TextBox
    Public WithEvents _G_RSZ_7 As System.Windows.Forms.TextBox
    Public WithEvents _G_RSZ_6 As System.Windows.Forms.TextBox
    Public WithEvents _G_RSZ_5 As System.Windows.Forms.TextBox
    Public WithEvents _G_RSZ_4 As System.Windows.Forms.TextBox
    Public WithEvents _G_RSZ_3 As System.Windows.Forms.TextBox
    Public WithEvents _G_RSZ_2 As System.Windows.Forms.TextBox
    Public WithEvents _G_RSZ_1 As System.Windows.Forms.TextBox
    Public WithEvents _G_RSZ_0 As System.Windows.Forms.TextBox
#End Region

    '----------------------------------------------------------------
    ' Private Section
    '---------------------------------------------------------------- 

    '---------------------------------------------------------------------------------------
    'Function Name      : frm_BlockConfig_Load
    'Function Ãûî|       : frm_BlockConfig_Load
    'Description        : åгÛ³Æé
    '                   : 
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : sender       In        System.Object
    '                   : e            In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.06.23(Sat)            new  
    '---------------------------------------------------------------------------------------
    Private Sub frm_BlockConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Init_Func()
    End Sub

    '---------------------------------------------------------------------------------------
    'Function Name      : btn_OK_Click
    'Function Ãûî|       : btn_OK_Click
    'Description        : êVnfet[^ÌÝè
    '                   : 
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : sender       In        System.Object
    '                   : e            In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.07.02(Mon)            new  
    '                   : Ver 1.00.01  2016.06.30(THU)            Ï XÊuL°Ì`FbNð ÇÁ 
    '---------------------------------------------------------------------------------------
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Dim i As Integer
        Dim st As Boolean = False
        ' SettingFlg is set by every TextChanged handler in this form, so OK with no recorded edit
        ' skips validation and the copy, and closes with a Cancel result, leaving the main screen
        ' as it was.
        If (SettingFlg = True) Then
            ' RSZ_Show picks the check: zero runs data_chk, any other value runs data_chk_BAS.
            ' When the chosen check returns False, nothing is copied and the dialog stays open
            ' with the entered values.
            If (RSZ_Show = 0) Then
                st = data_chk() '³è
            Else
                st = data_chk_BAS() '³è
            End If
            If st = True Then
                ' These run only after the chosen check has passed, so the main screen never
                ' receives text that failed it.
                Remote.F_D6_F.Text = BC_F_D6_F.Text
                Remote.F_D6_S.Text = BC_F_D6_S.Text

                ' The bound 13 needs at least 14 elements in BC_G_BAS, BC_G_BSZ, G_BAS and G_BSZ,
                ' or the copy throws partway through. Only the BAS and BSZ groups and the two D6
                ' boxes reach the main screen here; BC_G_STS and BC_G_RSZ are not copied.
                For i = 0 To 13
                    G_BAS(i).Text = BC_G_BAS(i).Text
                    G_BSZ(i).Text = BC_G_BSZ(i).Text
                Next i

                ' DialogResult is set before Close so that a caller using ShowDialog reads OK
                ' rather than the default Cancel.
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            ' With no edit recorded, OK behaves like Cancel so the caller does not reapply
            ' unchanged values.
            DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    '---------------------------------------------------------------------------------------
    'Function Name      : btn_Reset_Click
    'Function Ãûî|       : btn_Reset_Click
    'Description        : Ýè¾é
    '                   : 
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : sender       In        System.Object
    '                   : e            In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.07.02(Mon)            new  
    '---------------------------------------------------------------------------------------
    Private Sub btn_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Reset.Click
        Dim ans As DialogResult
        ' Reset asks for confirmation only after an edit has been recorded. Without one, the click
        ' does nothing.
        If SettingFlg = True Then
            ' Button2 is the default, so pressing Enter on this prompt picks Cancel and keeps the
            ' current input.
            ans = MessageBox.Show("Would you like to reset the parameters?", "Caution", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If ans = Windows.Forms.DialogResult.OK Then
                Call Init_Func()
            End If
        End If
    End Sub

    '---------------------------------------------------------------------------------------
    'Function Name      : btn_Cancel_Click
    'Function Ãûî|       : btn_Cancel_Click
    'Description        : ieoB
    '                   : 
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : sender       In        System.Object
    '                   : e            In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.07.02(Mon)            new  
    '---------------------------------------------------------------------------------------
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Dim ans As DialogResult
        ' With an edit recorded, the user must confirm before the input is discarded; answering
        ' Cancel leaves the dialog open. Without an edit, the form closes at once.
        If SettingFlg = True Then
            ans = MessageBox.Show("Would you like to discard the parameters?", "Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

            If ans = Windows.Forms.DialogResult.OK Then
                ' A Cancel result tells the caller not to apply anything from this dialog.
                DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Else
            DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    '---------------------------------------------------------------------------------------
    'Function Name      : BC_G_BSZ_TextChanged
    'Function Ãûî|       : BC_G_BSZ_TextChanged
    'Description        : f[^vC
    '                   : 
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.07.14(Sat)            new  
    '---------------------------------------------------------------------------------------
    Private Sub BC_G_BSZ_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' This handler has no Handles clause, so it runs only for boxes attached to it at runtime.
        ' Any change to such a box counts as an edit for OK, Reset and Cancel.
        Dim Index As Integer = Array.IndexOf(BC_G_BSZ, eventSender)
        SettingFlg = True
    End Sub
    '---------------------------------------------------------------------------------------
    'Function Name      : BC_G_BSZ_KeyPress
    'Function Ãûî|       : BC_G_BSZ_KeyPress
    'Description        : f[^vC
    '                   : 
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.07.14(Sat)            new  
    '---------------------------------------------------------------------------------------
    Private Sub BC_G_BSZ_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Index is looked up here but not used by this handler.
        Dim Index As Integer = Array.IndexOf(BC_G_BSZ, eventSender)
        ' Whatever key_chk returns replaces the typed character, and a zero result marks the
        ' keystroke handled so it never reaches the box.
        KeyAscii = key_chk(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    '---------------------------------------------------------------------------------------
    'Function Name      : BC_G_BSZ_Leave
    'Function Ãûî|       : BC_G_BSZ_Leave
    'Description        : f[^vC
    '                   : 
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.07.14(Sat)            new  
    '---------------------------------------------------------------------------------------
    Private Sub BC_G_BSZ_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Integer = Array.IndexOf(BC_G_BSZ, eventSender)
        ' Array.IndexOf returns -1 when the sender is not in BC_G_BSZ, and BC_G_BSZ(-1) then
        ' throws, so this handler may only be attached to boxes held in that array. An empty box
        ' is left empty rather than padded.
        If Len(BC_G_BSZ(Index).Text) > 0 Then
            ' Left-pads to eight digits and keeps only the last eight characters: "123" becomes
            ' "00000123", and "123456789" becomes "23456789".
            BC_G_BSZ(Index).Text = Microsoft.VisualBasic.Right$("00000000" + BC_G_BSZ(Index).Text, 8)
        End If
    End Sub
    '---------------------------------------------------------------------------------------
    'Function Name      : BC_G_STS_TextChanged
    'Function Ãûî|       : BC_G_STS_TextChanged
    'Description        : f[^vC
    '                   : 
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.07.14(Sat)            new  
    '---------------------------------------------------------------------------------------
    Private Sub BC_G_STS_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' This handler has no Handles clause, so it runs only for boxes attached to it at runtime.
        ' Any change counts as an edit.
        Dim Index As Integer = Array.IndexOf(BC_G_STS, eventSender)
        SettingFlg = True
    End Sub
    '---------------------------------------------------------------------------------------
    'Function Name      : BC_G_STS_KeyPress
    'Function Ãûî|       : BC_G_STS_KeyPress
    'Description        : f[^vC
    '                   : 
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.07.14(Sat)            new  
    '---------------------------------------------------------------------------------------
    Private Sub BC_G_STS_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Integer = Array.IndexOf(BC_G_STS, eventSender)
        ' Whatever key_chk returns replaces the typed character, and a zero result drops the
        ' keystroke.
        KeyAscii = key_chk(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    '---------------------------------------------------------------------------------------
    'Function Name      : BC_G_STS_Leave
    'Function Ãûî|       : BC_G_STS_Leave
    'Description        : f[^vC
    '                   : 
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.07.14(Sat)            new  
    '---------------------------------------------------------------------------------------
    Private Sub BC_G_STS_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Integer = Array.IndexOf(BC_G_STS, eventSender)
        ' Same rule as the BSZ handler. The sender must be an element of BC_G_STS, and an empty
        ' box stays empty.
        If Len(BC_G_STS(Index).Text) > 0 Then
            BC_G_STS(Index).Text = Microsoft.VisualBasic.Right$("00000000" + BC_G_STS(Index).Text, 8)
        End If
    End Sub
    '---------------------------------------------------------------------------------------
    'Function Name      : BC_G_RSZ_TextChanged
    'Function Ãûî|       : BC_G_RSZ_TextChanged
    'Description        : f[^vC
    '                   : 
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.07.14(Sat)            new  
    '---------------------------------------------------------------------------------------
    Private Sub BC_G_RSZ_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' This handler has no Handles clause, so it runs only for boxes attached to it at runtime.
        ' Any change counts as an edit.
        Dim Index As Integer = Array.IndexOf(BC_G_RSZ, eventSender)
        SettingFlg = True
    End Sub
    '---------------------------------------------------------------------------------------
    'Function Name      : BC_G_RSZ_KeyPress
    'Function Ãûî|       : BC_G_RSZ_KeyPress
    'Description        : f[^vC
    '                   : 
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.07.14(Sat)            new  
    '---------------------------------------------------------------------------------------
    Private Sub BC_G_RSZ_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Integer = Array.IndexOf(BC_G_RSZ, eventSender)
        ' Whatever key_chk returns replaces the typed character, and a zero result drops the
        ' keystroke.
        KeyAscii = key_chk(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    '---------------------------------------------------------------------------------------
    'Function Name      : BC_G_RSZ_Leave
    'Function Ãûî|       : BC_G_RSZ_Leave
    'Description        : f[^vC
    '                   : 
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.07.14(Sat)            new  
    '---------------------------------------------------------------------------------------
    Private Sub BC_G_RSZ_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Integer = Array.IndexOf(BC_G_RSZ, eventSender)
        ' Same rule as the BSZ handler. The sender must be an element of BC_G_RSZ, and an empty
        ' box stays empty.
        If Len(BC_G_RSZ(Index).Text) > 0 Then
            BC_G_RSZ(Index).Text = Microsoft.VisualBasic.Right$("00000000" + BC_G_RSZ(Index).Text, 8)
        End If
    End Sub
    '---------------------------------------------------------------------------------------
    'Function Name      : BC_G_BAS_TextChanged
    'Function Ãûî|       : BC_G_BAS_TextChanged
    'Description        : f[^vC
    '                   : 
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.07.14(Sat)            new  
    '---------------------------------------------------------------------------------------
    Private Sub BC_G_BAS_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' This handler has no Handles clause, so it runs only for boxes attached to it at runtime.
        ' Any change counts as an edit.
        Dim Index As Integer = Array.IndexOf(BC_G_BAS, eventSender)
        SettingFlg = True
    End Sub
    '---------------------------------------------------------------------------------------
    'Function Name      : BC_G_BAS_KeyPress
    'Function Ãûî|       : BC_G_BAS_KeyPress
    'Description        : f[^vC
    '                   : 
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.07.14(Sat)            new  
    '---------------------------------------------------------------------------------------
    Private Sub BC_G_BAS_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Integer = Array.IndexOf(BC_G_BAS, eventSender)
        ' Whatever key_chk returns replaces the typed character, and a zero result drops the
        ' keystroke.
        KeyAscii = key_chk(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    '---------------------------------------------------------------------------------------
    'Function Name      : BC_G_BAS_Leave
    'Function Ãûî|       : BC_G_BAS_Leave
    'Description        : f[^vC
    '                   : 
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.07.14(Sat)            new  
    '---------------------------------------------------------------------------------------
    Private Sub BC_G_BAS_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Integer = Array.IndexOf(BC_G_BAS, eventSender)
        ' Same rule as the BSZ handler. The sender must be an element of BC_G_BAS, and an empty
        ' box stays empty.
        If Len(BC_G_BAS(Index).Text) > 0 Then
            BC_G_BAS(Index).Text = Microsoft.VisualBasic.Right$("00000000" + BC_G_BAS(Index).Text, 8)
        End If
    End Sub
    '---------------------------------------------------------------------------------------
    'Function Name      : BC_G_MTY_TextChanged
    'Function Ãûî|       : BC_G_MTY_TextChanged
    'Description        : f[^vC
    '                   : 
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.07.14(Sat)            new  
    '---------------------------------------------------------------------------------------
    Private Sub BC_G_MTY_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' This only marks the form as edited. It has no Handles clause, so it runs only where it
        ' is attached at runtime.
        SettingFlg = True
    End Sub


    '---------------------------------------------------------------------------------------
    'Function Name      : BC_F_D6_F_TextChanged
    'Function Ãûî|       : BC_F_D6_F_TextChanged
    'Description        : : Function Keys
    '                   : DrawPattern
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.07.02(Mon)            new  
    '---------------------------------------------------------------------------------------
    Private Sub BC_F_D6_F_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BC_F_D6_F.TextChanged
        ' Any change to this box counts as an edit for OK, Reset and Cancel.
        SettingFlg = True
    End Sub

    '---------------------------------------------------------------------------------------
    'Function Name      : BC_F_D6_F_KeyPress
    'Function Ãûî|       : BC_F_D6_F_KeyPress
    'Description        : : Function Keys
    '                   : DrawPattern
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.168  2007.06.01(Fri)           Options-Stripe·^[libÌÇÙ·ÆÌÎUÎ     new 
    '---------------------------------------------------------------------------------------
    Private Sub BC_F_D6_F_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles BC_F_D6_F.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Whatever key_chk returns replaces the typed character, and a zero result drops the
        ' keystroke.
        KeyAscii = key_chk(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    '---------------------------------------------------------------------------------------
    'Function Name      : BC_F_D6_F_Leave
    'Function Ãûî|       : BC_F_D6_F_Leave
    'Description        : : Function Keys
    '                   : DrawPattern
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.168  2007.06.01(Fri)           Options-Stripe·^[libÌÇÙ·ÆÌÎUÎ     new 
    '---------------------------------------------------------------------------------------
    Private Sub BC_F_D6_F_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BC_F_D6_F.Leave
        ' Unlike the array handlers, this pads with no length check, so an empty box becomes
        ' "00000000". Input longer than eight characters loses its leading characters.
        BC_F_D6_F.Text = Microsoft.VisualBasic.Right$("00000000" + BC_F_D6_F.Text, 8)
    End Sub

    '---------------------------------------------------------------------------------------
    'Function Name      : BC_F_D6_S_TextChanged
    'Function Ãûî|       : BC_F_D6_S_TextChanged
    'Description        : : Function Keys
    '                   : Select the drawing pattern
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.06.02(Sat)            new  
    '---------------------------------------------------------------------------------------
    Private Sub BC_F_D6_S_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BC_F_D6_S.TextChanged
        ' Any change to this box counts as an edit for OK, Reset and Cancel.
        SettingFlg = True
    End Sub

    '---------------------------------------------------------------------------------------
    'Function Name      : BC_F_D6_S_KeyPress
    'Function Ãûî|       : BC_F_D6_S_KeyPress
    'Description        : : Function Keys
    '                   : Select the drawing pattern
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.168  2007.06.01(Fri)           Options-Stripe·^[libÌÇÙ·ÆÌÎUÎ     new 
    '---------------------------------------------------------------------------------------
    Private Sub BC_F_D6_S_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles BC_F_D6_S.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Whatever key_chk returns replaces the typed character, and a zero result drops the
        ' keystroke.
        KeyAscii = key_chk(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    '---------------------------------------------------------------------------------------
    'Function Name      : BC_F_D6_S_Leave
    'Function Ãûî|s       : BC_F_D6_S_Leave
    'Description        : : Function Keys
    '                   : Select the drawing pattern
    ' 
    'Return Value       : None
    '                   : Ä·ÇÅ
    'Parameters         : eventSender       In        System.Object
    '                   : eventArgs         In        System.EventArgs
    'Notes              : 
    'History            : 
    '                   : Ver 1.00.00  2007.06.02(Sat)            new  
    '---------------------------------------------------------------------------------------
    Private Sub BC_F_D6_S_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BC_F_D6_S.Leave
        ' Unlike the array handlers, this pads with no length check, so an empty box becomes
        ' "00000000". Input longer than eight characters loses its leading characters.
        BC_F_D6_S.Text = Microsoft.VisualBasic.Right$("00000000" + BC_F_D6_S.Text, 8)
    End Sub

End Class

''' <summary>
''' Drives a hex keypad over a remote link. Each of the 24 buttons, a typed hex digit and a few
''' mapped function keys become one character that is sent with Send. InputWait then sleeps, reads
''' the reply and appends it to Display. A timer polls Remote.WinSock1(socket_no) for data that
''' arrives outside those exchanges and gathers it in Recv_Buffer. Both paths react to the same
''' markers: "[D]" sets Dummy_Cmd_Flag, "%" replaces Display with the text before it, "[C]" clears
''' the buffer, and "@" acknowledges them. Every send disables the form and timer until InputWait
''' returns, so the timer cannot consume the reply.
''' </summary>
Friend Class formKEY10
    ''' <summary>
    ''' Holds the character to send and, after InputWait's Receive, the reply; empty means nothing
    ''' was sent, so InputWait reads nothing.
    ''' </summary>
    Dim dummy As String
    ''' <summary>
    ''' Accumulates timer data across ticks, so a marker split between two reads still matches;
    ''' InputWait also overwrites it with a multi-character reply.
    ''' </summary>
    Dim Recv_Buffer As String

    Dim Key() As System.Windows.Forms.Button
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

		Display.Text = ""
		Me.Close()

	End Sub
	Private Sub InputKey(ByRef KeyAscii As Short)

		' Folds lowercase to uppercase before the check, e.g. "b" (98) becomes 98 + 65 - 97 = 66,
		' "B".
		If Chr(KeyAscii) >= "a" And Chr(KeyAscii) <= "z" Then
			KeyAscii = KeyAscii + Asc("A") - Asc("a")
		End If
		' Only Esc, 0-9 and A-F are sent; anything else beeps and leaves dummy empty.
		If KeyAscii = 27 Or (Chr(KeyAscii) >= "0" And Chr(KeyAscii) <= "9") Or (Chr(KeyAscii) >= "A" And Chr(KeyAscii) <= "F") Then
			dummy = Chr(KeyAscii)
			Send(1, dummy)
		Else
			Beep()
		End If

	End Sub
	Private Sub KEY10_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		dummy = ""

		Select Case KeyCode
			Case System.Windows.Forms.Keys.F1
				dummy = "U"

			Case System.Windows.Forms.Keys.F2
				dummy = "V"

			Case System.Windows.Forms.Keys.PageUp
				dummy = " "

			Case System.Windows.Forms.Keys.PageDown
				dummy = "/"

			Case System.Windows.Forms.Keys.Space
				dummy = Chr(13)

			Case System.Windows.Forms.Keys.End
				Display.Text = ""
				Me.Close()
		End Select

		' For other keys dummy stays empty, so InputWait skips the receive. A mapped key is not
		' passed on to the focused button, and the guard is Key_Click's.
		eventArgs.SuppressKeyPress = dummy <> ""
		Me.Enabled = False
		tmrRecv.Enabled = False
		Send(1, dummy)
		KeyCode = 0

		InputWait()
		Me.Enabled = True
		tmrRecv.Enabled = True

	End Sub
	Private Sub KEY10_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		' Space is SET in KEY10_KeyDown, so the focused button does not click on its release too.
		eventArgs.Handled = eventArgs.KeyCode = System.Windows.Forms.Keys.Space
	End Sub
	Private Sub KEY10_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		dummy = ""

		Me.Enabled = False
		tmrRecv.Enabled = False
		' The extra parentheses pass a copy, so the uppercase folding affects only what InputKey
		' sends.
		Call InputKey((KeyAscii))
		Call InputWait()
		Me.Enabled = True
		tmrRecv.Enabled = True

		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If

	End Sub
    Private Sub KEY10_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ReDim Key(24)

        Key(0) = _Key_0
        Key(1) = _Key_1
        Key(2) = _Key_2
        Key(3) = _Key_3
        Key(4) = _Key_4
        Key(5) = _Key_5
        Key(6) = _Key_6
        Key(7) = _Key_7
        Key(8) = _Key_8
        Key(9) = _Key_9
        Key(10) = _Key_10
        Key(11) = _Key_11
        Key(12) = _Key_12
        Key(13) = _Key_13
        Key(14) = _Key_14
        Key(15) = _Key_15
        Key(16) = _Key_16
        Key(17) = _Key_17
        Key(18) = _Key_18
        Key(19) = _Key_19
        Key(20) = _Key_20
        Key(21) = _Key_21
        Key(22) = _Key_22
        Key(23) = _Key_23

        ' Key_Click identifies the button by its position in Key.
        For i = 0 To 23
            AddHandler Key(i).Click, AddressOf Key_Click
        Next

        Me.KeyPreview = True
        tmrRecv.Enabled = True
        Recv_Buffer = ""

    End Sub
	Private Sub InputWait()
		Dim Pos As Integer, ret As Boolean, CmdFlag As Boolean = False

		If dummy <> "" Then
			' Gives the other end 200 ms to answer before reading.
			Sleep((200))

			Receive(1, 1, dummy)

			If InStr(dummy, Chr(27)) = 0 Then
				If Len(dummy) = 1 Then
					' A one-character reply is echoed only for hex digits; the command characters
					' U, V, CR, space and / are not shown.
					If dummy <> "U" And dummy <> "V" And dummy <> Chr(13) And dummy <> " " And dummy <> "/" Then
						Display.Text = Display.Text & dummy
					End If
				Else
					Pos = InStr(dummy, "[")
					If Pos > 0 Then
						' Shows the reply from its first "[" onward, e.g. "ab[D]x" (length 6, "["
						' at 3) keeps the last 4 characters, "[D]x".
						Display.Text = Display.Text & Strings.Right(dummy, Len(dummy) - Pos + 1) & Chr(13) & Chr(10)
					Else
						Display.Text = Display.Text & dummy & Chr(13) & Chr(10)
					End If

					Recv_Buffer = dummy
					If InStr(Recv_Buffer, "[D]") Then
						CmdFlag = True
						Dummy_Cmd_Flag = True
						' Drops everything through "[D]": for "ab[D]x", 6 - 3 - 2 = 1 leaves "x".
						Recv_Buffer = Strings.Right(Recv_Buffer, Len(Recv_Buffer) - InStr(Recv_Buffer, "[D]") - 2) '3-1
					End If
					If InStr(Recv_Buffer, "%") Then
						CmdFlag = True
						Display.Text = Strings.Left(Recv_Buffer, InStr(Recv_Buffer, "%") - 1)
						Recv_Buffer = ""
						Dummy_Cmd_Flag = False
					End If
					If InStr(Recv_Buffer, "[C]") Then
						CmdFlag = True
						Recv_Buffer = ""
						Dummy_Cmd_Flag = False
					End If
				End If
			End If
		End If

		' One "@" acknowledges all markers found in this reply.
		If CmdFlag Then ret = Send(1, "@")

		Display.SelectionStart = Len(Display.Text)

	End Sub

	Private Sub Key_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim index As Integer = Array.IndexOf(Key, eventSender)

		Me.Enabled = False
		tmrRecv.Enabled = False

		' A pending "[D]" state is settled with Dummy_Recv before the new key is sent.
		If Dummy_Cmd_Flag Then
			Dim ret As Boolean, Recv_Buffer As String = ""
			ret = Dummy_Recv(Recv_Buffer)
			If Not ret Then Display.Text = Strings.Left(Recv_Buffer, InStr(Recv_Buffer, "%") - 1)
		End If

		BufferClear(1)
		BufferClear(1)

		dummy = ""

		' Indexes run in groups of six: the first four of each group are the hex digits 0-F in
		' order, the last two are command characters.
		Select Case index
			Case 0
				dummy = "0"
			Case 1
				dummy = "1"
			Case 2
				dummy = "2"
			Case 3
				dummy = "3"
			Case 6
				dummy = "4"
			Case 7
				dummy = "5"
			Case 8
				dummy = "6"
			Case 9
				dummy = "7"
			Case 12
				dummy = "8"
			Case 13
				dummy = "9"
			Case 14
				dummy = "A"
			Case 15
				dummy = "B"
			Case 18
				dummy = "C"
			Case 19
				dummy = "D"
			Case 20
				dummy = "E"
			Case 21
				dummy = "F"
			Case 5
				dummy = Chr(13)
			Case 10
				dummy = " "
			Case 11
				dummy = "/"
			Case 16
				dummy = "U"
			Case 17
				dummy = "V"
			Case 23
				dummy = Chr(27)
			Case 22
				dummy = "W"
			Case 4
				dummy = "X"
		End Select

		' Esc is not sent; Remote.Reset_ESC handles it and no reply is awaited.
		If index = 23 Then
			Remote.Reset_ESC()
			Me.Enabled = True
			tmrRecv.Enabled = True
		Else
			Send(1, dummy)
			InputWait()
			Me.Enabled = True
			tmrRecv.Enabled = True
		End If
	End Sub
	Private Sub tmrRecv_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrRecv.Tick
		Dim RecvData As String = "", ret As Boolean

		On Error GoTo Exception1

		' Polling stops while this tick runs and restarts at Exception1, which On Error also jumps
		' to, so an error does not leave polling off.
		tmrRecv.Enabled = False

		If Remote.WinSock1(socket_no).BytesReceived() <> 0 Then
			Call Remote.WinSock1(socket_no).GetData(RecvData)
			Call BufferClear(1)
		End If

		Recv_Buffer = Recv_Buffer & RecvData

		' Unlike InputWait, each marker here sends its own "@".
		If InStr(Recv_Buffer, "[D]") Then
			ret = Send(1, "@")
			Dummy_Cmd_Flag = True
			Recv_Buffer = Strings.Right(Recv_Buffer, Len(Recv_Buffer) - InStr(Recv_Buffer, "[D]") - 2) '3-1
		End If
		If InStr(Recv_Buffer, "%") Then
			ret = Send(1, "@")
			Display.Text = Strings.Left(Recv_Buffer, InStr(Recv_Buffer, "%") - 1)
			Recv_Buffer = ""
			Dummy_Cmd_Flag = False
		End If
		If InStr(Recv_Buffer, "[C]") Then
			ret = Send(1, "@")
			Recv_Buffer = ""
			Dummy_Cmd_Flag = False
		End If

Exception1:
		tmrRecv.Enabled = True
    End Sub

End Class

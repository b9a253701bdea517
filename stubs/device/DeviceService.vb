' Stand-in for the programmer device (not its firmware): the configuration and service commands.
' Clock (UCA1/UCA2), settings prompted as a value (UCA0 log, UCD0 probe select, UCD2 DIO filter,
' U102 backlight), TCK delay (U130/U131), DIO outputs and inputs (U206/U205), serial numbers
' (UCF2/UCF3, U0AD, U0AE, U100, U101), updates (U0BE, U120) and the universal command
' (V00/V01/V02). The probe select (UCD0: 0 H/W, 1 PROBE 1, 2 PROBE 2) is U06F's probe channel.
' Byte and reply formats follow the program's code that sends and parses them.
Imports System.Globalization
Imports System.Text

Partial Public Class Device

    ' ---- settings ----
    Private logSetting As Integer = 1          ' UCA0: 0 NONE, 1 Device Function, 2 ... & Function
    Private dioFilter As Integer = 10          ' UCD2: 1-255 ms, three decimal digits
    Private tckDelay As Integer = 0            ' U130/U131, ns
    Private ReadOnly dioOut(7) As Integer      ' U206 outputs 0-7; inputs 0-4 (U205) are wired to outputs 0-4

    ' ---- the prompt or value being typed ----
    Private serviceCode As String              ' the command whose setting or value comes in
    Private ReadOnly serviceText As New StringBuilder()
    Private settingValue As String             ' a setting's value line, before its "U" CR
    Private univLeft As Integer                ' V02: characters still to come, -1 while the length comes

    ' Setting prompts: the program types the code without CR; the device answers with the current
    ' value, then takes "<value>" CR "U" CR and answers "[C]". One character (its code is the
    ' value) for UCA0, UCD0 and U102, three decimal digits for UCD2.
    Private Sub StartSetting(code As String)
        Dim current As String
        Select Case code
            Case "UCA0" : current = ChrW(logSetting)
            Case "UCD0" : current = ChrW(CInt(probeChannel))
            Case "U102" : current = ChrW(CInt(backlight))
            Case "UCD2" : current = dioFilter.ToString("000")
            Case Else : Return
        End Select
        typed.Clear()
        serviceCode = code
        serviceText.Clear()
        settingValue = Nothing
        inMode = Mode.Setting
        reply.Append(current)
    End Sub

    ' Value entry: after "<code>" CR "U" CR the value follows without CR, a fixed number of
    ' characters, and is not echoed (U205's answer starts with the input level).
    Private Function StartEntry(code As String) As String
        serviceCode = code
        serviceText.Clear()
        inMode = Mode.Entry
        Return Nothing
    End Function

    Private Shared Function EntryLength(code As String) As Integer
        Select Case code
            Case "UCA1", "UCA2" : Return 19     ' yyyy/MM/dd hh:mm:ss
            Case "U206" : Return 3              ' port (2 digits) and level
            Case "U205" : Return 2              ' port
            Case "U131" : Return 10             ' delay, decimal
            Case Else : Return 10               ' UCF2 / UCF3: the serial number
        End Select
    End Function

    ' The characters of a setting, a value entry, a V02 command block, or input while restarting.
    Private Sub ServiceChar(c As Char)
        Select Case inMode
            Case Mode.Setting
                If c = CR Then echo.Append(CRLF) Else echo.Append(c)
                If c = LF Then Return
                If c <> CR Then
                    serviceText.Append(c)
                ElseIf settingValue Is Nothing Then
                    settingValue = serviceText.ToString()
                    serviceText.Clear()
                Else
                    Dim result As String = If(serviceText.ToString() = "U", SetSetting(), Unsupported)
                    reply.Append(result)
                    Trace(serviceCode & " " & Brief(settingValue) & " -> " & Brief(result))
                    inMode = Mode.Keys
                End If
            Case Mode.Entry
                serviceText.Append(c)
                If serviceText.Length = EntryLength(serviceCode) Then
                    Dim result As String = TakeEntry(serviceText.ToString())
                    reply.Append(result)
                    Trace(serviceCode & " " & serviceText.ToString() & " -> " & Brief(result))
                    inMode = Mode.Keys
                End If
            Case Mode.UnivData
                serviceText.Append(c)
                If univLeft < 0 AndAlso serviceText.Length = 16 Then
                    If Not Integer.TryParse(serviceText.ToString(), NumberStyles.HexNumber, CultureInfo.InvariantCulture, univLeft) Then univLeft = 0
                    serviceText.Clear()
                End If
                If univLeft >= 0 AndAlso serviceText.Length >= univLeft Then
                    pendingText = RunCommandBlock(serviceText.ToString())
                    pendingDue = DateTime.UtcNow.AddMilliseconds(FunctionDelayMs)
                    Trace("V02 " & serviceText.Length & " chars -> " & Brief(pendingText))
                    inMode = Mode.Keys
                End If
            Case Mode.Restarting
                ' Updating and restarting: nothing is taken until the link closes.
        End Select
    End Sub

    ' Stores a setting's value (the character's code, or UCD2's digits) within its range.
    Private Function SetSetting() As String
        Dim v As Integer
        If serviceCode = "UCD2" Then
            If Not Digits(settingValue, v) OrElse v < 1 OrElse v > 255 Then Return Fail(132, "DIO FILTER SETTING ERROR")
            dioFilter = v
            Return Done
        End If
        If settingValue.Length <> 1 Then Return Fail(161, "PARAMETER ERROR")
        v = AscW(settingValue(0))
        Select Case serviceCode
            Case "UCA0"
                If v > 2 Then Return Fail(128, "LOG FUNCTION SET ERROR")
                logSetting = v
            Case "UCD0"
                If v > 2 Then Return Fail(130, "PROBE SELECT ERROR")
                probeChannel = v.ToString("0000")
            Case Else ' U102
                If v > 1 Then Return Fail(600, "BACKLIGHT SETTING ERROR")
                backlight = v.ToString("0000")
        End Select
        Return Done
    End Function

    Private Function TakeEntry(value As String) As String
        Dim v As Integer
        Select Case serviceCode
            Case "UCA1", "UCA2"
                Dim t As DateTime
                If Not DateTime.TryParseExact(value, "yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, t) Then Return Fail(127, "TIME SET ERROR")
                ' UCA1 sets the system time; UCA2 the writer time, the system time plus the time
                ' difference ("80hhmm" adds, "00hhmm" subtracts).
                If serviceCode = "UCA2" Then t = t.Subtract(DifferenceSpan())
                clockOffset = t - DateTime.Now
                Return Done
            Case "U206"
                If Not Digits(value.Substring(0, 2), v) OrElse v > 7 OrElse (value(2) <> "0"c AndAlso value(2) <> "1"c) Then Return Fail(400, "INVALID OUTPORT")
                dioOut(v) = If(value(2) = "1"c, 1, 0)
                Return Done
            Case "U205"
                If Not Digits(value, v) OrElse v > 4 Then Return Fail(232, "DIO CONTROL SETTING ERROR")
                Return dioOut(v).ToString() & Done
            Case "U131"
                If Not Digits(value, v) OrElse v > 250 Then Return Fail(170, "TCK DELAY SET ERROR")
                tckDelay = v
                Return Done
            Case "UCF2"
                hardSerial = value
                Return Done
            Case Else ' UCF3
                sdSerial = value
                Return Done
        End Select
    End Function

    ' Decimal digits only (no sign or spaces).
    Private Shared Function Digits(s As String, ByRef v As Integer) As Boolean
        If s = "" OrElse s.Length > 10 Then Return False
        For Each c As Char In s
            If c < "0"c OrElse c > "9"c Then Return False
        Next
        Dim n As Long = Long.Parse(s, CultureInfo.InvariantCulture)
        If n > Integer.MaxValue Then Return False
        v = CInt(n)
        Return True
    End Function

    Private Function DifferenceSpan() As TimeSpan
        Dim h, m As Integer
        If Not Integer.TryParse(timeDifference.Substring(2, 2), h) OrElse Not Integer.TryParse(timeDifference.Substring(4, 2), m) Then Return TimeSpan.Zero
        Dim d As New TimeSpan(h, m, 0)
        If timeDifference.StartsWith("80") Then Return d
        Return d.Negate()
    End Function

    ' U101: the probe's serial number in hex (the program shows it in decimal).
    Private Function ProbeId() As String
        Dim id As String = probeSerial.Substring(Math.Max(0, probeSerial.Length - 8))
        If Not IsHex(id) Then id = "0"
        Return id & Done
    End Function

    ' U0BE (NETIMPRESS update from the file stored before) and U120 (probe update): the device
    ' updates itself and restarts. U0BE answers nothing (the program only watches for "%"), U120
    ' "[C]"; then no input is taken until the program closes the link, and the next connection
    ' finds the device restarted.
    Private Function Restart(code As String) As String
        inMode = Mode.Restarting
        If code = "U120" Then Return Done
        Trace(code & " -> updating, restarting")
        Return Nothing
    End Function

    ' V00<cmd> <res> / V01<cmd> <res> <opt1> <opt2>: runs the command file of the current module
    ' (S-records as the program's command files: S1/S2/S3, the address the command type) and
    ' writes the result file there; V01 answers the two options ("opt1 opt2[C]"). V02: the program
    ' sends the command block itself (16 hex digits of length, the block, "##"). The result comes
    ' after the echo, as with device functions.
    Private Function UniversalCommand(args As String) As String
        If args.StartsWith("2") Then
            serviceText.Clear()
            univLeft = -1
            inMode = Mode.UnivData
            Return Nothing
        End If
        AbsorbNames()
        Dim a As String() = args.Substring(1).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim m As Dictionary(Of String, Byte()) = CurrentModule()
        Dim result As String
        If a.Length < 2 OrElse (args.StartsWith("1") AndAlso a.Length <> 4) Then
            result = Fail(161, "PARAMETER ERROR")
        ElseIf m Is Nothing OrElse Not m.ContainsKey(a(0)) Then
            result = Fail(1, "COMMAND FILE NOT FOUND")
        Else
            Dim records As New List(Of String)
            For Each line As String In Encoding.ASCII.GetString(m(a(0))).Split(New Char() {CR, LF}, StringSplitOptions.RemoveEmptyEntries)
                Dim n As Integer = "123".IndexOf(If(line.Length > 1, line(1), "x"c)) + 2
                If line.StartsWith("S") AndAlso n >= 2 AndAlso line.Length >= 4 + 2 * n + 2 Then
                    records.Add(line.Substring(4 + 2 * n - 4, 4) & line.Substring(4 + 2 * n, line.Length - 4 - 2 * n - 2))
                End If
            Next
            m(a(1)) = Encoding.ASCII.GetBytes(ResultLines(records))
            SyncLists()
            result = If(args.StartsWith("1"), a(2) & " " & a(3), "") & Done
        End If
        pendingText = result
        pendingDue = DateTime.UtcNow.AddMilliseconds(FunctionDelayMs)
        Trace("V0" & args & " -> " & Brief(result))
        Return Nothing
    End Function

    ' The block holds records "#" + 4 hex digits of type + hex data (#0004 page header, #0013
    ' page and line, #0000/#0001/#0002/#0003 data, #0005/#0006 sums, #00FF end).
    Private Shared Function RunCommandBlock(block As String) As String
        Dim records As New List(Of String)
        For Each rec As String In block.Split("#"c)
            If rec.Length >= 4 Then records.Add(rec)
        Next
        Return ResultLines(records) & "##" & Done
    End Function

    ' One result line per command record (type + data): "#tttt n BYTES OK".
    Private Shared Function ResultLines(records As List(Of String)) As String
        Dim sb As New StringBuilder()
        For Each rec As String In records
            sb.Append("#" & rec.Substring(0, 4) & " " & ((rec.Length - 4) \ 2) & " BYTES OK").Append(CRLF)
        Next
        Return sb.ToString()
    End Function

End Class

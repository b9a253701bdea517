' Stand-in for the programmer device (not its firmware): the keystroke state machine, the
' command dispatch and the state the replies are built from (parameter block, buffer RAM,
' target ROM image, identity, file lists). Its commands are listed in README.md. To add a
' command, add a Case to Execute (and to ThirdCR if its line ends with a third CR).
Imports System.Globalization
Imports System.Text

Partial Public Class Device

    Private Const ESC As Char = ChrW(27)
    Private Const NAK As Char = ChrW(&H15)
    Private Const CR As Char = ChrW(13)
    Private Const LF As Char = ChrW(10)
    Private Const CRLF As String = vbCr & vbLf
    Private Const Done As String = "[C]"
    Private Const Unsupported As String = "<"
    Private Const MaxBuffer As Long = &H4000000     ' 64 MB: larger sizes in the block are not taken
    Private Const FunctionDelayMs As Integer = 300  ' device functions answer after this, not with the echo

    ' ---- state the replies are built from ----
    Private ReadOnly params As New ParamBlock()
    Private memFirst As Long                        ' MIN address: buffer(0) and rom(0) live here
    Private buffer As Byte()                        ' buffer RAM
    Private rom As Byte()                           ' target ROM image (the chip)
    Private hardVer As String = "0102"
    Private fpgaVer As String = "0101"
    Private hardSerial As String = "HW00000001"
    Private probeChannel As String = "0001"
    Private probeFirmVer As String = "0100"
    Private probeFpgaVer As String = "0100"
    Private probeSerial As String = "PR00000001"
    Private softVer As String = "0123"     ' shown " 1.23"; "9999" would switch the program's tab mode
    Private backlight As String = "0001"
    Private timeDifference As String = "000000"   ' "80hhmm" adds, "00hhmm" subtracts
    Private clockOffset As TimeSpan = TimeSpan.Zero
    Private sdSerial As String = "SD00000001"
    Private currentFolder As String = "DEFAULT.YIM"
    Private ReadOnly moduleFiles As New List(Of String)
    Private ReadOnly rootFiles As New List(Of String)
    Private ReadOnly folders As New List(Of String) From {"DEFAULT.YIM"}

    ' ---- input state ----
    Private Enum Mode
        Keys            ' keystrokes: command lines, memory view
        ParamLines      ' after U061: 128 parameter lines
        HexText         ' after U041: Intel HEX / S-record text up to its end record
        BinHeader       ' after U047/U048: the header record line
        BinData         ' then exactly the header's size in raw bytes (ESC is data here)
        Discard         ' after a transfer error: everything but ESC is dropped
        Setting         ' a prompted setting's value, then "U" CR (DeviceService)
        Entry           ' a value after its command line, fixed length, no echo (DeviceService)
        UnivData        ' after V02: the universal command block (DeviceService)
        Restarting      ' after an update: nothing is taken until the link closes (DeviceService)
        FileLines       ' after U043/U4D0/U045/U049/U4D2/U046: the header, hex records (DeviceFiles)
        FileData        ' a binary file's bytes (ESC is data here) (DeviceFiles)
        Choice          ' after U0F1/U0F2/U0F3: a file of the current module is chosen (DeviceFiles)
        YimSave         ' after U0B8: each CR asks for the module's next file (DeviceFiles)
        Folders         ' after UC00: "A" + path lines list a folder, "-" ends (DeviceFiles)
    End Enum
    Private inMode As Mode = Mode.Keys
    Private ReadOnly typed As New StringBuilder()   ' the line being typed or received
    Private line1 As String                         ' a command's first line, Nothing while none
    Private line2 As String                         ' its second line ("U" / "V")
    Private viewOn As Boolean                       ' memory view/edit active
    Private viewAddr As Long
    Private transferCode As String                  ' U041 / U047 / U048 while its data runs
    Private ReadOnly paramLines As New List(Of String)
    Private hexUpper As Long
    Private loadedBytes As Long
    Private binLeft As Long
    Private binAddr As Long
    Private binOver As Boolean
    Private lastInput As DateTime = DateTime.UtcNow
    Private ReadOnly echo As New StringBuilder()    ' this chunk's echo ...
    Private ReadOnly reply As New StringBuilder()   ' ... and the replies that follow it
    Private pendingText As String                   ' a reply held back until pendingDue
    Private pendingDue As DateTime

    Public Sub New()
        ApplyParams()
    End Sub

    ' A new client: the input state starts afresh, memory and parameters stay.
    Public Sub NewConnection()
        ResetInput()
        pendingText = Nothing
    End Sub

    ' Takes one received chunk and returns what the device sends at once: the echo of the whole
    ' chunk, then the replies it produced.
    Public Function Feed(data As Byte(), count As Integer) As Byte()
        echo.Clear()
        reply.Clear()
        ' A binary transfer that stalled is over: what comes now is keystrokes again.
        If (inMode = Mode.BinData OrElse inMode = Mode.FileData) AndAlso (DateTime.UtcNow - lastInput).TotalSeconds > 2 Then
            Trace(transferCode & " -> abandoned, " & binLeft & " bytes missing")
            ResetInput()
        End If
        lastInput = DateTime.UtcNow
        For i As Integer = 0 To count - 1
            Dim c As Char = ChrW(data(i))
            If inMode = Mode.BinData Then
                TakeBinary(data(i))
            ElseIf inMode = Mode.FileData Then
                FileByte(data(i))
            ElseIf c = ESC Then
                ' Aborts whatever runs, in any state, and is answered at once.
                ResetInput()
                pendingText = Nothing
                echo.Clear()
                reply.Clear()
                echo.Append(ESC & CRLF)
            ElseIf c = "@"c Then
                ' The host's acknowledgement of a reply: consumed silently.
            Else
                Select Case inMode
                    Case Mode.Keys : Key(c)
                    Case Mode.ParamLines, Mode.HexText, Mode.BinHeader : DataChar(c)
                    Case Mode.Setting, Mode.Entry, Mode.UnivData, Mode.Restarting : ServiceChar(c)
                    Case Mode.FileLines : FileChar(c)
                    Case Mode.Choice : ChoiceChar(c)
                    Case Mode.YimSave : If c = CR Then reply.Append(NextYimEntry())
                    Case Mode.Folders : FolderChar(c)
                End Select
            End If
        Next
        Return ToBytes(echo.ToString() & reply.ToString())
    End Function

    Public Function MillisecondsToPending() As Integer
        If pendingText Is Nothing Then Return -1
        Return CInt(Math.Max(0, (pendingDue - DateTime.UtcNow).TotalMilliseconds))
    End Function

    Public Function TakeDuePending() As Byte()
        If pendingText Is Nothing OrElse DateTime.UtcNow < pendingDue Then Return Nothing
        Dim t As String = pendingText
        pendingText = Nothing
        Return ToBytes(t)
    End Function

    ' ======================= keystrokes =======================

    Private Sub Key(c As Char)
        Select Case c
            Case NAK
                ResetLine()
                reply.Append(NakDump())
                Trace("NAK -> parameter dump")
            Case CR
                echo.Append(CRLF)
                Enter()
            Case LF, ChrW(0), ChrW(&H1A)
                ' Not keystrokes (line ends or padding after a text transfer): ignored.
            Case Else
                echo.Append(c)
                If line1 Is Nothing AndAlso typed.Length = 0 AndAlso (c = " "c OrElse c = "/"c) Then
                    ' Memory view: "/" steps to the next address, " " to the previous one.
                    StepView(If(c = "/"c, 1, -1))
                Else
                    typed.Append(Char.ToUpperInvariant(c))
                    If line1 Is Nothing Then
                        StartSetting(typed.ToString())
                        StartChoice(typed.ToString())
                    End If
                End If
        End Select
    End Sub

    ' CR: ends a command's first or second line (or its third CR), an address, or a data byte.
    Private Sub Enter()
        Dim t As String = typed.ToString()
        typed.Clear()
        If line1 Is Nothing Then
            If t.StartsWith("U") OrElse t.StartsWith("V") Then
                line1 = t
                viewOn = False
            ElseIf t = "" Then
                If viewOn Then StepView(1)
            ElseIf IsHex(t) AndAlso viewOn AndAlso t.Length <= 2 Then
                WriteViewByte(CByte(Convert.ToInt32(t, 16)))
            ElseIf IsHex(t) AndAlso t.Length <= 8 Then
                ShowAddress(Convert.ToInt64(t, 16))
            Else
                reply.Append(Unsupported)
            End If
        ElseIf line2 Is Nothing Then
            line2 = t
            If line2 <> line1.Substring(0, 1) Then
                reply.Append(Unsupported)
                Trace(line1 & " / " & line2 & " -> <")
                ResetLine()
            ElseIf Not ThirdCR(CommandCode(line1)) Then
                Execute()
            End If
        Else
            Execute()
        End If
    End Sub

    ' "U" + 3 hex digits, or "V" + 1 hex digit (V0 = universal command).
    Private Shared Function CommandCode(line As String) As String
        If line.StartsWith("U") Then Return Left4(line)
        Return line.Substring(0, Math.Min(2, line.Length))
    End Function

    Private Shared Function Left4(s As String) As String
        Return s.Substring(0, Math.Min(4, s.Length))
    End Function

    ' Commands whose line ends "\rU\r\r": they run on the third CR, so its echo precedes the reply.
    Private Shared Function ThirdCR(code As String) As Boolean
        Select Case code
            Case "U0F7", "U0F9", "U0FC", "U0B0", "U0B1", "U0B2", "U0B3", "U0F8", "U0FE", "U0FF", "UCA5", "UCA6"
                Return True
        End Select
        Return False
    End Function

    ' ======================= command dispatch =======================

    Private Sub Execute()
        Dim code As String = CommandCode(line1)
        Dim args As String = line1.Substring(code.Length).Trim()
        ResetLine()
        Dim result As String = Nothing
        Select Case code
            Case "U06F" : result = StatusBlock()
            Case "U061" : StartTransfer(code, Mode.ParamLines)
            Case "U001" : result = Fill(args)
            Case "U002" : result = ClearBuffer()
            Case "U093" : result = BufferSum()
            Case "U0F5" : result = SetIoArea(args)
            Case "U042" : result = Upload()
            Case "U041" : StartTransfer(code, Mode.HexText)
            Case "U047", "U048" : StartTransfer(code, Mode.BinHeader)
            Case "UCA1", "UCA2", "U206", "U205", "U131", "UCF2", "UCF3" : result = StartEntry(code)
            Case "U130" : result = tckDelay.ToString() & Done
            Case "U0AD", "U100" : result = hardSerial & Done
            Case "U0AE" : result = sdSerial & Done
            Case "U101" : result = ProbeId()
            Case "U0BE", "U120" : result = Restart(code)
            Case "V0" : result = UniversalCommand(args)
            Case "U043", "U4D0", "U045", "U049", "U4D2", "U046" : StartFileTransfer(code)
            Case "U971", "U972", "U0B0", "U0B1", "U0B2", "U0B3", "U0FE", "U0FF", "U0F8", "U0F7", "U0F9", "U0FC", "UCBB", "U0AF", "UCA6" : result = FileCommand(code, args)
            Case "UCA3", "UCA4", "UCA5", "U04A", "U4D3", "U04C", "U0BC", "U0BD" : result = FileCommand(code, args)
            Case "U0B8" : result = StartYimSave(args)
            Case "U098" : result = If(CurrentModule() Is Nothing, Fail(201, "MODULE NOT FOUND"), Done)
            Case "UC00" : inMode = Mode.Folders
            Case "V8", "V9", "VC", "VD", "VE", "VF"
                ' The chip takes time: the result comes after the echo, not with it.
                pendingText = DeviceFunction(code)
                pendingDue = DateTime.UtcNow.AddMilliseconds(FunctionDelayMs)
                Trace(code & " -> " & Brief(pendingText))
            Case Else : result = Unsupported
        End Select
        If result IsNot Nothing Then
            reply.Append(result)
            Trace(code & If(args = "", "", " " & args) & " -> " & Brief(result))
        End If
    End Sub

    Private Shared Function Fail(number As Integer, text As String) As String
        Return number.ToString("000") & ":" & text & "%"
    End Function

    ' ======================= parameters and status =======================

    ' U06F: identity, clock, current folder, the 128 parameter records, the file and folder lists.
    Private Function StatusBlock() As String
        Dim sb As New StringBuilder()
        sb.Append("DEVICE STATUS ")                                 ' 1-14
        sb.Append(hardVer).Append(fpgaVer).Append(hardSerial)      ' 15-18, 19-22, 23-32
        sb.Append(probeChannel).Append(probeFirmVer).Append(probeFpgaVer).Append(probeSerial) ' 33-54
        sb.Append(softVer).Append(backlight).Append(timeDifference) ' 55-58, 59-62, 63-68
        sb.Append(DateTime.Now.Add(clockOffset).ToString("yyMMddHHmmss", CultureInfo.InvariantCulture)) ' 69-80
        sb.Append(sdSerial)                                         ' 81-90
        sb.Append(HexOfText(currentFolder).PadRight(512, "0"c))    ' 91-602
        For i As Integer = 0 To ParamBlock.Records - 1             ' 603-9306
            sb.Append(params.Record(i)).Append(CRLF)
        Next
        AppendList(sb, "YIM-FILE-LIST", moduleFiles)
        AppendList(sb, "ROOT-FILE-LIST", rootFiles)
        AppendList(sb, "FOLD-LIST", folders)
        sb.Append(Done)
        Return sb.ToString()
    End Function

    Private Shared Sub AppendList(sb As StringBuilder, marker As String, names As List(Of String))
        sb.Append("/" & marker & " S/" & CRLF)
        For Each n As String In names
            sb.Append(n).Append(CRLF)
        Next
        sb.Append("/" & marker & " E/" & CRLF)
    End Sub

    ' NAK: NAK, 8 hex digits of length, then MIN, MAX, hard and soft version, type letter, one
    ' spare character, device code (20, NUL-ended), control module (32, NUL-ended), I/O area.
    Private Function NakDump() As String
        Dim d As New StringBuilder()
        d.Append(memFirst.ToString("X8")).Append((memFirst + buffer.Length - 1).ToString("X8"))
        d.Append(hardVer).Append(softVer).Append("P").Append("0")
        d.Append(NulPadded(params.GetText("code"), 20))
        d.Append(NulPadded(currentFolder, 32))
        d.Append(params.GetField("out_first")).Append(params.GetField("out_last"))
        Return NAK & d.Length.ToString("X8") & d.ToString()
    End Function

    Private Shared Function NulPadded(s As String, width As Integer) As String
        If s.Length > width - 1 Then s = s.Substring(0, width - 1)
        Return s.PadRight(width, ChrW(0))
    End Function

    ' 128 checked lines in; the block is replaced only when all are good.
    Private Sub ParamLine(line As String)
        Dim data As String = ParamBlock.CheckedLine(line)
        If data Is Nothing Then
            EndTransfer(Fail(162, "PARAMETER CHECKSUM ERROR LINE " & (paramLines.Count + 1)), Mode.Discard)
            Return
        End If
        paramLines.Add(data)
        If paramLines.Count = ParamBlock.Records Then
            params.Load(paramLines)
            ApplyParams()
            EndTransfer(Done, Mode.Keys)
        End If
    End Sub

    ' The buffer and ROM follow MIN (mcu_first) and the buffer size; bytes keep their offsets.
    Private Sub ApplyParams()
        memFirst = params.GetHex("mcu_first")
        Dim size As Long = params.GetHex("tgt_buf_size")
        If size <= 0 OrElse size > MaxBuffer Then size = If(buffer Is Nothing, &H20000, buffer.Length)
        buffer = Resized(buffer, size)
        rom = Resized(rom, size)
        If Not InBuffer(viewAddr) Then viewAddr = memFirst
    End Sub

    Private Shared Function Resized(mem As Byte(), size As Long) As Byte()
        Dim r(CInt(size) - 1) As Byte
        For i As Integer = 0 To r.Length - 1
            r(i) = &HFF
        Next
        If mem IsNot Nothing Then Array.Copy(mem, r, Math.Min(mem.Length, r.Length))
        Return r
    End Function

    ' An absolute address range from two fields holding offsets from MIN; False when outside.
    Private Function AreaOf(firstField As String, lastField As String, ByRef first As Long, ByRef last As Long) As Boolean
        first = memFirst + params.GetHex(firstField)
        last = memFirst + params.GetHex(lastField)
        Return InBuffer(first) AndAlso InBuffer(last) AndAlso first <= last
    End Function

    Private Function InBuffer(addr As Long) As Boolean
        Return addr >= memFirst AndAlso addr < memFirst + buffer.Length
    End Function

    ' ======================= buffer RAM =======================

    ' U001<first> <last> <byte>
    Private Function Fill(args As String) As String
        Dim a As String() = args.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim first, last, value As Long
        If a.Length <> 3 OrElse Not HexArg(a(0), first) OrElse Not HexArg(a(1), last) OrElse
           Not HexArg(a(2), value) OrElse value > 255 Then Return Fail(161, "PARAMETER ERROR")
        If Not InBuffer(first) OrElse Not InBuffer(last) OrElse first > last Then Return Fail(160, "ADDRESS ERROR")
        For i As Long = first - memFirst To last - memFirst
            buffer(CInt(i)) = CByte(value)
        Next
        Return Done
    End Function

    ' U002: buffer to FF; the current file no longer matches it.
    Private Function ClearBuffer() As String
        For i As Integer = 0 To buffer.Length - 1
            buffer(i) = &HFF
        Next
        ForgetCurrentFile()
        Return Done
    End Function

    Private Sub ForgetCurrentFile()
        params.SetField("current_file", "")
        params.SetField("current_file2", "")
    End Sub

    ' U093: the sum of the device function area (FUNC 0) in the chosen SUM_MODE, 4 hex digits.
    Private Function BufferSum() As String
        Dim first, last As Long
        If Not AreaOf("adset_first", "adset_last", first, last) Then Return Fail(160, "ADDRESS ERROR")
        Return Sum(buffer, first - memFirst, last - memFirst) & Done
    End Function

    ' SUM_MODE index: 0 " 8/ 8bit" bytes summed into 8 bits, 1 "16/16bit" big-endian words into
    ' 16 bits, 2 " 8/16bit" bytes into 16 bits; always 4 hex digits.
    Private Function Sum(mem As Byte(), first As Long, last As Long) As String
        Dim s As Long = 0
        Select Case params.GetHex("sum_mode")
            Case 0
                For i As Long = first To last
                    s += mem(CInt(i))
                Next
                Return (s And &HFF).ToString("X4")
            Case 1
                For i As Long = first To last Step 2
                    s += mem(CInt(i)) * 256L + If(i < last, mem(CInt(i + 1)), 0)
                Next
                Return (s And &HFFFF).ToString("X4")
            Case Else
                For i As Long = first To last
                    s += mem(CInt(i))
                Next
                Return (s And &HFFFF).ToString("X4")
        End Select
    End Function

    ' U0F5<first> <last>: the buffer I/O area (FUNC F5), stored as offsets from MIN.
    Private Function SetIoArea(args As String) As String
        Dim a As String() = args.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim first, last As Long
        If a.Length <> 2 OrElse Not HexArg(a(0), first) OrElse Not HexArg(a(1), last) Then Return Fail(161, "PARAMETER ERROR")
        If Not InBuffer(first) OrElse Not InBuffer(last) OrElse first > last Then Return Fail(160, "ADDRESS ERROR")
        params.SetHex("out_first", first - memFirst)
        params.SetHex("out_last", last - memFirst)
        Return Done
    End Function

    ' U042: the I/O area as Intel HEX (hst_data_format 0) or S-records (any other code).
    Private Function Upload() As String
        Dim first, last As Long
        If Not AreaOf("out_first", "out_last", first, last) Then Return Fail(160, "ADDRESS ERROR")
        If params.GetHex("hst_data_format") = 0 Then
            Return IntelHex(buffer, memFirst, first - memFirst, last - memFirst) & Done
        End If
        Return SRecords(buffer, memFirst, first - memFirst, last - memFirst) & Done
    End Function

    ' Memory view: "[aaaaaa ddrr]", the low 6 address digits, buffer byte, ROM byte.
    Private Sub ShowAddress(addr As Long)
        If Not InBuffer(addr) Then
            reply.Append(Fail(160, "ADDRESS ERROR"))
            Return
        End If
        viewOn = True
        viewAddr = addr
        Dim i As Integer = CInt(addr - memFirst)
        reply.Append("[" & (addr And &HFFFFFF).ToString("X6") & " " & buffer(i).ToString("X2") & rom(i).ToString("X2") & "]")
    End Sub

    ' A step from the shown address (from the last one when the view is not on), kept inside the
    ' buffer.
    Private Sub StepView(delta As Integer)
        Dim addr As Long = If(viewOn, viewAddr + delta, viewAddr)
        ShowAddress(Math.Min(Math.Max(addr, memFirst), memFirst + buffer.Length - 1))
    End Sub

    ' Memory edit: the byte typed before CR goes into the buffer, the view moves on one address.
    Private Sub WriteViewByte(value As Byte)
        buffer(CInt(viewAddr - memFirst)) = value
        Trace(viewAddr.ToString("X8") & " <- " & value.ToString("X2"))
        StepView(1)
    End Sub

    ' ======================= transfers (host -> device) =======================

    ' No echo while data comes; the reply follows the last line or byte.
    Private Sub StartTransfer(code As String, m As Mode)
        transferCode = code
        inMode = m
        paramLines.Clear()
        hexUpper = 0
        loadedBytes = 0
        binOver = False
        ' BUFFER RAM INITIAL "CLEAR" (01): a download starts on an FF buffer.
        If code <> "U061" AndAlso params.GetField("buffer_ram_initial_mode") = "01" Then ClearBuffer()
    End Sub

    Private Sub EndTransfer(result As String, nextMode As Mode)
        If transferCode = "U061" Then
            ' The block is checked and stored first: the answer comes after the echo, not with it.
            pendingText = result
            pendingDue = DateTime.UtcNow.AddMilliseconds(FunctionDelayMs)
        Else
            reply.Append(result)
        End If
        Trace(transferCode & " -> " & Brief(result) & If(loadedBytes > 0, " (" & loadedBytes & " bytes)", ""))
        inMode = nextMode
        typed.Clear()
    End Sub

    ' Text lines end at LF (or CR, but the header line only at LF: binary data follows it).
    Private Sub DataChar(c As Char)
        If c = LF OrElse (c = CR AndAlso inMode <> Mode.BinHeader) Then
            Dim line As String = typed.ToString()
            typed.Clear()
            If line.Trim() = "" Then Return
            Select Case inMode
                Case Mode.ParamLines : ParamLine(line)
                Case Mode.HexText : HexLine(line)
                Case Mode.BinHeader : HeaderLine(line)
            End Select
        ElseIf c <> CR Then
            typed.Append(c)
            ' The end record completes a U041 download also when the file has no line end after it.
            If inMode = Mode.HexText AndAlso IsEndRecord(typed.ToString()) Then DataChar(LF)
        End If
    End Sub

    ' U041: one Intel HEX or S-record line into the buffer; the end record completes it.
    Private Sub HexLine(line As String)
        Dim addr As Long, data As Byte() = Nothing, problem As String = Nothing
        Select Case ParseRecord(line, hexUpper, params.GetField("ldata_chk") = "00", addr, data, problem)
            Case RecordKind.Bad
                EndTransfer(Fail(163, problem), Mode.Discard)
            Case RecordKind.EndRecord
                EndTransfer(Done, Mode.Keys)
            Case RecordKind.Data
                If data.Length > 0 AndAlso (Not InBuffer(addr) OrElse Not InBuffer(addr + data.Length - 1)) Then
                    EndTransfer(Fail(160, "ADDRESS ERROR " & addr.ToString("X8")), Mode.Discard)
                    Return
                End If
                Array.Copy(data, 0, buffer, addr - memFirst, data.Length)
                loadedBytes += data.Length
        End Select
    End Sub

    ' U047/U048 header: LL "01" <name + " yyyy/MM/dd HH:mm:ss " + 16-digit size, as hex pairs>
    ' CS, where the text's bytes + CS + 2 make 0 mod 256. U047 loads at the I/O area's first
    ' address, U048 at MIN.
    Private Sub HeaderLine(line As String)
        line = line.Trim()
        Dim text As New StringBuilder()
        Dim sum As Integer = 0
        Dim ok As Boolean = line.Length >= 8 AndAlso line.Length Mod 2 = 0 AndAlso line.Substring(2, 2) = "01" AndAlso IsHex(line)
        If ok Then
            For i As Integer = 4 To line.Length - 4 Step 2
                Dim b As Integer = Convert.ToInt32(line.Substring(i, 2), 16)
                sum += b
                text.Append(ChrW(b))
            Next
            ok = ((sum + Convert.ToInt32(line.Substring(line.Length - 2), 16) + 2) And &HFF) = 0 AndAlso text.Length >= 16
        End If
        Dim size As Long
        If ok Then ok = Long.TryParse(text.ToString().Substring(text.Length - 16), size)
        If Not ok Then
            EndTransfer(Fail(164, "HEADER ERROR"), Mode.Discard)
            Return
        End If
        Dim first, last As Long
        If transferCode = "U047" AndAlso AreaOf("out_first", "out_last", first, last) Then
            binAddr = first
        Else
            binAddr = memFirst
        End If
        transferCode &= " " & text.ToString().Substring(0, text.Length - 16).Trim()
        binLeft = size
        If binLeft = 0 Then EndTransfer(Done, Mode.Keys) Else inMode = Mode.BinData
    End Sub

    Private Sub TakeBinary(b As Byte)
        If InBuffer(binAddr) Then
            buffer(CInt(binAddr - memFirst)) = b
            loadedBytes += 1
        Else
            binOver = True
        End If
        binAddr += 1
        binLeft -= 1
        If binLeft = 0 Then
            EndTransfer(If(binOver, Fail(160, "ADDRESS RANGE OVER"), Done), Mode.Keys)
        End If
    End Sub

    ' ======================= device functions (target ROM image) =======================

    ' Over the device function area (FUNC 0); addresses in the buffer and on the chip are the same.
    ' VC erase (+ blank check), V9 blank check, VD erase + program, VE read (compare), V8 copy
    ' (chip -> buffer, then read), VF erase + program + read. Success ends "[C]", with the buffer
    ' sum as "[SUMhhhh]" where data was programmed, read or copied.
    Private Function DeviceFunction(code As String) As String
        Dim first, last As Long
        If Not AreaOf("adset_first", "adset_last", first, last) Then Return Fail(160, "ADDRESS ERROR")
        Dim i0 As Integer = CInt(first - memFirst), n As Integer = CInt(last - first + 1)
        Select Case code
            Case "VC"
                EraseChip(i0, n)
                Return Done
            Case "V9"
                Return BlankCheck(i0, n)
            Case "VD"
                EraseChip(i0, n)
                Array.Copy(buffer, i0, rom, i0, n)
                Return SumTag(i0, n) & Done
            Case "VE"
                Return ReadCheck(i0, n)
            Case "V8"
                Array.Copy(rom, i0, buffer, i0, n)
                ForgetCurrentFile()
                Return ReadCheck(i0, n)
            Case Else ' "VF"
                EraseChip(i0, n)
                Array.Copy(buffer, i0, rom, i0, n)
                Return ReadCheck(i0, n)
        End Select
    End Function

    Private Sub EraseChip(i0 As Integer, n As Integer)
        For i As Integer = i0 To i0 + n - 1
            rom(i) = &HFF
        Next
    End Sub

    Private Function BlankCheck(i0 As Integer, n As Integer) As String
        For i As Integer = i0 To i0 + n - 1
            If rom(i) <> &HFF Then Return Fail(150, "BLANK CHECK ERROR " & (memFirst + i).ToString("X8"))
        Next
        Return Done
    End Function

    ' Verify mode 00 (FULL READ) names the first differing address; 01 (SUM READ) compares sums.
    Private Function ReadCheck(i0 As Integer, n As Integer) As String
        If params.GetHex("read_verify_mode") = 1 Then
            Dim bufSum As String = Sum(buffer, i0, i0 + n - 1), romSum As String = Sum(rom, i0, i0 + n - 1)
            If bufSum <> romSum Then Return Fail(152, "SUM READ ERROR BUF " & bufSum & " ROM " & romSum)
        Else
            For i As Integer = i0 To i0 + n - 1
                If rom(i) <> buffer(i) Then
                    Return Fail(151, "READ ERROR " & (memFirst + i).ToString("X8") & " BUF " & buffer(i).ToString("X2") & " ROM " & rom(i).ToString("X2"))
                End If
            Next
        End If
        Return SumTag(i0, n) & Done
    End Function

    Private Function SumTag(i0 As Integer, n As Integer) As String
        Return "[SUM" & Sum(buffer, i0, i0 + n - 1) & "]"
    End Function

    ' ======================= helpers =======================

    Private Sub ResetLine()
        typed.Clear()
        line1 = Nothing
        line2 = Nothing
    End Sub

    Private Sub ResetInput()
        ResetLine()
        inMode = Mode.Keys
        viewOn = False
        transferCode = Nothing
    End Sub

    Private Shared Function IsHex(s As String) As Boolean
        If s = "" Then Return False
        For Each c As Char In s
            If Not Uri.IsHexDigit(c) Then Return False
        Next
        Return True
    End Function

    Private Shared Function HexArg(s As String, ByRef v As Long) As Boolean
        Return s.Length <= 8 AndAlso IsHex(s) AndAlso Long.TryParse(s, NumberStyles.HexNumber, CultureInfo.InvariantCulture, v)
    End Function

    Private Shared Function HexOfText(s As String) As String
        Dim sb As New StringBuilder()
        For Each c As Char In s
            sb.Append((AscW(c) And &HFF).ToString("X2"))
        Next
        Return sb.ToString()
    End Function

    Private Shared Function ToBytes(s As String) As Byte()
        Dim b(s.Length - 1) As Byte
        For i As Integer = 0 To s.Length - 1
            b(i) = CByte(AscW(s(i)) And &HFF)
        Next
        Return b
    End Function

    ' A reply shortened for the trace, control characters made visible.
    Private Shared Function Brief(s As String) As String
        Dim t As String = s.Replace(vbCr, "\r").Replace(vbLf, "\n").Replace(NAK, "<NAK>").Replace(ChrW(0), ".")
        If t.Length > 60 Then t = t.Substring(0, 40) & "... " & t.Substring(t.Length - 12) & " (" & s.Length & " chars)"
        Return t
    End Function

    Private Shared Sub Trace(text As String)
        Console.WriteLine(DateTime.Now.ToString("HH:mm:ss.fff") & "  " & text)
    End Sub

End Class

' Stand-in for the programmer device (not its firmware): the files it keeps. Modules (*.YIM
' folders, one of them current) with their bundle files, the root (control) files, the control
' module and a log of the functions it ran. The name lists U06F sends (moduleFiles, rootFiles,
' folders in Device.vb) are kept equal to this state.
Imports System.Globalization
Imports System.Text

Partial Public Class Device

    Private ReadOnly modules As New Dictionary(Of String, Dictionary(Of String, Byte()))(StringComparer.OrdinalIgnoreCase) From {
        {"DEFAULT.YIM", New Dictionary(Of String, Byte())(StringComparer.OrdinalIgnoreCase)}}
    Private ReadOnly rootStore As New Dictionary(Of String, Byte())(StringComparer.OrdinalIgnoreCase)
    Private controlModuleName As String = ""
    Private controlModule As Byte() = New Byte() {}
    ' log files: name -> lines; each function run is a line of the newest log file
    Private ReadOnly logFiles As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)
    Private logNumber As Integer = 0
    Private ymnFile As String = ""     ' the .YMN root file U0BC chose, the one U0BD executes

    ' the file transfer that runs (U043/U4D0/U045 hex records, U049/U4D2/U046 binary)
    Private fileCode As String
    Private fileName As String
    Private fileData As IO.MemoryStream
    Private fileLeft As Long
    Private fileHeaderSeen As Boolean
    Private Const FileDelayMs As Integer = 300   ' the write to the card: the result comes after the data

    ' Files another part added to moduleFiles (a universal command's result) join the state.
    Private Sub AbsorbNames()
        Dim m As Dictionary(Of String, Byte()) = CurrentModule()
        If m Is Nothing Then Return
        For Each n As String In moduleFiles
            If Not m.ContainsKey(n) Then m(n) = New Byte() {}
        Next
    End Sub

    Private Function CurrentModule() As Dictionary(Of String, Byte())
        If currentFolder = "" OrElse Not modules.ContainsKey(currentFolder) Then Return Nothing
        Return modules(currentFolder)
    End Function

    Private Sub SyncLists()
        moduleFiles.Clear()
        Dim m As Dictionary(Of String, Byte()) = CurrentModule()
        If m IsNot Nothing Then moduleFiles.AddRange(m.Keys)
        rootFiles.Clear()
        rootFiles.AddRange(rootStore.Keys)
        folders.Clear()
        folders.AddRange(modules.Keys)
    End Sub

    Private Sub LogFunction(text As String)
        If logFiles.Count = 0 Then
            logNumber += 1
            logFiles("LOG" & logNumber.ToString("0000") & ".TXT") = New List(Of String)
        End If
        Dim newest As String = Nothing
        For Each n As String In logFiles.Keys
            newest = n
        Next
        logFiles(newest).Add(DateTime.Now.Add(clockOffset).ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & text & " OK")
    End Sub

    Private Function LogBytes(name As String) As Byte()
        Dim sb As New StringBuilder()
        For Each l As String In logFiles(name)
            sb.Append(l).Append(CRLF)
        Next
        Return Encoding.ASCII.GetBytes(sb.ToString())
    End Function

    ' The commands of this part; Nothing when code is not one of them.
    Private Function FileCommand(code As String, args As String) As String
        AbsorbNames()
        Dim r As String
        Select Case code
            Case "U971" : r = params.GetText("current_file2").PadRight(255) & ListReply("YIM-FILE-LIST", moduleFiles)
            Case "U972" : r = params.GetText("current_file2").PadRight(255) & ListReply("ROOT-FILE-LIST", rootFiles)
            Case "U0B0" : r = SelectModule(args)
            Case "U0B1" : r = CreateModule(args)
            Case "U0B2" : r = DeleteModule(args)
            Case "U0B3" : r = CopyModule(args)
            Case "U0FE" : r = DeleteFile(CurrentModule(), args)
            Case "U0FF" : r = DeleteFile(rootStore, args)
            Case "U0F8" : r = DeleteFile(rootStore, args)     ' a control (root) file by name
            Case "U0F7"
                If CurrentModule() Is Nothing Then Return Fail(201, "MODULE NOT FOUND")
                CurrentModule().Clear()
                r = Done
            Case "U0F9"
                rootStore.Clear()
                r = Done
            Case "U0FC"
                modules.Clear()
                rootStore.Clear()
                currentFolder = ""
                controlModuleName = ""
                controlModule = New Byte() {}
                logFiles.Clear()
                r = Done
            Case "UCBB" : r = "LICENSE LIST" & CRLF & "0000" & CRLF & "0000" & CRLF & Done
            Case "U0AF" : r = Fail(170, "LICENSE ADD ERROR")
            Case "UCA3" : r = LogList()
            Case "UCA5"
                If Not logFiles.ContainsKey(args) Then Return Fail(200, "FILE NOT FOUND")
                logFiles.Remove(args)
                r = Done
            Case "UCA6"
                logFiles.Clear()
                r = Done
            Case "U04A" : r = SendFile(CurrentModule(), args)
            Case "U4D3" : r = SendFile(rootStore, args)
            Case "U04C"
                If controlModuleName = "" Then Return Fail(200, "FILE NOT FOUND")
                r = FileReply(controlModuleName, controlModule)
            Case "UCA4"
                If Not logFiles.ContainsKey(args) Then Return Fail(200, "FILE NOT FOUND")
                r = FileReply(args, LogBytes(args))
            Case "U0BC"
                If Not rootStore.ContainsKey(args) Then Return Fail(200, "FILE NOT FOUND")
                ymnFile = args
                r = Done
            Case "U0BD"
                If Not rootStore.ContainsKey(ymnFile) Then Return Fail(200, "FILE NOT FOUND")
                r = Done
            Case Else : Return Nothing
        End Select
        SyncLists()
        If r.EndsWith(Done) AndAlso code <> "UCA3" AndAlso code <> "UCA4" AndAlso code <> "U971" AndAlso code <> "U972" AndAlso code <> "UCBB" Then
            LogFunction(code & If(args = "", "", " " & args))
        End If
        Return r
    End Function

    ' After UC00, with no echo: "A" + path + CR lists the root (":\": the modules as folders, the
    ' root files as files) or a module (":\NAME.YIM"): CR LF, one record per line ("+NAME" a
    ' folder, "F" + NAME a file), then CR LF "[C]"; "-" ends the listing with "[C]".
    Private Sub FolderChar(c As Char)
        If c = "-"c AndAlso typed.Length = 0 Then
            inMode = Mode.Keys
            reply.Append(Done)
        ElseIf c = CR Then
            Dim path As String = typed.ToString().Substring(Math.Min(1, typed.Length))
            typed.Clear()
            Dim records As New List(Of String)
            If path = ":\" Then
                records.AddRange(modules.Keys.Select(Function(n) "+" & n))
                records.AddRange(rootStore.Keys.Select(Function(n) "F" & n))
            ElseIf path.StartsWith(":\") AndAlso modules.ContainsKey(path.Substring(2)) Then
                records.AddRange(modules(path.Substring(2)).Keys.Select(Function(n) "F" & n))
            Else
                reply.Append(CRLF & Fail(201, "MODULE NOT FOUND"))
                Trace("UC00 A" & path & " -> 201:MODULE NOT FOUND%")
                Return
            End If
            reply.Append(CRLF & String.Join(CRLF, records) & CRLF & Done)
            Trace("UC00 A" & path & " -> " & records.Count & " records")
        ElseIf c <> LF Then
            typed.Append(Char.ToUpperInvariant(c))
        End If
    End Sub

    Private Shared Function ListReply(marker As String, names As List(Of String)) As String
        Dim sb As New StringBuilder()
        AppendList(sb, marker, names)
        sb.Append(Done)
        Return sb.ToString()
    End Function

    ' UCA3: the log file names, each padded to 255 characters, CR LF.
    Private Function LogList() As String
        Dim sb As New StringBuilder()
        sb.Append("/LOG-FILE-LIST S/" & CRLF)
        For Each n As String In logFiles.Keys
            sb.Append(n.PadRight(255)).Append(CRLF)
        Next
        sb.Append("/LOG-FILE-LIST E/" & CRLF)
        sb.Append(Done)
        Return sb.ToString()
    End Function

    Private Function SendFile(store As Dictionary(Of String, Byte()), name As String) As String
        If store Is Nothing OrElse Not store.ContainsKey(name) Then Return Fail(200, "FILE NOT FOUND")
        Return FileReply(name, store(name))
    End Function

    ' device -> host: the header record as Header_Make builds it (LL "01" <name, date stamp,
    ' 16-digit size as hex pairs> CS CR LF), the raw bytes, then "[C]".
    Private Function FileReply(name As String, data As Byte()) As String
        Dim text As String = name & DateTime.Now.Add(clockOffset).ToString(" yyyy\/MM\/dd HH:mm:ss ", CultureInfo.InvariantCulture) & data.Length.ToString("0000000000000000")
        Dim sb As New StringBuilder()
        Dim sum As Integer = 1
        sb.Append(((text.Length + 2) And &HFF).ToString("X2")).Append("01")
        For Each ch As Char In text
            sum += AscW(ch) And &HFF
            sb.Append((AscW(ch) And &HFF).ToString("X2"))
        Next
        sb.Append(((Not sum) And &HFF).ToString("X2")).Append(CRLF)
        For Each b As Byte In data
            sb.Append(ChrW(b))
        Next
        sb.Append(Done)
        Return sb.ToString()
    End Function

    Private Function SelectModule(name As String) As String
        If Not modules.ContainsKey(name) Then Return Fail(201, "MODULE NOT FOUND")
        currentFolder = name
        Return Done
    End Function

    Private Function CreateModule(name As String) As String
        If name = "" Then Return Fail(161, "PARAMETER ERROR")
        If modules.ContainsKey(name) Then Return Fail(202, "MODULE ALREADY EXISTS")
        modules(name) = New Dictionary(Of String, Byte())(StringComparer.OrdinalIgnoreCase)
        Return Done
    End Function

    Private Function DeleteModule(name As String) As String
        If Not modules.ContainsKey(name) Then Return Fail(201, "MODULE NOT FOUND")
        modules.Remove(name)
        If String.Equals(name, currentFolder, StringComparison.OrdinalIgnoreCase) Then currentFolder = ""
        Return Done
    End Function

    ' The current module is copied, its files with it, to a new module of the given name.
    Private Function CopyModule(name As String) As String
        If name = "" Then Return Fail(161, "PARAMETER ERROR")
        If CurrentModule() Is Nothing Then Return Fail(201, "MODULE NOT FOUND")
        If modules.ContainsKey(name) Then Return Fail(202, "MODULE ALREADY EXISTS")
        Dim copy As New Dictionary(Of String, Byte())(StringComparer.OrdinalIgnoreCase)
        For Each kv As KeyValuePair(Of String, Byte()) In CurrentModule()
            copy(kv.Key) = CType(kv.Value.Clone(), Byte())
        Next
        modules(name) = copy
        Return Done
    End Function

    Private Shared Function DeleteFile(store As Dictionary(Of String, Byte()), name As String) As String
        If store Is Nothing OrElse Not store.ContainsKey(name) Then Return Fail(200, "FILE NOT FOUND")
        store.Remove(name)
        Return Done
    End Function

    ' ---- U0F1 / U0F2 / U0F3, typed without CR: the current module's files one at a time
    ' ("[NAME]", "[NO FILES]"), " " the next, "/" the previous, both wrapping round; CR "U" CR
    ' loads (U0F1) or saves (U0F2) the one shown, CR "U" CR CR purges it (U0F3) ----

    Private choiceCode As String
    Private choiceIndex As Integer
    Private choiceKeys As String       ' what came after the name shown: CR, "U", CR, CR

    Private Sub StartChoice(code As String)
        If code <> "U0F1" AndAlso code <> "U0F2" AndAlso code <> "U0F3" Then Return
        AbsorbNames()
        SyncLists()
        typed.Clear()
        choiceCode = code
        choiceIndex = 0
        choiceKeys = ""
        inMode = Mode.Choice
        reply.Append(ChoiceName())
    End Sub

    Private Function ChoiceName() As String
        If moduleFiles.Count = 0 Then Return "[NO FILES]"
        Return "[" & moduleFiles(choiceIndex) & "]"
    End Function

    Private Sub ChoiceChar(c As Char)
        If c = CR Then echo.Append(CRLF) Else echo.Append(c)
        If c = LF Then Return
        If choiceKeys = "" AndAlso (c = " "c OrElse c = "/"c) Then
            If moduleFiles.Count > 0 Then choiceIndex = (choiceIndex + If(c = " "c, 1, moduleFiles.Count - 1)) Mod moduleFiles.Count
            reply.Append(ChoiceName())
            Return
        End If
        choiceKeys &= Char.ToUpperInvariant(c)
        Dim confirm As String = CR & "U" & CR & If(choiceCode = "U0F3", CR, "")
        If choiceKeys = confirm Then
            inMode = Mode.Keys
            Dim r As String = ChoiceDone()
            reply.Append(r)
            Trace(choiceCode & " -> " & Brief(r))
        ElseIf Not confirm.StartsWith(choiceKeys) Then
            inMode = Mode.Keys
            reply.Append(Unsupported)
        End If
    End Sub

    ' Load: the file's bytes into the buffer from MIN and it becomes the current file. Save: the
    ' buffer into the file, which becomes the current file. Purge: the file goes.
    Private Function ChoiceDone() As String
        If moduleFiles.Count = 0 Then Return Fail(200, "FILE NOT FOUND")
        Dim name As String = moduleFiles(choiceIndex)
        Select Case choiceCode
            Case "U0F1"
                Dim data As Byte() = CurrentModule()(name)
                For i As Integer = 0 To buffer.Length - 1
                    buffer(i) = If(i < data.Length, data(i), CByte(&HFF))
                Next
                params.SetText("current_file2", name)
            Case "U0F2"
                CurrentModule()(name) = CType(buffer.Clone(), Byte())
                params.SetText("current_file2", name)
            Case Else
                CurrentModule().Remove(name)
                SyncLists()
        End Select
        LogFunction(choiceCode & " " & name)
        Return Done
    End Function

    ' ---- U0B8<module> (or U0B8LOG, the log files): the module's files to the host, one each time the host sends CR (no
    ' echo): a header line as FB8_Command's Get_Header reads it ("3030", then the path "\NAME",
    ' the date and the size in decimal, each as hex pairs of its text, a space after each, then the
    ' check byte as two hex pairs of its two hex digits), CR LF and the bytes; "[C]" ends ----

    Private ReadOnly yimQueue As New Queue(Of KeyValuePair(Of String, Byte()))

    Private Function StartYimSave(name As String) As String
        yimQueue.Clear()
        If name = "LOG" OrElse modules.ContainsKey(name) Then LogFunction("U0B8 " & name)
        If name = "LOG" Then
            ' the log folder (Save_AllLogFiles)
            For Each n As String In logFiles.Keys
                yimQueue.Enqueue(New KeyValuePair(Of String, Byte())(n, LogBytes(n)))
            Next
        ElseIf modules.ContainsKey(name) Then
            For Each kv As KeyValuePair(Of String, Byte()) In modules(name)
                yimQueue.Enqueue(kv)
            Next
        Else
            Return Fail(201, "MODULE NOT FOUND")
        End If
        inMode = Mode.YimSave
        Return NextYimEntry()
    End Function

    Private Function NextYimEntry() As String
        If yimQueue.Count = 0 Then
            inMode = Mode.Keys
            Return Done
        End If
        Dim kv As KeyValuePair(Of String, Byte()) = yimQueue.Dequeue()
        Dim stamp As String = DateTime.Now.Add(clockOffset).ToString("yyyy\/MM\/dd HH:mm:ss", CultureInfo.InvariantCulture)
        Dim header As String = "3030" & HexOfText("\" & kv.Key) & " " & HexOfText(stamp) & " " & HexOfText(kv.Value.Length.ToString()) & " "
        Dim sum As Integer = 0
        For Each ch As Char In header
            sum += AscW(ch)
        Next
        Dim sb As New StringBuilder(header & HexOfText(((255 - sum) And &HFF).ToString("X2")) & CRLF)
        For Each b As Byte In kv.Value
            sb.Append(ChrW(b))
        Next
        Trace("U0B8 -> " & kv.Key & " (" & kv.Value.Length & " bytes)")
        Return sb.ToString()
    End Function

    ' ---- host -> device files: the header record, then hex records (type 02, a type 03 ends
    ' them) or exactly the header's size in raw bytes ----

    Private Sub StartFileTransfer(code As String)
        AbsorbNames()
        fileCode = code
        fileName = Nothing
        fileData = New IO.MemoryStream()
        fileLeft = 0
        fileHeaderSeen = False
        inMode = Mode.FileLines
    End Sub

    Private Function IsBinaryFileCode() As Boolean
        Return fileCode = "U049" OrElse fileCode = "U4D2" OrElse fileCode = "U046"
    End Function

    Private Sub FileChar(c As Char)
        If c = CR Then Return
        If c <> LF Then
            typed.Append(c)
            Return
        End If
        Dim line As String = typed.ToString().Trim()
        typed.Clear()
        If line = "" Then Return
        If Not fileHeaderSeen Then
            FileHeader(line)
        Else
            FileRecord(line)
        End If
    End Sub

    ' LL "01" <name + " yyyy/MM/dd HH:mm:ss " + 16-digit size, as hex pairs> CS (Header_Make).
    Private Sub FileHeader(line As String)
        Dim text As New StringBuilder()
        Dim sum As Integer = 0
        Dim ok As Boolean = line.Length >= 8 AndAlso line.Length Mod 2 = 0 AndAlso line.Substring(2, 2) = "01" AndAlso IsHex(line)
        If ok Then
            For i As Integer = 4 To line.Length - 4 Step 2
                Dim b As Integer = Convert.ToInt32(line.Substring(i, 2), 16)
                sum += b
                text.Append(ChrW(b))
            Next
            ok = ((sum + Convert.ToInt32(line.Substring(line.Length - 2), 16) + 2) And &HFF) = 0 AndAlso text.Length >= 38
        End If
        Dim size As Long
        If ok Then ok = Long.TryParse(text.ToString().Substring(text.Length - 16), size)
        If Not ok Then
            EndFile(Fail(164, "HEADER ERROR"))
            Return
        End If
        ' The name is what comes before the 21-character date stamp.
        fileName = text.ToString().Substring(0, text.Length - 16 - 21).Trim()
        fileHeaderSeen = True
        fileLeft = size
        If IsBinaryFileCode() Then
            If fileLeft = 0 Then StoreFile() Else inMode = Mode.FileData
        End If
    End Sub

    ' LL "02" <data> CS (data) or LL "03" <record count as text> CS (end).
    Private Sub FileRecord(line As String)
        If line.Length < 6 OrElse line.Length Mod 2 <> 0 OrElse Not IsHex(line) Then
            EndFile(Fail(163, "DATA FORMAT ERROR"))
            Return
        End If
        Select Case line.Substring(2, 2)
            Case "02"
                For i As Integer = 4 To line.Length - 4 Step 2
                    fileData.WriteByte(Convert.ToByte(line.Substring(i, 2), 16))
                Next
            Case "03"
                StoreFile()
            Case Else
                EndFile(Fail(163, "DATA FORMAT ERROR"))
        End Select
    End Sub

    Private Sub FileByte(b As Byte)
        fileData.WriteByte(b)
        fileLeft -= 1
        If fileLeft <= 0 Then StoreFile()
    End Sub

    Private Sub StoreFile()
        Dim data As Byte() = fileData.ToArray()
        Select Case fileCode
            Case "U043", "U049"
                If CurrentModule() Is Nothing Then
                    EndFile(Fail(201, "MODULE NOT FOUND"))
                    Return
                End If
                CurrentModule()(fileName) = data
            Case "U4D0", "U4D2"
                rootStore(fileName) = data
            Case "U045", "U046"
                controlModuleName = fileName
                controlModule = data
        End Select
        SyncLists()
        LogFunction(fileCode & " " & fileName)
        EndFile(Done)
    End Sub

    ' The result comes a little after the last data, as the card is written.
    Private Sub EndFile(result As String)
        pendingText = result
        pendingDue = DateTime.UtcNow.AddMilliseconds(FileDelayMs)
        Trace(fileCode & " " & fileName & " -> " & Brief(result) & " (" & fileData.Length & " bytes)")
        inMode = If(result = Done, Mode.Keys, Mode.Discard)
        typed.Clear()
    End Sub

End Class

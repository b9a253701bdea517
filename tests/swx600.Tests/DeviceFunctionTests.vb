Imports System.Windows.Forms
Imports Xunit
Imports swx600

' The device functions and buffer RAM jobs of the Basic tab and the object file download and
' upload, on the running program against the device stand-in. Buttons are clicked as a user
' would; a timer on the program's thread answers the dialogs, presses OK in every message box and
' keeps its text.
<Collection("Program")>
Public Class DeviceFunctionTests
    Private ReadOnly _program As ProgramFixture
    ''' <summary>
    ''' These are the message box texts the fixture collects. Click clears the list first, but Fill
    ''' and CheckSum do not, so their messages stay in the list until the next Click or explicit
    ''' Clear.
    ''' </summary>
    Private ReadOnly _messages As New List(Of String)

    Public Sub New(ByVal program As ProgramFixture)
        _program = program
    End Sub

    ''' <summary>
    ''' Every helper passes the same list, so the messages of one test step all end up in _messages.
    ''' </summary>
    Private Sub Answering(ByVal answer As Func(Of Form, Boolean), ByVal body As Action)
        ProgramFixture.Answering(_messages, answer, body)
    End Sub

    ' Clicks a button whose job opens no dialog but message boxes; returns the last message.
    Private Function Click(ByVal button As Button) As String
        ' The list is cleared before the click so that _messages(0) holds this job's first box,
        ' such as the "BLANK ?" or "COPY ?" question, while the return value is the last box, the
        ' result.
        _messages.Clear()
        Answering(Function(f) False, Sub() button.PerformClick())
        Return If(_messages.Count = 0, "", _messages(_messages.Count - 1))
    End Function

    ' Connects and shows the Basic tab (a button clicks only while it can be seen).
    Private Shared Sub Connect(ByVal r As formRemote)
        ' COMM_TEST_GO is run with command_mode at 40 and must return 1. Putting command_mode back
        ' to 0 afterwards matters, because a nonzero value makes the function buttons answer with
        ' the busy message.
        Module1.command_mode = 40
        Assert.Equal(1S, r.COMM_TEST_GO())
        Module1.command_mode = 0
        ' With iEDIT at 1 the functions refuse with "Parameters are not set into NETIMPRESS.", so
        ' every test starts with it at 0.
        iEDIT = 0
        r.SSTab1.SelectedIndex = 1
    End Sub

    Private Shared Function Hex8(ByVal value As Long) As String
        ' This gives eight upper-case hex digits, for example 4864 becomes "00001300", as the
        ' address text boxes take it.
        Return Hex(value).PadLeft(8, "0"c)
    End Function

    Private Shared Function Min() As Long
        ' MIN_adr is hex text without a prefix, so "&H" is added for CLng to parse it. Each test
        ' then offsets it into its own window (&H300, &H310 up to &H400), so the buffer shared by
        ' all tests in the running program is not disturbed between them.
        Return CLng("&H" & MIN_adr)
    End Function

    ' Store Block (FUNC 1): first..last filled with data.
    Private Sub Fill(ByVal r As formRemote, ByVal first As Long, ByVal last As Long, ByVal data As Byte)
        ' The dialog is filled only when it is a formBlock. Returning False for any other form
        ' leaves message boxes to be answered with OK.
        Answering(Function(f)
                      If Not TypeOf f Is formBlock Then Return False
                      Dim d As formBlock = CType(f, formBlock)
                      d.FUNC1_FAD.Text = Hex8(first)
                      d.FUNC1_LAD.Text = Hex8(last)
                      d.FUNC1_DT.Text = data.ToString("X2")
                      d.OK.PerformClick()
                      Return True
                  End Function, Sub() r.FUNC_1.PerformClick())
    End Sub

    ' Check Sum (FUNC 93): the sum its dialog shows.
    Private Function CheckSum(ByVal r As formRemote) As String
        Dim sum As String = ""
        Answering(Function(f)
                      If Not TypeOf f Is formCheck_Sum Then Return False
                      Dim d As formCheck_Sum = CType(f, formCheck_Sum)
                      ' While Command1 is disabled the dialog is left alone, so the sum is read
                      ' only once the dialog shows a finished result.
                      If Not d.Command1.Enabled Then Return False
                      ' The sum is shown split over two labels, and together they must give 4 to 8
                      ' hex digits.
                      sum = d.Label3.Text & d.Label4.Text
                      d.Command1.PerformClick()
                      Return True
                  End Function, Sub() r.FUNC_93.PerformClick())
        Assert.Matches("^[0-9A-F]{4,8}$", sum)
        Return sum
    End Function

    ' Memory view (EDIT from address), the address and buffer byte it shows.
    Private Function ViewAt(ByVal r As formRemote, ByVal address As Long) As String
        Answering(Function(f)
                      If Not TypeOf f Is formEDIT_Start Then Return False
                      Dim d As formEDIT_Start = CType(f, formEDIT_Start)
                      d.EDIT_ST_AD.Text = Hex8(address)
                      d.OK.PerformClick()
                      Return True
                  End Function, Sub() r.EDIT_ON.PerformClick())
        ' The result reads like "00001360 5A": the address shown and the buffer byte there.
        Return r.EDIT_Addr.Text & " " & r.ED_DT.Text
    End Function

    <Fact>
    Public Sub Fill_changes_the_checksum()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         ' First after last: "Data Error", and the dialog takes input again.
                         Dim unlocked As Boolean = False
                         _messages.Clear()
                         Answering(Function(f)
                                       If Not TypeOf f Is formBlock Then Return False
                                       Dim d As formBlock = CType(f, formBlock)
                                       ' Here the first address (+&H30F) lies after the last one
                                       ' (+&H300), which the dialog must reject.
                                       d.FUNC1_FAD.Text = Hex8(Min() + &H30F)
                                       d.FUNC1_LAD.Text = Hex8(Min() + &H300)
                                       ' After this tick: the box needs the timer.
                                       d.BeginInvoke(New Action(Sub()
                                                                    d.OK.PerformClick()
                                                                    ' After the box is closed, the dialog must take
                                                                    ' input again: OK and CANCEL enabled and the first
                                                                    ' address editable.
                                                                    unlocked = d.OK.Enabled AndAlso d.CANCEL.Enabled AndAlso Not d.FUNC1_FAD.ReadOnly
                                                                    d.Close()
                                                                End Sub))
                                       Return True
                                   End Function, Sub() r.FUNC_1.PerformClick())
                         Assert.Equal({"Data Error"}, _messages)
                         Assert.True(unlocked)
                         ' The window is zeroed first, so the baseline does not depend on what
                         ' earlier tests left there.
                         Fill(r, Min() + &H300, Min() + &H30F, &H0)
                         Dim before As String = CheckSum(r)
                         Fill(r, Min() + &H300, Min() + &H30F, &H55)
                         ' The checksum covers the filled window, so writing &H55 changes it and
                         ' writing zeros again restores the baseline exactly.
                         Assert.NotEqual(before, CheckSum(r))
                         Fill(r, Min() + &H300, Min() + &H30F, &H0)
                         Assert.Equal(before, CheckSum(r))
                     End Sub)
    End Sub

    <Fact>
    Public Sub Program_then_blank_check_fails()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         Fill(r, Min() + &H310, Min() + &H31F, &H12)
                         ' The chip is programmed with &H12 bytes, so the blank check that follows
                         ' must fail with error 150.
                         Assert.StartsWith("PROGRAM is finished.", Click(r.program))
                         Assert.StartsWith("150:BLANK CHECK ERROR", Click(r.blank))
                         ' Click cleared the list before the blank check, so entry 0 is that job's
                         ' confirmation question.
                         Assert.Equal("BLANK ?", _messages(0))
                     End Sub)
    End Sub

    <Fact>
    Public Sub Read_passes_then_fails_after_a_buffer_change()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         Fill(r, Min() + &H320, Min() + &H32F, &HA5)
                         ' E.P.R. followed by READ must pass, which sets the baseline where chip
                         ' and buffer agree.
                         Assert.StartsWith("E.P.R is finished.", Click(r.epr))
                         Assert.StartsWith("READ is finished.", Click(r.read))
                         ' Changing only the single byte at +&H320 is enough to make the next READ
                         ' report an error.
                         Fill(r, Min() + &H320, Min() + &H320, &H5A)
                         Assert.Contains("READ ERROR", Click(r.read))
                     End Sub)
    End Sub

    <Fact>
    Public Sub Copy_brings_the_chip_back_into_the_buffer()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         Fill(r, Min() + &H330, Min() + &H33F, &H3C)
                         Assert.StartsWith("PROGRAM is finished.", Click(r.program))
                         Dim programmed As String = CheckSum(r)
                         Fill(r, Min() + &H330, Min() + &H33F, &HC3)
                         Assert.NotEqual(programmed, CheckSum(r))
                         ' COPY reads the chip back into the buffer, which undoes the &HC3 fill.
                         ' The checksum therefore returns to the programmed value and READ agrees
                         ' again.
                         Assert.StartsWith("COPY is finished.", Click(r.copy))
                         Assert.Equal("COPY ?", _messages(0))
                         Assert.Equal(programmed, CheckSum(r))
                         Assert.StartsWith("READ is finished.", Click(r.read))
                     End Sub)
    End Sub

    <Fact>
    Public Sub Erase_then_blank_check_passes()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         Fill(r, Min() + &H340, Min() + &H34F, &H0)
                         Assert.StartsWith("PROGRAM is finished.", Click(r.program))
                         Assert.StartsWith("ERASE is finished.", Click(r.erase_Renamed))
                         ' This is an exact match, not a prefix match as the other results use.
                         Assert.Equal("BLANK is finished.", Click(r.blank))
                     End Sub)
    End Sub

    ' Command3 (beside download and upload in the object file frame) clears the buffer as FUNC 2.
    <Fact>
    Public Sub Object_delete_clears_the_buffer()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         Fill(r, Min() + &H350, Min() + &H35F, &H77)
                         Dim filled As String = CheckSum(r)
                         ' Tab 5 holds the object file frame where Command3 sits.
                         r.SSTab1.SelectedIndex = 5
                         _messages.Clear()
                         Answering(Function(f) False,
                                   Sub()
                                       r.Command3.PerformClick()
                                       ' The clear ends when the device's answer has arrived.
                                       Dim until As Date = Date.Now.AddSeconds(10)
                                       While Module1.command_mode <> 0 AndAlso Date.Now < until
                                           Application.DoEvents()
                                       End While
                                   End Sub)
                         Assert.Equal({"Clear Buffer ?"}, _messages)
                         Assert.Equal(0, CInt(Module1.command_mode))
                         r.SSTab1.SelectedIndex = 1
                         Assert.NotEqual(filled, CheckSum(r))
                         ' A cleared byte reads FF, not 00.
                         Assert.Equal(Hex8(Min() + &H350) & " FF", ViewAt(r, Min() + &H350))
                         ' This closes the memory view that ViewAt opened.
                         Click(r.EDIT_OFF)
                     End Sub)
    End Sub

    <Fact>
    Public Sub A_function_pressed_while_another_runs_gets_the_busy_message()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         ' An automation caller's command is running.
                         Module1.command_mode = 2
                         Try
                             Assert.Equal("Other command executing." & vbCrLf & "NETIMPRESS is busy.", Click(r.copy))
                             Assert.Equal(1, _messages.Count)
                         Finally
                             ' Resetting in Finally keeps a failed assert from leaving every later
                             ' test busy.
                             Module1.command_mode = 0
                         End Try
                         iEDIT = 1
                         Try
                             Assert.StartsWith("Parameters are not set into NETIMPRESS.", Click(r.blank))
                         Finally
                             iEDIT = 0
                         End Try
                     End Sub)
    End Sub

    <Fact>
    Public Sub Memory_view_shows_a_byte_and_writes_it()
        _program.Run(Sub()
                         Dim r As formRemote = Module1.Remote
                         Connect(r)
                         Dim address As Long = Min() + &H360
                         Fill(r, address, address + &HF, &H5A)
                         Assert.Equal(Hex8(address) & " 5A", ViewAt(r, address))
                         ' Writing the edited byte and reopening the view at the same address
                         ' shows A6, so the write reached the buffer.
                         r.ED_DT.Text = "A6"
                         Click(r.DT_WRITE)
                         Click(r.EDIT_OFF)
                         Assert.Equal(Hex8(address) & " A6", ViewAt(r, address))
                         Click(r.EDIT_OFF)
                         ' Neither the write nor the view may raise any message box.
                         Assert.Empty(_messages)
                     End Sub)
    End Sub

    ' An Intel HEX record: count, address, type, data, check byte.
    Private Shared Function HexRecord(ByVal address As Integer, ByVal type As Byte, ByVal data As Byte()) As String
        ' The address keeps only its low 16 bits. Higher bits need a type 04 record.
        Dim rec As New List(Of Byte) From {CByte(data.Length), CByte((address >> 8) And 255), CByte(address And 255), type}
        rec.AddRange(data)
        Dim sum As Integer = rec.Sum(Function(b) CInt(b))
        ' The check byte is the two's complement of the low byte of the sum. For example, count 2,
        ' address 0, type 4 and data 00 01 give a sum of 7, and 256-7 = 249, which makes the
        ' record ":020000040001F9".
        Return ":" & String.Concat(rec.Select(Function(b) b.ToString("X2"))) & ((256 - (sum And 255)) And 255).ToString("X2")
    End Function

    ' The bytes of an Intel HEX file by address.
    Private Shared Function HexBytes(ByVal path As String) As Dictionary(Of Long, Byte)
        Dim mem As New Dictionary(Of Long, Byte)
        Dim upper As Long = 0
        For Each line As String In IO.File.ReadAllLines(path)
            If Not line.StartsWith(":") Then Continue For
            ' The fields are: count in characters 1-2, address in 3-6, type in 7-8, and data from
            ' character 9 on.
            Dim n As Integer = Convert.ToInt32(line.Substring(1, 2), 16)
            Dim a As Long = Convert.ToInt64(line.Substring(3, 4), 16)
            Select Case line.Substring(7, 2)
                Case "00"
                    For i As Integer = 0 To n - 1
                        mem(upper + a + i) = Convert.ToByte(line.Substring(9 + 2 * i, 2), 16)
                    Next
                Case "04"
                    ' A type 04 record sets the upper 16 address bits for the data records after
                    ' it. Other record types, including the end record, are skipped.
                    upper = Convert.ToInt64(line.Substring(9, 4), 16) << 16
            End Select
        Next
        Return mem
    End Function

    <Fact>
    Public Sub Download_of_a_HEX_and_a_binary_file_then_upload_holds_the_same_data()
        ' A fresh random folder keeps these files apart from other runs, and the Finally below
        ' removes it even when an assert fails.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        Try
            _program.Run(Sub()
                             Dim r As formRemote = Module1.Remote
                             Connect(r)
                             Dim hexAt As Long = Min() + &H400
                             Dim hexData(31) As Byte
                             For i As Integer = 0 To 31
                                 ' The bytes follow the pattern i*7+3, so the byte at index 0 is
                                 ' 03, which the memory view check at the end expects.
                                 hexData(i) = CByte((i * 7 + 3) And 255)
                             Next
                             ' The file holds a type 04 record with bits 16-31 of hexAt, two
                             ' 16-byte data records, and the end record.
                             IO.File.WriteAllText(IO.Path.Combine(folder, "small.hex"),
                                 HexRecord(0, 4, {CByte((hexAt >> 24) And 255), CByte((hexAt >> 16) And 255)}) & vbCrLf &
                                 HexRecord(CInt(hexAt And &HFFFF), 0, hexData.Take(16).ToArray()) & vbCrLf &
                                 HexRecord(CInt((hexAt + 16) And &HFFFF), 0, hexData.Skip(16).ToArray()) & vbCrLf &
                                 ":00000001FF" & vbCrLf)
                             Dim binData As Byte() = {&HA5, &H5A, 1, 2, 3, 4, 5, 6, &HDE, &HAD, &HBE, &HEF}
                             IO.File.WriteAllBytes(IO.Path.Combine(folder, "small.bin"), binData)
                             ' A binary file goes to the buffer I/O area's first address (FUNC F5).
                             Dim binAt As Long = CLng("&H" & r.F_F5_F.Text)

                             _messages.Clear()
                             r.SSTab1.SelectedIndex = 5
                             For Each name As String In {"small.hex", "small.bin"}
                                 ' FUNC_41 downloads each file in turn. ChooseFile answers the
                                 ' file dialog with that file's path.
                                 Answering(Function(f) ProgramFixture.ChooseFile(f, IO.Path.Combine(folder, name)), Sub() r.FUNC_41.PerformClick())
                             Next
                             ' FUNC_42 uploads the buffer into up.hex, which is then parsed back
                             ' below.
                             Answering(Function(f) ProgramFixture.ChooseFile(f, IO.Path.Combine(folder, "up.hex")), Sub() r.FUNC_42.PerformClick())
                             Assert.Equal(0, CInt(Module1.command_mode))
                             r.SSTab1.SelectedIndex = 1
                             Assert.Empty(_messages)

                             Dim mem As Dictionary(Of Long, Byte) = HexBytes(IO.Path.Combine(folder, "up.hex"))
                             For i As Integer = 0 To hexData.Length - 1
                                 ' Indexing mem throws when an address is absent, so a byte
                                 ' missing from the upload fails the test just as a wrong value
                                 ' does.
                                 Assert.Equal(hexData(i), mem(hexAt + i))
                             Next
                             For i As Integer = 0 To binData.Length - 1
                                 Assert.Equal(binData(i), mem(binAt + i))
                             Next
                             ' And the memory view shows a byte of it.
                             Assert.Equal(Hex8(hexAt) & " 03", ViewAt(r, hexAt))
                             Click(r.EDIT_OFF)
                         End Sub)
        Finally
            ' The recursive delete also removes up.hex and the two downloaded files.
            IO.Directory.Delete(folder, True)
        End Try
    End Sub
End Class

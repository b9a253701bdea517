' Stand-in for the programmer device (not its firmware): the Intel HEX and S-record text it
' reads (U041) and writes (U042). Parsing yields one record at a time; the device puts the bytes
' into its buffer.
Imports System.Globalization
Imports System.Text

Public Module HexText

    Public Enum RecordKind
        Skip        ' blank line, header, count or start-address record
        Data
        EndRecord
        Bad
    End Enum

    ' Parses one line of either format. upper carries the Intel HEX segment / linear base from
    ' line to line. checkSums = False skips the record checksum test (load-data check off).
    Public Function ParseRecord(line As String, ByRef upper As Long, checkSums As Boolean,
                                ByRef address As Long, ByRef data As Byte(), ByRef problem As String) As RecordKind
        line = line.Trim()
        If line = "" Then Return RecordKind.Skip
        Dim b As Byte() = Nothing
        problem = "DATA FORMAT ERROR"
        If line.StartsWith(":") Then
            If Not HexBytes(line.Substring(1), b) OrElse b.Length < 5 OrElse b.Length <> b(0) + 5 Then Return RecordKind.Bad
            If checkSums AndAlso (SumOf(b) And &HFF) <> 0 Then problem = "DATA CHECKSUM ERROR" : Return RecordKind.Bad
            Select Case b(3)
                Case 0
                    address = upper + b(1) * 256L + b(2)
                    data = Slice(b, 4, b(0))
                    Return RecordKind.Data
                Case 1
                    Return RecordKind.EndRecord
                Case 2
                    If b(0) <> 2 Then Return RecordKind.Bad
                    upper = (b(4) * 256L + b(5)) * 16
                    Return RecordKind.Skip
                Case 4
                    If b(0) <> 2 Then Return RecordKind.Bad
                    upper = (b(4) * 256L + b(5)) * 65536L
                    Return RecordKind.Skip
                Case 3, 5
                    Return RecordKind.Skip
                Case Else
                    Return RecordKind.Bad
            End Select
        ElseIf line.StartsWith("S") AndAlso line.Length >= 2 Then
            If Not HexBytes(line.Substring(2), b) OrElse b.Length < 3 OrElse b.Length <> b(0) + 1 Then Return RecordKind.Bad
            If checkSums AndAlso (SumOf(b) And &HFF) <> &HFF Then problem = "DATA CHECKSUM ERROR" : Return RecordKind.Bad
            Dim addrLen As Integer
            Select Case line(1)
                Case "0"c, "5"c, "6"c : Return RecordKind.Skip
                Case "7"c, "8"c, "9"c : Return RecordKind.EndRecord
                Case "1"c : addrLen = 2
                Case "2"c : addrLen = 3
                Case "3"c : addrLen = 4
                Case Else : Return RecordKind.Bad
            End Select
            If b.Length < addrLen + 2 Then Return RecordKind.Bad
            address = 0
            For k As Integer = 1 To addrLen
                address = address * 256 + b(k)
            Next
            data = Slice(b, 1 + addrLen, b.Length - addrLen - 2)
            Return RecordKind.Data
        End If
        Return RecordKind.Bad
    End Function

    ' True when text is a whole end record (Intel HEX type 01, S7/S8/S9), line end or not.
    Public Function IsEndRecord(text As String) As Boolean
        Dim b As Byte() = Nothing
        If text.StartsWith(":") Then
            Return text.Length >= 11 AndAlso HexBytes(text.Substring(1), b) AndAlso b.Length = b(0) + 5 AndAlso b(3) = 1
        ElseIf text.Length >= 4 AndAlso text(0) = "S"c AndAlso "789".IndexOf(text(1)) >= 0 Then
            Return HexBytes(text.Substring(2), b) AndAlso b.Length = b(0) + 1
        End If
        Return False
    End Function

    ' mem(first..last) as Intel HEX: rows of up to 16 bytes on 16-byte boundaries, a type 04
    ' record whenever the upper 16 address bits change, then the end record.
    Public Function IntelHex(mem As Byte(), baseAddr As Long, first As Long, last As Long) As String
        Dim sb As New StringBuilder()
        Dim upper As Long = 0
        Dim i As Long = first
        While i <= last
            Dim a As Long = baseAddr + i
            Dim n As Integer = CInt(Math.Min(last - i + 1, 16 - (a And 15)))
            If (a >> 16) <> upper Then
                upper = a >> 16
                AppendRecord(sb, ":", New Byte() {2, 0, 0, 4, CByte((upper >> 8) And 255), CByte(upper And 255)}, False)
            End If
            Dim rec(n + 3) As Byte
            rec(0) = CByte(n)
            rec(1) = CByte((a >> 8) And 255)
            rec(2) = CByte(a And 255)
            rec(3) = 0
            Array.Copy(mem, i, rec, 4, n)
            AppendRecord(sb, ":", rec, False)
            i += n
        End While
        sb.Append(":00000001FF" & vbCrLf)
        Return sb.ToString()
    End Function

    ' mem(first..last) as S-records: S1, S2 or S3 by the highest address, rows as in IntelHex,
    ' then "S9030000FC", the end record the program's parser looks for.
    Public Function SRecords(mem As Byte(), baseAddr As Long, first As Long, last As Long) As String
        Dim sb As New StringBuilder()
        Dim top As Long = baseAddr + last
        Dim addrLen As Integer = If(top <= &HFFFF, 2, If(top <= &HFFFFFF, 3, 4))
        Dim i As Long = first
        While i <= last
            Dim a As Long = baseAddr + i
            Dim n As Integer = CInt(Math.Min(last - i + 1, 16 - (a And 15)))
            Dim rec(addrLen + n) As Byte
            rec(0) = CByte(addrLen + n + 1)
            For k As Integer = 1 To addrLen
                rec(k) = CByte((a >> (8 * (addrLen - k))) And 255)
            Next
            Array.Copy(mem, i, rec, addrLen + 1, n)
            AppendRecord(sb, "S" & (addrLen - 1).ToString(), rec, True)
            i += n
        End While
        sb.Append("S9030000FC" & vbCrLf)
        Return sb.ToString()
    End Function

    ' Writes prefix, the bytes as hex and the check byte (Intel: two's complement of the sum,
    ' S-record: one's complement), then CR LF.
    Private Sub AppendRecord(sb As StringBuilder, prefix As String, rec As Byte(), onesComplement As Boolean)
        sb.Append(prefix)
        For Each x As Byte In rec
            sb.Append(x.ToString("X2"))
        Next
        Dim sum As Integer = SumOf(rec) And &HFF
        Dim check As Integer = If(onesComplement, 255 - sum, (256 - sum) And 255)
        sb.Append(check.ToString("X2")).Append(vbCrLf)
    End Sub

    Private Function HexBytes(text As String, ByRef result As Byte()) As Boolean
        If text.Length Mod 2 <> 0 Then Return False
        Dim b(text.Length \ 2 - 1) As Byte
        For i As Integer = 0 To b.Length - 1
            If Not Byte.TryParse(text.Substring(i * 2, 2), NumberStyles.HexNumber, CultureInfo.InvariantCulture, b(i)) Then Return False
        Next
        result = b
        Return True
    End Function

    Private Function SumOf(b As Byte()) As Integer
        Dim s As Integer = 0
        For Each x As Byte In b
            s += x
        Next
        Return s
    End Function

    Private Function Slice(b As Byte(), start As Integer, count As Integer) As Byte()
        Dim r(count - 1) As Byte
        Array.Copy(b, start, r, 0, count)
        Return r
    End Function

End Module

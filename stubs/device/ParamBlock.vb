' Stand-in for the programmer device (not its firmware): its parameter block. The block is
' 128 records of 32 bytes, kept as the 8192 hex characters that U061 sends and U06F returns.
' Field positions follow the program's _S_ParaChr layout (widths in hex characters); a field
' holds either a hex number ("00020000") or text written as hex pairs ("CM UNDEFINED").
Imports System.Globalization
Imports System.Text

Public Class ParamBlock

    Public Const Chars As Integer = 8192
    Public Const Records As Integer = 128

    ' The leading fields in layout order, "name:width"; the rest of the block is kept as received.
    Private Const Layout As String =
        "spase_1:8 mcu:40 spase_2:8 tgt_buf_size:8 spase_3:8 code:40 spase_4:108 f0_ff5_AddrWarn:4 " &
        "spase_5:16 mcu_first:8 mcu_last:8 option_flag:4 write_flag:4 block_alignment:2 " &
        "read_verify_mode:2 buffer_ram_initial_mode:2 sum_mode:2 reserv_8_a:2 ldata_chk:2 " &
        "reserv_8_b:4 version_no:12 mp_no:28 hst_data_format:4 reserv01:60 tgt_define1:128 " &
        "adset_first:8 adset_last:8 adset_rom:8 adset_offset:8 current_file:28 curfile_date:4 " &
        "curfile_time:4 reserv011:4 out_first:8 out_last:8 reserv02:40 tgt_define2:32 mem_type:8 " &
        "rom_config1:112 block_reserve:8 erase_block:224 tgt_if:4 tgt_uart_baud:4 tgt_csi_baud:4 " &
        "tgt_tvcc_threshold:4 tgt_freq:4 tgt_channel:4 tgt_erase_init:4 tgt_tvcc_th2:4 tgt_reset:4 " &
        "tgt_mode:4 prm_str:256 wdt:4 reserv04:724 current_file2:520 reserve05:504 tgt_define3:128 " &
        "ram_disk_first:8 ram_disk_size:8 reserve06:880 probe_name:96 probe_tgt_if:2 reserve07:30 " &
        "baudrate_list:3456"

    Private Shared ReadOnly fieldPos As New Dictionary(Of String, Integer)
    Private Shared ReadOnly fieldWidth As New Dictionary(Of String, Integer)
    Private block As Char()

    Shared Sub New()
        Dim p As Integer = 0
        For Each item As String In Layout.Split(" "c)
            Dim parts As String() = item.Split(":"c)
            fieldPos(parts(0)) = p
            fieldWidth(parts(0)) = CInt(parts(1))
            p += CInt(parts(1))
        Next
    End Sub

    ' Defaults: a 128 KB buffer at address 0 whose whole range is both the device function area
    ' (FUNC 0) and the buffer I/O area (FUNC F5); Intel HEX output, load-data check on; a list of
    ' baud rates (text, 8 characters each) with the target on interface 1 (UART) at entry 4.
    Public Sub New()
        block = New String("0"c, Chars).ToCharArray()
        SetText("mcu", "STANDIN FLASH 128K")
        SetText("code", "SI-FLASH128")
        SetText("version_no", "1.00")
        SetText("mp_no", "STANDIN-MP")
        SetHex("tgt_buf_size", &H20000)
        SetHex("mcu_first", 0)
        SetHex("mcu_last", &H1FFFF)
        SetHex("adset_first", 0)
        SetHex("adset_last", &H1FFFF)
        SetHex("out_first", 0)
        SetHex("out_last", &H1FFFF)
        SetField("sum_mode", "02")
        SetField("read_verify_mode", "00")
        SetField("buffer_ram_initial_mode", "00")
        SetField("ldata_chk", "00")
        SetField("hst_data_format", "0000")
        SetText("baudrate_list", String.Concat(Array.ConvertAll({"9600", "19200", "38400", "57600", "115200", "250000", "500000", "1000000"}, Function(r) r.PadRight(8, ChrW(0)))))
        SetField("tgt_if", "0001")
        SetField("tgt_uart_baud", "0004")
    End Sub

    Public Function GetField(name As String) As String
        Return New String(block, fieldPos(name), fieldWidth(name))
    End Function

    ' Cut or padded with "0" to the field's width.
    Public Sub SetField(name As String, value As String)
        Dim w As Integer = fieldWidth(name)
        value = (value & New String("0"c, w)).Substring(0, w)
        value.CopyTo(0, block, fieldPos(name), w)
    End Sub

    ' A hex-number field; 0 when it does not hold hex digits.
    Public Function GetHex(name As String) As Long
        Dim v As Long
        If Long.TryParse(GetField(name), NumberStyles.HexNumber, CultureInfo.InvariantCulture, v) Then Return v
        Return 0
    End Function

    Public Sub SetHex(name As String, value As Long)
        Dim w As Integer = fieldWidth(name)
        Dim s As String = value.ToString("X").PadLeft(w, "0"c)
        SetField(name, s.Substring(s.Length - w))
    End Sub

    ' A text field: hex pairs up to the first "00".
    Public Function GetText(name As String) As String
        Dim f As String = GetField(name)
        Dim sb As New StringBuilder()
        For i As Integer = 0 To f.Length - 2 Step 2
            Dim b As Integer
            If Not Integer.TryParse(f.Substring(i, 2), NumberStyles.HexNumber, CultureInfo.InvariantCulture, b) OrElse b = 0 Then Exit For
            sb.Append(ChrW(b))
        Next
        Return sb.ToString()
    End Function

    Public Sub SetText(name As String, text As String)
        Dim sb As New StringBuilder()
        For Each c As Char In text
            sb.Append((AscW(c) And &HFF).ToString("X2"))
        Next
        SetField(name, sb.ToString())
    End Sub

    ' Record i (0-127) as sent on the wire: 64 hex characters and the 2-digit check byte.
    Public Function Record(i As Integer) As String
        Dim data As New String(block, i * 64, 64)
        Return data & CheckByte(data)
    End Function

    ' The check byte makes the 32 data bytes and itself add up to 0 mod 256.
    Public Shared Function CheckByte(data As String) As String
        Dim sum As Integer = 0
        For i As Integer = 0 To data.Length - 2 Step 2
            sum += Convert.ToInt32(data.Substring(i, 2), 16)
        Next
        Return ((256 - (sum And &HFF)) And &HFF).ToString("X2")
    End Function

    ' Checks one received line (data + check byte, CR LF already gone) and returns its 64 data
    ' characters, or Nothing when the line is not hex or its check byte is wrong. A short data
    ' part is padded with "0", as the program's SendBuf_Make pads it with zero bytes.
    Public Shared Function CheckedLine(line As String) As String
        line = line.Trim()
        If line.Length < 2 OrElse line.Length > 66 OrElse line.Length Mod 2 <> 0 Then Return Nothing
        For Each c As Char In line
            If Not Uri.IsHexDigit(c) Then Return Nothing
        Next
        Dim data As String = line.Substring(0, line.Length - 2).ToUpperInvariant().PadRight(64, "0"c)
        If CheckByte(data) <> line.Substring(line.Length - 2).ToUpperInvariant() Then Return Nothing
        Return data
    End Function

    ' Replaces the whole block with 128 checked data lines.
    Public Sub Load(lines As List(Of String))
        block = String.Concat(lines).ToCharArray()
    End Sub

End Class

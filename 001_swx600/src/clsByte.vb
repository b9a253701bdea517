''' <summary>
''' Holds a fixed-layout byte record made of consecutive fields whose byte widths come from _siz.
''' Init turns those widths into start offsets in _pos and allocates a zeroed buffer of their total
''' length, so a derived class must fill _siz and size _pos before calling it. Fields are then read
''' and written as Shift_JIS text through GetValue and SetValue, where Index picks a repeated slot
''' of the same width. SetData, CopyTo and Clone move raw bytes, cut or zero-padded to the receiving
''' record's length; a clone shares the layout arrays but gets its own buffer.
''' </summary>
Public Class clsByte
    Protected _siz() As Integer
    Protected _pos() As Integer
    Protected _buf() As Byte
    ''' <summary>
    ''' Total record length in bytes, the sum of all field widths; it stays zero until Init runs.
    ''' </summary>
    Protected _max As Int32

    Sub New()
        _max = 0
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As Byte
        Get
            Item = _buf(index)
        End Get
    End Property

    Public ReadOnly Property Data() As Byte()
        Get
            Data = _buf
        End Get
    End Property

    Public ReadOnly Property Count() As Int32
        Get
            Count = _max
        End Get
    End Property

    Public Function Clone() As clsByte
        Clone = New clsByte
        Clone._siz = _siz
        Clone._pos = _pos
        Clone._max = _max
        ' The clone needs its own buffer before CopyTo, since SetData writes into the existing
        ' buffer and never allocates one.
        Clone._buf = New Byte(_max - 1) {}
        CopyTo(Clone)
    End Function

    Public Sub Clear()
        Dim i As Integer
        For i = 0 To _max - 1
            _buf(i) = 0
        Next
    End Sub

    Public Sub CopyTo(ByRef obj As clsByte)
        obj.SetData(_buf)
    End Sub

    Public Sub SetData(ByRef dat() As Byte)
        Dim i, j As Integer
        Dim n As Integer
        Dim m As Integer = _max
        n = dat.Count
        ' At most _max bytes are copied and the rest are zeroed; for example, with _max 10 and 4
        ' input bytes, bytes 0 to 3 are copied and 4 to 9 are cleared.
        If n > m Then n = m
        j = 0
        For i = 0 To n - 1
            _buf(j) = dat(i)
            j = j + 1
        Next
        For i = n To m - 1
            _buf(j) = 0
            j = j + 1
        Next
    End Sub

    Protected Sub Init(ByVal max As Integer)
        Dim i, j As Integer
        j = 0
        ' _siz and _pos must both hold at least max entries; for example, widths 4, 2 and 8 give
        ' offsets 0, 4 and 6 and a _max of 14.
        For i = 0 To max - 1
            _pos(i) = j
            j = j + _siz(i)
        Next
        _max = j
        ReDim _buf(_max - 1)
        Clear()
    End Sub

    Protected Function GetValue(ByVal No As Integer) As String
        GetValue = GetValue(No, 0)
    End Function

    Protected Function GetValue(ByVal No As Integer, ByVal Index As Integer) As String
        Dim i, j As Integer
        j = _pos(No)
        i = _siz(No)
        ' Index steps in whole field widths; a field at offset 6 with width 8 and Index 2 starts
        ' at byte 22.
        j = j + (i * Index)
        ' All width bytes are decoded, so the zero padding comes back as NUL characters in the
        ' string.
        GetValue = System.Text.Encoding.GetEncoding("Shift_JIS").GetString(_buf, j, i)
    End Function

    Protected Sub SetValue(ByVal No As Integer, ByVal Value As String)
        SetValue(No, 0, Value)
    End Sub

    Protected Sub SetValue(ByVal No As Integer, ByVal Index As Integer, ByVal Value As String)
        Dim i, j, k As Integer
        Dim dat() As Byte = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(Value)
        j = _pos(No)
        i = _siz(No)
        j = j + (i * Index)
        k = dat.Count
        ' The encoded text is cut to the field width in bytes, not in characters.
        If k > i Then k = i
        For i = 0 To k - 1
            _buf(j) = dat(i)
            j = j + 1
        Next
        ' Zeroing the rest of the slot keeps a longer earlier value from leaving trailing bytes.
        For i = k To _siz(No) - 1
            _buf(j) = 0
            j = j + 1
        Next
    End Sub
End Class

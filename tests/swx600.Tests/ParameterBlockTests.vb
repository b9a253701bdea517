Imports Xunit
Imports swx600

<Collection("Program")>
Public Class ParameterBlockTests
    Private ReadOnly _program As ProgramFixture

    Public Sub New(ByVal program As ProgramFixture)
        _program = program
    End Sub

    ' One 68-character record: 32 data bytes as hex, the checksum pair, CR LF.
    Private Shared Function Record(ByVal data As String) As String
        Dim sum As Integer = 0
        For j As Integer = 0 To 31
            sum += Convert.ToInt32(data.Substring(j * 2, 2), 16)
        Next
        Return data & (((sum Xor &HFF) + 1) And &HFF).ToString("X2") & vbCrLf
    End Function

    <Fact>
    Public Sub ParaAll_records_feed_the_parameter_fields()
        Dim block As New System.Text.StringBuilder
        ' s_mcu starts at byte 8 and holds the chip name as hex characters.
        Dim first As String = ("00000000" & "434D20554E444546494E4544").PadRight(64, "0"c)
        block.Append(Record(first))
        For i As Integer = 1 To 127
            block.Append(Record(i.ToString("X2").PadLeft(64, "0"c)))
        Next
        Dim all As New _S_ParaAll
        all.ParaAll = block.ToString()
        Assert.Equal(68, all(5).Length)
        Assert.Equal(block.ToString().Substring(5 * 68, 68), all(5))

        Dim moto As String = ""
        For i As Integer = 0 To 127
            moto &= Left(all(i), 64)
        Next
        Dim chr As New _S_ParaChr
        chr.Moto4K = moto
        Assert.Equal("CM UNDEFINED", Module1.Remote.ByteToMoji(chr.s_mcu))
        Assert.Equal(moto, chr.Moto4K)
    End Sub

    <Fact>
    Public Sub ByteToMoji_reverses_MojiToByte()
        Dim remote As formRemote = Module1.Remote
        Dim hex As String = remote.MojiToByte("FH219S1", 40)
        Assert.Equal(40, hex.Length)
        Assert.Equal("FH219S1", remote.ByteToMoji(hex))
        Assert.Equal("", remote.ByteToMoji("00414243"))
        ' A field of a block not yet read holds NUL characters.
        Assert.Equal("", remote.ByteToMoji(New String(Chr(0), 8)))
    End Sub

    <Fact>
    Public Sub NodeSorter_puts_folders_before_files_then_orders_by_name()
        Dim sorter As New NodeSorter
        Dim fileA As New TreeNode("A.BIN") With {.ImageKey = "text"}
        Dim folderZ As New TreeNode("Z.YIM") With {.ImageKey = "close"}
        Dim fileB As New TreeNode("b.bin") With {.ImageKey = "text"}
        Assert.True(sorter.Compare(folderZ, fileA) < 0)
        Assert.True(sorter.Compare(fileA, folderZ) > 0)
        Assert.True(sorter.Compare(fileA, fileB) < 0)
    End Sub
End Class

''' <summary>
''' The device's parameter block: 128 records of 68 characters (64 data, 2 checksum, CR LF),
''' 8704 characters in all. Para66(index) reads or writes one record.
''' </summary>
Public Class _S_ParaAll
    Inherits clsByte

    Private Enum items As Integer
        ParaAll
        Para66
        Para66_array
        max
    End Enum
    Public Sub New()
        MyBase.New()
        Init()
        Clear()
    End Sub

    Public Property ParaAll() As String
        Get
            Return GetValue(items.ParaAll)
        End Get
        Set(value As String)
            SetValue(items.ParaAll, value)
        End Set
    End Property
    Default Public Shadows Property Para66(ByVal index As Integer) As String
        Get
            Return GetValue(items.Para66, index)
        End Get
        Set(value As String)
            SetValue(items.Para66, index, value)
        End Set
    End Property

    Private Sub Init()
        ReDim _siz(items.max)
        ReDim _pos(items.max)
        _siz(items.ParaAll) = 0
        _siz(items.Para66) = 0
        _siz(items.Para66_array) = 68 * 128
        MyBase.Init(items.max)

        _siz(items.ParaAll) = 68 * 128
        _siz(items.Para66) = 68
    End Sub
End Class

''' <summary>
''' 1K parameter-file buffer.
''' </summary>
Public Class _S_Para1K
    Inherits clsByte

    Public Sub New()
        MyBase.New()
        ReDim _siz(1)
        ReDim _pos(1)
        _siz(0) = 1024
        Init(1)
    End Sub
End Class

''' <summary>
''' Describes a fixed-width byte record on top of clsByte: Init fills the _siz width table for each
''' items entry and hands the count to the base, and each property reads or writes its slice through
''' GetValue and SetValue. Clone builds a new instance and copies this one's _buf into it through
''' CopyTo and SetData.
''' </summary>
Public Class _E_ParaAll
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
    Public Property Para66(ByVal index As Integer) As String
        Get
            Return GetValue(items.Para66, index)
        End Get
        Set(value As String)
            SetValue(items.Para66, index, value)
        End Set
    End Property
    Public Property Para66() As String
        Get
            Return GetValue(items.Para66_array)
        End Get
        Set(value As String)
            SetValue(items.Para66_array, value)
        End Set
    End Property

    ''' <summary>
    ''' 自分自身を複製します
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Clone() As _E_ParaAll
        Dim obj As New _E_ParaAll
        Me.CopyTo(obj)
        Return obj
    End Function
    ''' <summary>
    ''' すべて空白で埋めます
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Clear()
        MyBase.Clear()
    End Sub
    ''' <summary>
    ''' objに自分自身をコピーします
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <remarks></remarks>
    Public Sub CopyTo(ByRef obj As _E_ParaAll)
        obj.SetData(_buf)
    End Sub

    Private Sub Init()
        ReDim _siz(items.max)
        ReDim _pos(items.max)
        _siz(items.ParaAll) = 0
        _siz(items.Para66) = 0
        ' 1292 is 19 times the 68-byte Para66 width assigned after the base Init call.
        _siz(items.Para66_array) = 1292
        MyBase.Init(items.max)

        ' ParaAll and Para66 are 0 when MyBase.Init runs and take 1227 and 68 only afterwards, so
        ' these widths apply to later reads and writes but were not among those Init saw.
        _siz(items.ParaAll) = 1227
        _siz(items.Para66) = 68

    End Sub
End Class

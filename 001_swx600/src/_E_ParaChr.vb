''' <summary>
''' Describes a record of named text fields on top of clsByte: Init records each field's width in
''' _siz in items order, then passes the count to the base class, and each property reads or writes
''' its slice through GetValue and SetValue keyed by its items entry. ParaAll is given a width of
''' 1600, which equals the sum of all the e_ widths. Clone creates a fresh instance, whose
''' constructor runs Init and Clear, and then copies this one's _buf into it through CopyTo and
''' SetData.
''' </summary>
Public Class _E_ParaChr
    Inherits clsByte

    ''' <summary>
    ''' Order matters: each entry indexes _siz and _pos, and max both sizes those arrays and is the
    ''' count passed to MyBase.Init, so any new field has to go before max.
    ''' </summary>
    Private Enum items As Integer
        ParaAll
        e_dummy
        e_beep
        e_com
        e_btry
        e_dummy2
        e_mac
        e_port
        e_ip
        e_getway
        e_dummy3
        e_hard
        e_soft
        e_batt
        e_dummy4
        e_difference_time
        e_system_time
        e_dummy5
        e_type
        e_c_module
        max
    End Enum
    Public Sub New()
        MyBase.New()
        Init()
        Clear()
    End Sub


    ''' <summary>
    ''' Its 1600-byte width is assigned only after MyBase.Init, and matches the combined width of
    ''' every e_ field below.
    ''' </summary>
    Public Property ParaAll() As String
        Get
            Return GetValue(items.ParaAll)
        End Get
        Set(value As String)
            SetValue(items.ParaAll, value)
        End Set
    End Property

    ''' <summary>
    ''' Like every e_ property, this is a pass-through keyed by its items entry; its width, 64,
    ''' comes from Init.
    ''' </summary>
    Public Property e_dummy() As String
        Get
            Return GetValue(items.e_dummy)
        End Get
        Set(value As String)
            SetValue(items.e_dummy, value)
        End Set
    End Property

    Public Property e_beep() As String
        Get
            Return GetValue(items.e_beep)
        End Get
        Set(value As String)
            SetValue(items.e_beep, value)
        End Set
    End Property

    Public Property e_com() As String
        Get
            Return GetValue(items.e_com)
        End Get
        Set(value As String)
            SetValue(items.e_com, value)
        End Set
    End Property

    Public Property e_btry() As String
        Get
            Return GetValue(items.e_btry)
        End Get
        Set(value As String)
            SetValue(items.e_btry, value)
        End Set
    End Property

    Public Property e_dummy2() As String
        Get
            Return GetValue(items.e_dummy2)
        End Get
        Set(value As String)
            SetValue(items.e_dummy2, value)
        End Set
    End Property

    Public Property e_mac() As String
        Get
            Return GetValue(items.e_mac)
        End Get
        Set(value As String)
            SetValue(items.e_mac, value)
        End Set
    End Property

    Public Property e_port() As String
        Get
            Return GetValue(items.e_port)
        End Get
        Set(value As String)
            SetValue(items.e_port, value)
        End Set
    End Property

    Public Property e_ip() As String
        Get
            Return GetValue(items.e_ip)
        End Get
        Set(value As String)
            SetValue(items.e_ip, value)
        End Set
    End Property

    Public Property e_getway() As String
        Get
            Return GetValue(items.e_getway)
        End Get
        Set(value As String)
            SetValue(items.e_getway, value)
        End Set
    End Property

    Public Property e_dummy3() As String
        Get
            Return GetValue(items.e_dummy3)
        End Get
        Set(value As String)
            SetValue(items.e_dummy3, value)
        End Set
    End Property

    Public Property e_hard() As String
        Get
            Return GetValue(items.e_hard)
        End Get
        Set(value As String)
            SetValue(items.e_hard, value)
        End Set
    End Property

    Public Property e_soft() As String
        Get
            Return GetValue(items.e_soft)
        End Get
        Set(value As String)
            SetValue(items.e_soft, value)
        End Set
    End Property

    Public Property e_batt() As String
        Get
            Return GetValue(items.e_batt)
        End Get
        Set(value As String)
            SetValue(items.e_batt, value)
        End Set
    End Property

    Public Property e_dummy4() As String
        Get
            Return GetValue(items.e_dummy4)
        End Get
        Set(value As String)
            SetValue(items.e_dummy4, value)
        End Set
    End Property

    Public Property e_difference_time() As String
        Get
            Return GetValue(items.e_difference_time)
        End Get
        Set(value As String)
            SetValue(items.e_difference_time, value)
        End Set
    End Property

    Public Property e_system_time() As String
        Get
            Return GetValue(items.e_system_time)
        End Get
        Set(value As String)
            SetValue(items.e_system_time, value)
        End Set
    End Property

    Public Property e_dummy5() As String
        Get
            Return GetValue(items.e_dummy5)
        End Get
        Set(value As String)
            SetValue(items.e_dummy5, value)
        End Set
    End Property

    Public Property e_type() As String
        Get
            Return GetValue(items.e_type)
        End Get
        Set(value As String)
            SetValue(items.e_type, value)
        End Set
    End Property

    Public Property e_c_module() As String
        Get
            Return GetValue(items.e_c_module)
        End Get
        Set(value As String)
            SetValue(items.e_c_module, value)
        End Set
    End Property

    ''' <summary>
    ''' 自分自身を複製します
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Clone() As _E_ParaChr
        ' New runs Init and Clear, so obj already has its own width table before CopyTo hands it
        ' this object's buffer.
        Dim obj As New _E_ParaChr
        Me.CopyTo(obj)
        Return obj
    End Function
    ''' <summary>
    ''' すべて空白で埋めます
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Clear()
        ' Delegates wholly to clsByte.Clear; nothing specific to these fields is reset here.
        MyBase.Clear()
    End Sub
    ''' <summary>
    ''' objに自分自身をコピーします
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <remarks></remarks>
    Public Sub CopyTo(ByRef obj As _E_ParaChr)
        ' Only _buf is handed over; obj keeps the width table its own Init built, which matches
        ' this one because both run the same Init.
        obj.SetData(_buf)
    End Sub

    Private Sub Init()
        ' ReDim with items.max gives both arrays max+1 slots; _pos is only sized here and never
        ' filled in this class.
        ReDim _siz(items.max)
        ReDim _pos(items.max)
        ' ParaAll starts at 0, so MyBase.Init sees no width for it. The widths below add up to 160
        ' through e_getway, 1024 through e_dummy3 and 1088 through e_type, and e_c_module's 512
        ' brings the total to 1600.
        _siz(items.ParaAll) = 0
        _siz(items.e_dummy) = 64
        _siz(items.e_beep) = 4              ' ビープ音の設定
        _siz(items.e_com) = 4               ' COMの制御
        _siz(items.e_btry) = 4              ' Batteryの表示/非表示
        _siz(items.e_dummy2) = 52
        _siz(items.e_mac) = 12              ' MACアドレス
        _siz(items.e_port) = 4              ' ポート番号
        _siz(items.e_ip) = 8                ' IPアドレス
        _siz(items.e_getway) = 8            ' ゲートウェイ
        ' At 864, e_dummy3 is the widest entry, taking the running total from 160 to 1024.
        _siz(items.e_dummy3) = 864
        _siz(items.e_hard) = 4              ' Hardware Ver
        _siz(items.e_soft) = 4              ' Software Ver
        _siz(items.e_batt) = 4
        _siz(items.e_dummy4) = 20
        _siz(items.e_difference_time) = 6   ' 時刻設定
        _siz(items.e_system_time) = 12      ' 時刻設定
        _siz(items.e_dummy5) = 12
        ' e_type's 2 and e_c_module's 512 make up the final 514 of the 1600-byte total.
        _siz(items.e_type) = 2              ' 制御装置機種
        _siz(items.e_c_module) = 512        ' 制御装置モジュールバージョン

        ' Runs after every e_ width is in place, so the base sees the full field split while
        ' ParaAll still holds 0.
        MyBase.Init(items.max)
        ' This is set after Init, so the 1600 applies to ParaAll reads and writes but was not
        ' among the widths Init(items.max) saw.
        _siz(items.ParaAll) = 1600
    End Sub
End Class

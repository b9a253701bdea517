''' <summary>
''' Maps a fixed-layout binary parameter image onto named String properties. Each items value is a
''' slot, and Init records its byte width in _siz. Every property passes its slot, plus an index for
''' the array-style fields, to the base GetValue or SetValue. The constructor runs Init and then
''' Clear, so the size table exists before Clear is called. Init writes the widths, calls the base
''' Init with items.max, and only then overwrites a few slots with element counts. Clone makes a new
''' instance through that same constructor and fills it by handing this instance's _buf to its
''' SetData.
''' </summary>
Public Class _S_ParaChr
    Inherits clsByte

    ''' <summary>
    ''' The order of these members is the order of the slots, and their integer values index _siz
    ''' and _pos. A new field therefore has to be inserted at its place in the image, and it needs a
    ''' matching _siz entry in Init; without one it keeps width 0.
    ''' </summary>
    Private Enum items
        ''' <summary>
        ''' This slot's width is 0 when the base Init runs, and it is set to &amp;H2000 afterwards.
        ''' </summary>
        Moto4K
        s_spase_1           'スペース
        s_mcu               'マイコン名 

        s_spase_2           'スペース
        s_tgt_buf_size      'ﾀｰｹﾞｯﾄﾊﾞｯﾌｧｻｲｽﾞ
        s_spase_3           'スペース
        s_code              'コードや

        s_spase_4           'スペース
        s_f0_ff5_AddrWarn
        s_spase_5           'スペース
        s_mcu_first
        s_mcu_last
        s_option_flag
        s_write_flag
        s_block_alignment
        s_read_verify_mode
        s_buffer_ram_initial_moder
        s_sum_mode
        s_reserv_8_a
        s_ldata_chk
        s_reserv_8_b
        s_version_no
        s_mp_no
        s_reserv00
        s_hst_data_format
        s_reserv01
        s_tgt_define1
        s_adset_first
        s_adset_last
        s_adset_rom
        s_adset_offset
        s_current_file
        s_curfile_date
        s_curfile_time
        s_reserv011
        s_out_first
        s_out_last
        s_reserv02
        s_tgt_define2
        s_mem_type              'メモリタイプ
        s_Rom_config1           'ROM領域の設定 最大８ブロックまで
        s_block_reserve         '予約用
        s_erase_block
        s_reserv03
        s_tgt_if            'ターゲットのＩＦ
        s_tgt_uart_baud
        s_tgt_csi_baud
        s_tgt_tvcc_threshold
        s_tgt_freq
        s_tgt_channel
        s_tgt_erase_init
        s_tgt_tvcc_th2
        s_tgt_reset
        s_tgt_mode          '0:csi 1:uart 2:hcan
        ''' <summary>
        ''' This slot gets width 0 before the base Init and 16 after it; the bytes of the whole
        ''' string are carried by s_prm_str_array, which is 256 wide.
        ''' </summary>
        s_prm_str           'スクリプトファイル名 str 
        s_prm_str_array
        s_wdt               'WDT制御変数
        s_reserv04
        s_current_file2
        s_reserve05
        s_tgt_define3   'ターゲットソースデーフィン３ repeat試験用１
        s_ram_disk_first       'RAMDIskの先頭アドレス
        s_ram_disk_size        'RAMDiskのサイズ
        s_reserve06
        ''' <summary>
        ''' This slot works like s_prm_str: width 0 before the base Init and 32 after it, while
        ''' probe_name_array holds the 96 bytes.
        ''' </summary>
        probe_name      'プローブ名
        probe_name_array
        probe_tgt_if    'プローブタイプ
        s_reserve07
        ''' <summary>
        ''' This slot gets width 0 before the base Init and 16 after it; baudrate_list_array holds
        ''' the 32 * 108 = 3456 bytes.
        ''' </summary>
        baudrate_list
        baudrate_list_array
        s_reserve08
        ''' <summary>
        ''' Init assigns this slot 0 and never sets a count for it afterwards, so both its width and
        ''' any later count stay 0.
        ''' </summary>
        s_Rom_config2
        ''' <summary>
        ''' Init never assigns this slot or the next one, so both keep the 0 that ReDim gives them.
        ''' </summary>
        s_Rom_config1Array
        s_erase_block_array

        ''' <summary>
        ''' This member is a sentinel, not a field. ReDim _siz(items.max) gives indices 0 through
        ''' max, one entry per member including this one, and items.max is also the item count
        ''' passed to the base Init.
        ''' </summary>
        max

    End Enum

    ''' <summary>
    ''' Init must come first, so that _siz and _pos are sized and filled before the base Clear runs
    ''' on this instance.
    ''' </summary>
    Public Sub New()
        Init()
        Clear()
    End Sub

    ''' <summary>
    ''' The property exposes the Moto4K slot. Its byte width is 0 while the base Init runs, and its
    ''' entry holds &amp;H2000 afterwards.
    ''' </summary>
    Public Property Moto4K As String
        Get
            Return GetValue(items.Moto4K)
        End Get
        Set(value As String)
            SetValue(items.Moto4K, value)
        End Set
    End Property
#Region "タグ取得 プロパティの順番は　上から　ファイル順"
    ''' <summary>
    ''' This property and every one below follow the same pattern: a String pass-through to GetValue
    ''' or SetValue keyed by one items value, whatever the width of the field. Any conversion or
    ''' padding is left to the base class.
    ''' </summary>
    Public Property s_spase_1 As String
        Get
            Return GetValue(items.s_spase_1)
        End Get
        Set(value As String)
            SetValue(items.s_spase_1, value)
        End Set
    End Property
    Public Property s_mcu As String
        Get
            Return GetValue(items.s_mcu)
        End Get
        Set(value As String)
            SetValue(items.s_mcu, value)
        End Set
    End Property

    Public Property s_spase_2 As String
        Get
            Return GetValue(items.s_spase_2)
        End Get
        Set(value As String)
            SetValue(items.s_spase_2, value)
        End Set
    End Property


    Public Property s_tgt_buf_size As String
        Get
            Return GetValue(items.s_tgt_buf_size)
        End Get
        Set(value As String)
            SetValue(items.s_tgt_buf_size, value)
        End Set
    End Property
    Public Property s_code As String
        Get
            Return GetValue(items.s_code)
        End Get
        Set(value As String)
            SetValue(items.s_code, value)
        End Set
    End Property

    ''' <summary>
    ''' This one is a 4-byte field in the table.
    ''' </summary>
    Public Property s_f0_ff5_AddrWarn As String
        Get
            Return GetValue(items.s_f0_ff5_AddrWarn)
        End Get
        Set(value As String)
            SetValue(items.s_f0_ff5_AddrWarn, value)
        End Set
    End Property

    Public Property s_spase_4 As String
        Get
            Return GetValue(items.s_spase_4)
        End Get
        Set(value As String)
            SetValue(items.s_spase_4, value)
        End Set
    End Property

    Public Property s_spase_5 As String
        Get
            Return GetValue(items.s_spase_5)
        End Get
        Set(value As String)
            SetValue(items.s_spase_5, value)
        End Set
    End Property

    Public Property s_mcu_first As String
        Get
            Return GetValue(items.s_mcu_first)
        End Get
        Set(value As String)
            SetValue(items.s_mcu_first, value)
        End Set
    End Property

    Public Property s_mcu_last As String
        Get
            Return GetValue(items.s_mcu_last)
        End Get
        Set(value As String)
            SetValue(items.s_mcu_last, value)
        End Set
    End Property
    Public Property s_option_flag As String
        Get
            Return GetValue(items.s_option_flag)

        End Get
        Set(value As String)
            SetValue(items.s_option_flag, value)
        End Set
    End Property
    Public Property s_write_flag As String
        Get
            Return GetValue(items.s_write_flag)

        End Get
        Set(value As String)
            SetValue(items.s_write_flag, value)
        End Set
    End Property
    Public Property s_block_alignment As String
        Get
            Return GetValue(items.s_block_alignment)

        End Get
        Set(value As String)
            SetValue(items.s_block_alignment, value)
        End Set
    End Property
    Public Property s_read_verify_mode As String
        Get
            Return GetValue(items.s_read_verify_mode)
        End Get
        Set(value As String)
            SetValue(items.s_read_verify_mode, value)
        End Set
    End Property



    Public Property s_buffer_ram_initial_moder As String
        Get
            Return GetValue(items.s_buffer_ram_initial_moder)

        End Get
        Set(value As String)
            SetValue(items.s_buffer_ram_initial_moder, value)
        End Set
    End Property
    Public Property s_sum_mode As String
        Get
            Return GetValue(items.s_sum_mode)

        End Get
        Set(value As String)
            SetValue(items.s_sum_mode, value)
        End Set
    End Property
    Public Property s_reserv_8_a As String
        Get
            Return GetValue(items.s_reserv_8_a)

        End Get
        Set(value As String)
            SetValue(items.s_reserv_8_a, value)
        End Set
    End Property


    Public Property s_ldata_chk As String
        Get
            Return GetValue(items.s_ldata_chk)
        End Get
        Set(value As String)
            SetValue(items.s_ldata_chk, value)
        End Set
    End Property
    Public Property s_reserv_8_b As String
        Get
            Return GetValue(items.s_reserv_8_b)
        End Get
        Set(value As String)
            SetValue(items.s_reserv_8_b, value)
        End Set
    End Property
    Public Property s_version_no As String
        Get
            Return GetValue(items.s_version_no)
        End Get
        Set(value As String)
            SetValue(items.s_version_no, value)
        End Set
    End Property


    Public Property s_mp_no As String
        Get
            Return GetValue(items.s_mp_no)
        End Get
        Set(value As String)
            SetValue(items.s_mp_no, value)
        End Set
    End Property

    Public Property s_reserv01 As String
        Get
            Return GetValue(items.s_reserv01)
        End Get
        Set(value As String)
            SetValue(items.s_reserv01, value)
        End Set
    End Property
    Public Property s_tgt_define1 As String
        Get
            Return GetValue(items.s_tgt_define1)
        End Get
        Set(value As String)
            SetValue(items.s_tgt_define1, value)
        End Set
    End Property


    Public Property s_adset_first As String
        Get
            Return GetValue(items.s_adset_first)
        End Get
        Set(value As String)
            SetValue(items.s_adset_first, value)
        End Set
    End Property

    Public Property s_adset_last As String
        Get
            Return GetValue(items.s_adset_last)
        End Get
        Set(value As String)
            SetValue(items.s_adset_last, value)
        End Set
    End Property
    Public Property s_adset_rom As String
        Get
            Return GetValue(items.s_adset_rom)
        End Get
        Set(value As String)
            SetValue(items.s_adset_rom, value)
        End Set
    End Property
    Public Property s_adset_offset As String
        Get
            Return GetValue(items.s_adset_offset)
        End Get
        Set(value As String)
            SetValue(items.s_adset_offset, value)
        End Set
    End Property


    ''' <summary>
    ''' This is a 28-byte field, with the separate 4-byte s_curfile_date and s_curfile_time slots
    ''' right after it in the image.
    ''' </summary>
    Public Property s_current_file As String
        Get
            Return GetValue(items.s_current_file)
        End Get

        Set(value As String)
            SetValue(items.s_current_file, value)
        End Set
    End Property
    Public Property s_curfile_date As String
        Get
            Return GetValue(items.s_curfile_date)
        End Get
        Set(value As String)
            SetValue(items.s_curfile_date, value)
        End Set
    End Property
    Public Property s_curfile_time As String
        Get
            Return GetValue(items.s_curfile_time)
        End Get
        Set(value As String)
            SetValue(items.s_curfile_time, value)
        End Set
    End Property
    Public Property s_reserv011 As String
        Get
            Return GetValue(items.s_reserv011)
        End Get
        Set(value As String)
            SetValue(items.s_reserv011, value)
        End Set
    End Property
    Public Property s_out_first As String
        Get
            Return GetValue(items.s_out_first)
        End Get
        Set(value As String)
            SetValue(items.s_out_first, value)
        End Set
    End Property
    Public Property s_out_last As String
        Get
            Return GetValue(items.s_out_last)
        End Get
        Set(value As String)
            SetValue(items.s_out_last, value)
        End Set
    End Property

    Public Property s_reserv02 As String
        Get
            Return GetValue(items.s_reserv02)
        End Get
        Set(value As String)
            SetValue(items.s_reserv02, value)
        End Set
    End Property


    Public Property s_tgt_define2 As String
        Get
            Return GetValue(items.s_tgt_define2)

        End Get
        Set(value As String)
            SetValue(items.s_tgt_define2, value)
        End Set
    End Property

    ''' <summary>
    ''' It is declared here, below s_tgt_define2, but its slot sits between s_reserv00 and
    ''' s_reserv01 in the enum. Property order therefore does not fix the byte position.
    ''' </summary>
    Public Property s_hst_data_format As String
        Get
            Return GetValue(items.s_hst_data_format)
        End Get
        Set(value As String)
            SetValue(items.s_hst_data_format, value)
        End Set
    End Property

    Public Property s_mem_type As String
        Get
            Return GetValue(items.s_mem_type)

        End Get
        Set(value As String)
            SetValue(items.s_mem_type, value)
        End Set
    End Property
    ''' <summary>
    ''' The index overload of GetValue and SetValue is used on the same s_Rom_config1 slot as the
    ''' whole-field property below. After Init, that slot's _siz entry holds 16 rather than its
    ''' 112-byte width.
    ''' </summary>
    Public Property s_Rom_config1(index As Integer) As String
        Get
            Return GetValue(items.s_Rom_config1, index)
        End Get
        Set(value As String)
            SetValue(items.s_Rom_config1, index, value)
        End Set
    End Property
    Public Property s_Rom_config1 As String
        Get
            Return GetValue(items.s_Rom_config1)

        End Get
        Set(value As String)
            SetValue(items.s_Rom_config1, value)
        End Set
    End Property

    ''' <summary>
    ''' Both forms use the s_Rom_config2 slot, whose _siz entry stays 0 through and after Init.
    ''' </summary>
    Public Property s_Rom_config2(index As Integer) As String
        Get
            Return GetValue(items.s_Rom_config2, index)
        End Get
        Set(value As String)
            SetValue(items.s_Rom_config2, index, value)
        End Set
    End Property
    Public Property s_Rom_config2 As String
        Get
            Return GetValue(items.s_Rom_config2)

        End Get
        Set(value As String)
            SetValue(items.s_Rom_config2, value)
        End Set
    End Property

    Public Property s_reserv03 As String
        Get
            Return GetValue(items.s_reserv03)

        End Get
        Set(value As String)
            SetValue(items.s_reserv03, value)
        End Set
    End Property
    ''' <summary>
    ''' The index is passed through on the s_erase_block slot. After Init, that slot's _siz entry
    ''' holds 16, replacing the 224 set before the base Init.
    ''' </summary>
    Public Property s_erase_block(index As Integer) As String
        Get
            Return GetValue(items.s_erase_block, index)
        End Get
        Set(value As String)
            SetValue(items.s_erase_block, index, value)
        End Set
    End Property
    ''' <summary>
    ''' The whole-field form goes through the same s_erase_block slot as the indexed form.
    ''' </summary>
    Public Property s_erase_block As String
        Get
            Return GetValue(items.s_erase_block)
        End Get
        Set(value As String)
            SetValue(items.s_erase_block, value)
        End Set
    End Property
    Public Property s_tgt_if As String
        Get
            Return GetValue(items.s_tgt_if)

        End Get
        Set(value As String)
            SetValue(items.s_tgt_if, value)

        End Set
    End Property

    Public Property s_tgt_uart_baud As String
        Get
            Return GetValue(items.s_tgt_uart_baud)
        End Get
        Set(value As String)
            SetValue(items.s_tgt_uart_baud, value)
        End Set
    End Property

    Public Property s_tgt_csi_baud As String
        Get
            Return GetValue(items.s_tgt_csi_baud)
        End Get
        Set(value As String)
            SetValue(items.s_tgt_csi_baud, value)
        End Set
    End Property
    Public Property s_tgt_tvcc_threshold As String
        Get
            Return GetValue(items.s_tgt_tvcc_threshold)
        End Get
        Set(value As String)
            SetValue(items.s_tgt_tvcc_threshold, value)
        End Set
    End Property


    Public Property s_tgt_freq As String
        Get
            Return GetValue(items.s_tgt_freq)
        End Get
        Set(value As String)
            SetValue(items.s_tgt_freq, value)
        End Set
    End Property
    Public Property s_tgt_channel As String
        Get
            Return GetValue(items.s_tgt_channel)
        End Get
        Set(value As String)
            SetValue(items.s_tgt_channel, value)
        End Set
    End Property
    Public Property s_tgt_erase_init As String
        Get
            Return GetValue(items.s_tgt_erase_init)
        End Get
        Set(value As String)
            SetValue(items.s_tgt_erase_init, value)
        End Set
    End Property
    Public Property s_tgt_tvcc_th2 As String
        Get
            Return GetValue(items.s_tgt_tvcc_th2)
        End Get
        Set(value As String)
            SetValue(items.s_tgt_tvcc_th2, value)
        End Set
    End Property

    Public Property s_tgt_reset As String

        Get
            Return GetValue(items.s_tgt_reset)
        End Get
        Set(value As String)
            SetValue(items.s_tgt_reset, value)
        End Set
    End Property
    Public Property s_tgt_mode As String
        Get
            Return GetValue(items.s_tgt_mode) '0:csi 1:uart 2:hcan
        End Get
        Set(value As String)
            SetValue(items.s_tgt_mode, value)
        End Set
    End Property
    ''' <summary>
    ''' The indexed form addresses items.s_prm_str, while the whole-string form below addresses
    ''' items.s_prm_str_array. Reading one form is therefore not the same slot lookup as reading the
    ''' other.
    ''' </summary>
    Public Property s_prm_str(index As Integer) As String
        Get
            Return GetValue(items.s_prm_str, index)
        End Get
        Set(value As String)
            SetValue(items.s_prm_str, index, value)
        End Set
    End Property
    ''' <summary>
    ''' The whole-string form goes through the 256-byte s_prm_str_array slot, not the s_prm_str slot
    ''' used by the indexed form.
    ''' </summary>
    Public Property s_prm_str As String
        Get
            Return GetValue(items.s_prm_str_array) 'スクリプトファイル名 str 
        End Get
        Set(value As String)
            SetValue(items.s_prm_str_array, value)
        End Set
    End Property

    Public Property s_wdt As String
        Get
            Return GetValue(items.s_wdt) 'WDT制御変数
        End Get
        Set(value As String)
            SetValue(items.s_wdt, value)
        End Set
    End Property
    Public Property s_current_file2 As String
        Get
            Return GetValue(items.s_current_file2)
        End Get
        Set(value As String)
            SetValue(items.s_current_file2, value)
        End Set
    End Property
    Public Property s_reserve05 As String
        Get
            Return GetValue(items.s_reserve05)
        End Get
        Set(value As String)
            SetValue(items.s_reserve05, value)
        End Set
    End Property
    Public Property s_tgt_define3 As String
        Get
            Return GetValue(items.s_tgt_define3)
        End Get
        Set(value As String)
            SetValue(items.s_tgt_define3, value)
        End Set
    End Property

    Public Property s_ram_disk_first As String          'RAMDIskの先頭アドレス
        Get
            Return GetValue(items.s_ram_disk_first)
        End Get
        Set(value As String)
            SetValue(items.s_ram_disk_first, value)
        End Set
    End Property

    Public Property s_ram_disk_size As String          ' RAMDiskのサイズ
        Get
            Return GetValue(items.s_ram_disk_size)
        End Get
        Set(value As String)
            SetValue(items.s_ram_disk_size, value)
        End Set
    End Property


    Public Property s_reserve06 As String
        Get
            Return GetValue(items.s_reserve06)
        End Get
        Set(value As String)
            SetValue(items.s_reserve06, value)
        End Set
    End Property
    ''' <summary>
    ''' The indexed form addresses items.probe_name, whose _siz entry is 32 after Init. The
    ''' whole-field form below addresses the 96-byte probe_name_array.
    ''' </summary>
    Public Property probe_name(index As Integer) As String      'プローブ名
        Get
            Return GetValue(items.probe_name, index)
        End Get
        Set(value As String)
            SetValue(items.probe_name, index, value)
        End Set
    End Property

    ''' <summary>
    ''' The whole-field form goes through probe_name_array, not the probe_name slot used by the
    ''' indexed form above.
    ''' </summary>
    Public Property probe_name As String

        Get
            Return GetValue(items.probe_name_array)
        End Get
        Set(value As String)
            SetValue(items.probe_name_array, value)
        End Set
    End Property
    Public Property probe_tgt_if As String    'プローブインターフェース
        Get
            Return GetValue(items.probe_tgt_if)
        End Get
        Set(value As String)
            SetValue(items.probe_tgt_if, value)
        End Set
    End Property
    Public Property s_reserve07 As String
        Get
            Return GetValue(items.s_reserve07)
        End Get
        Set(value As String)
            SetValue(items.s_reserve07, value)
        End Set
    End Property
    ''' <summary>
    ''' The indexed form addresses items.baudrate_list, whose _siz entry is 16 after Init. The
    ''' whole-list form below addresses the 3456-byte baudrate_list_array.
    ''' </summary>
    Public Property baudrate_list(index As Integer) As String
        Get
            Return GetValue(items.baudrate_list, index)
        End Get
        Set(value As String)
            SetValue(items.baudrate_list, index, value)
        End Set
    End Property
    ''' <summary>
    ''' The whole-list form goes through baudrate_list_array, the slot that carries the list's bytes
    ''' in the table.
    ''' </summary>
    Public Property baudrate_list As String
        Get
            Return GetValue(items.baudrate_list_array)
        End Get
        Set(value As String)
            SetValue(items.baudrate_list_array, value)
        End Set
    End Property

    Public Property s_reserve08 As String
        Get
            Return GetValue(items.s_reserve08)
        End Get
        Set(value As String)
            SetValue(items.s_reserve08, value)
        End Set
    End Property

#End Region

    ''' <summary>
    ''' The new object gets its own layout from its constructor's Init and Clear. CopyTo then
    ''' supplies only the buffer contents, so no layout is taken from this instance.
    ''' </summary>
    Public Function Clone() As _S_ParaChr
        Dim obj As New _S_ParaChr()
        CopyTo(obj)
        Return obj
    End Function

#Region "バイナリイメージの操作"

    ''' <summary>
    ''' This Overloads only forwards to the base Clear with no extra work. It exists so that New and
    ''' callers reach Clear through this type.
    ''' </summary>
    Public Overloads Sub Clear()
        MyBase.Clear()
    End Sub

    ''' <summary>
    ''' Only _buf is handed over, to the target's SetData. The target's _siz and _pos are its own,
    ''' so the target must already have run Init; Clone guarantees this by constructing it. ByRef
    ''' has no effect here, since obj is never reassigned.
    ''' </summary>
    Public Overloads Sub CopyTo(ByRef obj As _S_ParaChr)

        obj.SetData(_buf)
    End Sub

#End Region

#Region "Shared ユーティリティ"
    ''' <summary>
    ''' Init is called only from New. It fills the width table, calls the base Init, and then
    ''' rewrites the element-count entries, in that order.
    ''' </summary>
    Private Sub Init()
        ' Both arrays get items.max + 1 entries, and every entry starts at 0. Any slot not named
        ' below therefore keeps width 0.
        ReDim _siz(items.max)  'プロパティの最大数
        ReDim _pos(items.max)
        _siz(items.Moto4K) = 0
        _siz(items.s_spase_1) = 8
        _siz(items.s_mcu) = 40
        _siz(items.s_spase_2) = 8
        _siz(items.s_tgt_buf_size) = 8
        _siz(items.s_spase_3) = 8
        _siz(items.s_code) = 40
        ' Taken in enum order, the running total of widths reaches 220 after this 108-byte spacer.
        ' It reaches 512 after s_tgt_define1 and 1024 after s_erase_block.
        _siz(items.s_spase_4) = 108
        _siz(items.s_f0_ff5_AddrWarn) = 4
        _siz(items.s_spase_5) = 16
        _siz(items.s_mcu_first) = 8
        _siz(items.s_mcu_last) = 8
        _siz(items.s_option_flag) = 4
        _siz(items.s_write_flag) = 4
        _siz(items.s_block_alignment) = 2
        _siz(items.s_read_verify_mode) = 2       'データを読んだら結果を表示しない

        _siz(items.s_buffer_ram_initial_moder) = 2
        _siz(items.s_sum_mode) = 2
        _siz(items.s_reserv_8_a) = 2
        _siz(items.s_ldata_chk) = 2
        _siz(items.s_reserv_8_b) = 4
        _siz(items.s_version_no) = 12
        _siz(items.s_mp_no) = 28
        _siz(items.s_reserv00) = 0
        _siz(items.s_hst_data_format) = 4
        _siz(items.s_reserv01) = 60
        _siz(items.s_tgt_define1) = 128
        _siz(items.s_adset_first) = 8
        _siz(items.s_adset_last) = 8
        _siz(items.s_adset_rom) = 8
        _siz(items.s_adset_offset) = 8
        _siz(items.s_current_file) = 28
        _siz(items.s_curfile_date) = 4
        _siz(items.s_curfile_time) = 4
        _siz(items.s_reserv011) = 4
        _siz(items.s_out_first) = 8
        _siz(items.s_out_last) = 8
        _siz(items.s_reserv02) = 40
        _siz(items.s_tgt_define2) = 32
        _siz(items.s_mem_type) = 8
        ' The value 112 is what the base Init sees for this slot. The entry is replaced by 16 once
        ' the base Init returns.
        _siz(items.s_Rom_config1) = 112
        _siz(items.s_block_reserve) = 8
        ' This 224 brings the running total to exactly 1024 and is what the base Init sees.
        ' Afterwards the entry becomes 16.
        _siz(items.s_erase_block) = 224
        _siz(items.s_reserv03) = 0

        _siz(items.s_tgt_if) = 4
        _siz(items.s_tgt_uart_baud) = 4
        _siz(items.s_tgt_csi_baud) = 4
        _siz(items.s_tgt_tvcc_threshold) = 4
        _siz(items.s_tgt_freq) = 4
        _siz(items.s_tgt_channel) = 4
        _siz(items.s_tgt_erase_init) = 4
        _siz(items.s_tgt_tvcc_th2) = 4
        _siz(items.s_tgt_reset) = 4
        _siz(items.s_tgt_mode) = 4
        ' The indexed slot has width 0 here, and the 256 bytes sit on s_prm_str_array just below.
        _siz(items.s_prm_str) = 0
        _siz(items.s_prm_str_array) = 256
        _siz(items.s_wdt) = 4
        ' No property reads this 724-byte slot. Its width still counts, and it brings the running
        ' total to 2048.
        _siz(items.s_reserv04) = 724
        _siz(items.s_current_file2) = 520
        _siz(items.s_reserve05) = 504
        _siz(items.s_tgt_define3) = 128
        _siz(items.s_ram_disk_first) = 8
        _siz(items.s_ram_disk_size) = 8
        _siz(items.s_Rom_config2) = 0
        ' This 880-byte slot brings the running total to 4096.
        _siz(items.s_reserve06) = 880
        _siz(items.probe_name) = 0
        _siz(items.probe_name_array) = 96
        _siz(items.probe_tgt_if) = 2
        _siz(items.s_reserve07) = 30
        _siz(items.baudrate_list) = 0
        ' 32 * 108 = 3456 bytes. Added to the total of 4224 before it, this reaches 7680.
        _siz(items.baudrate_list_array) = 32 * 108
        ' With these final 512 bytes, the widths in the table add up to 8192, which equals the
        ' &H2000 later stored for Moto4K.
        _siz(items.s_reserve08) = 512

        ' The base Init gets the table exactly as filled above. Entries changed after this call
        ' are not what it saw, so byte widths must be set before this line and element counts
        ' after it.
        MyBase.Init(items.max) 'アイテムの終端

        '可変部分のエレメント数
        _siz(items.Moto4K) = &H2000  'モトローラの１ブロック

        ' This overwrites the 112 set before the base Init. From here on, the s_Rom_config1 entry
        ' holds 16.
        _siz(items.s_Rom_config1) = 16

        ' This overwrites the 224 that the base Init saw for s_erase_block with 16.
        _siz(items.s_erase_block) = 16

        ' The entries for s_prm_str, probe_name and baudrate_list all had width 0 before the base
        ' Init. They hold these counts only afterwards, while their _array partners keep their
        ' byte widths.
        _siz(items.s_prm_str) = 16
        _siz(items.probe_name) = 32
        _siz(items.baudrate_list) = 16

    End Sub

#End Region



End Class

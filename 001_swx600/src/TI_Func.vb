' Runs the PC side of a line-based command dialogue with a remote unit through the Remote form.
' Callers run func_c00_start ("UC00"), then func_c00_dir, which sends "A" plus a path and parses
' the listing into the shared func_c00_fold and func_c00_file arrays, then func_c00_end ("-").
' func_c70_area opens a "UC70" exchange and keeps its reply in func_c70_rmsg. Every receive loop
' keeps the form's events running and gives up when time_out turns True. Failures put their text
' in tout_err_msg, route it to command_err when command_mode is above zero or to an error box
' otherwise, and return False.
Option Strict Off
Option Explicit On
Module TI_Func
    ''' <summary>
    ''' Reply text from the last successful func_c70_area call, minus its final three characters; a
    ''' failed call leaves it unchanged.
    ''' </summary>
    Public func_c70_rmsg As String
    ''' <summary>
    ''' Folder names from the last func_c00_dir listing, uppercased, stored in reply order from
    ''' index 0; the array has 2049 slots, but parsing stops with error 204 after 2048 entries.
    ''' </summary>
    Public func_c00_fold(2048) As String
    ''' <summary>
    ''' File entries from the same listing, filled like func_c00_fold from every record whose code
    ''' character is not '+'.
    ''' </summary>
    Public func_c00_file(2048) As String
    '****************************************************************
    '   c00_start.fun
    '   [ Function Name  ] func_c00_start
    '   [ Function No    ] C00
    '   [ Function       ] ユニバーサルコマンドの開始ステップ：PC “UC00”を発信する。
    '   [ Input value    ] None
    '   [ Output value   ] None
    '   [ Call Function  ] None
    '   [ Trans Function ] Send
    '   [ Used Variable  ] None
    '   [ Date           ]  '93/ 2/10
    '****************************************************************
    Public Function func_c00_start() As Boolean
        Dim cmd2send As String                      'PC側送信コマンド格納バッファ
        Dim msgg2 As DialogResult
        Dim com_msg As String

        ' Preset to False so every early exit and the error handler fail; only the final Return
        ' reports success.
        func_c00_start = False
        On Error GoTo com_tout_err
        ' A zero from Reset_ESC is treated as a failed reset, so no command is sent.
        If (Remote.Reset_ESC = 0) Then
            Exit Function
        Else
            com_msg = "UC00"
            ' The command is framed as "UC00", carriage return, "U", carriage return; a result of
            ' 1 from Command_Send2A counts as failure, and the line is reset again before giving
            ' up.
            If (Remote.Command_Send2A(com_msg & Chr(Keys.Return) & "U" & Chr(Keys.Return)) = 1) Then
                Remote.Reset_ESC()
                Exit Function
            End If
        End If

        Return True

' Reached only through On Error; an empty tout_err_msg is replaced by the generic timeout text,
' which then goes to command_err in command mode or to a modal error box.
com_tout_err:
        If (tout_err_msg = "") Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If
        If (command_mode > 0) Then
            command_err = tout_err_msg
        Else
            Dim result1 As DialogResult = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR",
MessageBoxButtons.OK,
MessageBoxIcon.Error)
        End If

        Exit Function
    End Function

    '****************************************************************
    '   c00_dir.fun 
    '   [ Function Name  ] func_c00_dir
    '   [ Function No    ] C00
    '   [ Function       ] フォルダを検索するステップ：PC “A” ＋「フォルダ名+\r」を発信する
    '   [ Input value    ] フォルダ名
    '   [ Output value   ] When success True 
    '   [ Call Function  ] 
    '   [ Trans Function ] 
    '    PC 'A' +「YOM フォルダ名＋\r」
    '    CPO Macro4 code No. Folder1 [Length] file name [Length] code No. code Data [Length] code No. Folder2.....
    '   [ Used Variable  ] 
    '   [ Date           ]  '93/ 1/19
    '****************************************************************
    Public Function func_c00_dir(ByRef full_path As String) As Boolean
        Dim result As Boolean
        Dim buffer1 As String       'Searching Received Data.
        Dim rcvcmd As String       'for Sending to FA side Dim cmdsend As String / Receiving from PC side.
        Dim cmdsend As String
        Dim gu_l, gu_m As Short
        Dim gu_str As String
        Dim tempp As String
        Dim end_check2 As Boolean
        Dim gu_pc_cmd As String
        Dim ret22 As DialogResult

        Dim frsobj As String
        Dim endobj As String
        Dim frsdet As String
        Dim frs_dir As String
        Dim end_dir As String
        Dim frsmsg1 As String

        frsobj = "["
        endobj = "]"
        frsdet = "<"
        frs_dir = "[C]"
        frsmsg1 = "%"
        Dim frs_dir1 As String
        frs_dir1 = "[D]"

        result = False

        rcvcmd = ""

        ' Emptying receive channel 1 first keeps bytes from an earlier exchange out of the reply
        ' parsed below.
        BufferClear(1) 'コマンド用受信バッファクリア

        'Commnad 'A' is Searching the YIM files
        If (Send(1, "A" & full_path & Chr(Keys.Return)) = False) Then
            Call Remote.Reset_ESC()
            GoTo com_tout_err
        End If


        ' 回線が切れれば送信側$は"\r"を返してくる
        ' 返ってこなかった場合、何か返してくるまで待ち続ける・・
        If (Receive(1, 2, rcvcmd) = False) Then
            Call Remote.Reset_ESC()
            GoTo com_tout_err
        Else
            ' 改行コード"\r" "\n"が返ってこなかった場合、タイムアウン倒し
            If Left(rcvcmd, 2) <> vbCrLf Then
                ' The reply must begin with CR LF; otherwise the text before the first '%' becomes
                ' the message, e.g. 'E12%' gives 'E12', while a reply with no '%' gives an empty
                ' string, which the handler swaps for the timeout text.
                tout_err_msg = Left(rcvcmd, Math.Max(InStr(rcvcmd, "%") - 1, 0))
                Call Remote.Reset_ESC()
                GoTo com_tout_err
            Else
                ' 正しく通信が始められた。最初の\r\n は削除 
                gu_str = Right(rcvcmd, Len(rcvcmd) - 2)
            End If
        End If

        ' Each chunk received below restarts the one-minute Timer1 and resets over_min and
        ' time_out, so the limit applies to silence between chunks, not to the whole reply.
        over_min = Time_Out_Set_Fun - 1 'タイムアウト計算用初期化
        Remote.Timer1.Interval = 60000 ' 1分設定
        time_out = False
        Remote.Timer1.Enabled = True 'タイムオーバーチェック開始
        ' Data accumulates until a ']' or '%' arrives or time_out becomes True; DoEvents lets the
        ' form keep handling events while this loop waits.
        Do
            System.Windows.Forms.Application.DoEvents()
            If (InStr(gu_str, endobj) <> 0 Or InStr(gu_str, frsmsg1) <> 0 Or time_out = True) Then
                Remote.Timer1.Enabled = False
                Exit Do
            End If

            If (Receive(1, 1, rcvcmd) = True) Then
                Remote.Timer1.Enabled = False
                gu_str = gu_str + rcvcmd
                over_min = Time_Out_Set_Fun - 1 'タイムアウト計算用初期化
                Remote.Timer1.Interval = 60000 ' 1分設定
                time_out = False
                Remote.Timer1.Enabled = True 'タイムオーバーチェック開始
            End If

        Loop 'データ連続受信

        Remote.Timer1.Enabled = False
        ' A reply containing '[C]', '[D]' or '%' is answered with '@', but only when DBG_FFG is
        ' nonzero; a failed send aborts through the error handler.
        If ((InStr(gu_str, frs_dir) <> 0) Or
            InStr(gu_str, frsmsg1) <> 0 Or
            (InStr(gu_str, frs_dir1) <> 0)) Then
            end_check2 = True

            If (DBG_FFG = 0) Then
            Else
                If (Send(1, "@") = False) Then
                    Call Remote.Reset_ESC()
                    GoTo com_tout_err
                End If
            End If
        End If

        ' '[D]' sets the shared Dummy_Cmd_Flag; nothing in this module clears it.
        If (InStr(gu_str, frs_dir1) <> 0) Then Dummy_Cmd_Flag = True

        ' On timeout the message is set and execution runs past the End If into com_tout_err, so
        ' the method reports the timeout and returns False.
        If (time_out = True) Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        Else
            ' タイムアウトチェック ----------------------------
            If InStr(gu_str, frsmsg1) <> 0 Then
                If (command_mode > 0) Then
                    command_err = Left(gu_str, InStr(gu_str, frsmsg1) - 1)
                    Call Remote.Reset_ESC()
                Else
                    Beep()
                    ret22 = MessageBox.Show(Left(gu_str, InStr(gu_str, frsmsg1) - 1), "NETIMPRESS ERR",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Error)
                    Call Remote.Reset_ESC()
                End If
                Exit Function
            End If
            '日付と時刻はいらない ************************************************
            gu_str = Left(gu_str, Len(gu_str) - 5)
            '//2001-01-31 
            gu_l = 0
            gu_m = 0

            ' 2000-11-20  フォルダーの配列の数  
            System.Array.Clear(func_c00_fold, 0, func_c00_fold.Length)
            System.Array.Clear(func_c00_file, 0, func_c00_file.Length)
            '//2001-01-31 Do ver2001-0130
            Do
                If gu_str = "" Then Exit Do ' End of file
                'コード部分の切り出し
                gu_pc_cmd = Left(gu_str, 1)
                gu_str = Right(gu_str, Len(gu_str) - 1)
                'データ部分の切り出し
                If (InStr(gu_str, vbCrLf) = 0) Then
                    tempp = gu_str
                    gu_str = ""
                Else
                    tempp = Left(gu_str, InStr(gu_str, vbCrLf) - 1)
                    ' Removes the data and its two CR LF characters, leaving gu_str at the next
                    ' record's code character.
                    gu_str = Right(gu_str, Len(gu_str) - Len(tempp) - 2)
                End If


                If gu_pc_cmd = "+" Then
                    ' The comparison is case-sensitive and made before uppercasing, so only an
                    ' exact 'LOG' is skipped; 'log' would be listed as 'LOG'.
                    If (tempp <> "LOG") Then

                        'NEIMPRESSメモリが16MBの場合、
                        'CPO500等でフォルダーの配列を512から2048に戻したので
                        '2048個に戻した。
                        'フォルダーと制御ファイルは等しくするように指定されたため
                        '。  2001-12-05

                        If (gu_l >= 2048) Then
                            ' エラー表示 204:
                            If (command_mode > 0) Then
                                command_err = "204:YIM Folder Full"
                            Else
                                Dim ret As DialogResult = MessageBox.Show(
                                    "204:YIM Folder Full", "NETIMPRESS ERROR",
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                            Call Remote.Reset_ESC()
                            func_c00_dir = False
                            Exit Function
                        End If

                        ' Cleared slots hold Nothing, so the concatenation stores just the
                        ' uppercased name; the check above limits use to indices 0 to 2047.
                        func_c00_fold(gu_l) = func_c00_fold(gu_l) + UCase(tempp)
                        gu_l = gu_l + 1
                    End If
                Else
                    'コマンドが+以外ならデータをfunc_c00_fileに格納
                    If (full_path = ":\") Then
                        If (gu_m >= 2048) Then
                            If (command_mode > 0) Then
                                command_err = "205:Control File Full"
                            Else
                                Dim ret As DialogResult = MessageBox.Show("205:Control File Full",
                                     "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            End If
                            Call Remote.Reset_ESC()
                            func_c00_dir = False
                            Exit Function
                        End If
                    Else
                        If (gu_m >= 2048) Then
                            If (command_mode > 0) Then
                                command_err = "206:Current Module File Full"
                            Else
                                Dim ret As DialogResult = MessageBox.Show("206:Current Module File Full",
                                     "NETIMPRESS ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            End If
                            Call Remote.Reset_ESC()
                            func_c00_dir = False
                            Exit Function
                        End If
                    End If
                    ' Every record that is not '+' lands here whatever its code character, and
                    ' that character is discarded.
                    func_c00_file(gu_m) = func_c00_file(gu_m) + UCase(tempp)
                    gu_m = gu_m + 1
                End If

            Loop

            ' Success needs the parse to consume the whole text without reaching a capacity limit.
            Return True

        End If


' Reached by GoTo after send or receive failures and by fall-through after a timeout; it reports
' like func_c00_start's handler and returns False, because no True was assigned.
com_tout_err:
        If (tout_err_msg = "") Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If

        If (command_mode > 0) Then
            command_err = tout_err_msg
        Else

            ret22 = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Error)
        End If


    End Function
    '****************************************************************
    '   c00.fun
    '   [ Function Name  ] func_c00_continue
    '   [ Function No    ] C00
    '   [ Function       ] フォルダ検索の継続ステップ：PC “+”を発信する。
    '   [ Input value    ] フォルダ名
    '   [ Output value   ] When success True
    '   [ Call Function  ] func_c00_dir
    '   [ Trans Function ] Send
    '   [ Used Variable  ] None
    '   [ Date           ]  '93/ 2/10
    ' 2000-11-16 YIMFA側自動登録のため (Auto_Reg)追加
    '****************************************************************
    Public Function func_c00_continue(ByRef full_path As String) As Boolean
        Dim cmd2 As Boolean
        Dim result As Boolean
        Dim cmd2send As String                      'PC側送信コマンド格納バッファ
        Dim ret2 As DialogResult
        Dim rcvcmd As String        'for Sending to FA side Dim cmdsend As String / Receiving from PC side.

        result = False

        ' '+' is sent alone, with no carriage return.
        cmd2send = "+"

        ' A zero result means the send failed; the line is reset and execution falls into
        ' com_tout_err, returning False.
        If (Send(1, cmd2send) = 0) Then
            Remote.Reset_ESC()
        Else
            'データのあるものだけ返す ver2001-0130
            cmd2 = func_c00_dir(full_path)
            func_c00_continue = cmd2
            Exit Function
        End If

com_tout_err:
        If (tout_err_msg = "") Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If
        If (command_mode > 0) Then
            command_err = tout_err_msg
        Else
            ret2 = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR",
MessageBoxButtons.OK,
MessageBoxIcon.Error)

        End If


    End Function
    '****************************************************************
    '   c00_end.fun
    '   [ Function Name  ] func_c00_end
    '   [ Function No    ] C00
    '   [ Function       ] ENDコマンドの終端ステップ：PC “-”を発信する。
    '   [ Input value    ] None
    '   [ Output value   ] None
    '   [ Call Function  ] None
    '   [ Trans Function ] Send
    '   [ Used Variable  ] None
    '   [ Date           ]  '93/ 2/10
    '****************************************************************
    Public Function func_c00_end() As Boolean
        Dim result As Boolean
        Dim cmd1 As Boolean
        Dim gu_pc_cmd As String     'PC側送信コマンド格納バッファ
        Dim gu_str As String            'Searching Received Data.
        Dim rcvcmd As String        'for Sending to FA side Dim cmdsend As String / Receiving from PC side.

        Dim frsobj As String
        Dim endobj As String
        Dim frsdet As String
        Dim frs_dir As String
        Dim end_dir As String
        Dim frsmsg1 As String
        Dim frs_dir1 As String

        Dim ret2 As DialogResult

        frsobj = "["
        endobj = "]"
        frsdet = "<"
        frs_dir = "[C]"
        frsmsg1 = "%"
        frs_dir1 = "[D]"

        result = False
        rcvcmd = ""
        ' '-' is sent only when DBG_FFG is nonzero; otherwise the method just waits for the unit's
        ' reply.
        gu_pc_cmd = "-"
        If (DBG_FFG = 0) Then
        Else
            If (Send(1, gu_pc_cmd) = 0) Then
                Call Remote.Reset_ESC()
                GoTo com_tout_err
            End If
        End If

        ' Same wait as in func_c00_dir, restarted by each chunk, starting from an empty buffer and
        ' ending on ']', '%' or time_out.
        over_min = Time_Out_Set_Fun - 1 'タイムアウト計算用初期化
        Remote.Timer1.Interval = 60000 ' 1分設定
        time_out = False
        Remote.Timer1.Enabled = True 'タイムオーバーチェック開始
        gu_str = ""
        Do
            System.Windows.Forms.Application.DoEvents()
            If ((InStr(gu_str, endobj) <> 0) Or (InStr(gu_str, frsmsg1) <> 0) Or (time_out = True)) Then
                Remote.Timer1.Enabled = False
                Exit Do
            End If

            If (Receive(1, 1, rcvcmd) = True) Then
                Remote.Timer1.Enabled = False
                gu_str = gu_str + rcvcmd
                over_min = Time_Out_Set_Fun - 1 'タイムアウト計算用初期化
                Remote.Timer1.Interval = 60000 ' 1分設定
                time_out = False
                Remote.Timer1.Enabled = True 'タイムオーバーチェック開始
            End If
        Loop 'データ連続受信

        Remote.Timer1.Enabled = False
        ' '@' follows the same rule as in func_c00_dir, but the send result is not checked here.
        If ((InStr(gu_str, frs_dir) <> 0) Or (InStr(gu_str, frsmsg1) <> 0) Or (InStr(gu_str, frs_dir1) <> 0)) Then
            Dim ret1222 As Boolean
            ret1222 = True
            If (DBG_FFG = 0) Then
            Else
                cmd1 = Send(1, "@")
            End If
        End If



        If (InStr(gu_str, frs_dir1) <> 0) Then Dummy_Cmd_Flag = True
        ' On timeout execution falls through to com_tout_err and the method returns False.
        If (time_out = True) Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        Else
            ' タイムアウトチェック ----------------------------


            If InStr(gu_str, frsmsg1) <> 0 Then

                If (command_mode > 0) Then
                    command_err = Left(gu_str, InStr(gu_str, frsmsg1) - 1)
                Else
                    'Execute Beep sound and Display a window filled "yim message" in msgbox automatically.
                    Beep()
                    ret2 = MessageBox.Show(Left(gu_str, InStr(gu_str, frsmsg1) - 1), "NETIMPRESS ERR",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Error)
                End If
                Call Remote.Reset_ESC()
                Exit Function
            Else

                func_c00_end = True

                Exit Function

            End If
        End If

com_tout_err:
        If (tout_err_msg = "") Then tout_err_msg = "111:NETIMPRESS Time Out 01"
        If (command_mode > 0) Then
            command_err = tout_err_msg
        Else
            ret2 = MessageBox.Show(tout_err_msg, "NETIMPRESS ERROR",
             MessageBoxButtons.OK,
             MessageBoxIcon.Error)
        End If

    End Function
    '****************************************************************
    '   c70.fun
    '   [ Function Name  ] func_c70_area
    '   [ Function No    ] C70
    '   [ Function       ] メモリーエリアを読み出すため、ユニバーサルコマンドの初期化ステップ：会話を始める。
    '   [ Input value    ] None     
    '   [ Output value   ] 初期値（ＯＫを返す）
    '   [ Call Function  ] None
    '   [ Trans Function ] Send
    '   [ Used Variable  ] None
    '   [ Date           ]  '93/ 3/23
    '****************************************************************
    Public Function func_c70_area() As Boolean
        Dim cmd As Short
        Dim cmd2send As String                  'PC側送信コマンド格納バッファ
        Dim gu_bu_cmd As String                     'FA側送信コマンド格納バッファ
        Dim cmd1 As Boolean
        Dim ret2 As DialogResult
        Dim return_data_str As String
        Dim buffer1 As String

        Dim com_msg1 As String

        Dim frsobj As String
        Dim endobj As String
        Dim frsdet As String
        Dim frs_dir As String
        Dim end_dir As String
        Dim frsmsg1 As String
        Dim frs_openmode As String
        Dim frs_dir1 As String

        frsobj = "<"
        frs_dir = "[C]"
        frsmsg1 = "%"
        frs_dir1 = "[D]"

        ' Preset to False so every exit other than the final Return fails.
        func_c70_area = False
        return_data_str = ""
        On Error GoTo com_tout_err
        If (Remote.Reset_ESC() = 0) Then
            Exit Function
        Else
            ' Same two-line framing as func_c00_start, with 'UC70' as the command.
            com_msg1 = "UC70" & Chr(Keys.Return) & "U" & Chr(Keys.Return)
            'Send Command first as before 
            If (Remote.Command_Send2A(com_msg1) = 1) Then
                Call Remote.Reset_ESC()
                Exit Function
            End If
        End If

        over_min = Time_Out_Set_Fun - 1 'タイムアウト計算用初期化
        Remote.Timer1.Interval = 60000 ' 1分設定
        time_out = False
        Remote.Timer1.Enabled = True 'タイムオーバーチェック開始


        ' Text already waiting in cmdsend2rcvdata becomes the start of the reply, and the shared
        ' variable is cleared so it is used only once.
        If (cmdsend2rcvdata <> "") Then
            buffer1 = cmdsend2rcvdata
            cmdsend2rcvdata = ""
        Else
            buffer1 = ""
        End If

        ' Unlike the c00 loops, this one ends on '[C]', '[D]', '%' or time_out, not on ']'.
        Do

            System.Windows.Forms.Application.DoEvents()
            If ((InStr(buffer1, frs_dir) <> 0) Or
                    (InStr(buffer1, frsmsg1) <> 0) Or
                    (time_out = True) Or
                    InStr(buffer1, frs_dir1) <> 0) Then
                Remote.Timer1.Enabled = False
                Exit Do
            End If

            If (Receive(1, 1, return_data_str) = True) Then
                Remote.Timer1.Enabled = False
                buffer1 = buffer1 + return_data_str
                If (buffer1 <> "") Then
                End If
                over_min = Time_Out_Set_Fun - 1 'タイムアウト計算用初期化
                Remote.Timer1.Interval = 60000 ' 1分設定
                time_out = False
                Remote.Timer1.Enabled = True 'タイムオーバーチェック開始
            End If

        Loop 'データ連続受信

        Remote.Timer1.Enabled = False
        ' When DBG_FFG is nonzero, '@' is sent and 'send @' is appended to Remote.logwindow,
        ' whether or not the send succeeded.
        If ((InStr(buffer1, frs_dir) <> 0) Or (InStr(buffer1, frsmsg1) <> 0) Or (InStr(buffer1, frs_dir1) <> 0)) Then
            Dim sendflg As Boolean
            sendflg = True
            If (DBG_FFG = 0) Then
            Else
                sendflg = Send(1, "@")
                Remote.logwindow.AppendText(vbCrLf & "send @")
            End If
        End If



        If (InStr(buffer1, frs_dir1) <> 0) Then Dummy_Cmd_Flag = True
        ' On timeout execution falls through to com_tout_err and returns False.
        If (time_out = True) Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        Else
            ' タイムアウトチェック ----------------------------


            If InStr(buffer1, frsmsg1) <> 0 Then

                If (command_mode > 0) Then
                    command_err = Left(buffer1, InStr(buffer1, frsmsg1) - 1)
                Else
                    'Execute Beep sound and Display a window filled "yim message" in msgbox automatically.
                    Beep()
                    ret2 = MessageBox.Show(Left(buffer1, InStr(buffer1, frsmsg1) - 1), "NETIMPRESS ERR",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Error)
                End If
                Call Remote.Reset_ESC()
                Exit Function

            Else

                ' Drops the last three characters, e.g. 'AREA 0010[C]' becomes 'AREA 0010' when
                ' the marker ends the buffer.
                func_c70_rmsg = Left(buffer1, Len(buffer1) - 3)
                Return True
            End If
        End If

' Reached through On Error or after a timeout; it reports as the other handlers do.
com_tout_err:
        If (tout_err_msg = "") Then
            tout_err_msg = "111:NETIMPRESS Time Out 01"
        End If
        If (command_mode > 0) Then
            command_err = tout_err_msg
        Else
            ret2 = MessageBox.Show(tout_err_msg,
            "NETIMPRESS ERROR",
            MessageBoxButtons.OK,
            MessageBoxIcon.Error)
        End If


    End Function
End Module

' Reads the writer's current time, or the system clock, and lets the user send a new date and time
' back over the Remote form's link. On load it runs a communication test and decodes the packed
' digit string E_ParaChr.e_system_time. For writer time it then shifts that time by the signed
' offset in E_ParaChr.e_difference_time, and the result selects entries in the combos built by
' Init_Combo. OK pads the choices to two digits and hands them to Set_Time, which resets the link,
' sends a selector line, sends the date text and checks the reply. The shared flags command_mode,
' SystemTime and exchange_flg decide which clock is addressed and whether errors go to message
' boxes or to command_err; the f-prefixed members follow the same path with a seconds field.
Option Strict Off
Option Explicit On
Friend Class formTime
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Set by the load handlers when the form must not stay open; loading only records the outcome,
	''' and the Activated handler performs the Close.
	''' </summary>
	Dim Unload_Flag As Boolean
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Close()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim Li_BL As Integer 
        Dim strYear, strMonth, strDay, strTime, strMinute As String
        Dim blnSet As Boolean
        Dim buff As Boolean
        ' The controls stay disabled for the whole exchange so the choice cannot change or be
        ' submitted twice; they are enabled again only when Set_Time fails, because success closes
        ' the form.
        UseWaitCursor = True
        buff = False
        Call Obj_OnOff(buff)
        strYear = cmbYear.Items(cmbYear.SelectedIndex).ToString
        ' Combo items are stored without leading zeros, so prefixing "00" and keeping the
        ' rightmost two characters pads them, e.g. month 3 becomes "03" while 12 stays "12"; the
        ' year items already have four digits.
        strMonth = Microsoft.VisualBasic.Right("00" & cmbMonth.Items(cmbMonth.SelectedIndex).ToString, 2)
        strDay = Microsoft.VisualBasic.Right("00" & cmbDay.Items(cmbDay.SelectedIndex).ToString, 2)
        strTime = Microsoft.VisualBasic.Right("00" & cmbHour.Items(cmbHour.SelectedIndex).ToString, 2)
        strMinute = Microsoft.VisualBasic.Right("00" & cmbMinute.Items(cmbMinute.SelectedIndex).ToString, 2)
        ' A negative command_mode is what makes Set_Time show its "Writer Time was set." box; it
        ' is put back to 0 afterwards, so other callers of Set_Time do not get that message.
        command_mode = -1
        blnSet = Set_Time(strYear, strMonth, strDay, strTime, strMinute)
        command_mode = 0
        ' On failure Set_Time has already reported the error, and after a send failure it has
        ' already called Close itself.
        If Not blnSet Then
            buff = True
            Call Obj_OnOff(buff)
            UseWaitCursor = False
        Else
            Close()
        End If
		
	End Sub
	
	Sub frmTime_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Short
		Dim blnGettime As Boolean
		Dim intYear, intMonth, intDay, intTime, intMinute As Short
        Dim intSecond As Short
		
		
		' In command file mode nothing is read from the device and the combos stay empty, but the
		' form remains open because Unload_Flag is False.
		If command_mode > 0 Then    'command file mode
            Unload_Flag = False
            Exit Sub
        End If
        UseWaitCursor = True
        ' lblCaution is visible only while the system clock is the target.
        If SystemTime Then
            lblCaution.Visible = True
        Else
            lblCaution.Visible = False
        End If
        ' exchange_flg is raised around the communication test and cleared only when COMM_TEST_GO
        ' returns 1; on any other result it is left True and the form is flagged for closing.
        exchange_flg = True
		i = Remote.COMM_TEST_GO
        If i <> 1 Then
            Unload_Flag = True
            Exit Sub
        End If
        exchange_flg = False
        If SystemTime Then  ' get system time
            ' A decoding failure here does not close the form: the fallback values map to index 0
            ' of every combo, so the user can still pick a time.
            blnGettime = Get_SystemTime(intYear, intMonth, intDay, intTime, intMinute)
            If Not blnGettime Then
                MessageBox.Show("System Time Error!", "System Time", MessageBoxButtons.OK, MessageBoxIcon.Error)
                intYear = 2000
                intMonth = 1
                intDay = 1
                intTime = 0
                intMinute = 0
            End If
        Else
            ' Remote's tab control is switched to index 6 before the writer time is computed.
            Remote.SSTab1.SelectedIndex = 6
            blnGettime = Get_WriterTime(intYear, intMonth, intDay, intTime, intMinute)
            ' Unlike the system-time branch, a failure here gives no defaults and the form is
            ' closed on activation.
            If Not blnGettime Then
                MessageBox.Show("129:Writer Time Error!", "Writer Time", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Unload_Flag = True
                Exit Sub
            End If
        End If
        Call Init_Combo(intYear, intMonth, intDay, intTime, intMinute)
        UseWaitCursor = False
        Unload_Flag = False
	End Sub
	
	
	''' <summary>
	''' Activated fires once the form is shown, and that is where a failed load is acted on; on
	''' later reactivations Unload_Flag stays False after a successful load.
	''' </summary>
	Private Sub frmTime_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		If Unload_Flag Then
			Close()
		End If
	End Sub
	
	''' <summary>
	''' Fills the combos with fixed ranges and selects the given values by offset: year − 2000,
	''' month − 1, day − 1, and hour and minute as they are, e.g. month 12 selects index 11 and hour
	''' 0 selects index 0. Values outside these ranges would throw when assigned to SelectedIndex.
	''' The day list is always 1–31, whatever the month. The ByRef parameters are only read.
	''' </summary>
	Private Sub Init_Combo(ByRef intyear As Short, ByRef intmonth As Short, ByRef intday As Short, ByRef inttime As Short, ByRef intminute As Short)
		Dim i As Short
		
		For i = 2000 To 2099
			cmbYear.Items.Add(Trim(Str(i)))
		Next 
		For i = 1 To 12
			cmbMonth.Items.Add(Trim(Str(i)))
		Next 
		For i = 1 To 31
			cmbDay.Items.Add(Trim(Str(i)))
		Next 
		For i = 0 To 23
			cmbHour.Items.Add(Trim(Str(i)))
		Next 
		For i = 0 To 59
			cmbMinute.Items.Add(Trim(Str(i)))
		Next 
		cmbYear.SelectedIndex = intyear - 2000
		cmbMonth.SelectedIndex = intmonth - 1
		cmbDay.SelectedIndex = intday - 1
		cmbHour.SelectedIndex = inttime
		cmbMinute.SelectedIndex = intminute
	End Sub
	
	''' <summary>
	''' Decodes e_system_time as ten digits YYMMDDhhmm, where the year is 2000 plus YY. The date is
	''' rejected when any of those characters is not a digit, the month is outside 1–12, the day
	''' exceeds that month's length, the hour is 24 or more, or the minute is 60 or more. The ByRef
	''' outputs may already hold partial values when False is returned.
	''' </summary>
	Private Function Get_SystemTime(ByRef intyear As Short, ByRef intmonth As Short, ByRef intday As Short, ByRef inttime As Short, ByRef intminute As Short) As Boolean
		Dim i As Short
		
		' Each character is tested alone, so a sign, a space or a decimal point anywhere in the
		' first ten characters fails the check.
		For i = 0 To 9
            If Not IsNumeric(Mid(E_ParaChr.e_system_time, 1 + i, 1)) Then
                Get_SystemTime = False
                Exit Function
            End If
		Next 
        intyear = 2000 + Val(Mid(E_ParaChr.e_system_time, 1, 2))
        intmonth = Val(Mid(E_ParaChr.e_system_time, 3, 2))
        intday = Val(Mid(E_ParaChr.e_system_time, 5, 2))
        inttime = Val(Mid(E_ParaChr.e_system_time, 7, 2))
        intminute = Val(Mid(E_ParaChr.e_system_time, 9, 2))
        Select Case intmonth
            Case 1, 3, 5, 7, 8, 10, 12
                If intday < 1 Or intday > 31 Then
                    Get_SystemTime = False
                    Exit Function
                End If
            Case 4, 6, 9, 11
                If intday < 1 Or intday > 30 Then
                    Get_SystemTime = False
                    Exit Function
                End If
            Case 2
                ' Because the years run only from 2000 to 2099, divisibility by 4 is an exact
                ' leap-year test here.
                If intyear Mod 4 = 0 Then
                    If intday < 1 Or intday > 29 Then
                        Get_SystemTime = False
                        Exit Function
                    End If
                Else
                    If intday < 1 Or intday > 28 Then
                        Get_SystemTime = False
                        Exit Function
                    End If
                End If
            Case Else
                Get_SystemTime = False
                Exit Function
        End Select
        ' Hour and minute faults share the err_date exit; the day faults above exit directly, with
        ' the same False result.
        If inttime >= 24 Then
            GoTo err_date
        End If
        If intminute >= 60 Then
            GoTo err_date
        End If

        Get_SystemTime = True
        Exit Function
err_date:
        Get_SystemTime = False
	End Function
	
	''' <summary>
	''' Writer time is the system time moved by e_difference_time. That string must start with "80",
	''' which adds the offset, or "00", which subtracts it, and then hold four digits hhmm. Carries
	''' and borrows pass from minute to hour to day to month, and to the year at December and
	''' January, one step at each level. It returns False only when the system time or the offset
	''' fails validation.
	''' </summary>
	Friend Function Get_WriterTime(ByRef intyear As Short, ByRef intmonth As Short, ByRef intday As Short, ByRef inttime As Short, ByRef intminute As Short) As Boolean
		Dim ret As Boolean
		Dim i, j, k As Short
		Dim sys_year As Short
		Dim sys_month As Short
		Dim sys_day As Short
		Dim sys_time As Short
		Dim sys_min As Short
        Dim diff_hour, diff_min As Short


        ret = Get_SystemTime(sys_year, sys_month, sys_day, sys_time, sys_min)
        If Not ret Then
            Get_WriterTime = False
            Exit Function
        End If
        ' Any other prefix rejects the offset outright, before its digits are looked at.
        If (Mid(E_ParaChr.e_difference_time, 1, 2) <> "80") And (Mid(E_ParaChr.e_difference_time, 1, 2) <> "00") Then
            Get_WriterTime = False
            Exit Function
        End If
        For i = 0 To 3
            If Not IsNumeric(Mid(E_ParaChr.e_difference_time, 3 + i, 1)) Then
                Get_WriterTime = False
                Exit Function
            End If
        Next
        diff_hour = Val(Mid(E_ParaChr.e_difference_time, 3, 2))
        diff_min = Val(Mid(E_ParaChr.e_difference_time, 5, 2))

        ' Adding, e.g. system 23:50 with offset hhmm 0015: minutes 50+15=65 become 5 and carry the
        ' hour to 24, the hour 24+0 wraps to 0, and the day advances by one.
        If Mid(E_ParaChr.e_difference_time, 1, 2) = "80" Then
            intminute = sys_min + diff_min
            If intminute >= 60 Then
                intminute = intminute - 60
                sys_time = sys_time + 1
            End If
            inttime = sys_time + diff_hour
            If inttime >= 24 Then
                inttime = inttime - 24
                intday = sys_day + 1
            Else
                intday = sys_day
            End If
            ' Day overflow is judged against the length of the system month; only December also
            ' rolls the year forward.
            Select Case sys_month

                Case 1, 3, 5, 7, 8, 10    '31day month

                    If intday > 31 Then
                        intday = intday - 31
                        intmonth = sys_month + 1
                    Else
                        intmonth = sys_month
                    End If
                    intyear = sys_year

                Case 4, 6, 9, 11 '30day month

                    If intday > 30 Then
                        intday = intday - 30
                        intmonth = sys_month + 1
                    Else
                        intmonth = sys_month
                    End If
                    intyear = sys_year

                Case 2  ' must be February

                    ' A leap February holds 29 days, so day 30 becomes March 1.
                    If (sys_year Mod 4) = 0 Then
                        'leap year

                        If intday > 29 Then
                            intday = intday - 29
                            intmonth = 3
                        Else
                            intmonth = 2
                        End If

                    Else
                        If intday > 28 Then
                            intday = intday - 28
                            intmonth = 3
                        Else
                            intmonth = 2
                        End If

                    End If
                    intyear = sys_year

                Case 12

                    ' E.g. a carried day of 32 in December becomes day 1 of January of the
                    ' following year.
                    If intday > 31 Then
                        intday = intday - 31
                        intmonth = 1
                        intyear = sys_year + 1
                    Else
                        intmonth = 12
                        intyear = sys_year

                    End If

            End Select
        Else

            ' Subtracting, e.g. system 00:10 with offset 0030: minutes 10−30=−20 become 40 and
            ' borrow an hour, giving −1, which wraps to 23 and takes the day back by one.
            intminute = sys_min - diff_min
            If intminute < 0 Then
                intminute = intminute + 60
                sys_time = sys_time - 1
            End If
            inttime = sys_time - diff_hour
            If inttime < 0 Then
                inttime = inttime + 24
                intday = sys_day - 1
            Else
                intday = sys_day
            End If
            ' A borrow into the previous month sets the day to that month's last day, so the cases
            ' are grouped by the previous month's length: May borrows into April's 30 days, August
            ' into July's 31, March into February's 28 or 29, and January rolls to December 31 of
            ' the year before.
            Select Case sys_month

                Case 1  ' January
                    If intday < 1 Then
                        intday = 31
                        intmonth = 12
                        intyear = sys_year - 1
                    Else
                        intmonth = 1
                        intyear = sys_year
                    End If

                Case 2, 4, 6, 8, 9, 11
                    If intday < 1 Then
                        intday = 31
                        intmonth = sys_month - 1
                    Else
                        intmonth = sys_month
                    End If
                    intyear = sys_year

                Case 5, 7, 10, 12
                    If intday < 1 Then
                        intday = 30
                        intmonth = sys_month - 1
                    Else
                        intmonth = sys_month
                    End If
                    intyear = sys_year

                Case 3

                    If intday < 1 Then
                        If (sys_year Mod 4) = 0 Then
                            'leap year
                            intday = 29
                        Else
                            intday = 28
                        End If
                        intmonth = 2
                    Else
                        intmonth = 3
                    End If
                    intyear = sys_year
            End Select
        End If
        Get_WriterTime = True

    End Function
	
	
	''' <summary>
	''' Sends the chosen time. The link is first reset through Reset_ESC, then a selector line goes
	''' out ("UCA1" when SystemTime is set, "UCA2" otherwise, followed by "U", each ending in CR),
	''' and then the text "YYYY/MM/DD hh:mm:00". Every failure is routed by command_mode: a positive
	''' value stores the text in command_err, and otherwise a message box is shown. The seconds are
	''' always sent as "00", and the callers must pass parts already padded to two digits.
	''' </summary>
	Function Set_Time(ByRef stryear As String, ByRef strmonth As String, ByRef strday As String, ByRef strtime As String, ByRef strminute As String) As Boolean
		' Any runtime error in the steps below jumps to err_set, which reports "127:Time Set
		' Error" and returns False.
		On Error GoTo err_set
		Dim a, ans As String
		Dim BL_ONOFF As Boolean
		Dim result As Short
        Dim transdata As String
        Dim datestr, timestr As String
        Dim datetow As String
		
        ' Reset_ESC must return 1; this failure returns without closing the form, whereas the
        ' later send failures close it.
        If Remote.Reset_ESC <> 1 Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MessageBox.Show(tout_err_msg, "Set Time", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End If        'reset (esc)
        If SystemTime Then
            transdata = "UCA1" + Chr(13) + "U" + Chr(13)
        Else
            transdata = "UCA2" + Chr(13) + "U" + Chr(13)
        End If
        ' Command_Send2A signals success with 0; any other value is reported with tout_err_msg.
        result = Remote.Command_Send2A(transdata)   'try to send command
        If result <> 0 Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MessageBox.Show(tout_err_msg, "Set Time", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Call Close()
            Return False
        End If
        datestr = stryear & "/" & strmonth & "/" & strday
        timestr = strtime & ":" & strminute & ":" & "00"
        transdata = datestr & " " & timestr
        ' An empty reply from Command_Send4 is treated as no answer.
        datetow = Remote.Command_Send4(transdata)
        If datetow = "" Then
            If command_mode > 0 Then
                command_err = tout_err_msg
            Else
                MessageBox.Show(tout_err_msg, "Set Time", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Call Close()
            Return False
        End If
        ' InStr gives the 1-based position of "%", and any nonzero position counts as True here,
        ' so such a reply returns False with no message.
        If InStr(datetow, "%") Then
            Return False
        End If
        ' Only cmdOK_Click sets command_mode negative, so the success box appears only for
        ' interactive OK.
        If command_mode < 0 Then
            MessageBox.Show("Writer Time was set.", " Set Time", MessageBoxButtons.OK)
        End If
        Set_Time = True
        Exit Function
err_set:
        If command_mode > 0 Then
            command_err = "127:Time Set Error"
        Else
            MessageBox.Show("127:Time Set Error", " Set Time", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Set_Time = False

    End Function
	
	''' <summary>
	''' Enables or disables the frmDate and frmTime2 controls and both buttons together; the ByRef
	''' flag is only read.
	''' </summary>
	Sub Obj_OnOff(ByRef blnmode As Boolean)
		frmDate.Enabled = blnmode
		frmTime2.Enabled = blnmode
		cmdOK.Enabled = blnmode
		cmdCancel.Enabled = blnmode
		
	End Sub
	
	''' <summary>
	''' Runs the same sequence as Set_Time, but the seconds come from strsecond instead of a fixed
	''' "00" and the error boxes are titled "fSet Time". No padding is done here, so every part must
	''' already have two digits, e.g. a seconds value of "5" would be sent as-is.
	''' </summary>
	Function fSet_Time(ByRef stryear As String, ByRef strmonth As String, ByRef strday As String, ByRef strtime As String, ByRef strminute As String, ByRef strsecond As String) As Boolean
		On Error GoTo err_set
		Dim a, ans As String
		Dim BL_ONOFF As Boolean
		Dim result As Short
        Dim transdata As String
        Dim datestr, timestr As String
        Dim datetow As String
		
		
		If Remote.Reset_ESC <> 1 Then
			If command_mode > 0 Then
				command_err = tout_err_msg
			Else
                MessageBox.Show(tout_err_msg, "fSet Time", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
			fSet_Time = False
			Exit Function
		End If 'reset (esc)
		If SystemTime Then
            transdata = "UCA1" + Chr(13) + "U" + Chr(13)
        Else
            transdata = "UCA2" + Chr(13) + "U" + Chr(13)
        End If
        result = Remote.Command_Send2A(transdata)
		If result <> 0 Then
			If command_mode > 0 Then
				command_err = tout_err_msg
			Else
                MessageBox.Show(tout_err_msg, "fSet Time", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
			Call Close()
			fSet_Time = False
			Exit Function
		End If
		datestr = stryear & "/" & strmonth & "/" & strday
		' For example, the parts "09", "07" and "05" give the time text "09:07:05".
		timestr = strtime & ":" & strminute & ":" & strsecond
        transdata = datestr & " " & timestr
        datetow = Remote.Command_Send4(transdata)
		If datetow = "" Then
			If command_mode > 0 Then
				command_err = tout_err_msg
			Else
                MessageBox.Show(tout_err_msg, "fSet Time", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
			Call Close()
			fSet_Time = False
			Exit Function
		End If
		If InStr(datetow, "%") Then
			fSet_Time = False
			Exit Function
		End If
        If command_mode < 0 Then
            MessageBox.Show("Writer Time was set.", " Set Time", MessageBoxButtons.OK)
        End If
        fSet_Time = True
        Exit Function
err_set: 
		If command_mode > 0 Then
			command_err = "127:Time Set Error"
		Else
            MessageBox.Show("127:Time Set Error", " Set Time", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End If
		fSet_Time = False
		
	End Function
	
	''' <summary>
	''' Follows the same steps and flag handling as frmTime_Load, using the seconds-aware readers.
	''' It has no Handles clause and does not call Init_Combo, so the decoded values stay in its
	''' local variables.
	''' </summary>
	Sub frmTime_fLoad(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim i As Short
        Dim blntmp As Boolean
        Dim intYear, intMonth, intDay, intTime, intMinute, intSecond As Short
        If command_mode > 0 Then
            Unload_Flag = False
            Exit Sub
        End If
        UseWaitCursor = True
        If SystemTime Then
            lblCaution.Visible = True
        Else
            lblCaution.Visible = False
        End If
        exchange_flg = True
        ' As in frmTime_Load, any result other than 1 leaves exchange_flg True and marks the form
        ' for closing.
        i = Remote.COMM_TEST_GO
        If i <> 1 Then
            Unload_Flag = True
            Exit Sub
        End If
        exchange_flg = False
        If SystemTime Then  ' get system time
            blntmp = fGet_SystemTime(intYear, intMonth, intDay, intTime, intMinute, intSecond)
            If Not blntmp Then
                MessageBox.Show("System Time Error!", "System Time", MessageBoxButtons.OK, MessageBoxIcon.Error)
                intYear = 2000
                intMonth = 1
                intDay = 1
                intTime = 0
                intMinute = 0
            End If
        Else
            Remote.SSTab1.SelectedIndex = 6
            blntmp = fGet_WriterTime(intYear, intMonth, intDay, intTime, intMinute, intSecond)
            If Not blntmp Then
                MessageBox.Show("129:Writer Time Error!", "Writer Time", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Unload_Flag = True
                Exit Sub
            End If
        End If
        UseWaitCursor = False
        Unload_Flag = False
    End Sub
	
	''' <summary>
	''' Decodes e_system_time as twelve digits YYMMDDhhmmss, with the same date checks as
	''' Get_SystemTime and one more: a second of 60 or more fails.
	''' </summary>
	Private Function fGet_SystemTime(ByRef intyear As Short, ByRef intmonth As Short, ByRef intday As Short, ByRef inttime As Short, ByRef intminute As Short, ByRef intsecond As Short) As Boolean
		Dim i As Short
		
		For i = 0 To 11
            If Not IsNumeric(Mid(E_ParaChr.e_system_time, 1 + i, 1)) Then
                fGet_SystemTime = False
                Exit Function
            End If
        Next
        intyear = 2000 + Val(Mid(E_ParaChr.e_system_time, 1, 2))
        intmonth = Val(Mid(E_ParaChr.e_system_time, 3, 2))
        intday = Val(Mid(E_ParaChr.e_system_time, 5, 2))
        inttime = Val(Mid(E_ParaChr.e_system_time, 7, 2))
        intminute = Val(Mid(E_ParaChr.e_system_time, 9, 2))
        intsecond = Val(Mid(E_ParaChr.e_system_time, 11, 2))
        Select Case intmonth
            Case 1, 3, 5, 7, 8, 10, 12
                If intday < 1 Or intday > 31 Then
                    fGet_SystemTime = False
                    Exit Function
                End If
            Case 4, 6, 9, 11
                If intday < 1 Or intday > 30 Then
                    fGet_SystemTime = False
                    Exit Function
                End If
            Case 2
                If intyear Mod 4 = 0 Then
                    If intday < 1 Or intday > 29 Then
                        fGet_SystemTime = False
                        Exit Function
                    End If
                Else
                    If intday < 1 Or intday > 28 Then
                        fGet_SystemTime = False
                        Exit Function
                    End If
                End If
            Case Else
                fGet_SystemTime = False
                Exit Function
        End Select
        If inttime >= 24 Then
            GoTo err_date
        End If
        If intminute >= 60 Then
            GoTo err_date
        End If
        ' Seconds are checked last, so a bad hour or minute is rejected before they are looked at.
        If intsecond >= 60 Then
            GoTo err_date
        End If

        fGet_SystemTime = True
        Exit Function
err_date:
        fGet_SystemTime = False
		
		
	End Function
	
	''' <summary>
	''' Uses the same rules as Get_WriterTime, but the offset also carries seconds in characters 7–8
	''' of e_difference_time. The seconds carry runs first, so it can feed the minute carry, which
	''' can in turn feed the hour and day carries.
	''' </summary>
	Private Function fGet_WriterTime(ByRef intyear As Short, ByRef intmonth As Short, ByRef intday As Short, ByRef inttime As Short, ByRef intminute As Short, ByRef intsecond As Short) As Boolean
		Dim ret As Boolean
		Dim i, j, k As Short
		Dim sys_year As Short
		Dim sys_month As Short
		Dim sys_day As Short
		Dim sys_time As Short
		Dim sys_min As Short
		Dim sys_sec As Short
		Dim diff_hour As Short
		Dim diff_min As Short
		Dim diff_sec As Short
		' The seconds-aware reader is used, so the twelve-digit system time has to be valid as
		' well.
		ret = fGet_SystemTime(sys_year, sys_month, sys_day, sys_time, sys_min, sys_sec)
		If Not ret Then
			fGet_WriterTime = False
			Exit Function
		End If
        If (Mid(E_ParaChr.e_difference_time, 1, 2) <> "80") And (Mid(E_ParaChr.e_difference_time, 1, 2) <> "00") Then
            fGet_WriterTime = False
            Exit Function
        End If
        For i = 0 To 3
            If Not IsNumeric(Mid(E_ParaChr.e_difference_time, 3 + i, 1)) Then
                fGet_WriterTime = False
                Exit Function
            End If
        Next
        diff_hour = Val(Mid(E_ParaChr.e_difference_time, 3, 2))
        diff_min = Val(Mid(E_ParaChr.e_difference_time, 5, 2))
        diff_sec = Val(Mid(E_ParaChr.e_difference_time, 7, 2))
        If Mid(E_ParaChr.e_difference_time, 1, 2) = "80" Then
            ' E.g. 50 s + 20 s = 70 s becomes 10 s and adds one minute to sys_min before the
            ' offset minutes are added.
            intsecond = sys_sec + diff_sec
            If intsecond >= 60 Then
                intsecond = intsecond - 60
                sys_min = sys_min + 1
            End If
            intminute = sys_min + diff_min
            If intminute >= 60 Then
                intminute = intminute - 60
                sys_time = sys_time + 1
            End If
            inttime = sys_time + diff_hour
            If inttime >= 24 Then
                inttime = inttime - 24
                intday = sys_day + 1
            Else
                intday = sys_day
            End If
            ' The day overflow and month rollover match Get_WriterTime exactly.
            Select Case sys_month
                Case 1, 3, 5, 7, 8, 10    '31day month
                    If intday > 31 Then
                        intday = intday - 31
                        intmonth = sys_month + 1
                    Else
                        intmonth = sys_month
                    End If
                    intyear = sys_year
                Case 4, 6, 9, 11 '30day month
                    If intday > 30 Then
                        intday = intday - 30
                        intmonth = sys_month + 1
                    Else
                        intmonth = sys_month
                    End If
                    intyear = sys_year
                Case 2  ' must be February
                    If (sys_year Mod 4) = 0 Then
                        'leap year

                        If intday > 29 Then
                            intday = intday - 29
                            intmonth = 3
                        Else
                            intmonth = 2
                        End If

                    Else
                        If intday > 28 Then
                            intday = intday - 28
                            intmonth = 3
                        Else
                            intmonth = 2
                        End If
                    End If
                    intyear = sys_year
                Case 12
                    If intday > 31 Then
                        intday = intday - 31
                        intmonth = 1
                        intyear = sys_year + 1
                    Else
                        intmonth = 12
                        intyear = sys_year
                    End If
            End Select
        Else
            ' E.g. 5 s − 20 s = −15 s becomes 45 s and borrows one minute, which can in turn
            ' borrow an hour when sys_min was 0.
            intsecond = sys_sec - diff_sec
            If intsecond < 0 Then
                intsecond = intsecond + 60
                sys_min = sys_min - 1
            End If
            intminute = sys_min - diff_min
            If intminute < 0 Then
                intminute = intminute + 60
                sys_time = sys_time - 1
            End If
            inttime = sys_time - diff_hour
            If inttime < 0 Then
                inttime = inttime + 24
                intday = sys_day - 1
            Else
                intday = sys_day
            End If
            ' The borrow into the previous month matches Get_WriterTime: the day becomes that
            ' month's last day, and January moves to December of the prior year.
            Select Case sys_month
                Case 1  ' January
                    If intday < 1 Then
                        intday = 31
                        intmonth = 12
                        intyear = sys_year - 1
                    Else
                        intmonth = 1
                        intyear = sys_year
                    End If
                Case 2, 4, 6, 8, 9, 11
                    If intday < 1 Then
                        intday = 31
                        intmonth = sys_month - 1
                    Else
                        intmonth = sys_month
                    End If
                    intyear = sys_year
                Case 5, 7, 10, 12
                    If intday < 1 Then
                        intday = 30
                        intmonth = sys_month - 1
                    Else
                        intmonth = sys_month
                    End If
                    intyear = sys_year
                Case 3
                    If intday < 1 Then
                        If (sys_year Mod 4) = 0 Then
                            'leap year
                            intday = 29
                        Else
                            intday = 28
                        End If
                        intmonth = 2
                    Else
                        intmonth = 3
                    End If
                    intyear = sys_year
            End Select
        End If
        fGet_WriterTime = True
    End Function
End Class

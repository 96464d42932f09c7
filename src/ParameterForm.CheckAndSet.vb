' Validates the yearly-calendar settings on the form's second tab and copies the monthly-calendar
' settings into a MonthlyCalendarStruct. The check function walks the controls in a fixed order
' and stops at the first problem: it shows a message through PublicFunction.ErrBox, switches
' tabXLCalendar to index 1, focuses the offending control and returns False. Cell addresses are
' turned into row and column numbers by PublicFunction.GetCellId, then projected to the far corner
' of each output block and compared with MINT_MAX_COL and MINT_MAX_ROW. SetMCalendar copies
' control values into the caller's structure, filling each optional output section only when its
' check box is ticked.
Partial Friend Class ParameterForm
	Inherits System.Windows.Forms.Form

#Region "Check"
    ''' <summary>
    ''' Returns True only when every yearly setting passes. lintRowNumber and lintColNumber are
    ''' reused: each output section parses its own first cell into them and then runs its span
    ''' checks, so a section's span checks must stay right after its own GetCellId call.
    ''' </summary>
    Private Function blnCheckYCalendarControl() As Boolean
        Dim lintColNumber As Integer
        Dim lintRowNumber As Integer
        Dim lintTemp As Integer

        ' Assigning False to the function name first means every Exit Function below returns
        ' False; only the final assignment before End Function returns True.
        blnCheckYCalendarControl = False

        ' Only an exactly empty sheet name is rejected; a name of spaces passes because the text
        ' is not trimmed here.
        If txtYSheetName.Text = "" Then
            PublicFunction.ErrBox("Please input sheet name.")
            tabXLCalendar.SelectedIndex = 1
            txtYSheetName.Focus()
            Exit Function
        End If

        Dim blnRtn As Boolean

        blnRtn = False
        ' The address must parse and give a row and column of at least 1. These values set where
        ' the day block starts and feed the day span checks further down.
        If PublicFunction.GetCellId(Trim(txtYFirstCellofDay.Text), lintRowNumber, lintColNumber) Then
            If lintRowNumber > 0 And lintColNumber > 0 Then
                blnRtn = True
            End If
        End If

        If blnRtn = False Then
            PublicFunction.ErrBox("The first cell of day is not valid.")
            tabXLCalendar.SelectedIndex = 1
            txtYFirstCellofDay.Focus()
            Exit Function
        End If

        ' A layout index is required because the span checks below choose their multipliers from
        ' it. An index of -1 matches none of their cases.
        If cboLayoutofMonths.SelectedIndex < 0 Then
            PublicFunction.ErrBox("Please select the layout of months.")
            tabXLCalendar.SelectedIndex = 1
            cboLayoutofMonths.Focus()
            Exit Function
        End If

        ' Layout 0 puts no column offset between months (its column multiplier is 0), so the month
        ' column interval only matters for the other layouts and is only checked for them.
        If cboLayoutofMonths.SelectedIndex <> 0 Then
            blnRtn = False
            If IsNumeric(nudYColIntervalofMonth.Value) Then
                lintTemp = Convert.ToInt32(nudYColIntervalofMonth.Value)
                If lintTemp >= 1 And lintTemp <= 36 Then
                    blnRtn = True
                End If
            End If
            If blnRtn = False Then
                PublicFunction.ErrBox("The col interval of month should be 1 to 36.")
                tabXLCalendar.SelectedIndex = 1
                nudYColIntervalofMonth.Focus()
                Exit Function
            End If
        End If

        ' Layout 5 puts no row offset between months (its row multiplier is 0), so the month row
        ' interval is checked for every other layout.
        If cboLayoutofMonths.SelectedIndex <> 5 Then
            blnRtn = False
            If IsNumeric(nudYRowIntervalofMonth.Value) Then
                lintTemp = Convert.ToInt32(nudYRowIntervalofMonth.Value)
                If lintTemp >= 1 And lintTemp <= 10000 Then
                    blnRtn = True
                End If
            End If
            If blnRtn = False Then
                PublicFunction.ErrBox("The row interval of month should be 1 to 10000.")
                tabXLCalendar.SelectedIndex = 1
                nudYRowIntervalofMonth.Focus()
                Exit Function
            End If
        End If

        ' The day intervals are always checked because every day block spans 6 column steps and 5
        ' row steps, whatever the month layout.
        blnRtn = False
        If IsNumeric(nudYColInterval.Value) Then
            lintTemp = Convert.ToInt32(nudYColInterval.Value)
            If lintTemp >= 1 And lintTemp <= 36 Then
                blnRtn = True
            End If
        End If
        If blnRtn = False Then
            PublicFunction.ErrBox("The col interval of day should be 1 to 36.")
            tabXLCalendar.SelectedIndex = 1
            nudYColInterval.Focus()
            Exit Function
        End If

        blnRtn = False
        If IsNumeric(nudYRowInterval.Value) Then
            lintTemp = Convert.ToInt32(nudYRowInterval.Value)
            If lintTemp >= 1 And lintTemp <= 10000 Then
                blnRtn = True
            End If
        End If
        If blnRtn = False Then
            PublicFunction.ErrBox("The row interval of day should be 1 to 10000.")
            tabXLCalendar.SelectedIndex = 1
            nudYRowInterval.Focus()
            Exit Function
        End If

        ' Finds the rightmost day column. Seven days take the first column plus 6 day intervals,
        ' and the last month sits 0, 1, 2, 3, 5 or 11 month intervals to the right for layouts 0
        ' to 5. Example: first column 2, day interval 1, month interval 8, layout 5 gives 2 + 6 +
        ' 88 = 96.
        Select Case cboLayoutofMonths.SelectedIndex
            Case 0 To 3
                ' For layouts 0 to 3 the column multiplier equals the layout index, so
                ' SelectedIndex is used directly.
                lintTemp = Convert.ToInt32(lintColNumber + 6 * nudYColInterval.Value + nudYColIntervalofMonth.Value * cboLayoutofMonths.SelectedIndex)
            Case 4
                lintTemp = Convert.ToInt32(lintColNumber + 6 * nudYColInterval.Value + nudYColIntervalofMonth.Value * 5)
            Case 5
                lintTemp = Convert.ToInt32(lintColNumber + 6 * nudYColInterval.Value + nudYColIntervalofMonth.Value * 11)
        End Select
        ' On failure the focus goes to the first-cell box, since moving the start cell is one of
        ' the listed remedies.
        If lintTemp > MINT_MAX_COL Then
            PublicFunction.ErrBox("The max col of day is greater than " & MINT_MAX_COL & "," & vbCrLf & _
                    "please change the first cell of day, col interval of day or col interval of month.")
            tabXLCalendar.SelectedIndex = 1
            txtYFirstCellofDay.Focus()
            Exit Function
        End If

        ' Finds the lowest day row. Six week rows take the first row plus 5 day row intervals, and
        ' the last month sits 11, 5, 3, 2, 1 or 0 month intervals down for layouts 0 to 5. With
        ' the column multipliers above, each layout gives (columns + 1) × (rows + 1) = 12 month
        ' blocks, for example 1×12 for layout 0 and 3×4 for layout 2.
        Select Case cboLayoutofMonths.SelectedIndex
            Case 0
                ' Example: first row 3, day row interval 2, month row interval 15, layout 0 gives
                ' 3 + 10 + 165 = 178.
                lintTemp = Convert.ToInt32(lintRowNumber + 5 * nudYRowInterval.Value + nudYRowIntervalofMonth.Value * 11)
            Case 1
                lintTemp = Convert.ToInt32(lintRowNumber + 5 * nudYRowInterval.Value + nudYRowIntervalofMonth.Value * 5)
            Case 2
                lintTemp = Convert.ToInt32(lintRowNumber + 5 * nudYRowInterval.Value + nudYRowIntervalofMonth.Value * 3)
            Case 3
                lintTemp = Convert.ToInt32(lintRowNumber + 5 * nudYRowInterval.Value + nudYRowIntervalofMonth.Value * 2)
            Case 4
                lintTemp = Convert.ToInt32(lintRowNumber + 5 * nudYRowInterval.Value + nudYRowIntervalofMonth.Value)
            Case 5
                lintTemp = Convert.ToInt32(lintRowNumber + 5 * nudYRowInterval.Value)
        End Select
        If lintTemp > MINT_MAX_ROW Then
            PublicFunction.ErrBox("The max row of day is greater than " & MINT_MAX_ROW & "," & vbCrLf & _
                    "please change the first cell of day, row interval of day or row interval of month.")
            tabXLCalendar.SelectedIndex = 1
            txtYFirstCellofDay.Focus()
            Exit Function
        End If

        ' The CheckState enum is converted to Boolean, so any state other than Unchecked,
        ' including Indeterminate, turns this section on.
        If chkYOutWeekday.CheckState Then
            blnRtn = False
            If PublicFunction.GetCellId(Trim(txtYFirstCellofWeekday.Text), lintRowNumber, lintColNumber) Then
                If lintRowNumber > 0 And lintColNumber > 0 Then
                    blnRtn = True
                End If
            End If

            If blnRtn = False Then
                PublicFunction.ErrBox("The first cell of weekday is not valid.")
                tabXLCalendar.SelectedIndex = 1
                txtYFirstCellofWeekday.Focus()
                Exit Function
            End If

            If cboYWeekdayName.SelectedIndex < 0 Then
                PublicFunction.ErrBox("Please select the name of weekdays.")
                tabXLCalendar.SelectedIndex = 1
                cboYWeekdayName.Focus()
                Exit Function
            End If

            ' Weekday names use the same column span as the day block, seven columns per month
            ' repeated across the month columns, but measured from the weekday cell.
            Select Case cboLayoutofMonths.SelectedIndex
                Case 0 To 3
                    lintTemp = Convert.ToInt32(lintColNumber + 6 * nudYColInterval.Value + nudYColIntervalofMonth.Value * cboLayoutofMonths.SelectedIndex)
                Case 4
                    lintTemp = Convert.ToInt32(lintColNumber + 6 * nudYColInterval.Value + nudYColIntervalofMonth.Value * 5)
                Case 5
                    lintTemp = Convert.ToInt32(lintColNumber + 6 * nudYColInterval.Value + nudYColIntervalofMonth.Value * 11)
            End Select
            If lintTemp > MINT_MAX_COL Then
                PublicFunction.ErrBox("The max col of weekday is greater than " & MINT_MAX_COL & "," & vbCrLf & _
                        "please change the first cell of weekday, col interval of day or col interval of month.")
                tabXLCalendar.SelectedIndex = 1
                txtYFirstCellofWeekday.Focus()
                Exit Function
            End If

            ' Weekday names take one row per month, so no day row intervals are added; only the
            ' month row offsets apply. Layout 5 keeps the parsed row unchanged.
            Select Case cboLayoutofMonths.SelectedIndex
                Case 0
                    lintTemp = Convert.ToInt32(lintRowNumber + nudYRowIntervalofMonth.Value * 11)
                Case 1
                    lintTemp = Convert.ToInt32(lintRowNumber + nudYRowIntervalofMonth.Value * 5)
                Case 2
                    lintTemp = Convert.ToInt32(lintRowNumber + nudYRowIntervalofMonth.Value * 3)
                Case 3
                    lintTemp = Convert.ToInt32(lintRowNumber + nudYRowIntervalofMonth.Value * 2)
                Case 4
                    lintTemp = Convert.ToInt32(lintRowNumber + nudYRowIntervalofMonth.Value)
                Case 5
                    lintTemp = lintRowNumber
            End Select
            If lintTemp > MINT_MAX_ROW Then
                PublicFunction.ErrBox("The max row of weekday is greater than " & MINT_MAX_ROW & "," & vbCrLf & _
                        "please change the first cell of weekday or row interval of month.")
                tabXLCalendar.SelectedIndex = 1
                txtYFirstCellofWeekday.Focus()
                Exit Function
            End If
        End If

        ' Week numbers need a valid cell and a selected first-week rule; the span check here
        ' covers only one run of seven columns from that cell.
        If chkYOutWeekNumber.CheckState Then
            blnRtn = False
            If PublicFunction.GetCellId(Trim(txtYFirstCellofWeekNumber.Text), lintRowNumber, lintColNumber) Then
                If lintRowNumber > 0 And lintColNumber > 0 Then
                    blnRtn = True
                End If
            End If

            If blnRtn = False Then
                PublicFunction.ErrBox("The first cell of week number is not valid.")
                tabXLCalendar.SelectedIndex = 1
                txtYFirstCellofWeekNumber.Focus()
                Exit Function
            End If

            If cboYFirstWeekAtLeastDay.SelectedIndex < 0 Then
                PublicFunction.ErrBox("Please select the days that the first week must contains at least.")
                tabXLCalendar.SelectedIndex = 1
                cboYFirstWeekAtLeastDay.Focus()
                Exit Function
            End If
            ' No month column or row offsets are added for week numbers, so only the column reach
            ' of 6 day intervals is compared with MINT_MAX_COL.
            If lintColNumber + 6 * nudYColInterval.Value > MINT_MAX_COL Then
                PublicFunction.ErrBox("The max col of week number is greater than " & MINT_MAX_COL & "," & vbCrLf & _
                        "please change the first cell of week number or col interval of day.")
                tabXLCalendar.SelectedIndex = 1
                txtYFirstCellofWeekNumber.Focus()
                Exit Function
            End If
        End If

        ' Month names take a single cell per month, so their spans add only the month intervals
        ' and no day intervals.
        If chkYOutMonth.CheckState Then
            blnRtn = False
            If PublicFunction.GetCellId(Trim(txtYFirstCellofMonth.Text), lintRowNumber, lintColNumber) Then
                If lintRowNumber > 0 And lintColNumber > 0 Then
                    blnRtn = True
                End If
            End If

            If blnRtn = False Then
                PublicFunction.ErrBox("The first cell of month is not valid.")
                tabXLCalendar.SelectedIndex = 1
                txtYFirstCellofMonth.Focus()
                Exit Function
            End If

            If cboYMonthName.SelectedIndex < 0 Then
                PublicFunction.ErrBox("Please select the name of months.")
                tabXLCalendar.SelectedIndex = 1
                cboYMonthName.Focus()
                Exit Function
            End If

            ' Example: month cell in column 4, month interval 8, layout 3 gives 4 + 24 = 28.
            Select Case cboLayoutofMonths.SelectedIndex
                Case 0 To 3
                    lintTemp = Convert.ToInt32(lintColNumber + nudYColIntervalofMonth.Value * cboLayoutofMonths.SelectedIndex)
                Case 4
                    lintTemp = Convert.ToInt32(lintColNumber + nudYColIntervalofMonth.Value * 5)
                Case 5
                    lintTemp = Convert.ToInt32(lintColNumber + nudYColIntervalofMonth.Value * 11)
            End Select
            If lintTemp > MINT_MAX_COL Then
                PublicFunction.ErrBox("The max col of month is greater than " & MINT_MAX_COL & "," & vbCrLf & _
                        "please change the first cell of month or col interval of month.")
                tabXLCalendar.SelectedIndex = 1
                txtYFirstCellofMonth.Focus()
                Exit Function
            End If

            ' The row offsets for month names are the same as for weekday names: 11, 5, 3, 2, 1 or
            ' 0 month intervals for layouts 0 to 5.
            Select Case cboLayoutofMonths.SelectedIndex
                Case 0
                    lintTemp = Convert.ToInt32(lintRowNumber + nudYRowIntervalofMonth.Value * 11)
                Case 1
                    lintTemp = Convert.ToInt32(lintRowNumber + nudYRowIntervalofMonth.Value * 5)
                Case 2
                    lintTemp = Convert.ToInt32(lintRowNumber + nudYRowIntervalofMonth.Value * 3)
                Case 3
                    lintTemp = Convert.ToInt32(lintRowNumber + nudYRowIntervalofMonth.Value * 2)
                Case 4
                    lintTemp = Convert.ToInt32(lintRowNumber + nudYRowIntervalofMonth.Value)
                Case 5
                    lintTemp = lintRowNumber
            End Select
            If lintTemp > MINT_MAX_ROW Then
                PublicFunction.ErrBox("The max row of month is greater than " & MINT_MAX_ROW & "," & vbCrLf & _
                        "please change the first cell of month or row interval of month.")
                tabXLCalendar.SelectedIndex = 1
                txtYFirstCellofMonth.Focus()
                Exit Function
            End If
        End If

        ' The year output only needs a parseable address with a positive row and column; no span
        ' is computed for it.
        If chkYOutYear.CheckState Then
            blnRtn = False
            If PublicFunction.GetCellId(Trim(txtYFirstCellofYear.Text), lintRowNumber, lintColNumber) Then
                If lintRowNumber > 0 And lintColNumber > 0 Then
                    blnRtn = True
                End If
            End If

            If blnRtn = False Then
                PublicFunction.ErrBox("The cell of the first year is not valid.")
                tabXLCalendar.SelectedIndex = 1
                txtYFirstCellofYear.Focus()
                Exit Function
            End If
        End If

        ' Holidays are placed over the same 7×6 grid as the days, so both spans below repeat the
        ' day block formulas, measured from the holiday cell.
        If chkYOutHoliday.CheckState Then
            blnRtn = False
            If PublicFunction.GetCellId(Trim(txtYFirstCellofHoliday.Text), lintRowNumber, lintColNumber) Then
                If lintRowNumber > 0 And lintColNumber > 0 Then
                    blnRtn = True
                End If
            End If

            If blnRtn = False Then
                PublicFunction.ErrBox("The first cell of holiday is not valid.")
                tabXLCalendar.SelectedIndex = 1
                txtYFirstCellofHoliday.Focus()
                Exit Function
            End If

            ' The column span has the same form as the day block: first column + 6 day intervals +
            ' month intervals × layout multiplier.
            Select Case cboLayoutofMonths.SelectedIndex
                Case 0 To 3
                    lintTemp = Convert.ToInt32(lintColNumber + 6 * nudYColInterval.Value + nudYColIntervalofMonth.Value * cboLayoutofMonths.SelectedIndex)
                Case 4
                    lintTemp = Convert.ToInt32(lintColNumber + 6 * nudYColInterval.Value + nudYColIntervalofMonth.Value * 5)
                Case 5
                    lintTemp = Convert.ToInt32(lintColNumber + 6 * nudYColInterval.Value + nudYColIntervalofMonth.Value * 11)
            End Select
            If lintTemp > MINT_MAX_COL Then
                PublicFunction.ErrBox("The max col of holiday is greater than " & MINT_MAX_COL & "," & vbCrLf & _
                        "please change the first cell of holiday, col interval of day or col interval of month.")
                tabXLCalendar.SelectedIndex = 1
                txtYFirstCellofHoliday.Focus()
                Exit Function
            End If

            ' The row span has the same form as the day block: first row + 5 day row intervals +
            ' month row intervals × layout multiplier.
            Select Case cboLayoutofMonths.SelectedIndex
                Case 0
                    lintTemp = Convert.ToInt32(lintRowNumber + 5 * nudYRowInterval.Value + nudYRowIntervalofMonth.Value * 11)
                Case 1
                    lintTemp = Convert.ToInt32(lintRowNumber + 5 * nudYRowInterval.Value + nudYRowIntervalofMonth.Value * 5)
                Case 2
                    lintTemp = Convert.ToInt32(lintRowNumber + 5 * nudYRowInterval.Value + nudYRowIntervalofMonth.Value * 3)
                Case 3
                    lintTemp = Convert.ToInt32(lintRowNumber + 5 * nudYRowInterval.Value + nudYRowIntervalofMonth.Value * 2)
                Case 4
                    lintTemp = Convert.ToInt32(lintRowNumber + 5 * nudYRowInterval.Value + nudYRowIntervalofMonth.Value)
                Case 5
                    lintTemp = Convert.ToInt32(lintRowNumber + 5 * nudYRowInterval.Value)
            End Select
            If lintTemp > MINT_MAX_ROW Then
                PublicFunction.ErrBox("The max row of holiday is greater than " & MINT_MAX_ROW & "," & vbCrLf & _
                        "please change the first cell of holiday, row interval of day or row interval of month.")
                tabXLCalendar.SelectedIndex = 1
                txtYFirstCellofHoliday.Focus()
                Exit Function
            End If
        End If

        ' Reached only when every enabled section has passed its checks.
        blnCheckYCalendarControl = True
    End Function
#End Region

#Region "Set Parameter to Struct"
    ''' <summary>
    ''' Writes into the caller's structure through ByRef. Fields of sections whose check box is off
    ''' are left as they were, not cleared.
    ''' </summary>
    Private Sub SetMCalendar(ByRef calMCalendar As Define.MonthlyCalendarStruct)
        ' IIf returns Object, and the result is converted back to the Boolean field. Only Checked
        ' counts as on here.
        calMCalendar.Output = IIf(chkMOutCalendar.CheckState = CheckState.Checked, True, False)

        ' When output is off, nothing else is copied, so MParameter keeps its earlier values.
        If calMCalendar.Output = False Then Exit Sub

        calMCalendar.MParameter.SheetName = txtMSheetName.Text
        ' A missing selection (-1) is stored as 0, while other indexes are stored unchanged.
        calMCalendar.MParameter.FirstDayOfWeek = IIf(cboMFirstDayofWeek.SelectedIndex <= 0, 0, cboMFirstDayofWeek.SelectedIndex)
        ' GetCellId writes the row and column straight into the structure fields through its
        ' reference arguments. Its Boolean result is not used here.
        PublicFunction.GetCellId(Trim(txtMFirstCellofDay.Text), calMCalendar.MParameter.FirstRowOfDay, calMCalendar.MParameter.FirstColOfDay)
        calMCalendar.MParameter.ColIntervalOfDay = Convert.ToInt32(nudMColInterval.Value)
        calMCalendar.MParameter.RowIntervalOfDay = Convert.ToInt32(nudMRowInterval.Value)

        ' WeekdayNameIdx takes SelectedIndex as it is, so it holds -1 when no weekday naming is
        ' selected.
        calMCalendar.MParameter.OutWeekday = IIf(chkMOutWeekday.CheckState = CheckState.Checked, True, False)
        If calMCalendar.MParameter.OutWeekday Then
            PublicFunction.GetCellId(Trim(txtMFirstCellofWeekday.Text), calMCalendar.MParameter.FirstRowOfWeekday, calMCalendar.MParameter.FirstColOfWeekday)
            calMCalendar.MParameter.WeekdayNameIdx = cboMWeekdayName.SelectedIndex
        End If

        ' The week-number cell is parsed first. The select below then stores the first-week rule
        ' as a day count, not as the list position.
        calMCalendar.MParameter.OutWeekNumber = IIf(chkMOutWeekNumber.CheckState = CheckState.Checked, True, False)
        If calMCalendar.MParameter.OutWeekNumber Then
            PublicFunction.GetCellId(Trim(txtMFirstCellofWeekNumber.Text), calMCalendar.MParameter.FirstRowOfWeekNumber, calMCalendar.MParameter.FirstColOfWeekNumber)
            ' Maps the list position 0, 1 or 2 to a day count of 1, 4 or 7. No selection falls
            ' back to 1.
            Select Case cboMFirstWeekAtLeastDay.SelectedIndex
                Case 0
                    calMCalendar.MParameter.FirstWeekContainAtLeastDay = 1
                Case 1
                    calMCalendar.MParameter.FirstWeekContainAtLeastDay = 4
                Case 2
                    calMCalendar.MParameter.FirstWeekContainAtLeastDay = 7
                Case Else
                    calMCalendar.MParameter.FirstWeekContainAtLeastDay = 1
            End Select
        End If

        ' MonthNameIdx is copied unchanged, as with the weekday names.
        calMCalendar.MParameter.OutMonth = IIf(chkMOutMonth.CheckState = CheckState.Checked, True, False)
        If calMCalendar.MParameter.OutMonth Then
            PublicFunction.GetCellId(Trim(txtMFirstCellofMonth.Text), calMCalendar.MParameter.FirstRowOfMonth, calMCalendar.MParameter.FirstColOfMonth)
            calMCalendar.MParameter.MonthNameIdx = cboMMonthName.SelectedIndex
        End If

        ' The year output stores only its cell position.
        calMCalendar.MParameter.OutYear = IIf(chkMOutYear.CheckState = CheckState.Checked, True, False)
        If calMCalendar.MParameter.OutYear Then
            PublicFunction.GetCellId(Trim(txtMFirstCellofYear.Text), calMCalendar.MParameter.FirstRowOfYear, calMCalendar.MParameter.FirstColOfYear)
        End If

        ' The holiday section copies its cell, the multi-holiday option and the whole shared
        ' change list from Define.
        calMCalendar.MParameter.OutHoliday = IIf(chkMOutHoliday.CheckState = CheckState.Checked, True, False)
        If calMCalendar.MParameter.OutHoliday Then
            PublicFunction.GetCellId(Trim(txtMFirstCellofHoliday.Text), calMCalendar.MParameter.FirstRowOfHoliday, calMCalendar.MParameter.FirstColOfHoliday)
            ' As with FirstDayOfWeek, no selection (-1) becomes 0.
            calMCalendar.MParameter.MultiHolidays = IIf(cboMMultiHolidays.SelectedIndex <= 0, 0, cboMMultiHolidays.SelectedIndex)

            ' HolidayCnt records how many entries of the three arrays below are filled. The arrays
            ' must hold at least this many elements.
            calMCalendar.MParameter.HolidayCnt = Define.gholChgMHolidayList.Count

            Dim i As Short
            ' When the list is empty, the range 0 To -1 runs no passes and only HolidayCnt (0)
            ' changes. The Short counter limits the loop to 32767 entries, and entry i of the list
            ' fills slot i of HolidayDate, HolidayType and HolidayName.
            For i = 0 To Define.gholChgMHolidayList.Count - 1
                calMCalendar.MParameter.HolidayDate(i) = Define.gholChgMHolidayList.list(i).Expression
                calMCalendar.MParameter.HolidayType(i) = Define.gholChgMHolidayList.list(i).Type
                calMCalendar.MParameter.HolidayName(i) = Define.gholChgMHolidayList.list(i).Name
            Next
        End If

    End Sub

#End Region

End Class

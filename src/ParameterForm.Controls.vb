' Copies stored monthly and yearly calendar settings into the form's controls and checks the
' monthly controls before they are used. Each Set routine fills the text boxes, combo boxes and
' spin boxes from a calendar structure. It also rebuilds the shared holiday list for that tab, the
' label showing that list's first name, and calls the output check box handler itself. Cell
' positions go out as text through GetCellAddress, and blnCheckMCalendarControl parses the same
' text boxes back with GetCellId, so both routines must agree on the cell text format. The check
' stops at the first failing control, reports it, shows page 0 of tabXLCalendar and returns False.
Partial Friend Class ParameterForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so this tab page's events can be handled by Handles clauses in the
    ''' class.
    ''' </summary>
    Public WithEvents tabMCalendar As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Every failure in blnCheckMCalendarControl sets this control's SelectedIndex to 0 before
    ''' focusing the bad control, so that page is on screen when focus moves.
    ''' </summary>
    Public WithEvents tabXLCalendar As System.Windows.Forms.TabControl

    '******************************************************************************
    ' Module Level Procudure : Show sample of holiday name.
    '
    '                          called by : SetMCalendarControl
    '                                       cmdMAdd_Click
    '                                       cmdMEdit_Click
    '                                       cmdMDelete_Click
    ' Date      : 31-Aug-06
    '*****************************************************************************
    Private Sub ShowMHolidaySample()
        '** for monthly calendar
        If gholChgMHolidayList.Count > 0 Then
            ' Only the first entry's Name is shown, and list(0) is read only when Count is above
            ' zero, so an empty list is never indexed.
            lblMHolidaySample.Text = gholChgMHolidayList.list(0).Name
        Else
            ' Clearing the label keeps a stale name from staying on screen after the list becomes
            ' empty, for example after the last holiday is deleted.
            lblMHolidaySample.Text = ""
        End If
    End Sub

    '******************************************************************************
    ' Module Level Procudure : Show sample of holiday name.
    '
    '                          called by : SetYCalendarControl
    '                                       cmdYAdd_Click
    '                                       cmdYEdit_Click
    '                                       cmdYDelete_Click
    ' Date      : 31-Aug-06
    '*****************************************************************************
    Private Sub ShowYHolidaySample()
        '** for yearly calendar
        If gholChgYHolidayList.Count > 0 Then
            ' Same rule as the monthly sample, but it reads the yearly holiday list shared with
            ' the yearly tab's add, edit and delete handlers.
            lblYHolidaySample.Text = gholChgYHolidayList.list(0).Name
        Else
            ' An empty yearly list shows no sample name.
            lblYHolidaySample.Text = ""
        End If
    End Sub

    '******************************************************************************
    ' Module Level Procudure : Setting monthly calendar parameters to the control
    '                          of form
    ' Caller    : frmMain Module
    ' Date      : 31-Aug-06
    '*****************************************************************************
    Private Sub SetMCalendarControl(ByRef calMCalendar As Define.MonthlyCalendarStruct)
        Dim i As Short
        Dim j As Short
        Dim strWeekdayName As String
        Dim strMonthName As String
        ' idx receives the Integer result of FindStringExact narrowed to Short; -1 means no item
        ' matched.
        Dim idx As Short

        '*****************************************************
        '** For Sheet Name
        '*****************************************************
        txtMSheetName.Text = calMCalendar.MParameter.SheetName

        '*****************************************************
        '** For Parameters of day
        '*****************************************************
        cboMFirstDayofWeek.SelectedIndex = calMCalendar.MParameter.FirstDayOfWeek

        ' The stored row and column become display text here, and the validation routine reads
        ' this same text box back through GetCellId.
        txtMFirstCellofDay.Text = GetCellAddress(calMCalendar.MParameter.FirstRowOfDay, calMCalendar.MParameter.FirstColOfDay)

        ' NumericUpDown.Value raises ArgumentOutOfRangeException for a value outside the control's
        ' Minimum to Maximum, so the stored interval must fit that range.
        nudMColInterval.Value = calMCalendar.MParameter.ColIntervalOfDay
        nudMRowInterval.Value = calMCalendar.MParameter.RowIntervalOfDay

        '*****************************************************
        '** For Parameters of Weekday
        '*****************************************************
        chkMOutWeekday.CheckState = IIf(calMCalendar.MParameter.OutWeekday, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

        ' The weekday cell is shown whether or not weekday output is on, so unchecking and
        ' rechecking the box keeps the position.
        txtMFirstCellofWeekday.Text = GetCellAddress(calMCalendar.MParameter.FirstRowOfWeekday, calMCalendar.MParameter.FirstColOfWeekday)

        ' The combo items are whole name sets, so the stored set at WeekdayNameIdx is rebuilt as
        ' one string: column 0 first, then ", " and each further name. Seven names such as A to G
        ' give "A, B, C, D, E, F, G".
        strWeekdayName = gstrWeekdayName(calMCalendar.MParameter.WeekdayNameIdx, 0)
        ' Starting at 1 avoids a leading separator, because column 0 was already placed before the
        ' loop; the loop ends at 6 for seven weekdays.
        For j = 1 To 6
            strWeekdayName = strWeekdayName & ", " & gstrWeekdayName(calMCalendar.MParameter.WeekdayNameIdx, j)
        Next j

        ' FindStringExact ignores case but needs the whole text to match, including every ", "
        ' separator.
        idx = cboMWeekdayName.FindStringExact(strWeekdayName)
        If idx >= 0 Then
            ' A match selects the combo item whose text equals the stored name set.
            cboMWeekdayName.SelectedIndex = idx
        Else
            ' If the rebuilt text is in no item, the first name set is selected instead of leaving
            ' the combo blank.
            cboMWeekdayName.SelectedIndex = 0
        End If

        '*****************************************************
        '** For Parameters of week number
        '*****************************************************
        chkMOutWeekNumber.CheckState = IIf(calMCalendar.MParameter.OutWeekNumber, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

        ' The week number cell is loaded even when week number output is off.
        txtMFirstCellofWeekNumber.Text = GetCellAddress(calMCalendar.MParameter.FirstRowOfWeekNumber, calMCalendar.MParameter.FirstColOfWeekNumber)

        ' The stored value is the number of days the first week must hold. Only 1, 4 and 7 have
        ' combo items, at indexes 0, 1 and 2; for example 4 selects index 1.
        Select Case calMCalendar.MParameter.FirstWeekContainAtLeastDay
            Case 1
                cboMFirstWeekAtLeastDay.SelectedIndex = 0
            Case 4
                cboMFirstWeekAtLeastDay.SelectedIndex = 1
            Case 7
                cboMFirstWeekAtLeastDay.SelectedIndex = 2
            Case Else
                ' Any other stored value shows as index 0, the same as 1.
                cboMFirstWeekAtLeastDay.SelectedIndex = 0
        End Select

        '*****************************************************
        '** For Parameters of month
        '*****************************************************
        chkMOutMonth.CheckState = IIf(calMCalendar.MParameter.OutMonth, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

        ' The month cell is loaded like the other first cells, through GetCellAddress.
        txtMFirstCellofMonth.Text = GetCellAddress(calMCalendar.MParameter.FirstRowOfMonth, calMCalendar.MParameter.FirstColOfMonth)

        ' The month name set is rebuilt the same way as the weekday set, but from twelve columns
        ' of gstrMonthName.
        strMonthName = gstrMonthName(calMCalendar.MParameter.MonthNameIdx, 0)
        ' Columns 1 to 11 follow the one already placed, giving twelve names joined by ", ".
        For j = 1 To 11
            strMonthName = strMonthName & ", " & gstrMonthName(calMCalendar.MParameter.MonthNameIdx, j)
        Next j

        ' This needs the same exact, case-insensitive match as the weekday combo.
        idx = cboMMonthName.FindStringExact(strMonthName)
        If idx >= 0 Then
            cboMMonthName.SelectedIndex = idx
        Else
            ' An unmatched month name set falls back to the first item.
            cboMMonthName.SelectedIndex = 0
        End If
        '*****************************************************
        '** For Parameters of year
        '*****************************************************
        chkMOutYear.CheckState = IIf(calMCalendar.MParameter.OutYear, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

        ' Only one year cell is loaded on the monthly tab; the yearly tab also has a second year
        ' cell.
        txtMFirstCellofYear.Text = GetCellAddress(calMCalendar.MParameter.FirstRowOfYear, calMCalendar.MParameter.FirstColOfYear)

        '*****************************************************
        '** For Parameters of holiday
        '*****************************************************
        chkMOutHoliday.CheckState = IIf(calMCalendar.MParameter.OutHoliday, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

        ' The holiday cell is loaded regardless of whether holiday output is checked.
        txtMFirstCellofHoliday.Text = GetCellAddress(calMCalendar.MParameter.FirstRowOfHoliday, calMCalendar.MParameter.FirstColOfHoliday)

        ' MultiHolidays is stored as the combo index itself, with no mapping table, unlike the
        ' first week setting.
        cboMMultiHolidays.SelectedIndex = calMCalendar.MParameter.MultiHolidays

        ' Count is set before the copy. Entries at HolidayCnt and above are not touched, and Count
        ' is what marks them unused; a HolidayCnt of 0 skips the loop and leaves an empty list.
        gholChgMHolidayList.Count = calMCalendar.MParameter.HolidayCnt
        ' The structure keeps holidays as three parallel arrays. Entry i of HolidayDate,
        ' HolidayType and HolidayName goes into list entry i, so the list must already have at
        ' least HolidayCnt slots.
        For i = 0 To calMCalendar.MParameter.HolidayCnt - 1
            ' The stored date value goes into Expression, so the list entry keeps whatever form
            ' the structure holds.
            gholChgMHolidayList.list(i).Expression = calMCalendar.MParameter.HolidayDate(i)
            gholChgMHolidayList.list(i).Type = calMCalendar.MParameter.HolidayType(i)
            gholChgMHolidayList.list(i).Name = calMCalendar.MParameter.HolidayName(i)
        Next

        ' This must come after the copy, or the label would show the first name from the list as
        ' it was before loading.
        Call ShowMHolidaySample()

        '*****************************************************
        '** For output calendar
        '*****************************************************
        chkMOutCalendar.CheckState = IIf(calMCalendar.Output, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

        ' CheckedChanged fires only when the state really changes. Calling the handler directly
        ' makes its effect on the form match the loaded value even when the box already had that
        ' state.
        Call chkMOutCalendar_CheckedChanged(chkMOutCalendar, New System.EventArgs())

    End Sub

    '******************************************************************************
    ' Module Level Procudure : Setting yearly calendar parameters to the control
    '                          of form
    ' Caller    : frmMain Module
    ' Date      : 31-Aug-06
    '*****************************************************************************
    Private Sub SetYCalendarControl(ByRef calYCalendar As Define.YearlyCalendarStruct)
        Dim i As Short
        Dim j As Short
        Dim strWeekdayName As String
        Dim strMonthName As String
        ' idx holds FindStringExact results for both name combos, with -1 when nothing matches.
        Dim idx As Short

        '*****************************************************
        '** For Sheet Name
        '*****************************************************
        txtYSheetName.Text = calYCalendar.MParameter.SheetName

        '*****************************************************
        '** For Parameters of day
        '*****************************************************
        cboYFirstDayofWeek.SelectedIndex = calYCalendar.MParameter.FirstDayOfWeek

        ' The day grid fields come from MParameter, the same part of the structure that the
        ' monthly tab uses.
        txtYFirstCellofDay.Text = GetCellAddress(calYCalendar.MParameter.FirstRowOfDay, calYCalendar.MParameter.FirstColOfDay)

        ' Setting Value outside the spin box's range raises an exception, so the stored intervals
        ' must fit the control's limits.
        nudYColInterval.Value = calYCalendar.MParameter.ColIntervalOfDay
        nudYRowInterval.Value = calYCalendar.MParameter.RowIntervalOfDay

        '*****************************************************
        '** For Parameters of month layout
        '*****************************************************
        Select Case calYCalendar.OParameter.MonthLayout
            ' Layouts 1 to 4 map to indexes 0 to 3 by subtracting 1; for example 3 selects index
            ' 2.
            Case 1, 2, 3, 4
                cboLayoutofMonths.SelectedIndex = calYCalendar.OParameter.MonthLayout - 1
            Case 6
                ' A layout of 6 uses item 4; the combo has no items for the values 5 and 7 to 11.
                cboLayoutofMonths.SelectedIndex = 4
            Case 12
                ' A layout of 12 uses item 5. There is no Case Else, so any other value leaves the
                ' combo's current selection in place.
                cboLayoutofMonths.SelectedIndex = 5
        End Select

        ' The month block spacing comes from OParameter, while the day spacing inside each month
        ' comes from MParameter.
        nudYColIntervalofMonth.Value = calYCalendar.OParameter.ColIntervalOfMonth
        nudYRowIntervalofMonth.Value = calYCalendar.OParameter.RowIntervalOfMonth

        '*****************************************************
        '** For Parameters of Weekday
        '*****************************************************
        chkYOutWeekday.CheckState = IIf(calYCalendar.MParameter.OutWeekday, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
        ' The first weekday cell is loaded whether or not weekday output is checked.
        txtYFirstCellofWeekday.Text = GetCellAddress(calYCalendar.MParameter.FirstRowOfWeekday, calYCalendar.MParameter.FirstColOfWeekday)

        ' The stored weekday set is rebuilt as one ", "-joined string so it can be matched against
        ' the combo's item text.
        strWeekdayName = gstrWeekdayName(calYCalendar.MParameter.WeekdayNameIdx, 0)
        For j = 1 To 6
            strWeekdayName = strWeekdayName & ", " & gstrWeekdayName(calYCalendar.MParameter.WeekdayNameIdx, j)
        Next j

        ' The combo shows an item only if its text equals the rebuilt string, ignoring case.
        idx = cboYWeekdayName.FindStringExact(strWeekdayName)
        If idx >= 0 Then
            cboYWeekdayName.SelectedIndex = idx
        Else
            ' With no match, the first weekday name set is shown.
            cboYWeekdayName.SelectedIndex = 0
        End If

        '*****************************************************
        '** For Parameters of week number
        '*****************************************************
        chkYOutWeekNumber.CheckState = IIf(calYCalendar.MParameter.OutWeekNumber, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
        ' The first week number cell is loaded even when that output is off.
        txtYFirstCellofWeekNumber.Text = GetCellAddress(calYCalendar.MParameter.FirstRowOfWeekNumber, calYCalendar.MParameter.FirstColOfWeekNumber)

        ' The stored values 1, 4 and 7 map to indexes 0, 1 and 2; any other value falls to 0.
        Select Case calYCalendar.MParameter.FirstWeekContainAtLeastDay
            Case 1
                cboYFirstWeekAtLeastDay.SelectedIndex = 0
            Case 4
                cboYFirstWeekAtLeastDay.SelectedIndex = 1
            Case 7
                cboYFirstWeekAtLeastDay.SelectedIndex = 2
            Case Else
                cboYFirstWeekAtLeastDay.SelectedIndex = 0
        End Select

        '*****************************************************
        '** For Parameters of month
        '*****************************************************
        chkYOutMonth.CheckState = IIf(calYCalendar.MParameter.OutMonth, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

        ' The first month cell is shown as cell address text.
        txtYFirstCellofMonth.Text = GetCellAddress(calYCalendar.MParameter.FirstRowOfMonth, calYCalendar.MParameter.FirstColOfMonth)

        ' Twelve month names, columns 0 to 11, are joined with ", " to form the combo item text.
        strMonthName = gstrMonthName(calYCalendar.MParameter.MonthNameIdx, 0)
        For j = 1 To 11
            strMonthName = strMonthName & ", " & gstrMonthName(calYCalendar.MParameter.MonthNameIdx, j)
        Next j
        ' The same exact, case-insensitive match is used as on the monthly tab.
        idx = cboYMonthName.FindStringExact(strMonthName)
        If idx >= 0 Then
            cboYMonthName.SelectedIndex = idx
        Else
            ' With no match, the first month name set is shown.
            cboYMonthName.SelectedIndex = 0
        End If
        '*****************************************************
        '** For Parameters of year
        '*****************************************************
        chkYOutYear.CheckState = IIf(calYCalendar.MParameter.OutYear, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

        ' The first year cell comes from the year fields in MParameter.
        txtYFirstCellofYear.Text = GetCellAddress(calYCalendar.MParameter.FirstRowOfYear, calYCalendar.MParameter.FirstColOfYear)

        ' A second year cell exists only on the yearly tab, loaded from SecondRowOfYear and
        ' SecondColOfYear.
        txtYSecondCellofYear.Text = GetCellAddress(calYCalendar.MParameter.SecondRowOfYear, calYCalendar.MParameter.SecondColOfYear)

        '*****************************************************
        '** For Parameters of holiday
        '*****************************************************
        chkYOutHoliday.CheckState = IIf(calYCalendar.MParameter.OutHoliday, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

        ' The holiday cell is loaded regardless of whether holiday output is checked.
        txtYFirstCellofHoliday.Text = GetCellAddress(calYCalendar.MParameter.FirstRowOfHoliday, calYCalendar.MParameter.FirstColOfHoliday)

        ' The stored MultiHolidays value is used directly as the combo index.
        cboYMultiHolidays.SelectedIndex = calYCalendar.MParameter.MultiHolidays

        ' The yearly list gets its own Count; entries past HolidayCnt are not touched, and a
        ' HolidayCnt of 0 empties it.
        gholChgYHolidayList.Count = calYCalendar.MParameter.HolidayCnt
        ' The three parallel holiday arrays are merged by index into the yearly list, which must
        ' have room for HolidayCnt entries.
        For i = 0 To calYCalendar.MParameter.HolidayCnt - 1
            gholChgYHolidayList.list(i).Expression = calYCalendar.MParameter.HolidayDate(i)
            gholChgYHolidayList.list(i).Type = calYCalendar.MParameter.HolidayType(i)
            gholChgYHolidayList.list(i).Name = calYCalendar.MParameter.HolidayName(i)
        Next

        ' As on the monthly tab, the label shows the first holiday just loaded.
        Call ShowYHolidaySample()

        '*****************************************************
        '** For output calendar
        '*****************************************************
        chkYOutCalendar.CheckState = IIf(calYCalendar.Output, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

        ' The handler is called directly because assigning an unchanged CheckState raises no
        ' CheckedChanged event.
        Call chkYOutCalendar_CheckedChanged(chkYOutCalendar, New System.EventArgs())

    End Sub

    ''' <summary>
    ''' The monthly tab is checked in a fixed order: sheet name, day cell and intervals, day grid
    ''' size, then each enabled output. Nothing is written back to a calendar structure. True is
    ''' returned only when every enabled check passes.
    ''' </summary>
    Private Function blnCheckMCalendarControl() As Boolean
        ' intRow and intCol hold the row and column that GetCellId produced, and each later cell
        ' check overwrites them.
        Dim intRow As Integer
        Dim intCol As Integer
        Dim intColInterval As Integer
        Dim intRowInterval As Integer
        Dim blnCheck As Boolean
        Dim strSheetName As String = ""

        ' Setting the result to False first makes every Exit Function below return False.
        blnCheckMCalendarControl = False

        '***************************************************************
        '** Check if Sheet name is set
        '***************************************************************
        If txtMSheetName.Text = "" Then
            ' ErrBox shows the message, then page 0 is selected and focus moves to the empty text
            ' box.
            ErrBox("Please input sheet name.")
            tabXLCalendar.SelectedIndex = 0
            txtMSheetName.Focus()
            Exit Function
        End If

        '***************************************************************
        '** Check if first cell of day is valid
        '***************************************************************
        blnCheck = False
        ' Surrounding spaces are trimmed before parsing. The cell is accepted only if GetCellId
        ' succeeds and both the row and the column are at least 1.
        If GetCellId(Trim(txtMFirstCellofDay.Text), intRow, intCol) Then
            If intRow > 0 And intCol > 0 Then blnCheck = True
        End If

        If Not blnCheck Then
            ErrBox("The first cell of day is not valid.")
            tabXLCalendar.SelectedIndex = 0
            txtMFirstCellofDay.Focus()
            Exit Function
        End If

        '***************************************************************
        '** Check if the col interval of day is valid
        '***************************************************************
        blnCheck = False
        ' Value is a Decimal, so the range test on the next lines is what decides: only 1 to 36
        ' passes.
        If IsNumeric(nudMColInterval.Value) Then
            intColInterval = CInt(nudMColInterval.Value)
            If intColInterval >= 1 And intColInterval <= 36 Then blnCheck = True
        End If

        If Not blnCheck Then
            ErrBox("The col interval of day should be 1 to 36.")
            tabXLCalendar.SelectedIndex = 0
            nudMColInterval.Focus()
            Exit Function
        End If

        '***************************************************************
        '** Check if the row interval of day is valid
        '***************************************************************
        blnCheck = False
        If IsNumeric(nudMRowInterval.Value) Then
            intRowInterval = CInt(nudMRowInterval.Value)
            ' The row interval may be 1 to 10000; a larger value fails the check.
            If intRowInterval >= 1 And intRowInterval <= 10000 Then blnCheck = True
        End If

        If Not blnCheck Then
            ErrBox("The row interval of day should be 1 to 10000.")
            tabXLCalendar.SelectedIndex = 0
            nudMRowInterval.Focus()
            Exit Function
        End If

        '***************************************************************
        '** Check if day is exceeded EXCEL sheet
        '***************************************************************
        If intCol + 6 * nudMColInterval.Value > MINT_MAX_COL Then
            ErrBox("The max col of day is greater than " & MINT_MAX_COL & "," & vbCrLf & _
                  "please change the first cell of day or col interval of day.")
            tabXLCalendar.SelectedIndex = 0
            txtMFirstCellofDay.Focus()
            Exit Function
        End If

        ' Six week rows end at intRow + 5 × interval; for example row 5 with interval 2 ends at
        ' row 15, which must not pass MINT_MAX_ROW.
        If intRow + 5 * nudMRowInterval.Value > MINT_MAX_ROW Then
            ErrBox("The max row of day is greater than " & MINT_MAX_ROW & "," & vbCrLf & _
                  "please change the first cell of day or row interval of day.")
            tabXLCalendar.SelectedIndex = 0
            txtMFirstCellofDay.Focus()
            Exit Function
        End If

        '***************************************************************
        '** Check if weekday is exceeded EXCEL sheet
        '***************************************************************
        If chkMOutWeekday.CheckState Then

            '***************************************************************
            '** Check if the cell of weekday is valid
            '***************************************************************
            blnCheck = False
            ' A CheckState read as a Boolean is False only when Unchecked. From here on intRow and
            ' intCol hold the weekday cell.
            If GetCellId(Trim(txtMFirstCellofWeekday.Text), intRow, intCol) Then
                If intRow > 0 And intCol > 0 Then blnCheck = True
            End If

            If Not blnCheck Then
                ErrBox("The first cell of weekday is not valid.")
                tabXLCalendar.SelectedIndex = 0
                txtMFirstCellofWeekday.Focus()
                Exit Function
            End If
            '***************************************************************
            '** Check if the name of weekday is selected
            '***************************************************************
            If cboMWeekdayName.SelectedIndex < 0 Then
                ' The weekday name combo must have a selection when weekday output is on.
                ErrBox("Please select the name of weekdays.")
                tabXLCalendar.SelectedIndex = 0
                cboMWeekdayName.Focus()
                Exit Function
            End If

            ' Weekdays use the day column interval, so they span the same seven columns as the day
            ' grid. Only the width is tested here, not the rows.
            If intCol + 6 * nudMColInterval.Value > MINT_MAX_COL Then
                ErrBox("The max col of weekday is greater than " & MINT_MAX_COL & "," & vbCrLf & _
                      "please change the first cell of weekday or col interval of day.")
                tabXLCalendar.SelectedIndex = 0
                txtMFirstCellofWeekday.Focus()
                Exit Function
            End If

        End If

        '***************************************************************
        '** Check if week number is exceeded EXCEL sheet
        '***************************************************************
        If chkMOutWeekNumber.CheckState Then
            '***************************************************************
            '** Check if the cell of week number is valid
            '***************************************************************
            blnCheck = False
            ' intRow and intCol are replaced by the week number cell.
            If GetCellId(Trim(txtMFirstCellofWeekNumber.Text), intRow, intCol) Then
                If intRow > 0 And intCol > 0 Then blnCheck = True
            End If

            If Not blnCheck Then
                ErrBox("The first cell of week number is not valid.")
                tabXLCalendar.SelectedIndex = 0
                txtMFirstCellofWeekNumber.Focus()
                Exit Function
            End If

            '***************************************************************
            '** Check the days that the first week must contains at least is selected or not
            '***************************************************************
            If cboMFirstWeekAtLeastDay.SelectedIndex < 0 Then
                ' A first week day count must be selected when week numbers are output.
                ErrBox("Please select the days that the first week must contains at least.")
                tabXLCalendar.SelectedIndex = 0
                cboMFirstWeekAtLeastDay.Focus()
                Exit Function
            End If

            ' The week number width is tested with the day column interval, the same way as the
            ' weekday width.
            If intCol + 6 * nudMColInterval.Value > MINT_MAX_COL Then
                ErrBox("The max col of week number is greater than " & MINT_MAX_COL & "," & vbCrLf & _
                      "please change the first cell of week number or col interval of day.")
                tabXLCalendar.SelectedIndex = 0
                txtMFirstCellofWeekNumber.Focus()
                Exit Function
            End If

        End If

        '***************************************************************
        '** Check if month is exceeded EXCEL sheet
        '***************************************************************
        If chkMOutMonth.CheckState Then
            '***************************************************************
            '** Check if the cell of month is valid
            '***************************************************************
            blnCheck = False
            ' The month output is only checked for a valid cell and a selected name set; its size
            ' is not checked.
            If GetCellId(Trim(txtMFirstCellofMonth.Text), intRow, intCol) Then
                If intRow > 0 And intCol > 0 Then blnCheck = True
            End If

            If Not blnCheck Then
                ErrBox("The first cell of month is not valid.")
                tabXLCalendar.SelectedIndex = 0
                txtMFirstCellofMonth.Focus()
                Exit Function
            End If

            '***************************************************************
            '** Check if the name of month is selected
            '***************************************************************
            If cboMMonthName.SelectedIndex < 0 Then
                ' This runs only when month output is on, so an empty selection is fine otherwise.
                ErrBox("Please select the name of months.")
                tabXLCalendar.SelectedIndex = 0
                cboMMonthName.Focus()
                Exit Function
            End If
        End If

        '***************************************************************
        '** Check if year is exceeded EXCEL sheet
        '***************************************************************
        If chkMOutYear.CheckState Then
            '***************************************************************
            '** Check if the cell of year is valid
            '***************************************************************
            blnCheck = False
            ' For the year, only the cell itself is checked.
            If GetCellId(Trim(txtMFirstCellofYear.Text), intRow, intCol) Then
                If intRow > 0 And intCol > 0 Then blnCheck = True
            End If

            If Not blnCheck Then
                ErrBox("The first cell of year is not valid.")
                tabXLCalendar.SelectedIndex = 0
                txtMFirstCellofYear.Focus()
                Exit Function
            End If
        End If

        '***************************************************************
        '** Check if holiday is exceeded EXCEL sheet
        '***************************************************************
        If chkMOutHoliday.CheckState Then
            '***************************************************************
            '** Check if the cell of holiday is valid
            '***************************************************************
            blnCheck = False
            ' The holiday cell must parse to a row and column of at least 1.
            If GetCellId(Trim(txtMFirstCellofHoliday.Text), intRow, intCol) Then
                If intRow > 0 And intCol > 0 Then blnCheck = True
            End If

            If Not blnCheck Then
                ErrBox("The first cell of holiday is not valid.")
                tabXLCalendar.SelectedIndex = 0
                txtMFirstCellofHoliday.Focus()
                Exit Function
            End If

            '***************************************************************
            '** Check if  col of holiday is exceeded EXCEL sheet
            '***************************************************************
            If intCol + 6 * nudMColInterval.Value > MINT_MAX_COL Then
                ' Holidays use the day column interval over seven columns, the same width as the
                ' day grid.
                ErrBox("The max col of holiday is greater than " & MINT_MAX_COL & "," & vbCrLf & _
                      "please change the first cell of holiday or col interval of day.")
                tabXLCalendar.SelectedIndex = 0
                txtMFirstCellofHoliday.Focus()
                Exit Function
            End If

            '***************************************************************
            '** Check if row of holiday is exceeded EXCEL sheet
            '***************************************************************
            If intRow + 5 * nudMRowInterval.Value > MINT_MAX_ROW Then
                ' The rows are tested like the day grid: six rows ending at intRow + 5 × the day
                ' row interval.
                ErrBox("The max row of holiday is greater than " & MINT_MAX_ROW & "," & vbCrLf & _
                      "please change the first cell of holiday or row interval of day.")
                tabXLCalendar.SelectedIndex = 0
                txtMFirstCellofHoliday.Focus()
                Exit Function
            End If
        End If

        ' This line is reached only when no earlier check exited.
        blnCheckMCalendarControl = True

    End Function
End Class

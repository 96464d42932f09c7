' Event handlers for a modal dialog that edits the monthly and yearly calendar output settings
' held in gcalMCalendar and gcalYCalendar. On load, the combo boxes are filled in a fixed order,
' the existing settings are pushed into the controls, and the MCalendarChanged and
' YCalendarChanged flags are cleared. Checkbox handlers then enable or disable the dependent
' controls, and almost every handler sets the matching flag. OK validates each calendar that is
' switched on, copies the controls back into the global structs, and ORs the flags into the owning
' MainForm. Cancel closes the dialog without writing anything.
Partial Friend Class ParameterForm
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Copies the yearly tab's controls into the struct passed ByRef, normally gcalYCalendar. When
	''' output is off, it returns right after storing Output, so every other field keeps its earlier
	''' value. Likewise, each optional part's position and name fields are only overwritten when
	''' that part's checkbox is on.
	''' </summary>
	Private Sub SetYCalendar(ByRef calYCalendar As YearlyCalendarStruct)
		' Only Checked counts as True here, while the enabling handlers treat any state other than
		' Unchecked as on.
		calYCalendar.Output = IIf(chkYOutCalendar.CheckState = System.Windows.Forms.CheckState.Checked, True, False)
		'Check if to Prcess Yearly Calendar
		If calYCalendar.Output = False Then Exit Sub

		'Assign Parameter Data to gcalYCalendar
		calYCalendar.MParameter.SheetName = txtYSheetName.Text

        ' With no selection, SelectedIndex is -1 and the value becomes 0. Otherwise the index is
        ' stored as is, so selecting the third entry stores 2. The entries are the seven row-0
        ' weekday names added in Load.
        calYCalendar.MParameter.FirstDayOfWeek = IIf(cboYFirstDayofWeek.SelectedIndex <= 0, 0, cboYFirstDayofWeek.SelectedIndex)

		' The cell text is trimmed, then passed to GetCellId along with the row and column fields
		' it fills.
		GetCellId(Trim(txtYFirstCellofDay.Text), calYCalendar.MParameter.FirstRowOfDay, calYCalendar.MParameter.FirstColOfDay)
		calYCalendar.MParameter.ColIntervalOfDay = CInt(nudYColInterval.Value)
		calYCalendar.MParameter.RowIntervalOfDay = CInt(nudYRowInterval.Value)

		calYCalendar.MParameter.OutWeekday = IIf(chkYOutWeekday.CheckState = System.Windows.Forms.CheckState.Checked, True, False)
		If calYCalendar.MParameter.OutWeekday = True Then
			GetCellId(Trim(txtYFirstCellofWeekday.Text), calYCalendar.MParameter.FirstRowOfWeekday, calYCalendar.MParameter.FirstColOfWeekday)
			calYCalendar.MParameter.WeekdayNameIdx = cboYWeekdayName.SelectedIndex
		End If

		calYCalendar.MParameter.OutWeekNumber = IIf(chkYOutWeekNumber.CheckState = System.Windows.Forms.CheckState.Checked, True, False)
		If calYCalendar.MParameter.OutWeekNumber = True Then
			GetCellId(Trim(txtYFirstCellofWeekNumber.Text), calYCalendar.MParameter.FirstRowOfWeekNumber, calYCalendar.MParameter.FirstColOfWeekNumber)

			' Maps the combo's position to a minimum number of days in the first week, matching
			' the items added in Load: 0 gives 1, 1 gives 4, 2 gives 7. Any other index, including
			' -1 for no selection, falls back to 1.
			Select Case cboYFirstWeekAtLeastDay.SelectedIndex
				Case 0
					calYCalendar.MParameter.FirstWeekContainAtLeastDay = 1
				Case 1
					calYCalendar.MParameter.FirstWeekContainAtLeastDay = 4
				Case 2
					calYCalendar.MParameter.FirstWeekContainAtLeastDay = 7
				Case Else
					calYCalendar.MParameter.FirstWeekContainAtLeastDay = 1
			End Select

		End If
		calYCalendar.MParameter.OutMonth = IIf(chkYOutMonth.CheckState = System.Windows.Forms.CheckState.Checked, True, False)
		If calYCalendar.MParameter.OutMonth = True Then
			GetCellId(Trim(txtYFirstCellofMonth.Text), calYCalendar.MParameter.FirstRowOfMonth, calYCalendar.MParameter.FirstColOfMonth)
			calYCalendar.MParameter.MonthNameIdx = cboYMonthName.SelectedIndex
		End If

		calYCalendar.MParameter.OutYear = IIf(chkYOutYear.CheckState = System.Windows.Forms.CheckState.Checked, True, False)
		If calYCalendar.MParameter.OutYear = True Then
			GetCellId(Trim(txtYFirstCellofYear.Text), calYCalendar.MParameter.FirstRowOfYear, calYCalendar.MParameter.FirstColOfYear)
            ' The second year cell is optional in effect. If it yields a row or column of 0 or
            ' less, it copies the first cell. For example, a first cell at row 2, column 3 with a
            ' second row of 0 gives a second cell of row 2, column 3.
            GetCellId(Trim(txtYSecondCellofYear.Text), calYCalendar.MParameter.SecondRowOfYear, calYCalendar.MParameter.SecondColOfYear)
            If calYCalendar.MParameter.SecondRowOfYear <= 0 Or calYCalendar.MParameter.SecondColOfYear <= 0 Then
                calYCalendar.MParameter.SecondRowOfYear = calYCalendar.MParameter.FirstRowOfYear
                calYCalendar.MParameter.SecondColOfYear = calYCalendar.MParameter.FirstColOfYear
            End If
        End If

        calYCalendar.MParameter.OutHoliday = IIf(chkYOutHoliday.CheckState = System.Windows.Forms.CheckState.Checked, True, False)
		If calYCalendar.MParameter.OutHoliday = True Then
			GetCellId(Trim(txtYFirstCellofHoliday.Text), calYCalendar.MParameter.FirstRowOfHoliday, calYCalendar.MParameter.FirstColOfHoliday)
			' -1 (no selection) becomes 0, the first item added in Load ("Overwrite"). Indexes 1
			' and 2 are "Next Row" and "Next Column".
			calYCalendar.MParameter.MultiHolidays = IIf(cboYMultiHolidays.SelectedIndex <= 0, 0, cboYMultiHolidays.SelectedIndex)

			'Save Changed Holiday List
			calYCalendar.MParameter.HolidayCnt = gholChgYHolidayList.Count
			Dim i As Short
			For i = 0 To gholChgYHolidayList.Count - 1
				calYCalendar.MParameter.HolidayDate(i) = gholChgYHolidayList.list(i).Expression
				calYCalendar.MParameter.HolidayType(i) = gholChgYHolidayList.list(i).Type
				calYCalendar.MParameter.HolidayName(i) = gholChgYHolidayList.list(i).Name
			Next i
		End If

		' Converts the layout index to the first number in the combo's label: index 0 ("1 x 12")
		' gives 1, indexes 1 to 3 give 2 to 4, index 4 gives 6, and index 5 gives 12. No selection
		' gives 3. Only the intervals that this layout uses are written; index 0 skips the column
		' interval and index 5 skips the row interval. This matches which spinners
		' cboLayoutofMonths_SelectedIndexChanged enables.
		Select Case cboLayoutofMonths.SelectedIndex
			Case 0
				calYCalendar.OParameter.MonthLayout = cboLayoutofMonths.SelectedIndex + 1
				calYCalendar.OParameter.RowIntervalOfMonth = CInt(nudYRowIntervalofMonth.Value)
			Case 1, 2, 3
				calYCalendar.OParameter.MonthLayout = cboLayoutofMonths.SelectedIndex + 1
				calYCalendar.OParameter.ColIntervalOfMonth = CInt(nudYColIntervalofMonth.Value)
				calYCalendar.OParameter.RowIntervalOfMonth = CInt(nudYRowIntervalofMonth.Value)
			Case 4
				calYCalendar.OParameter.MonthLayout = 6
				calYCalendar.OParameter.ColIntervalOfMonth = CInt(nudYColIntervalofMonth.Value)
				calYCalendar.OParameter.RowIntervalOfMonth = CInt(nudYRowIntervalofMonth.Value)
			Case 5
				calYCalendar.OParameter.MonthLayout = 12
				calYCalendar.OParameter.ColIntervalOfMonth = CInt(nudYColIntervalofMonth.Value)
			Case Else
				calYCalendar.OParameter.MonthLayout = 3
				calYCalendar.OParameter.ColIntervalOfMonth = CInt(nudYColIntervalofMonth.Value)
				calYCalendar.OParameter.RowIntervalOfMonth = CInt(nudYRowIntervalofMonth.Value)
		End Select

	End Sub
	''' <summary>
	''' Enables only the month-interval spinners that the chosen layout uses. A single column of
	''' months (index 0) needs only the row interval, and a single row (index 5) needs only the
	''' column interval. With no selection (-1), the enabled states stay unchanged but the edit flag
	''' is still set.
	''' </summary>
	Private Sub cboLayoutofMonths_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLayoutofMonths.SelectedIndexChanged
		Select Case cboLayoutofMonths.SelectedIndex
			Case 0
				lblYColIntervalofMonth.Enabled = False
				lblYRowIntervalofMonth.Enabled = True
				nudYColIntervalofMonth.Enabled = False
				nudYRowIntervalofMonth.Enabled = True
			Case 1, 2, 3, 4
				lblYColIntervalofMonth.Enabled = True
				lblYRowIntervalofMonth.Enabled = True
				nudYColIntervalofMonth.Enabled = True
				nudYRowIntervalofMonth.Enabled = True
			Case 5
				lblYColIntervalofMonth.Enabled = True
				lblYRowIntervalofMonth.Enabled = False
				nudYColIntervalofMonth.Enabled = True
				nudYRowIntervalofMonth.Enabled = False
		End Select
        YCalendarChanged = True
    End Sub
	''' <summary>
	''' The cached text makes the handler stop when the selection is cleared or the same day is
	''' chosen again. Without it, a repeated event would reset the user's first-week choice.
	''' </summary>
	Private Sub cboMFirstDayofWeek_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMFirstDayofWeek.SelectedIndexChanged
		If cboMFirstDayofWeek.SelectedIndex < 0 Then Exit Sub
		If MFirstDayofWeekStr = cboMFirstDayofWeek.Text Then Exit Sub
		MFirstDayofWeekStr = cboMFirstDayofWeek.Text

		' The second day in the list preselects the second first-week option ("4 days") and every
		' other day preselects the first ("1 day"). Setting that SelectedIndex raises its own
		' handler, which also marks the monthly calendar as edited.
		If cboMFirstDayofWeek.SelectedIndex = 1 Then
			cboMFirstWeekAtLeastDay.SelectedIndex = 1
		Else
			cboMFirstWeekAtLeastDay.SelectedIndex = 0
		End If
        MCalendarChanged = True
    End Sub

	''' <summary>
	''' This handler and the next three only mark the monthly calendar as edited. cmdOK_Click passes
	''' the flag on to MainForm.
	''' </summary>
	Private Sub cboMFirstWeekAtLeastDay_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMFirstWeekAtLeastDay.SelectedIndexChanged
        MCalendarChanged = True
    End Sub

	Private Sub cboMMonthName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMMonthName.SelectedIndexChanged
        MCalendarChanged = True
    End Sub

	Private Sub cboMMultiHolidays_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMMultiHolidays.SelectedIndexChanged
        MCalendarChanged = True
    End Sub

	Private Sub cboMWeekdayName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMWeekdayName.SelectedIndexChanged
        MCalendarChanged = True
    End Sub

	''' <summary>
	''' Yearly counterpart of cboMFirstDayofWeek_SelectedIndexChanged, with its own cached text in
	''' YFirstDayofWeekStr.
	''' </summary>
	Private Sub cboYFirstDayofWeek_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboYFirstDayofWeek.SelectedIndexChanged
		If cboYFirstDayofWeek.SelectedIndex < 0 Then Exit Sub
		If YFirstDayofWeekStr = cboYFirstDayofWeek.Text Then Exit Sub
		YFirstDayofWeekStr = cboYFirstDayofWeek.Text

		If cboYFirstDayofWeek.SelectedIndex = 1 Then
			cboYFirstWeekAtLeastDay.SelectedIndex = 1
		Else
			cboYFirstWeekAtLeastDay.SelectedIndex = 0
		End If

        YCalendarChanged = True
	End Sub

    ''' <summary>
    ''' This handler and the next three only mark the yearly calendar as edited.
    ''' </summary>
    Private Sub cboYFirstWeekAtLeastDay_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboYFirstWeekAtLeastDay.SelectedIndexChanged
        YCalendarChanged = True
    End Sub

    Private Sub cboYMonthName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboYMonthName.SelectedIndexChanged
        YCalendarChanged = True
    End Sub

    Private Sub cboYMultiHolidays_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboYMultiHolidays.SelectedIndexChanged
        YCalendarChanged = True
    End Sub

    Private Sub cboYWeekdayName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboYWeekdayName.SelectedIndexChanged
        YCalendarChanged = True
    End Sub

    ''' <summary>
    ''' Master switch for the monthly tab. Turning it on enables the base controls and hands each
    ''' part over to its own handler. Turning it off disables everything without changing any
    ''' sub-checkbox's state, so switching back on restores the earlier layout.
    ''' </summary>
    Private Sub chkMOutCalendar_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMOutCalendar.CheckedChanged
        MCalendarChanged = True

        ' Indeterminate counts as on here.
        If chkMOutCalendar.CheckState <> System.Windows.Forms.CheckState.Unchecked Then

			lblMSheetName.Enabled = True
			lblMFirstDayofWeek.Enabled = True
			lblMFirstCellofDay.Enabled = True
			lblMColInterval.Enabled = True
			lblMRowInterval.Enabled = True
			txtMSheetName.Enabled = True
			cboMFirstDayofWeek.Enabled = True
			txtMFirstCellofDay.Enabled = True
			nudMColInterval.Enabled = True
			nudMRowInterval.Enabled = True

			chkMOutWeekday.Enabled = True
			' Enabling a checkbox does not raise CheckedChanged, so the handler is called
			' directly. This makes the part's controls follow that checkbox's own state instead of
			' all turning on. Each call sets MCalendarChanged again, which has no further effect.
			chkMOutWeekday_CheckedChanged(chkMOutWeekday, New System.EventArgs())
			chkMOutWeekNumber.Enabled = True
			chkMOutWeekNumber_CheckedChanged(chkMOutWeekNumber, New System.EventArgs())
			chkMOutMonth.Enabled = True
			chkMOutMonth_CheckedChanged(chkMOutMonth, New System.EventArgs())
			chkMOutYear.Enabled = True
			chkMOutYear_CheckedChanged(chkMOutYear, New System.EventArgs())
			chkMOutHoliday.Enabled = True
			chkMOutHoliday_CheckedChanged(chkMOutHoliday, New System.EventArgs())
		Else

			lblMSheetName.Enabled = False
			lblMFirstDayofWeek.Enabled = False
			lblMFirstCellofDay.Enabled = False
			lblMColInterval.Enabled = False
			lblMRowInterval.Enabled = False
			txtMSheetName.Enabled = False
			cboMFirstDayofWeek.Enabled = False
			txtMFirstCellofDay.Enabled = False
			nudMColInterval.Enabled = False
			nudMRowInterval.Enabled = False

			' The dependent controls are disabled directly rather than through the part handlers,
			' because those handlers would re-enable them whenever their checkbox is still ticked.
			chkMOutWeekday.Enabled = False
			lblMFirstCellofWeekday.Enabled = False
			lblMWeekdayName.Enabled = False
			txtMFirstCellofWeekday.Enabled = False
			cboMWeekdayName.Enabled = False

			chkMOutWeekNumber.Enabled = False
			lblMFirstCellofWeekNumber.Enabled = False
			lblMFirstWeekAtLeastDay.Enabled = False
			txtMFirstCellofWeekNumber.Enabled = False
			cboMFirstWeekAtLeastDay.Enabled = False

			chkMOutMonth.Enabled = False
			lblMFirstCellofMonth.Enabled = False
			lblMMonthName.Enabled = False
			txtMFirstCellofMonth.Enabled = False
			cboMMonthName.Enabled = False

			chkMOutYear.Enabled = False
			lblMFirstCellofYear.Enabled = False
			txtMFirstCellofYear.Enabled = False

			chkMOutHoliday.Enabled = False
			lblMFirstCellofHoliday.Enabled = False
			lblMMultiHolidays.Enabled = False
			cboMMultiHolidays.Enabled = False
			lblMHolidaySLabel.Enabled = False
			txtMFirstCellofHoliday.Enabled = False
			cmdMChangeHoliday.Enabled = False
			lblMHolidaySample.Enabled = False
		End If
	End Sub

	''' <summary>
	''' Each holiday control's Enabled follows the checkbox, with Indeterminate treated as on.
	''' </summary>
	Private Sub chkMOutHoliday_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMOutHoliday.CheckedChanged
		lblMFirstCellofHoliday.Enabled = chkMOutHoliday.CheckState <> System.Windows.Forms.CheckState.Unchecked
		txtMFirstCellofHoliday.Enabled = chkMOutHoliday.CheckState <> System.Windows.Forms.CheckState.Unchecked
		lblMMultiHolidays.Enabled = chkMOutHoliday.CheckState <> System.Windows.Forms.CheckState.Unchecked
		cboMMultiHolidays.Enabled = chkMOutHoliday.CheckState <> System.Windows.Forms.CheckState.Unchecked
		lblMHolidaySLabel.Enabled = chkMOutHoliday.CheckState <> System.Windows.Forms.CheckState.Unchecked
		cmdMChangeHoliday.Enabled = chkMOutHoliday.CheckState <> System.Windows.Forms.CheckState.Unchecked
		lblMHolidaySample.Enabled = chkMOutHoliday.CheckState <> System.Windows.Forms.CheckState.Unchecked

		MCalendarChanged = True
	End Sub
	Private Sub chkMOutMonth_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMOutMonth.CheckedChanged
		lblMFirstCellofMonth.Enabled = chkMOutMonth.CheckState <> System.Windows.Forms.CheckState.Unchecked
			lblMMonthName.Enabled = chkMOutMonth.CheckState <> System.Windows.Forms.CheckState.Unchecked
			txtMFirstCellofMonth.Enabled = chkMOutMonth.CheckState <> System.Windows.Forms.CheckState.Unchecked
			cboMMonthName.Enabled = chkMOutMonth.CheckState <> System.Windows.Forms.CheckState.Unchecked

        MCalendarChanged = True
	End Sub
	Private Sub chkMOutWeekday_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMOutWeekday.CheckedChanged
		lblMFirstCellofWeekday.Enabled = chkMOutWeekday.CheckState <> System.Windows.Forms.CheckState.Unchecked
			lblMWeekdayName.Enabled = chkMOutWeekday.CheckState <> System.Windows.Forms.CheckState.Unchecked
			txtMFirstCellofWeekday.Enabled = chkMOutWeekday.CheckState <> System.Windows.Forms.CheckState.Unchecked
			cboMWeekdayName.Enabled = chkMOutWeekday.CheckState <> System.Windows.Forms.CheckState.Unchecked

        MCalendarChanged = True
    End Sub

    Private Sub chkMOutWeekNumber_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMOutWeekNumber.CheckedChanged
		lblMFirstCellofWeekNumber.Enabled = chkMOutWeekNumber.CheckState <> System.Windows.Forms.CheckState.Unchecked
			lblMFirstWeekAtLeastDay.Enabled = chkMOutWeekNumber.CheckState <> System.Windows.Forms.CheckState.Unchecked
			txtMFirstCellofWeekNumber.Enabled = chkMOutWeekNumber.CheckState <> System.Windows.Forms.CheckState.Unchecked
			cboMFirstWeekAtLeastDay.Enabled = chkMOutWeekNumber.CheckState <> System.Windows.Forms.CheckState.Unchecked

        MCalendarChanged = True
    End Sub
	''' <summary>
	''' The monthly year part has only one cell, unlike the yearly tab, which also has a second year
	''' cell.
	''' </summary>
	Private Sub chkMOutYear_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMOutYear.CheckedChanged
		lblMFirstCellofYear.Enabled = chkMOutYear.CheckState <> System.Windows.Forms.CheckState.Unchecked
        txtMFirstCellofYear.Enabled = chkMOutYear.CheckState <> System.Windows.Forms.CheckState.Unchecked

        MCalendarChanged = True
    End Sub

    ''' <summary>
    ''' Master switch for the yearly tab. It follows the monthly pattern but also covers the month
    ''' layout combo and the two month-interval spinners.
    ''' </summary>
    Private Sub chkYOutCalendar_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkYOutCalendar.CheckedChanged
        If chkYOutCalendar.CheckState <> System.Windows.Forms.CheckState.Unchecked Then

			lblYSheetName.Enabled = True
			lblYFirstDayofWeek.Enabled = True
			lblYFirstCellofDay.Enabled = True
			lblYColInterval.Enabled = True
            lblYRowInterval.Enabled = True
            lblLayoutofMonths.Enabled = True
			txtYSheetName.Enabled = True
			cboYFirstDayofWeek.Enabled = True
			txtYFirstCellofDay.Enabled = True
			nudYColInterval.Enabled = True
            nudYRowInterval.Enabled = True

            chkYOutWeekday.Enabled = True
            chkYOutWeekday_CheckedChanged(chkYOutWeekday, New System.EventArgs())
            chkYOutWeekNumber.Enabled = True
            chkYOutWeekNumber_CheckedChanged(chkYOutWeekNumber, New System.EventArgs())
            cboLayoutofMonths.Enabled = True
            ' The combo is enabled before its handler is called, so the handler can choose which
            ' interval spinners to enable for the current layout.
            cboLayoutofMonths_SelectedIndexChanged(cboLayoutofMonths, New System.EventArgs())

            chkYOutMonth.Enabled = True
            chkYOutMonth_CheckedChanged(chkYOutMonth, New System.EventArgs())
            chkYOutYear.Enabled = True
            chkYOutYear_CheckedChanged(chkYOutYear, New System.EventArgs())
            chkYOutHoliday.Enabled = True
            chkYOutHoliday_CheckedChanged(chkYOutHoliday, New System.EventArgs())
        Else

			lblYSheetName.Enabled = False
			lblYFirstDayofWeek.Enabled = False
			lblYFirstCellofDay.Enabled = False
			lblYColInterval.Enabled = False
            lblYRowInterval.Enabled = False
            lblLayoutofMonths.Enabled = False
            ' The interval spinners are disabled here directly because they are normally
            ' controlled by the layout handler.
            lblYColIntervalofMonth.Enabled = False
            lblYRowIntervalofMonth.Enabled = False
            txtYSheetName.Enabled = False
			cboYFirstDayofWeek.Enabled = False
			txtYFirstCellofDay.Enabled = False
			nudYColInterval.Enabled = False
            nudYRowInterval.Enabled = False
            cboLayoutofMonths.Enabled = False
            nudYColIntervalofMonth.Enabled = False
            nudYRowIntervalofMonth.Enabled = False

            chkYOutWeekday.Enabled = False
			lblYFirstCellofWeekday.Enabled = False
			lblYWeekdayName.Enabled = False
			txtYFirstCellofWeekday.Enabled = False
			cboYWeekdayName.Enabled = False

			chkYOutWeekNumber.Enabled = False
            lblYFirstWeekAtLeastDay.Enabled = False
            lblYFirstCellofWeekNumber.Enabled = False
			txtYFirstCellofWeekNumber.Enabled = False
			cboYFirstWeekAtLeastDay.Enabled = False

			chkYOutMonth.Enabled = False
			lblYFirstCellofMonth.Enabled = False
            lblYMonthName.Enabled = False
			txtYFirstCellofMonth.Enabled = False
			cboYMonthName.Enabled = False

			chkYOutYear.Enabled = False
			lblYFirstCellofYear.Enabled = False
			txtYFirstCellofYear.Enabled = False
			lblYSecondCellofYear.Enabled = False
			txtYSecondCellofYear.Enabled = False

			chkYOutHoliday.Enabled = False
            lblYFirstCellofHoliday.Enabled = False
            txtYFirstCellofHoliday.Enabled = False
			lblYMultiHolidays.Enabled = False
			cboYMultiHolidays.Enabled = False
			lblYHolidaySLabel.Enabled = False
			cmdYChangeHoliday.Enabled = False
            lblYHolidaySample.Enabled = False
        End If


        YCalendarChanged = True

    End Sub

    Private Sub chkYOutHoliday_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkYOutHoliday.CheckedChanged
        lblYFirstCellofHoliday.Enabled = chkYOutHoliday.CheckState <> System.Windows.Forms.CheckState.Unchecked
        txtYFirstCellofHoliday.Enabled = chkYOutHoliday.CheckState <> System.Windows.Forms.CheckState.Unchecked
		lblYMultiHolidays.Enabled = chkYOutHoliday.CheckState <> System.Windows.Forms.CheckState.Unchecked
		cboYMultiHolidays.Enabled = chkYOutHoliday.CheckState <> System.Windows.Forms.CheckState.Unchecked
		lblYHolidaySLabel.Enabled = chkYOutHoliday.CheckState <> System.Windows.Forms.CheckState.Unchecked
		cmdYChangeHoliday.Enabled = chkYOutHoliday.CheckState <> System.Windows.Forms.CheckState.Unchecked
        lblYHolidaySample.Enabled = chkYOutHoliday.CheckState <> System.Windows.Forms.CheckState.Unchecked

        YCalendarChanged = True
    End Sub

    Private Sub chkYOutMonth_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkYOutMonth.CheckedChanged
        lblYFirstCellofMonth.Enabled = chkYOutMonth.CheckState <> System.Windows.Forms.CheckState.Unchecked
        lblYMonthName.Enabled = chkYOutMonth.CheckState <> System.Windows.Forms.CheckState.Unchecked
        txtYFirstCellofMonth.Enabled = chkYOutMonth.CheckState <> System.Windows.Forms.CheckState.Unchecked
        cboYMonthName.Enabled = chkYOutMonth.CheckState <> System.Windows.Forms.CheckState.Unchecked

        YCalendarChanged = True
    End Sub

    Private Sub chkYOutWeekday_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkYOutWeekday.CheckedChanged
        lblYFirstCellofWeekday.Enabled = chkYOutWeekday.CheckState <> System.Windows.Forms.CheckState.Unchecked
        lblYWeekdayName.Enabled = chkYOutWeekday.CheckState <> System.Windows.Forms.CheckState.Unchecked
        txtYFirstCellofWeekday.Enabled = chkYOutWeekday.CheckState <> System.Windows.Forms.CheckState.Unchecked
        cboYWeekdayName.Enabled = chkYOutWeekday.CheckState <> System.Windows.Forms.CheckState.Unchecked

        YCalendarChanged = True
    End Sub

    Private Sub chkYOutWeekNumber_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkYOutWeekNumber.CheckedChanged
        lblYFirstCellofWeekNumber.Enabled = chkYOutWeekNumber.CheckState <> System.Windows.Forms.CheckState.Unchecked
        lblYFirstWeekAtLeastDay.Enabled = chkYOutWeekNumber.CheckState <> System.Windows.Forms.CheckState.Unchecked
        txtYFirstCellofWeekNumber.Enabled = chkYOutWeekNumber.CheckState <> System.Windows.Forms.CheckState.Unchecked
        cboYFirstWeekAtLeastDay.Enabled = chkYOutWeekNumber.CheckState <> System.Windows.Forms.CheckState.Unchecked

        YCalendarChanged = True
    End Sub
	''' <summary>
	''' Yearly output has both a first and a second year cell, and both follow this checkbox.
	''' </summary>
	Private Sub chkYOutYear_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkYOutYear.CheckedChanged
		lblYFirstCellofYear.Enabled = chkYOutYear.CheckState <> System.Windows.Forms.CheckState.Unchecked
		txtYFirstCellofYear.Enabled = chkYOutYear.CheckState <> System.Windows.Forms.CheckState.Unchecked
        lblYSecondCellofYear.Enabled = chkYOutYear.CheckState <> System.Windows.Forms.CheckState.Unchecked
        txtYSecondCellofYear.Enabled = chkYOutYear.CheckState <> System.Windows.Forms.CheckState.Unchecked

        YCalendarChanged = True
    End Sub

    ''' <summary>
    ''' Closing here skips SetMCalendar and SetYCalendar, so the global structs and MainForm's flags
    ''' stay as they were.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub

    ''' <summary>
    ''' GINT_CMD_CHGMH marks the monthly button and GINT_CMD_CHGYH the yearly one; the value is set
    ''' before HolidayForm is created. ShowDialog is modal, so the sample is refreshed only after the
    ''' editor closes.
    ''' </summary>
    Private Sub cmdMChangeHoliday_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMChangeHoliday.Click
		Dim frmHoliday As HolidayForm

		gintCmdBtn = GINT_CMD_CHGMH
		frmHoliday = New HolidayForm
		frmHoliday.ShowDialog(Me)

		ShowMHolidaySample()
		' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
		' after the sample has been refreshed.
		frmHoliday.Dispose()
	End Sub

	''' <summary>
	''' Validation runs only for calendars whose output is switched on. A failed check exits with
	''' the dialog still open.
	''' </summary>
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim frmMainForm As MainForm

		'Monthly Calendar Check
		If chkMOutCalendar.CheckState <> System.Windows.Forms.CheckState.Unchecked Then
			' The monthly settings are written and flagged before the yearly check runs. If the
			' yearly check then fails, gcalMCalendar has already changed even though the dialog
			' stays open.
			If blnCheckMCalendarControl() = False Then Exit Sub
		End If

		'Outout Monthly Calendar User Defined Data to gcalMCalendar
		frmMainForm = CType(Me.Owner, MainForm)
		SetMCalendar(gcalMCalendar)
		' OR keeps a change already pending in MainForm. For example, MainForm True and the dialog
		' False stays True, and only True from the dialog can raise the flag.
		frmMainForm.MCalendarChanged = frmMainForm.MCalendarChanged Or MCalendarChanged

		'Yearly Calendar Check
		If chkYOutCalendar.CheckState <> System.Windows.Forms.CheckState.Unchecked Then
			If blnCheckYCalendarControl() = False Then Exit Sub
		End If

		'Outout Yearly Calendar User Defined Data to gcalYCalendar
		SetYCalendar(gcalYCalendar)
        frmMainForm.YCalendarChanged = frmMainForm.YCalendarChanged Or YCalendarChanged

		Me.Close()
	End Sub

    ''' <summary>
    ''' Yearly counterpart of cmdMChangeHoliday_Click: it marks the yearly button, refreshes the
    ''' yearly sample after the modal editor closes, and then disposes the form.
    ''' </summary>
    Private Sub cmdYChangeHoliday_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdYChangeHoliday.Click
		Dim frmHoliday As HolidayForm

		gintCmdBtn = GINT_CMD_CHGYH
		frmHoliday = New HolidayForm
		frmHoliday.ShowDialog(Me)

		ShowYHolidaySample()
		frmHoliday.Dispose()
	End Sub

	''' <summary>
	''' The order in which items are added fixes the index meanings that SetYCalendar and the layout
	''' handler rely on. Reordering any list changes what each SelectedIndex is stored as.
	''' </summary>
	Private Sub frmParameter_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i, Col As Short
		Dim strNameList As String

		' Initialize Layout Combo Box
		cboLayoutofMonths.Items.Add("1 x 12 Months")
		cboLayoutofMonths.Items.Add("2 x 6 Months")
		cboLayoutofMonths.Items.Add("3 x 4 Months")
		cboLayoutofMonths.Items.Add("4 x 3 Months")
        cboLayoutofMonths.Items.Add("6 x 2 Months")
        cboLayoutofMonths.Items.Add("12 x 1 Months")

        ' Initialize WeekName Combo Box
        For i = 0 To gintWeekdayNameCnt - 1
			' Each entry joins the seven names in one row with ", ", so a row A to G becomes "A,
			' B, C, D, E, F, G". gstrWeekdayName needs at least seven columns.
			strNameList = gstrWeekdayName(i, 0)
			For Col = 1 To 6
				strNameList = strNameList & ", " & gstrWeekdayName(i, Col)
			Next Col
			cboMWeekdayName.Items.Add(strNameList)
			cboYWeekdayName.Items.Add(strNameList)
		Next i

		' Initialize MonthName Combo Box
		For i = 0 To gintMonthNameCnt - 1
			' Same joining for month names, using columns 0 to 11, so gstrMonthName needs at least
			' twelve columns.
			strNameList = gstrMonthName(i, 0)
			For Col = 1 To 11
				strNameList = strNameList & ", " & gstrMonthName(i, Col)
			Next Col
			cboMMonthName.Items.Add(strNameList)
			cboYMonthName.Items.Add(strNameList)
		Next i

		' Initialize First Day of Week Combo Box
		For i = 0 To 6
			' Only row 0 of the weekday names is used, so each item's index equals its column.
			' That index is what SetYCalendar stores as FirstDayOfWeek.
			cboMFirstDayofWeek.Items.Add(gstrWeekdayName(0, i))
			cboYFirstDayofWeek.Items.Add(gstrWeekdayName(0, i))
		Next i

		' Initialize First Week Least Days Combo Box
		cboMFirstWeekAtLeastDay.Items.Add("1 day")
		cboMFirstWeekAtLeastDay.Items.Add("4 days")
		cboMFirstWeekAtLeastDay.Items.Add("7 days")
        cboYFirstWeekAtLeastDay.Items.Add("1 day")
        cboYFirstWeekAtLeastDay.Items.Add("4 days")
        cboYFirstWeekAtLeastDay.Items.Add("7 days")

        ' Initialize MultiHolidays Combo Box
        cboMMultiHolidays.Items.Add("Overwrite")
        cboMMultiHolidays.Items.Add("Next Row")
        cboMMultiHolidays.Items.Add("Next Column")

        cboYMultiHolidays.Items.Add("Overwrite")
        cboYMultiHolidays.Items.Add("Next Row")
        cboYMultiHolidays.Items.Add("Next Column")

        ' Set Monthly Calendar Controls
        SetMCalendarControl(gcalMCalendar)

        SetYCalendarControl(gcalYCalendar)

        ' The yearly tab is shown first only when the yearly calendar is the sole output. In every
        ' other case, including both or neither, the monthly tab opens.
        If gcalYCalendar.Output = True And gcalMCalendar.Output = False Then
            tabXLCalendar.SelectedIndex = 1
        Else
            tabXLCalendar.SelectedIndex = 0
        End If

        'Re-Initial MCalendarChanged and YCalendarChanged Status
        MCalendarChanged = False
        YCalendarChanged = False

    End Sub

    ''' <summary>
    ''' Displays the help file on F1: Mono's HelpProvider shows only help strings, never the help
    ''' file. Handled keeps Windows from sending the F1 on to HelpProvider1 as well.
    ''' </summary>
    Private Sub frmParameter_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Me.HelpProvider1.HelpNamespace)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' This handler and the text handlers below fire on every keystroke, so any edit marks the
    ''' monthly calendar as changed even if the text ends up as it was.
    ''' </summary>
    Private Sub txtMFirstCellofDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMFirstCellofDay.TextChanged
        MCalendarChanged = True
    End Sub

    Private Sub txtMFirstCellofWeekday_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMFirstCellofWeekday.TextChanged
        MCalendarChanged = True
    End Sub

    Private Sub txtMFirstCellofWeekNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMFirstCellofWeekNumber.TextChanged
        MCalendarChanged = True
    End Sub

    Private Sub txtMFirstCellofMonth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMFirstCellofMonth.TextChanged
        MCalendarChanged = True
    End Sub

    Private Sub txtMFirstCellofHoliday_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMFirstCellofHoliday.TextChanged
        MCalendarChanged = True
    End Sub

	Private Sub txtMFirstCellofYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMFirstCellofYear.TextChanged
		MCalendarChanged = True
	End Sub

	Private Sub txtMSheetName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMSheetName.TextChanged
		MCalendarChanged = True
	End Sub

End Class

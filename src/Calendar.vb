''' <summary>
''' Fills an Excel calendar template through COM automation and saves the result under a new path.
''' GenerateCalendar starts or reuses the Excel instance held in Application and opens the template
''' with CreateWorkbook. MakeMonthlyCalendar then writes one sheet per month and MakeYearlyCalendar
''' lays every month on one sheet, both through FillOneMonth, before SaveWorkbook writes the file.
''' ProcessHolidayName resolves holidays to sorted dates one year at a time. FillOneMonth consumes
''' them through a forward-only pointer, so the list is rebuilt whenever the fill reaches the end
''' year. Run bounds, name tables and the holiday list are shared globals.
''' </summary>
Friend Class Calendar
    ''' <summary>
    ''' Live Excel instance shared by every method here. StartExcel fills it only when
    ''' IsExcelStarted finds none, IsExcelStarted clears it when the COM object no longer answers,
    ''' and QuitExcel releases it when a run ends.
    ''' </summary>
    Friend Application As Microsoft.Office.Interop.Excel.Application

    ''' <summary>
    ''' Leaves Application empty; Excel is launched later by StartExcel from GenerateCalendar, not
    ''' at construction.
    ''' </summary>
    Public Sub New()
        Application = Nothing
        Try
        Catch ex As Exception
            ErrBox("Failed to start Microsoft Excel Application. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of days in a month, with intMonth taken as 1 to 12.
    ''' </summary>
    Private Function GetMonthDays(ByRef intYear As Int16, ByRef intMonth As Int16) As Int16
        If intMonth = 2 Then
            ' Gregorian leap rule: 2024 gives 29, 1900 gives 28 because it divides by 100 but not
            ' 400, and 2000 gives 29 because it divides by 400.
            GetMonthDays = IIf((intYear Mod 4 = 0 And intYear Mod 100 <> 0) Or intYear Mod 400 = 0, 29, 28)
        Else
            ' gintMonthDays is indexed from zero, so January reads entry 0; February never reaches
            ' the table.
            GetMonthDays = gintMonthDays(intMonth - 1)
        End If
    End Function

    ''' <summary>
    ''' Returns the date on which week one of the given month begins. intFirstDayofWeek uses the
    ''' Weekday scale with Sunday as 1, and intFristWeekAtLeastDays is how many of the month's days
    ''' the first week must hold to count. The start can fall in the previous month. GetWeekNumber
    ''' calls it with month 1 to find where each year's week count starts.
    ''' </summary>
    Private Function GetStartOfMonth(ByRef intYear As Int16, ByRef intMonth As Int16, ByRef intFirstDayofWeek As Int16, ByRef intFristWeekAtLeastDays As Int16) As Date
        Dim dtmFirstOfCurrentMonth As Date
        Dim dtmFirstOfFirstWeek As Date
        Dim intFirstWeekCurrentMonth As Int16
        Dim intFirstDayWeekCurrentMonth As Int16

        ' Out-of-range settings leave the function without assigning a result, so it returns the
        ' default Date value.
        If (intFirstDayofWeek <= 0 Or intFirstDayofWeek > 7 Or intFristWeekAtLeastDays <= 0 Or intFristWeekAtLeastDays > 7) Then
            Exit Function
        End If

        dtmFirstOfCurrentMonth = DateSerial(intYear, intMonth, 1)
        intFirstDayWeekCurrentMonth = Weekday(dtmFirstOfCurrentMonth, FirstDayOfWeek.Sunday)
        ' Number of the month's days in the week containing the 1st. Example: 1 January 2021 is a
        ' Friday (6) and weeks start Monday (2), so (6 + 7 - 2) Mod 7 = 4 days precede it in its
        ' week, leaving 7 - 4 = 3.
        intFirstWeekCurrentMonth = 7 - (intFirstDayWeekCurrentMonth + 7 - intFirstDayofWeek) Mod 7

        ' When enough days fall in that partial week, week one starts in it, stepping back to its
        ' first day; otherwise week one starts at the next week boundary. With the 2021 example
        ' and a minimum of 4, 3 days are too few, so week one starts 4 January; with a minimum of
        ' 3 it would start 28 December 2020.
        If intFirstWeekCurrentMonth >= intFristWeekAtLeastDays Then
            dtmFirstOfFirstWeek = Date.FromOADate(dtmFirstOfCurrentMonth.ToOADate + intFirstWeekCurrentMonth - 7)
        Else
            dtmFirstOfFirstWeek = Date.FromOADate(dtmFirstOfCurrentMonth.ToOADate + intFirstWeekCurrentMonth)
        End If

        GetStartOfMonth = dtmFirstOfFirstWeek
    End Function

    ''' <summary>
    ''' Returns the week number of dtmDate by counting whole weeks from the week-one start that
    ''' GetStartOfMonth gives for that year, the year before, or the year after. Returns 0 when the
    ''' settings are out of range. FillOneMonth passes its zero-based first weekday plus 1 to match
    ''' the Sunday-is-1 scale used here.
    ''' </summary>
    Private Function GetWeekNumber(ByRef dtmDate As Date, ByRef intFirstDayofWeek As Int16, ByRef intFristWeekAtLeastDays As Int16) As Int16
        Dim dtmStartOfYear As Date
        Dim dtmStartOfLastYear As Date
        Dim dtmStartOfNextYear As Date
        Dim intCurrentYear As Int16

        If (intFirstDayofWeek <= 0 Or intFirstDayofWeek > 7 Or intFristWeekAtLeastDays <= 0 Or intFristWeekAtLeastDays > 7) Then
            GetWeekNumber = 0
            Exit Function
        End If

        intCurrentYear = Year(dtmDate)
        ' All three starts are needed because dates near New Year can belong to a neighbouring
        ' year's week. Example with Monday weeks and a minimum of 4: 1 January 2021 lies before
        ' the 2021 start of 4 January. It is therefore counted from the 2020 start of 30 December
        ' 2019, giving 368 \ 7 + 1 = 53.
        dtmStartOfYear = GetStartOfMonth(intCurrentYear, 1, intFirstDayofWeek, intFristWeekAtLeastDays)
        dtmStartOfLastYear = GetStartOfMonth(intCurrentYear - 1, 1, intFirstDayofWeek, intFristWeekAtLeastDays)
        dtmStartOfNextYear = GetStartOfMonth(intCurrentYear + 1, 1, intFirstDayofWeek, intFristWeekAtLeastDays)

        ' Only with a minimum of 4 days are late December dates past next year's start numbered
        ' from that start, giving week 1; with any other minimum they keep counting from the
        ' current year's start.
        If dtmDate >= dtmStartOfNextYear And intFristWeekAtLeastDays = 4 Then
            'Calculate next year week number
            GetWeekNumber = (dtmDate.ToOADate - dtmStartOfNextYear.ToOADate) \ 7 + 1
        ElseIf dtmDate < dtmStartOfYear Then
            'Calculate last year week number. Used for judging cross year
            GetWeekNumber = (dtmDate.ToOADate - dtmStartOfLastYear.ToOADate) \ 7 + 1
        Else
            'Calculate current year week number
            GetWeekNumber = (dtmDate.ToOADate - dtmStartOfYear.ToOADate) \ 7 + 1
        End If
    End Function

    ''' <summary>
    ''' Computes Easter Sunday for a Gregorian year from the golden number, century corrections and
    ''' the epact, returning a date in March or April. Worked example for 2024: century value 21,
    ''' golden number 11, corrections 3 and 1, Sunday value 2517, epact 19. That gives day 44 - 19 =
    ''' 25, then 25 + 7 - ((2517 + 25) Mod 7) = 31, which is 31 March.
    ''' </summary>
    Private Function GetEaster(ByRef intYear As Int16) As Date
        Dim intC, intN, intE As Int16
        Dim intD, intM As Int16
        Dim intDay, intMonth As Int16

        ' intC is the century plus one, and intN is the year's position in the 19-year lunar
        ' cycle, from 1 to 19.
        intC = intYear \ 100 + 1
        intN = intYear Mod 19 + 1
        intM = 3 * intC \ 4 - 12
        intE = (8 * intC + 5) \ 25 - 5
        intD = (5 * intYear) \ 4 - intM - 10
        ' intMonth temporarily holds the epact, 0 to 29; it is reused below for a day count from 1
        ' March.
        intMonth = ((11 * intN) + 20 + intE - intM) Mod 30
        ' Epact 25 when the golden number exceeds 11, and epact 24, are each raised by one before
        ' the full moon day is derived.
        If intMonth = 25 And intN > 11 Then
            intMonth += 1
        End If
        If intMonth = 24 Then
            intMonth += 1
        End If
        ' Day of March of the full moon; values below 21 are moved a lunar month later, so the
        ' result is never before 21 March.
        intDay = 44 - intMonth
        If 21 > intDay Then
            intDay += 30
        End If
        ' Moves forward to the following Sunday, still counted from 1 March; values above 31 spill
        ' into April, so 33 becomes 2 April.
        intMonth = intDay + 7 - ((intD + intDay) Mod 7)
        If intMonth > 31 Then
            GetEaster = DateSerial(intYear, 4, intMonth - 31)
        Else
            GetEaster = DateSerial(intYear, 3, intMonth)
        End If
    End Function

    ''' <summary>
    ''' Finds the row of gstrWeekdayName whose seven entries equal the seven given names in order,
    ''' returning -1 when none matches. The loop does not stop at a match, so if several rows match,
    ''' the last one is returned.
    ''' </summary>
    Friend Function GetWeekdayNameIdx(ByRef sW1 As String, ByRef sW2 As String, ByRef sW3 As String, ByRef sW4 As String, ByRef sW5 As String, ByRef sW6 As String, ByRef sW7 As String) As Int16
        GetWeekdayNameIdx = -1

        For idx As Short = 0 To gintWeekdayNameCnt - 1
            If sW1 = gstrWeekdayName(idx, 0) And sW2 = gstrWeekdayName(idx, 1) And sW3 = gstrWeekdayName(idx, 2) _
            And sW4 = gstrWeekdayName(idx, 3) And sW5 = gstrWeekdayName(idx, 4) And sW6 = gstrWeekdayName(idx, 5) _
            And sW7 = gstrWeekdayName(idx, 6) Then
                GetWeekdayNameIdx = idx
            End If
        Next idx
    End Function

    ''' <summary>
    ''' Same search as GetWeekdayNameIdx over the twelve columns of gstrMonthName: -1 when no row
    ''' matches, the last matching row otherwise.
    ''' </summary>
    Friend Function GetMonthNameIdx(ByRef sM1 As String, ByRef sM2 As String, ByRef sM3 As String, ByRef sM4 As String, ByRef sM5 As String, ByRef sM6 As String, ByRef sM7 As String, ByRef sM8 As String, ByRef sM9 As String, ByRef sM10 As String, ByRef sM11 As String, ByRef sM12 As String) As Int16
        GetMonthNameIdx = -1

        For idx As Short = 0 To gintMonthNameCnt - 1
            If sM1 = gstrMonthName(idx, 0) And sM2 = gstrMonthName(idx, 1) And sM3 = gstrMonthName(idx, 2) _
            And sM4 = gstrMonthName(idx, 3) And sM5 = gstrMonthName(idx, 4) And sM6 = gstrMonthName(idx, 5) _
            And sM7 = gstrMonthName(idx, 6) And sM8 = gstrMonthName(idx, 7) And sM9 = gstrMonthName(idx, 8) _
            And sM10 = gstrMonthName(idx, 9) And sM11 = gstrMonthName(idx, 10) And sM12 = gstrMonthName(idx, 11) Then
                GetMonthNameIdx = idx
            End If
        Next idx
    End Function

    ''' <summary>
    ''' Bubble sort of the holiday list by ascending date, swapping HolidayDate and HolidayName
    ''' together so each name stays with its date. Only Count entries are sorted; with fewer than
    ''' two, the outer loop does not run. The strict comparison leaves same-day holidays in their
    ''' original order, which decides their order on the sheet.
    ''' </summary>
    Private Sub SortHoliday(ByRef htHolidays As HolidaysStruct)
        Dim dtmTempHolidayDate As Date
        Dim sTempHolidayName As String

        ' Each outer pass moves the latest remaining date to position intCounter1 + 1, so the
        ' inner range shrinks by one each time.
        For intCounter1 As Short = htHolidays.Count - 2 To 0 Step -1
            For intCounter2 As Short = 0 To intCounter1
                If htHolidays.HolidayDate(intCounter2 + 1) < htHolidays.HolidayDate(intCounter2) Then
                    dtmTempHolidayDate = htHolidays.HolidayDate(intCounter2)
                    htHolidays.HolidayDate(intCounter2) = htHolidays.HolidayDate(intCounter2 + 1)
                    htHolidays.HolidayDate(intCounter2 + 1) = dtmTempHolidayDate
                    sTempHolidayName = htHolidays.HolidayName(intCounter2)
                    htHolidays.HolidayName(intCounter2) = htHolidays.HolidayName(intCounter2 + 1)
                    htHolidays.HolidayName(intCounter2 + 1) = sTempHolidayName
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Turns the holiday definitions in calMonth into concrete dates for intYear, stores them in
    ''' htHolidays and sorts them. It also resets IndexPointer to 0, which FillOneMonth advances as
    ''' it places names. It must therefore be called again whenever the year being filled changes.
    ''' </summary>
    Private Sub ProcessHolidayName(ByRef intYear As Int16, ByRef calMonth As MonthParameterStruct, ByRef htHolidays As HolidaysStruct)
        Dim dtmEaster As Date
        Dim dtmTempDate As Date
        Dim intHolidayMonth, intHolidayDay As Int16
        Dim intLastDayWeekday, intTempWeekday, intTempOffSet As Int16

        dtmEaster = GetEaster(intYear)

        htHolidays.IndexPointer = 0
        htHolidays.Count = calMonth.HolidayCnt

        ' HolidayDate is read three ways, depending on HolidayType: month times 100 plus an
        ' ordinal for weekday rules, a day offset from Easter for Easter rules, and month times
        ' 100 plus day for fixed dates.
        For idx As Int16 = 0 To calMonth.HolidayCnt - 1
            Select Case calMonth.HolidayType(idx)
                ' The numeric value of HolidayType is itself the target weekday on the Sunday-is-1
                ' scale that Weekday returns, so it is compared and subtracted directly.
                Case HolidaysItemType.ihtOneWeekUp To HolidaysItemType.ihtOneWeekDown
                    ' Example: 1104 means month 11 with ordinal 4.
                    intHolidayMonth = calMonth.HolidayDate(idx) \ 100
                    intTempOffSet = calMonth.HolidayDate(idx) Mod 100
                    intTempWeekday = Weekday(DateSerial(intYear, intHolidayMonth, 1), FirstDayOfWeek.Sunday)
                    ' Ordinals 1 to 4 count forward from the 1st. Fourth Thursday of November
                    ' 2024: the 1st is a Friday (6) and the target is 5. Since 6 > 5, a week is
                    ' added: 7 + 7 * 3 + 5 - 6 + 1 = 28.
                    If intTempOffSet < 5 Then
                        ' The special month which has five weekdays must be from Wednesday to Sunday
                        intHolidayDay = IIf(intTempWeekday > calMonth.HolidayType(idx), 7, 0) + 7 * (intTempOffSet - 1) + calMonth.HolidayType(idx) - intTempWeekday + 1
                    Else
                        ' Offsets of 5 and more count back from the month end: 5 is the last such
                        ' weekday, 6 the one before. The weekday of the last day counts Saturday as
                        ' 0. May 2024: (4 + 31 - 1) Mod 7 = 6, so the last Monday is 31 - 6 + 2 =
                        ' 27.
                        intLastDayWeekday = (intTempWeekday + GetMonthDays(intYear, intHolidayMonth) - 1) Mod 7
                        intHolidayDay = GetMonthDays(intYear, intHolidayMonth) - intLastDayWeekday - 7 * (intTempOffSet - 5) + calMonth.HolidayType(idx) - IIf(calMonth.HolidayType(idx) > intLastDayWeekday, 7, 0)
                    End If
                Case HolidaysItemType.ihtEasterBefore2 To HolidaysItemType.ihtEasterAfter2
                    ' A negative offset gives a date before Easter; with Easter on 31 March 2024,
                    ' -2 gives 29 March. Month and day are read from the shifted date because the
                    ' offset can cross into another month.
                    dtmTempDate = DateAdd(DateInterval.Day, calMonth.HolidayDate(idx), dtmEaster)
                    intHolidayMonth = Month(dtmTempDate)
                    intHolidayDay = Microsoft.VisualBasic.DateAndTime.Day(dtmTempDate)
                ' Fixed dates: 1225 means 25 December.
                Case Else
                    intHolidayMonth = calMonth.HolidayDate(idx) \ 100
                    intHolidayDay = calMonth.HolidayDate(idx) Mod 100
            End Select

            ' DateSerial rolls a day past the month's end into the next month instead of failing.
            htHolidays.HolidayDate(idx) = DateSerial(intYear, intHolidayMonth, intHolidayDay)
            htHolidays.HolidayName(idx) = calMonth.HolidayName(idx)
        Next

        ' Sorting is required because FillOneMonth walks the list once, forward, and stops at the
        ' first holiday later than the current day.
        SortHoliday(htHolidays)
    End Sub

    ''' <summary>
    ''' Reports whether Application still refers to a usable Excel. Reading Version makes a COM call
    ''' that throws when the instance can no longer be reached. The stale reference is then dropped
    ''' so StartExcel creates a new one.
    ''' </summary>
    Private Function IsExcelStarted() As Boolean
        Try
            If Application Is Nothing Then
                IsExcelStarted = False
            Else
                ' The value is not used; the read exists only to test the connection.
                Dim version As String = Application.Version
                IsExcelStarted = True
            End If
        Catch ex As Exception
            Application = Nothing
            IsExcelStarted = False
        End Try
    End Function

    ''' <summary>
    ''' Launches a new Excel only when none is usable, so repeated runs reuse one instance. Failures
    ''' are rethrown with a fixed message prefix, and GenerateCalendar's inner Catch ends the run on
    ''' them.
    ''' </summary>
    Private Sub StartExcel()
        Try
            If Not IsExcelStarted() Then
                Application = New Microsoft.Office.Interop.Excel.ApplicationClass
            End If
        Catch ex As Exception
            Throw New Exception("Failed to start Microsoft Excel Application. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Quits Excel only while it is hidden. GenerateCalendar makes it visible only after a
    ''' successful save, so a finished calendar stays open for the user while a failed run's hidden
    ''' instance is closed. The reference is dropped in both cases.
    ''' </summary>
    Friend Sub QuitExcel()
        Try
            If Not Application Is Nothing Then
                If Not Application.Visible Then
                    Application.Quit()
                End If
                'Release the global object
                Application = Nothing
            End If
        Catch ex As Exception
            ErrBox("Can not quit Microsoft Excel. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the output path, then opens the template read-only so it is not changed.
    ''' SaveWorkbook later writes the filled workbook to the output path. Any failure is shown with
    ''' ErrBox and Nothing is returned, which makes GenerateCalendar stop.
    ''' </summary>
    Private Function CreateWorkbook(ByRef xlApp As Microsoft.Office.Interop.Excel.Application, ByRef strTemplateFile As String, ByRef strOutputFile As String) As Microsoft.Office.Interop.Excel.Workbook
        CreateWorkbook = Nothing
        Try
            'Remove exiting output file
            If My.Computer.FileSystem.FileExists(strOutputFile) Then
                My.Computer.FileSystem.DeleteFile(strOutputFile)
            End If
            'Create the new folder if neccessary
            Dim strFolder As String = My.Computer.FileSystem.GetParentPath(strOutputFile)
            If strFolder <> "" Then
                MakePathAux(strFolder)
            End If
            'Create the new output file
            Dim objTextFile As System.IO.StreamWriter = New System.IO.StreamWriter(strOutputFile)
            ' Writing an empty file here makes an unwritable output path fail now, before any
            ' sheet is filled; SaveWorkbook deletes this file again before SaveAs.
            objTextFile.Close()
            'Open the calendar template
            CreateWorkbook = xlApp.Workbooks.Open(Filename:=strTemplateFile, ReadOnly:=True)
        Catch ex As Exception
            ErrBox("Failed to open the calendar file """ & strOutputFile & """." & vbCrLf & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Writes one month into xlWorksheet using the anchor cells and spacing in calMonth: month
    ''' name, weekday header, a week number per calendar row, day numbers in a 7-column grid, and
    ''' holiday names under their days. calMonth.FirstDayOfWeek is zero-based with Sunday as 0,
    ''' matching the columns of gstrWeekdayName. Errors are reported per month with ErrBox and do
    ''' not stop the caller.
    ''' </summary>
    Private Sub FillOneMonth(ByRef xlWorksheet As Microsoft.Office.Interop.Excel.Worksheet, ByRef intYear As Int16, ByRef intMonth As Int16, ByRef calMonth As MonthParameterStruct, ByRef htHolidays As HolidaysStruct)
        Dim dtmDay As Date
        Dim intStartDayWeek, intFirstFullWeekDay, intWeekday As Int16
        Dim intCurrRow, intCurrCol As Integer
        Dim intLoopCounter As Int16
        Dim intTempOffSet As Int16

        Try
            'Output current month
            If calMonth.OutMonth = True Then
                ' gstrMonthName columns are zero-based, so month 1 reads column 0.
                xlWorksheet.Cells(calMonth.FirstRowOfMonth, calMonth.FirstColOfMonth) = gstrMonthName(calMonth.MonthNameIdx, intMonth - 1) 'get special month name
            End If

            If calMonth.OutWeekday = True Then
                ' Header slots start at FirstDayOfWeek and wrap. With Monday first (1), Monday to
                ' Saturday take slots 0 to 5 here, and Sunday takes slot 6 in the next loop.
                For intWeekday = calMonth.FirstDayOfWeek To 6
                    xlWorksheet.Cells(calMonth.FirstRowOfWeekday, calMonth.FirstColOfWeekday + (intWeekday - calMonth.FirstDayOfWeek) * calMonth.ColIntervalOfDay) = gstrWeekdayName(calMonth.WeekdayNameIdx, intWeekday) 'get special week name
                Next
                For intWeekday = 0 To calMonth.FirstDayOfWeek - 1
                    xlWorksheet.Cells(calMonth.FirstRowOfWeekday, calMonth.FirstColOfWeekday + (intWeekday - calMonth.FirstDayOfWeek + 7) * calMonth.ColIntervalOfDay) = gstrWeekdayName(calMonth.WeekdayNameIdx, intWeekday) 'get special week name
                Next
            End If


            ' Weekday of the 1st on the Sunday-is-1 scale. Against the zero-based FirstDayOfWeek,
            ' intStartDayWeek - FirstDayOfWeek - 1 is the 1st's offset from the week start, short
            ' by 7 when negative.
            intStartDayWeek = Weekday(DateSerial(intYear, intMonth, 1), FirstDayOfWeek.Sunday)
            If calMonth.OutWeekNumber = True Then
                intLoopCounter = 0
                ' Day of the month on which the first complete week begins. May 2024 starts on a
                ' Wednesday (4) with Monday first (1): (8 - 2) Mod 7 = 6, so 6 May. A result of 0
                ' means the week starts on day 7.
                intFirstFullWeekDay = (8 - (intStartDayWeek - calMonth.FirstDayOfWeek - 1)) Mod 7
                If intFirstFullWeekDay = 0 Then
                    intFirstFullWeekDay = 7
                End If
                ' A month that does not start on the week's first day opens with a partial week,
                ' whose number is taken from the 1st. For 1 January 2021 with Monday weeks and a
                ' minimum of 4, this is 53.
                If intFirstFullWeekDay > 1 Then 'filling last year week number
                    xlWorksheet.Cells(calMonth.FirstRowOfWeekNumber + intLoopCounter * calMonth.RowIntervalOfDay, calMonth.FirstColOfWeekNumber).Value = GetWeekNumber(dtmDate:=DateSerial(intYear, intMonth, 1), intFirstDayofWeek:=calMonth.FirstDayOfWeek + 1, intFristWeekAtLeastDays:=calMonth.FirstWeekContainAtLeastDay)
                    intLoopCounter = intLoopCounter + 1
                End If
                ' One week number per grid row, each taken from the first day of a full week, so
                ' they line up with the day rows below.
                For intDay As Int16 = intFirstFullWeekDay To GetMonthDays(intYear, intMonth) Step 7
                    'Weekly loop of each month
                    xlWorksheet.Cells(calMonth.FirstRowOfWeekNumber + intLoopCounter * calMonth.RowIntervalOfDay, calMonth.FirstColOfWeekNumber).Value = GetWeekNumber(dtmDate:=DateSerial(intYear, intMonth, intDay), intFirstDayofWeek:=calMonth.FirstDayOfWeek + 1, intFristWeekAtLeastDays:=calMonth.FirstWeekContainAtLeastDay)
                    intLoopCounter = intLoopCounter + 1
                Next
            End If

            'Daily loop of each month
            For intDay As Int16 = 1 To GetMonthDays(intYear, intMonth) 'For each day of the current month
                ' The offset is non-negative only when intStartDayWeek exceeds FirstDayOfWeek;
                ' otherwise 7 is added before the integer division so the 1st lands in row 0.
                If intStartDayWeek > calMonth.FirstDayOfWeek Then
                    intCurrRow = (intDay - 1 + intStartDayWeek - calMonth.FirstDayOfWeek - 1) \ 7
                Else
                    intCurrRow = (intDay - 1 + 7 + intStartDayWeek - calMonth.FirstDayOfWeek - 1) \ 7
                End If
                ' Adding 7 keeps the Mod operand non-negative, since Mod keeps the sign of a
                ' negative left side. May 2024 with Monday first has offset 2, so 1 May goes to
                ' row 0, column 2 and 6 May to row 1, column 0.
                intCurrCol = (7 + intDay - 1 + intStartDayWeek - calMonth.FirstDayOfWeek - 1) Mod 7

                xlWorksheet.Cells(calMonth.FirstRowOfDay + intCurrRow * calMonth.RowIntervalOfDay, calMonth.FirstColOfDay + intCurrCol * calMonth.ColIntervalOfDay).Value = intDay

                ' Holidays are matched with a forward-only pointer into the sorted list built for
                ' the current year. The pointer carries over from month to month and is reset only
                ' by ProcessHolidayName.
                If calMonth.OutHoliday = True And htHolidays.Count > 0 Then
                    dtmDay = DateSerial(intYear, intMonth, intDay)
                    ' Days before the next pending holiday skip the search.
                    If dtmDay >= htHolidays.HolidayDate(htHolidays.IndexPointer) Then
                        intTempOffSet = 0
                        ' Each pending entry is handled in turn. A date equal to the day is
                        ' written; an earlier date, such as one in a month before the first month
                        ' filled, is passed over. The first later date ends the search without
                        ' being consumed.
                        While htHolidays.IndexPointer < htHolidays.Count
                            If dtmDay = htHolidays.HolidayDate(htHolidays.IndexPointer) Then
                                Select Case calMonth.MultiHolidays
                                    ' One cell per day: with several holidays on the same date,
                                    ' each overwrites the previous one, and the last in sorted
                                    ' order stays.
                                    Case MustOneHoliday.movhOneHoliday
                                        xlWorksheet.Cells(calMonth.FirstRowOfHoliday + intCurrRow * calMonth.RowIntervalOfDay, calMonth.FirstColOfHoliday + intCurrCol * calMonth.ColIntervalOfDay).Value = htHolidays.HolidayName(htHolidays.IndexPointer)
                                    ' intTempOffSet counts names already written for this day; in
                                    ' this mode each extra name goes one row lower.
                                    Case MustOneHoliday.movhHorizontalHoliday
                                        xlWorksheet.Cells(calMonth.FirstRowOfHoliday + intCurrRow * calMonth.RowIntervalOfDay + intTempOffSet, calMonth.FirstColOfHoliday + intCurrCol * calMonth.ColIntervalOfDay).Value = htHolidays.HolidayName(htHolidays.IndexPointer)
                                    ' In this mode each extra name goes one column to the right.
                                    Case MustOneHoliday.movhVerticalHoliday
                                        xlWorksheet.Cells(calMonth.FirstRowOfHoliday + intCurrRow * calMonth.RowIntervalOfDay, calMonth.FirstColOfHoliday + intCurrCol * calMonth.ColIntervalOfDay + intTempOffSet).Value = htHolidays.HolidayName(htHolidays.IndexPointer)
                                End Select
                                intTempOffSet = intTempOffSet + 1
                            ElseIf dtmDay < htHolidays.HolidayDate(htHolidays.IndexPointer) Then
                                Exit While
                            End If
                            ' The pointer moves past both written and earlier holidays, never past
                            ' a later one.
                            htHolidays.IndexPointer = htHolidays.IndexPointer + 1
                        End While
                    End If
                End If
            Next
        Catch ex As Exception
            ErrBox("Error filling data(" & intYear & "-" & intMonth & ")." & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False instead of throwing when Excel rejects the name, so callers can retry with the
    ''' names in row 0 of gstrMonthName.
    ''' </summary>
    Private Function SetWorksheetName(ByRef xlWorksheet As Microsoft.Office.Interop.Excel.Worksheet, ByVal strName As String) As Boolean
        Try
            xlWorksheet.Name = strName
            SetWorksheetName = True
        Catch ex As Exception
            SetWorksheetName = False
        End Try
    End Function

    ''' <summary>
    ''' Fills one template sheet per month of the run. The sheet named in SheetName is renamed for
    ''' the first month, then copied after itself once per further month before any filling, so
    ''' every copy starts unfilled. The copies are then filled in order by following Next. Sheet
    ''' names are month names, prefixed with the year when the run spans two years. Run bounds come
    ''' from gintStartYear, gintStartMonth, gintEndYear, gintEndMonth and gintMonthCnt.
    ''' </summary>
    Private Sub MakeMonthlyCalendar(ByRef xlWorkbook As Microsoft.Office.Interop.Excel.Workbook, ByRef calMCalendar As MonthlyCalendarStruct)
        Dim intMonthIdx As Int16
        Dim intCurYear, intCurMonth As Int16
        Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Dim xlNewSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing

        ' Nothing is done unless monthly output is requested.
        If Not calMCalendar.Output Then Exit Sub

        Try
            ' A missing sheet name makes the lookup throw; monthly output is then skipped, but
            ' GenerateCalendar continues with the yearly calendar.
            xlSheet = xlWorkbook.Worksheets(calMCalendar.MParameter.SheetName)
        Catch ex1 As Exception
            ErrBox("The sheet " & calMCalendar.MParameter.SheetName & " does not exist.")
            Exit Sub
        End Try

        Try
            If gintStartYear = gintEndYear Then
                ' If the chosen name set's month name is rejected, the name from row 0 is used
                ' instead; a second failure leaves the sheet's old name.
                If Not SetWorksheetName(xlSheet, gstrMonthName(calMCalendar.MParameter.MonthNameIdx, gintStartMonth - 1)) Then
                    SetWorksheetName(xlSheet, gstrMonthName(0, gintStartMonth - 1))
                End If
            Else
                If Not SetWorksheetName(xlSheet, gintStartYear & gstrMonthName(calMCalendar.MParameter.MonthNameIdx, gintStartMonth - 1)) Then
                    SetWorksheetName(xlSheet, gintStartYear & gstrMonthName(0, gintStartMonth - 1))
                End If
            End If
            ' xlNewSheet walks the chain of copies while xlSheet stays on the first sheet for
            ' filling.
            xlNewSheet = xlSheet

            If gintStartYear = gintEndYear Then
                ' idx is a zero-based month, so idx = gintStartMonth names the month after the
                ' start month. With months 3 to 5, this adds copies for April and May.
                For idx As Int16 = gintStartMonth To gintEndMonth - 1
                    xlNewSheet.Copy(After:=xlNewSheet)
                    xlNewSheet = xlNewSheet.Next
                    If Not SetWorksheetName(xlNewSheet, gstrMonthName(calMCalendar.MParameter.MonthNameIdx, idx)) Then
                        SetWorksheetName(xlNewSheet, gstrMonthName(0, idx))
                    End If
                Next
            Else
                'Stage 1:Copy sheet on one year
                For idx As Int16 = gintStartMonth To 11
                    ' First year: copies for the months after the start month, up to December; the
                    ' next loop adds January through gintEndMonth of the end year.
                    xlNewSheet.Copy(After:=xlNewSheet)
                    xlNewSheet = xlNewSheet.Next
                    If Not SetWorksheetName(xlNewSheet, gintStartYear & gstrMonthName(calMCalendar.MParameter.MonthNameIdx, idx)) Then
                        SetWorksheetName(xlNewSheet, gintStartYear & gstrMonthName(0, idx))
                    End If
                Next
                'Stage 2:Copy sheet on other year
                For idx As Int16 = 0 To gintEndMonth - 1
                    xlNewSheet.Copy(After:=xlNewSheet)
                    xlNewSheet = xlNewSheet.Next
                    If Not SetWorksheetName(xlNewSheet, gintEndYear & gstrMonthName(calMCalendar.MParameter.MonthNameIdx, idx)) Then
                        SetWorksheetName(xlNewSheet, gintEndYear & gstrMonthName(0, idx))
                    End If
                Next
            End If
            xlNewSheet = Nothing

            ' Holidays are built for the start year first and rebuilt when the fill crosses into
            ' January.
            intCurYear = gintStartYear
            If calMCalendar.MParameter.OutHoliday Then
                ProcessHolidayName(gintStartYear, calMCalendar.MParameter, ghtHolidays)
            End If
            ' Example: starting in November with 4 months, steps 1 to 4 give months 11 and 12,
            ' then 1 and 2 of the end year, with the switch at step 3.
            For intMonthIdx = 1 To gintMonthCnt
                ' The sum equals 13 at one step only, the first month of the end year.
                If gintStartMonth + intMonthIdx - 1 = 13 Then
                    intCurYear = gintEndYear
                    If calMCalendar.MParameter.OutHoliday Then
                        ProcessHolidayName(gintEndYear, calMCalendar.MParameter, ghtHolidays)
                    End If
                End If

                intCurMonth = IIf(gintStartMonth + intMonthIdx - 1 > 12, gintStartMonth + intMonthIdx - 1 - 12, gintStartMonth + intMonthIdx - 1)
                If calMCalendar.MParameter.OutYear Then
                    xlSheet.Cells(calMCalendar.MParameter.FirstRowOfYear, calMCalendar.MParameter.FirstColOfYear) = intCurYear
                End If
                ' Relies on the sheets after the first being the copies made above, in month
                ' order.
                FillOneMonth(xlSheet, intCurYear, intCurMonth, calMCalendar.MParameter, ghtHolidays)
                xlSheet = xlSheet.Next
            Next
            xlSheet = Nothing
        Catch ex2 As Exception
            ErrBox("Error in making monthly calendar." & vbCrLf & ex2.Message)
        Finally
            xlSheet = Nothing
            xlNewSheet = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Places every month of the run on the single sheet named in SheetName, in a grid with
    ''' MonthLayout months per row band. For each month it shifts every anchor in MParameter by
    ''' whole month blocks and calls FillOneMonth. MParameter is changed in place, so the base
    ''' anchors are saved first and written back after the loop.
    ''' </summary>
    Private Sub MakeYearlyCalendar(ByRef xlWorkbook As Microsoft.Office.Interop.Excel.Workbook, ByRef calYCalendar As YearlyCalendarStruct)
        Dim intMonthIdx As Int16
        Dim intCurYear, intCurMonth As Int16
        Dim intRowOfDay, intColOfDay, intRowOfWeekday, intColOfWeekday, intRowOfWeekNumber, intColOfWeekNumber As Integer
        Dim intRowOfMonth, intColOfMonth, intRowOfHoliday, intColOfHoliday As Integer
        Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing

        If Not calYCalendar.Output Then Exit Sub

        Try
            xlSheet = xlWorkbook.Worksheets(calYCalendar.MParameter.SheetName)
        Catch ex1 As Exception
            ErrBox("The sheet " & calYCalendar.MParameter.SheetName & " does not exist.")
            Exit Sub
        End Try

        Try
            If gintStartYear = gintEndYear Then
                ' The sheet is named after the year, or "start-end" for a run spanning two years;
                ' a rejected name leaves the old one.
                SetWorksheetName(xlSheet, gintStartYear)
            Else
                SetWorksheetName(xlSheet, gintStartYear & "-" & gintEndYear)
            End If

            ' Base anchors of the first month, kept so each month's position is computed from them
            ' rather than from the previous month.
            intRowOfDay = calYCalendar.MParameter.FirstRowOfDay
            intColOfDay = calYCalendar.MParameter.FirstColOfDay
            intRowOfWeekday = calYCalendar.MParameter.FirstRowOfWeekday
            intColOfWeekday = calYCalendar.MParameter.FirstColOfWeekday
            intRowOfWeekNumber = calYCalendar.MParameter.FirstRowOfWeekNumber
            intColOfWeekNumber = calYCalendar.MParameter.FirstColOfWeekNumber
            intRowOfMonth = calYCalendar.MParameter.FirstRowOfMonth
            intColOfMonth = calYCalendar.MParameter.FirstColOfMonth
            intRowOfHoliday = calYCalendar.MParameter.FirstRowOfHoliday
            intColOfHoliday = calYCalendar.MParameter.FirstColOfHoliday

            intCurYear = gintStartYear
            If calYCalendar.MParameter.OutYear Then
                xlSheet.Cells(calYCalendar.MParameter.FirstRowOfYear, calYCalendar.MParameter.FirstColOfYear) = gintStartYear
            End If
            ' Same year switching as in MakeMonthlyCalendar: holidays for the start year now, and
            ' for the end year at the first January.
            If calYCalendar.MParameter.OutHoliday Then
                ProcessHolidayName(gintStartYear, calYCalendar.MParameter, ghtHolidays)
            End If
            For intMonthIdx = 1 To gintMonthCnt
                If gintStartMonth + intMonthIdx - 1 = 13 Then
                    intCurYear = gintEndYear
                    If calYCalendar.MParameter.OutHoliday Then
                        ProcessHolidayName(gintEndYear, calYCalendar.MParameter, ghtHolidays)
                    End If
                End If

                intCurMonth = IIf(gintStartMonth + intMonthIdx - 1 > 12, gintStartMonth + intMonthIdx - 1 - 12, gintStartMonth + intMonthIdx - 1)
                'Begin:Process the start locations of one month
                calYCalendar.MParameter.FirstRowOfDay = intRowOfDay + calYCalendar.OParameter.RowIntervalOfMonth * ((intMonthIdx - 1) \ calYCalendar.OParameter.MonthLayout)
                ' Month step intMonthIdx is placed in band (intMonthIdx - 1) \ MonthLayout and
                ' slot (intMonthIdx - 1) Mod MonthLayout. With MonthLayout 3, step 5 lands in band
                ' 1, slot 1, so its anchors move down one RowIntervalOfMonth and right one
                ' ColIntervalOfMonth.
                calYCalendar.MParameter.FirstColOfDay = intColOfDay + calYCalendar.OParameter.ColIntervalOfMonth * ((intMonthIdx - 1) Mod calYCalendar.OParameter.MonthLayout)
                calYCalendar.MParameter.FirstRowOfWeekday = intRowOfWeekday + calYCalendar.OParameter.RowIntervalOfMonth * ((intMonthIdx - 1) \ calYCalendar.OParameter.MonthLayout)
                calYCalendar.MParameter.FirstColOfWeekday = intColOfWeekday + calYCalendar.OParameter.ColIntervalOfMonth * ((intMonthIdx - 1) Mod calYCalendar.OParameter.MonthLayout)
                calYCalendar.MParameter.FirstRowOfWeekNumber = intRowOfWeekNumber + calYCalendar.OParameter.RowIntervalOfMonth * ((intMonthIdx - 1) \ calYCalendar.OParameter.MonthLayout)
                calYCalendar.MParameter.FirstColOfWeekNumber = intColOfWeekNumber + calYCalendar.OParameter.ColIntervalOfMonth * ((intMonthIdx - 1) Mod calYCalendar.OParameter.MonthLayout)
                calYCalendar.MParameter.FirstRowOfMonth = intRowOfMonth + calYCalendar.OParameter.RowIntervalOfMonth * ((intMonthIdx - 1) \ calYCalendar.OParameter.MonthLayout)
                calYCalendar.MParameter.FirstColOfMonth = intColOfMonth + calYCalendar.OParameter.ColIntervalOfMonth * ((intMonthIdx - 1) Mod calYCalendar.OParameter.MonthLayout)
                calYCalendar.MParameter.FirstRowOfHoliday = intRowOfHoliday + calYCalendar.OParameter.RowIntervalOfMonth * ((intMonthIdx - 1) \ calYCalendar.OParameter.MonthLayout)
                calYCalendar.MParameter.FirstColOfHoliday = intColOfHoliday + calYCalendar.OParameter.ColIntervalOfMonth * ((intMonthIdx - 1) Mod calYCalendar.OParameter.MonthLayout)
                'End:Process the start locations of one month

                FillOneMonth(xlSheet, intCurYear, intCurMonth, calYCalendar.MParameter, ghtHolidays)
            Next

            ' The end year gets its own label cell only when the run spans two years.
            If gintStartYear <> gintEndYear Then
                If calYCalendar.MParameter.OutYear Then
                    xlSheet.Cells(calYCalendar.MParameter.SecondRowOfYear, calYCalendar.MParameter.SecondColOfYear) = gintEndYear
                End If
            End If

            ' Restores the base anchors so the caller's structure is unchanged after a successful
            ' pass; if an exception interrupts the loop, the shifted values remain.
            calYCalendar.MParameter.FirstRowOfDay = intRowOfDay
            calYCalendar.MParameter.FirstColOfDay = intColOfDay
            calYCalendar.MParameter.FirstRowOfWeekday = intRowOfWeekday
            calYCalendar.MParameter.FirstColOfWeekday = intColOfWeekday
            calYCalendar.MParameter.FirstRowOfWeekNumber = intRowOfWeekNumber
            calYCalendar.MParameter.FirstColOfWeekNumber = intColOfWeekNumber
            calYCalendar.MParameter.FirstRowOfMonth = intRowOfMonth
            calYCalendar.MParameter.FirstColOfMonth = intColOfMonth
            calYCalendar.MParameter.FirstRowOfHoliday = intRowOfHoliday
            calYCalendar.MParameter.FirstColOfHoliday = intColOfHoliday
        Catch ex2 As Exception
            ErrBox("Error in making yearly calendar." & vbCrLf & ex2.Message)
        Finally
            xlSheet = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the output path and saves the filled workbook there, returning True only when both
    ''' steps succeed.
    ''' </summary>
    Private Function SaveWorkbook(ByRef xlWorkbook As Microsoft.Office.Interop.Excel.Workbook, ByRef strOutputFile As Object) As Boolean
        SaveWorkbook = False
        Try
            ' The file at this path is the empty one CreateWorkbook wrote; DeleteFile throws if it
            ' is missing, which is reported as a failed save.
            My.Computer.FileSystem.DeleteFile(strOutputFile)
            xlWorkbook.SaveAs(Filename:=strOutputFile)
            SaveWorkbook = True
        Catch ex As Exception
            ErrBox("Failed to save the calendar file." & vbCrLf & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Entry point for one run: starts or reuses Excel with its UI and alerts off, opens the
    ''' template, fills monthly and yearly output, and saves to strOutputFile. Only after a
    ''' successful save is Excel made visible and interactive, which keeps QuitExcel from closing
    ''' it. Exceptions from the inner block end the run without a message here. The Finally always
    ''' drops the workbook reference and calls QuitExcel, including after the early Exit Sub
    ''' returns.
    ''' </summary>
    Friend Sub GenerateCalendar(ByRef strTemplateFile As String, ByRef strOutputFile As String, ByRef calMCalendar As MonthlyCalendarStruct, ByRef calYCalendar As YearlyCalendarStruct)
        Dim xlWorkbook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Try
            Try
                StartExcel()
                Try
                    ' With alerts, display and screen updates off, Excel does not prompt or redraw
                    ' while cells are filled; failures here are ignored so the run continues.
                    Application.DisplayAlerts = False
                    Application.Visible = False
                    Application.Interactive = False
                    Application.ScreenUpdating = False
                Catch ex000 As Exception
                    'Ignore the exception if can not configure the Excel environment parameters
                End Try

                xlWorkbook = CreateWorkbook(Application, strTemplateFile, strOutputFile)
                If xlWorkbook Is Nothing Then Exit Sub

                ' Monthly output runs first; each maker checks its own Output flag and skips when
                ' not requested.
                MakeMonthlyCalendar(xlWorkbook, calMCalendar)
                MakeYearlyCalendar(xlWorkbook, calYCalendar)
                If Not SaveWorkbook(xlWorkbook, strOutputFile) Then Exit Sub

                ' Reached only after a successful save; the workbook stays open in a visible
                ' Excel, which QuitExcel then leaves running.
                Application.Interactive = True
                Application.ScreenUpdating = True
                Application.Visible = True
                Application.DisplayAlerts = True
            Catch ex As Exception
            End Try
        Finally
            ' The reference is dropped before QuitExcel, so this method no longer holds the
            ' workbook.
            xlWorkbook = Nothing
            'finally is always to execute whether there is a error or not
            QuitExcel()
            'Hide the Excel to make it quit if not started by the user
        End Try
    End Sub
End Class

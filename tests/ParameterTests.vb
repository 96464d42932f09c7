''' <summary>
''' Modify, Change and Save: the parameter dialog, the holiday dialog and the settings files.
''' </summary>
Public Class ParameterTests

    <Fact>
    Public Sub ModifyOkStoresTheFieldsAndCancelStoresNothing()
        ' Reloads the shipped defaults into the shared globals, so the checks below do not see
        ' values an earlier test stored.
        LoadShippedSettings()

        Using frmMain As New MainForm, frmParameter As New ParameterForm
            frmParameter.Show(frmMain)
            frmParameter.txtMSheetName.Text = "Plan"
            ' Cancel drops the edit: the main form is not flagged changed, and the global sheet
            ' name stays the shipped "Monthly".
            frmParameter.cmdCancel.PerformClick()
            Assert.False(frmMain.MCalendarChanged)
        End Using
        Assert.Equal("Monthly", gcalMCalendar.MParameter.SheetName)

        Using frmMain As New MainForm, frmParameter As New ParameterForm
            frmParameter.Show(frmMain)
            Assert.Equal("1 day", frmParameter.cboMFirstWeekAtLeastDay.Text)
            frmParameter.txtMSheetName.Text = "Plan"
            frmParameter.nudMRowInterval.Value = 3
            ' Combo indices are not the stored values: index 1 here is stored as 4 and layout
            ' index 4 as 6, as the final assertions show.
            frmParameter.cboMFirstWeekAtLeastDay.SelectedIndex = 1
            frmParameter.cboLayoutofMonths.SelectedIndex = 4
            frmParameter.cmdOK.PerformClick()
            Assert.True(frmMain.MCalendarChanged And frmMain.YCalendarChanged)
            ' An OK with no edits leaves both changed flags set, so the flags are not cleared by
            ' an unchanged dialog.
            Using frmUnchanged As New ParameterForm
                frmUnchanged.Show(frmMain)
                frmUnchanged.cmdOK.PerformClick()
            End Using
            Assert.True(frmMain.MCalendarChanged And frmMain.YCalendarChanged)
        End Using
        ' Checked after both forms are disposed, so OK must have written the fields into the
        ' globals.
        Assert.Equal("Plan", gcalMCalendar.MParameter.SheetName)
        Assert.Equal(3, gcalMCalendar.MParameter.RowIntervalOfDay)
        Assert.Equal(4S, gcalMCalendar.MParameter.FirstWeekContainAtLeastDay)
        Assert.Equal(6S, gcalYCalendar.OParameter.MonthLayout)
    End Sub

    <Fact>
    Public Sub ChangePicksAHolidayFileForTheMonthlyCalendar()
        LoadShippedSettings()
        ' With no holidays and no settings file marked, the monthly list starts empty.
        gcalMCalendar.MParameter.HolidayCnt = 0
        gblnParameterFileExist = False

        Using frmMain As New MainForm, frmParameter As New ParameterForm
            frmParameter.Show(frmMain)
            ' Set before the holiday dialog opens; with GINT_CMD_CHGMH the picked file's holidays
            ' land in gholChgMHolidayList, checked at the end.
            gintCmdBtn = GINT_CMD_CHGMH
            Using frmHoliday As New HolidayForm
                frmHoliday.Show(frmParameter)
                frmHoliday.cboHolidayFile.SelectedIndex = frmHoliday.cboHolidayFile.FindStringExact("Holidays.txt")
                frmHoliday.cmdOK.PerformClick()
            End Using
            Assert.True(frmParameter.MCalendarChanged)
        End Using
        Assert.Equal(6S, gholChgMHolidayList.Count)
        Assert.Equal("Memorial Day", gholChgMHolidayList.list(2).Name)
    End Sub

    <Fact>
    Public Sub SavedSettingsReadBackTheSame()
        LoadShippedSettings()
        gcalMCalendar.MParameter.FirstWeekContainAtLeastDay = 4
        gcalMCalendar.MParameter.MultiHolidays = 2
        gcalYCalendar.MParameter.FirstDayOfWeek = 1
        Dim strFile As String = GetTempName("Plan.ini")
        Assert.True(File.WriteParameterFile(strFile, gcalMCalendar, gcalYCalendar))

        ' Fresh structures, initialized before reading, so every value checked comes from the
        ' file.
        Dim calMCalendar As MonthlyCalendarStruct
        Dim calYCalendar As YearlyCalendarStruct
        calMCalendar.Initialize()
        calYCalendar.Initialize()
        File.ReadParameterFile(strFile, calMCalendar, calYCalendar)
        Dim strCopy As String = GetTempName("Copy.ini")
        Assert.True(File.WriteParameterFile(strCopy, calMCalendar, calYCalendar))

        ' Writing what was read back gives identical text, so the read keeps every saved value.
        Assert.Equal(IO.File.ReadAllText(strFile), IO.File.ReadAllText(strCopy))
        ' Fixed dates, nth and last weekdays, and Easter offsets.
        Assert.Equal({0S, 2S, 2S, 8S, 8S, 0S}, calMCalendar.MParameter.HolidayType.Take(6))
        ' Fixed dates are stored as month times 100 plus day, so 101 is 1 January and 1225 is 25
        ' December.
        Assert.Equal({101S, 103S, 505S, -2S, 1S, 1225S}, calMCalendar.MParameter.HolidayDate.Take(6))
        Assert.Equal(4S, calMCalendar.MParameter.FirstWeekContainAtLeastDay)
    End Sub

    <Fact>
    Public Sub HolidayLinesWithAnUnknownTypeOrMonthAreSkipped()
        LoadShippedSettings()
        Dim strFile As String = GetTempName("Plan.ini")
        ' Only Holiday1 and Holiday6 are valid: the others carry an unknown type text, month 13,
        ' or a date whose month is 0.
        IO.File.WriteAllLines(strFile, {"[Monthly Calendar]", "Holiday1=0101,,First", "Holiday2=0102,Holiday,Unknown type", "Holiday3=1301,,Month 13", "Holiday4=15,,Month 0", "Holiday5=55,Mon,Month 0", "Holiday6=0704,,Last"})

        File.ReadParameterFile(strFile, gcalMCalendar, gcalYCalendar)

        ' Skipped lines leave no gaps: the two kept entries fill the first two slots in file
        ' order.
        Assert.Equal(2S, gcalMCalendar.MParameter.HolidayCnt)
        Assert.Equal({"First", "Last"}, gcalMCalendar.MParameter.HolidayName.Take(2))
    End Sub

    <Fact>
    Public Sub ProfileStringIsWrittenIntoItsSectionAndReplacedInPlace()
        Dim strFile As String = GetTempName("Profile.ini")
        IO.File.WriteAllLines(strFile, {"[First]", "Name=1", "", "[Second]", "Name=2"})

        File.WritePriProfileString("First", "Size", "10", strFile)
        ' Section and key names match regardless of case.
        Assert.Equal("10", File.GetPriProfileString("first", "SIZE", "", strFile))
        File.WritePriProfileString("FIRST", "SIZE", "12", strFile)

        Assert.Equal("12", File.GetPriProfileString("First", "Size", "", strFile))
        Assert.Equal("2", File.GetPriProfileString("Second", "Name", "", strFile))
        ' The new key is appended at the end of its section, after the blank line, and the later
        ' write replaced both its value and its spelling in place.
        Assert.Equal({"[First]", "Name=1", "", "SIZE=12", "[Second]", "Name=2"}, IO.File.ReadAllLines(strFile))
    End Sub

End Class

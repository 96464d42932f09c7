''' <summary>
''' Generate: cal.GenerateCalendar as cmdGenerate_Click calls it, on the shipped settings and a
''' template made here, with the output read back through NPOI.
''' </summary>
Public Class CalendarTests

    ''' <summary>
    ''' Sets the range as cmdGenerate_Click does, generates, and reads the output.
    ''' </summary>
    Private Function Generate(ByVal intStartYear As Short, ByVal intStartMonth As Short, ByVal intEndYear As Short, ByVal intEndMonth As Short) As IWorkbook
        Dim strTemplate As String = GetTempName("Plan.xlsx")
        Dim wbkTemplate As New NPOI.XSSF.UserModel.XSSFWorkbook()
        wbkTemplate.CreateSheet("Monthly")
        wbkTemplate.CreateSheet("Yearly")
        Using stmFile As New IO.FileStream(strTemplate, IO.FileMode.Create)
            wbkTemplate.Write(stmFile)
        End Using

        gintStartYear = intStartYear
        gintStartMonth = intStartMonth
        gintEndYear = intEndYear
        gintEndMonth = intEndMonth
        gintMonthCnt = CShort(intEndMonth - intStartMonth + 1 + (intEndYear - intStartYear) * 12)

        Dim strOutput As String = IO.Path.Combine(IO.Path.GetDirectoryName(strTemplate), "output", intStartYear & "Plan.xlsx")
        cal.GenerateCalendar(strTemplate, strOutput, gcalMCalendar, gcalYCalendar)
        Return ReadWorkbook(strOutput)
    End Function

    <Fact>
    Public Sub OneYearFillsMonthlySheetsWithHolidaysAndTheYearlySheet()
        LoadShippedSettings()

        Dim wbkOutput As IWorkbook = Generate(2027, 1, 2027, 12)

        Assert.Equal({"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December", "2027"},
                     Enumerable.Range(0, wbkOutput.NumberOfSheets).Select(Function(i) wbkOutput.GetSheetName(i)))
        ' 1 January 2027 is a Friday: week 1, and the holiday in the cell below the day.
        Dim shtJanuary As ISheet = wbkOutput.GetSheet("January")
        Assert.Equal({"2027", "January", "Friday", "1", "New Year's Day", "1", "2"},
                     {"B1", "B2", "G4", "G5", "G6", "A5", "A7"}.Select(Function(s) GetText(shtJanuary, s)))
        ' The third Monday of January, the last Monday of May, two days before and one after Easter
        ' (28 March 2027).
        Assert.Equal({"18", "Martin Luther King Jr. Day"}, {"C11", "C12"}.Select(Function(s) GetText(shtJanuary, s)))
        Assert.Equal({"31", "Memorial Day"}, {"C15", "C16"}.Select(Function(s) GetText(wbkOutput.GetSheet("May"), s)))
        Assert.Equal({"26", "Good Friday", "29", "Easter Monday"}, {"G11", "G12", "C13", "C14"}.Select(Function(s) GetText(wbkOutput.GetSheet("March"), s)))
        ' With a one-day first week, the last days of 2027 stay in its week 53.
        Assert.Equal({"25", "Christmas Day", "52", "53"}, {"H11", "H12", "A11", "A13"}.Select(Function(s) GetText(wbkOutput.GetSheet("December"), s)))

        ' Three months a row, eight columns and nine rows apart.
        Dim shtYear As ISheet = wbkOutput.GetSheet("2027")
        Assert.Equal({"2027", "Jan", "Sun", "1", "Feb", "1", "Apr", "1", "Dec", "31"},
                     {"B1", "B3", "B4", "G5", "J3", "K5", "B12", "F14", "R30", "W36"}.Select(Function(s) GetText(shtYear, s)))
    End Sub

    <Fact>
    Public Sub RangeAcrossTwoYearsNamesSheetsWithTheYears()
        LoadShippedSettings()

        Dim wbkOutput As IWorkbook = Generate(2027, 11, 2028, 2)

        Assert.Equal({"2027November", "2027December", "2028January", "2028February", "2027-2028"},
                     Enumerable.Range(0, wbkOutput.NumberOfSheets).Select(Function(i) wbkOutput.GetSheetName(i)))
        ' The second year gets its own year cell and holidays: 1 January 2028 is a Saturday.
        Assert.Equal({"2028", "1", "New Year's Day"}, {"B1", "H5", "H6"}.Select(Function(s) GetText(wbkOutput.GetSheet("2028January"), s)))
        Assert.Equal({"2027", "2028", "Nov", "Jan", "1"}, {"B1", "D1", "B3", "R3", "X5"}.Select(Function(s) GetText(wbkOutput.GetSheet("2027-2028"), s)))
    End Sub

    ''' <summary>
    ''' 0 overwrites, 1 writes the next one a row down, 2 a column right.
    ''' </summary>
    <Theory>
    <InlineData(0, "Second", "", "")>
    <InlineData(1, "First", "Second", "")>
    <InlineData(2, "First", "", "Second")>
    Public Sub TwoHolidaysOnOneDayFollowMultiHolidays(ByVal intMultiHolidays As Short, ByVal strCell As String, ByVal strRowBelow As String, ByVal strColumnRight As String)
        LoadShippedSettings()
        gcalYCalendar.Output = False
        With gcalMCalendar.MParameter
            .RowIntervalOfDay = 3
            .MultiHolidays = intMultiHolidays
            .HolidayCnt = 2
            .HolidayDate(0) = 101 : .HolidayType(0) = 0 : .HolidayName(0) = "First"
            .HolidayDate(1) = 101 : .HolidayType(1) = 0 : .HolidayName(1) = "Second"
        End With

        Dim shtJanuary As ISheet = Generate(2027, 1, 2027, 1).GetSheet("January")

        Assert.Equal({strCell, strRowBelow, strColumnRight}, {"G6", "G7", "H6"}.Select(Function(s) GetText(shtJanuary, s)))
    End Sub

End Class

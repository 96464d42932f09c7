''' <summary>
''' The start: the main window reads XLCalendar.ini and lists the templates; the cell texts that
''' every dialog and settings file rests on.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainFormLoadsShippedSettingsAndListsTemplate()
        Using frmMain As New MainForm
            frmMain.Show()
            Assert.Equal({"Calendar.xlsx"}, frmMain.cboTemplateFile.Items.Cast(Of String)())
            frmMain.cboTemplateFile.SelectedIndex = 0
            Assert.True(frmMain.cmdModify.Enabled)
        End Using

        ' Two name rows of each kind; the calendar sections pick theirs by matching a row.
        Assert.Equal(2S, gintMonthNameCnt)
        Assert.Equal("Dec", gstrMonthName(1, 11))
        Assert.Equal("Saturday", gstrWeekdayName(0, 6))
        Assert.Equal(0S, gintDefMMonthNameIdx)
        Assert.Equal(1S, gintDefYWeekdayNameIdx)
        ' Cells and intervals, and the holiday file read from the holiday folder.
        Assert.Equal("Monthly", gstrDefMSheetName)
        Assert.Equal({5, 2, 2}, {glngDefMFirstRowOfDay, glngDefMFirstColOfDay, glngDefMRowIntervalOfDay})
        Assert.Equal({3, 8, 9}, {glngDefYMonthLayout, glngDefYColIntervalOfMonth, glngDefYRowIntervalOfMonth})
        Assert.Equal({1, 4}, {glngDefYSecondRowOfYear, glngDefYSecondColOfYear})
        Assert.Equal(6S, gholDefMHolidayList.Count)
        Assert.Equal("Christmas Day", gholDefMHolidayList.list(5).Name)
        Assert.True(gblnDefMOutput And gblnDefYOutput And gblnDefMOutHoliday And Not gblnDefYOutHoliday)
    End Sub

    <Fact>
    Public Sub CellAddressesAndIdsConvertBothWays()
        Dim lngRow, lngCol As Integer

        ' Every column, across the one- and two-letter boundaries, gives its number back.
        For lngColId As Integer = 1 To 256
            Assert.True(GetCellId(GetCellAddress(7, lngColId), lngRow, lngCol))
            Assert.Equal({7, lngColId}, {lngRow, lngCol})
        Next
        Assert.Equal("Z1", GetCellAddress(1, 26))
        Assert.Equal("AA1", GetCellAddress(1, 27))
        Assert.Equal("IV65536", GetCellAddress(65536, 256))
        Assert.True(GetCellId("ab12", lngRow, lngCol))
        Assert.Equal({12, 28}, {lngRow, lngCol})
    End Sub

    <Fact>
    Public Sub CellTextsOutsideTheSheetAreRefused()
        Dim lngRow, lngCol As Integer

        Assert.False(GetCellId("ABC1", lngRow, lngCol))
        Assert.False(GetCellId("1A", lngRow, lngCol))
        Assert.False(GetCellId("B-5", lngRow, lngCol))
        ' Past the last row or column the call succeeds, and the id is -1.
        Assert.True(GetCellId("A65537", lngRow, lngCol))
        Assert.Equal(-1, lngRow)
        Assert.True(GetCellId("IW1", lngRow, lngCol))
        Assert.Equal(-1, lngCol)
        Assert.Equal("", GetCellAddress(1, 257))
        Assert.Equal("", GetCellAddress(65537, 1))
    End Sub

End Class

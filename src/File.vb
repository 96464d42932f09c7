' Reads and writes the program's INI-style text settings: an option file that fills module-level
' globals, parameter files that fill or dump the monthly and yearly calendar structures, and
' holiday lists. GetOptionData walks the option file section by section and loads holiday files
' through GetFirstFile, ReadHolidayFile and ParseHolidayString. After the loop it turns the chosen
' name lists into table indexes, and SetParameterToDefault copies all those globals into the two
' structures. ReadParameterFile then overrides structure fields from a parameter file, and
' WriteParameterFile writes them back in a form both readers accept again. The global month and
' weekday name tables are shared: the readers append name sets to them and the writer looks names
' up by index, so every stored index must point at a filled set.
Imports System.IO

Module File

#Region "File IO"

    ''' <summary>
    ''' Looks up one key in one [section] of a text file and returns the text after the first '='
    ''' with surrounding spaces removed. Section and key names are matched after trimming and
    ''' uppercasing, so case and indentation do not matter. If the file reads but the key is absent,
    ''' the result is the empty string. strDefault comes back only when opening or reading throws,
    ''' because the Catch swallows the error and leaves the function value set at the start.
    ''' </summary>
    Friend Function GetPriProfileString(ByVal strSectionName As String, _
                                        ByVal strKey As String, _
                                        ByVal strDefault As String, _
                                        ByVal strFileName As String) As String

        ' Preset so that an exception, which is swallowed below, still returns the caller's
        ' default.
        GetPriProfileString = strDefault

        ' Both names are uppercased once here; file text is uppercased at comparison time, which
        ' makes every match case-insensitive.
        strSectionName = strSectionName.ToUpper
        strKey = strKey.ToUpper

        Dim SectionFound As Boolean = False
        Dim reader As StreamReader = Nothing
        Try
            reader = New StreamReader(strFileName)

            Dim line As String
            Dim ReturnString As String = ""

            While reader.EndOfStream = False
                ' Trimming first means indented headers and keys are recognised, and a
                ' whitespace-only line becomes empty, so the one-character Substring test below
                ' never runs on an empty string.
                line = reader.ReadLine.Trim()

                If line = "" Then
                    ' Blank line
                ElseIf line.Substring(0, 1) = "[" Then
                    ' Section header
                    If line.ToUpper = "[" & strSectionName & "]" Then
                        SectionFound = True
                    Else
                        SectionFound = False
                    End If
                Else
                    ' Key or content

                    If SectionFound = True Then
                        Dim index As Integer = line.IndexOf("="c)

                        ' index > 0 skips lines with no '=' (IndexOf gives -1) and lines that
                        ' begin with '=' (index 0), which would have an empty key name.
                        If index > 0 Then
                            ' The key part is trimmed and uppercased, so 'Name = x' matches a
                            ' requested key of NAME or name.
                            Dim strKeyName As String = line.Substring(0, index).Trim().ToUpper()

                            If strKey = strKeyName Then   ' Key found
                                ReturnString = line.Substring(index + 1).Trim()
                                ' The first matching key wins; later duplicates in the same or a
                                ' repeated section are never read.
                                Exit While
                            End If
                        End If
                    End If
                End If
            End While

            ' When no key matched, ReturnString is still empty, so the caller receives "" rather
            ' than strDefault.
            Return ReturnString
        Catch Ex As Exception
            ' Error handle
        Finally
            ' Close file when error or finished
            If Not (reader Is Nothing) Then
                ' Runs after the normal Return as well as after a swallowed exception, so the
                ' reader is closed on every path.
                reader.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Sets key=value inside a section by rewriting the whole file: all lines are read into memory,
    ''' the matching key line is replaced or a new line is inserted, and the list is written back
    ''' over the file. The section name is matched case-insensitively, while the key is written in
    ''' the caller's casing. If the section does not exist, no line is added, but the file is still
    ''' rewritten with its lines unchanged. The file must already exist, since opening it for
    ''' reading comes first.
    ''' </summary>
    Public Sub WritePriProfileString(ByVal strSectionName As String, _
                                     ByVal strKey As String, _
                                     ByVal strValue As String, _
                                     ByVal strFileName As String)

        Dim SectionFound As Boolean = False
        Dim KeyWritten As Boolean = False
        Dim LineCollect As New List(Of String)
        ' Capacity only preallocates; files longer than 1000 lines still load because the list
        ' grows as needed.
        LineCollect.Capacity = 1000

        ' Only the section is uppercased here; the key is uppercased just for comparison so the
        ' written line keeps the caller's spelling.
        strSectionName = strSectionName.ToUpper

        Dim reader As StreamReader = Nothing
        Try
            reader = New StreamReader(strFileName)
            While reader.EndOfStream = False
                ' Lines are kept untrimmed so untouched lines go back to the file exactly as read;
                ' only the copy used for matching is trimmed.
                LineCollect.Add(reader.ReadLine())
            End While

        Catch Ex As Exception
            ' The error is rethrown as a plain Exception with only the message, so callers cannot
            ' tell a missing file from other read errors by type.
            Throw New Exception(Ex.Message)
        Finally
            ' Close file when error or finished
            If Not (reader Is Nothing) Then
                reader.Close()
            End If
        End Try

        ' Find section and key
        For i As Integer = 0 To LineCollect.Count - 1
            Dim line As String = LineCollect.Item(i).Trim()

            If line = "" Then
                ' Blank line
            ElseIf line.Substring(0, 1) = "[" Then
                ' Section header
                If SectionFound = True Then ' Check last block
                    ' Add key
                    LineCollect.Insert(i, strKey & "=" & strValue)
                    ' Reaching any header while the target section is open means the key was not
                    ' in that section, so the new line is put at index i, just before that header
                    ' and after any blank lines ending the section. The loop must stop here:
                    ' Insert shifts the remaining items, and continuing would visit the same
                    ' header again at i + 1.
                    KeyWritten = True
                    Exit For
                End If

                ' Header matching uses the uppercased section name built above, so [Options] and
                ' [OPTIONS] are the same section.
                If line.ToUpper = "[" & strSectionName & "]" Then
                    SectionFound = True
                Else
                    SectionFound = False
                End If
            Else
                ' Key or content

                If SectionFound = True Then
                    Dim index As Integer = line.IndexOf("="c)

                    If index > 0 Then
                        If strKey.ToUpper = line.Substring(0, index).Trim().ToUpper() Then
                            ' An existing key line is replaced whole, so the original spacing and
                            ' the key's casing on that line are not kept.
                            LineCollect.Item(i) = strKey & "=" & strValue
                            KeyWritten = True
                            Exit For
                        End If
                    End If
                End If
            End If
        Next i

        ' The target section was the last block, so the loop ended without meeting another header
        ' and the key goes at the end of the file. If the section was never found, SectionFound is
        ' false and nothing is appended.
        If SectionFound = True And KeyWritten = False Then
            ' Section is the last block
            LineCollect.Add(strKey & "=" & strValue)
        End If

        Dim writer As StreamWriter = Nothing

        Try
            ' A StreamWriter opened with just a path replaces the file's contents; the full line
            ' list is written back in order.
            writer = New StreamWriter(strFileName)

            For i As Integer = 0 To LineCollect.Count - 1
                writer.WriteLine(LineCollect.Item(i))
            Next i
        Catch Ex As Exception
            ' Write errors are rethrown the same way as read errors; the Finally still closes
            ' whatever was opened.
            Throw New Exception(Ex.Message)
        Finally
            ' Close file when error or finished
            If Not (writer Is Nothing) Then
                writer.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Returns the full path of the first entry, in the order Dir reports them, that is not a
    ''' directory, or the empty string when there is none. Because strDirName is ByRef, a missing
    ''' trailing backslash is also appended to the caller's variable; GetOptionData passes
    ''' gstrHolidayPath, so that global ends with '\' after the call.
    ''' </summary>
    Public Function GetFirstFile(ByRef strDirName As String) As String

        GetFirstFile = ""

        ' Ensures a separator so that the pattern and each returned name can be joined straight
        ' onto the directory.
        If Microsoft.VisualBasic.Right(strDirName, 1) <> "\"c Then
            strDirName += "\"c
        End If

        ' Dir with a pattern starts the listing and returns its first name; each later Dir() with
        ' no argument returns the next name, and the empty string when the listing is exhausted,
        ' which ends the loop.
        Dim strFileName As String = Dir(strDirName + "*.*")

        Do While strFileName <> ""
            ' The '.' and '..' entries are skipped before any attribute lookup, so they can never
            ' be returned.
            If (strFileName <> ".") And (strFileName <> "..") Then
                ' Check this entry is not directory
                If (GetAttr(strDirName + strFileName) And FileAttribute.Directory) <> FileAttribute.Directory Then
                    ' The Directory bit is isolated with And, so an entry carrying other attribute
                    ' bits still counts as a file.
                    GetFirstFile = strDirName & strFileName
                    Exit Do
                End If
            End If

            strFileName = Dir()
        Loop

    End Function

    ''' <summary>
    ''' Fills a holiday list from a file holding one 'date,type,name' record per line. Count starts
    ''' at 0 and each line is parsed straight into the slot at Count; Count advances only when
    ''' parsing succeeds, so a rejected line may leave partly written fields in that slot until the
    ''' next accepted line overwrites them. Blank and malformed lines are skipped. Any exception,
    ''' such as a missing file, is swallowed and leaves the entries read so far.
    ''' </summary>
    Public Sub ReadHolidayFile(ByRef strFileName As String, _
                               ByRef holHolidayList As Define.HolidayListStruct)

        Dim reader As StreamReader = Nothing

        Try
            ' Reset inside the Try and before opening, so even a file that cannot be opened yields
            ' an empty list rather than stale entries.
            holHolidayList.Count = 0
            reader = New StreamReader(strFileName)

            While reader.EndOfStream = False
                Dim line As String = reader.ReadLine.Trim()

                ' Fetch holiday data
                If ParseHolidayString(line, holHolidayList.list(holHolidayList.Count).Expression, _
                                            holHolidayList.list(holHolidayList.Count).Type, _
                                            holHolidayList.list(holHolidayList.Count).Name) = True Then
                    ' Only a successful parse keeps the slot; the next record reuses the same
                    ' index otherwise.
                    holHolidayList.Count += 1
                End If

            End While

        Catch Ex As Exception
        Finally
            ' Close file when error or finished
            If Not (reader Is Nothing) Then
                reader.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Loads the program-wide option file into module globals. Each trimmed line is blank, a
    ''' [section] header setting status, or key=value handled by status: 1 paths, 2 monthly
    ''' defaults, 3 yearly defaults, 4 month-name sets, 5 weekday-name sets; before any known
    ''' header, status 0 ignores keys. Each key first resets its global to a fallback, then stores
    ''' the value only if it parses and is in range. After the loop, empty name tables get English
    ''' sets and the calendars' name lists are resolved to indexes. Any exception stops the read and
    ''' goes to ErrBox with the file name.
    ''' </summary>
    Public Sub GetOptionData(ByRef strOptionFile As String)

        ' Stays 0 until a known header is read, so keys at the top of the file are ignored.
        Dim status As Short = 0  ' Initial status
        Dim intPRIvalue As Integer
        Dim intFirstCellOfRow As Integer
        Dim intFirstCellOfColumn As Integer
        Dim intIndex As Short
        Dim [variant] As String
        Dim item As String
        Dim strMonthName As String = ""
        ' The monthly section's name lists go into strMonthName and strWeekdayName, the yearly
        ' section's into the ...Item variables. They are resolved only after the whole file is
        ' read, when every set from [MonthName] and [WeekdayName] is in the tables, whatever order
        ' the sections appear in.
        Dim strMonthNameItem As String
        Dim strWeekdayName As String = ""
        Dim strWeekdayNameItem As String
        Dim strWeekdayNameArry(6) As String
        Dim strMonthNameArry(11) As String

        strMonthNameItem = ""
        strWeekdayNameItem = ""

        Dim reader As StreamReader = Nothing

        ' The counters restart at zero, so calling this again rebuilds the name tables from the
        ' file instead of adding to them.
        gintMonthNameCnt = 0
        gintWeekdayNameCnt = 0

        Try
            reader = New StreamReader(strOptionFile)
            Do While reader.EndOfStream = False
                Dim line As String = reader.ReadLine.Trim

                If line = "" Then
                ElseIf Left(line, 1) = "[" Then
                    ' Group of Parameter found.
                    Select Case line.ToUpper
                        ' Headers are compared uppercased. A header not listed here leaves status
                        ' unchanged, so keys under an unknown section are applied to whichever
                        ' known section came before it.
                        Case "[ENVIRONMENT]"
                            status = 1
                        Case "[MONTHLY CALENDAR]"
                            status = 2
                        Case "[YEARLY CALENDAR]"
                            status = 3
                        Case "[MONTHNAME]"
                            status = 4
                        Case "[WEEKDAYNAME]"
                            status = 5
                    End Select
                Else
                    ' Search '='
                    Dim index As Integer = line.IndexOf("="c)

                    ' index > 0 requires a non-empty key before '='. The key is uppercased for
                    ' matching; the value keeps its case and may be empty.
                    If index > 0 Then
                        ' Field name
                        item = line.Substring(0, index).Trim().ToUpper
                        ' Field Value
                        [variant] = line.Substring(index + 1).Trim()

                        Select Case status
                            Case 1
                                ' Environment
                                If item = "TEMPLATEPATH" Then
                                    ' An empty value falls back to a folder under the executable's
                                    ' directory; otherwise the value is combined with that
                                    ' directory, so relative paths are taken from there.
                                    If [variant] = "" Then
                                        gstrTemplatePath = My.Application.Info.DirectoryPath & _
                                                           "\template"
                                    Else
                                        gstrTemplatePath = My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, _
                                                                                              [variant])
                                    End If
                                ElseIf item = "OUTPUTPATH" Then
                                    If [variant] = "" Then
                                        gstrOutputPath = My.Application.Info.DirectoryPath & _
                                                         "\output"
                                    Else
                                        gstrOutputPath = My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, _
                                                                                            [variant])
                                    End If
                                ElseIf item = "HOLIDAYFILEPATH" Then
                                    ' gstrHolidayPath must be set before any HolidayFile key is
                                    ' met, so [Environment] has to come before the calendar
                                    ' sections; otherwise HolidayFile is combined with whatever
                                    ' the global held earlier.
                                    If [variant] = "" Then
                                        gstrHolidayPath = My.Application.Info.DirectoryPath & _
                                                          "\holiday"
                                    Else
                                        gstrHolidayPath = My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, _
                                                                                             [variant])
                                    End If
                                End If
                            Case 2
                                ' Monthly Calendar
                                If item = "OUTPUT" Then
                                    ' In the monthly section any Output value other than N, in any
                                    ' case and including an empty value, means true; the other Y/N
                                    ' keys are true only for Y.
                                    gblnDefMOutput = IIf([variant].ToUpper <> "N", True, False)
                                ElseIf item = "SHEETNAME" Then
                                    gstrDefMSheetName = [variant]
                                ElseIf item = "FIRSTDAYOFWEEK" Then
                                    ' Calculate Day of Week
                                    gintDefMFirstDayOfWeek = 0
                                    ' Accepts a number 0..6 or an English day name, Sunday = 0
                                    ' through Saturday = 6; anything else leaves 0. IsNumeric
                                    ' admits text such as '2.6', which CType rounds to 3. Text too
                                    ' large for Integer makes CType throw, which ends the whole
                                    ' read through the Catch.
                                    If IsNumeric([variant]) = True Then
                                        ' Parameter is number
                                        intPRIvalue = CType([variant], Integer)
                                        If intPRIvalue >= 0 And intPRIvalue <= 6 Then
                                            ' Correct value
                                            gintDefMFirstDayOfWeek = CType(intPRIvalue, Short)
                                        End If
                                    Else
                                        ' Parameter is string
                                        Select Case [variant].ToUpper
                                            Case "SUNDAY"
                                                gintDefMFirstDayOfWeek = 0
                                            Case "MONDAY"
                                                gintDefMFirstDayOfWeek = 1
                                            Case "TUESDAY"
                                                gintDefMFirstDayOfWeek = 2
                                            Case "WEDNESDAY"
                                                gintDefMFirstDayOfWeek = 3
                                            Case "THURSDAY"
                                                gintDefMFirstDayOfWeek = 4
                                            Case "FRIDAY"
                                                gintDefMFirstDayOfWeek = 5
                                            Case "SATURDAY"
                                                gintDefMFirstDayOfWeek = 6
                                        End Select
                                    End If
                                ElseIf item = "FIRSTCELLOFDAY" Then
                                    ' Fallback is column 2, row 5. GetCellId must succeed and both
                                    ' returned parts must be positive before they replace it.
                                    glngDefMFirstColOfDay = 2
                                    glngDefMFirstRowOfDay = 5
                                    If GetCellId([variant], intFirstCellOfRow, intFirstCellOfColumn) = True Then
                                        ' Cell name is correct
                                        If intFirstCellOfRow > 0 And intFirstCellOfColumn > 0 Then
                                            glngDefMFirstColOfDay = intFirstCellOfColumn
                                            glngDefMFirstRowOfDay = intFirstCellOfRow
                                        End If
                                    End If
                                ElseIf item = "COLINTERVALOFDAY" Then
                                    ' Column step between day cells; accepted 1..36, fallback 1.
                                    glngDefMColIntervalOfDay = 1
                                    If IsNumeric([variant]) = True Then
                                        ' Parameter is number
                                        intPRIvalue = CType([variant], Integer)
                                        If intPRIvalue >= 1 And intPRIvalue <= 36 Then
                                            ' Correct value
                                            glngDefMColIntervalOfDay = intPRIvalue
                                        End If
                                    End If
                                ElseIf item = "ROWINTERVALOFDAY" Then
                                    ' Row step between day cells; accepted 1..10000, fallback 5.
                                    glngDefMRowIntervalOfDay = 5
                                    If IsNumeric([variant]) = True Then
                                        ' Parameter is number
                                        intPRIvalue = CType([variant], Integer)
                                        If intPRIvalue >= 1 And intPRIvalue <= 10000 Then
                                            ' Correct value
                                            glngDefMRowIntervalOfDay = intPRIvalue
                                        End If
                                    End If
                                ElseIf item = "OUTWEEKDAY" Then
                                    gblnDefMOutWeekday = IIf([variant].ToUpper = "Y", True, False)
                                ElseIf item = "FIRSTCELLOFWEEKDAY" Then
                                    ' This fallback comes from the day cell as read so far: the
                                    ' same column and one row higher, never above row 1. With the
                                    ' day at column 2 row 5, the weekday fallback is column 2 row
                                    ' 4, so FirstCellOfDay must appear earlier in the section for
                                    ' this key to follow it.
                                    glngDefMFirstColOfWeekday = glngDefMFirstColOfDay
                                    glngDefMFirstRowOfWeekday = IIf(glngDefMFirstRowOfDay >= 2, _
                                                             glngDefMFirstRowOfDay - 1, _
                                                             1)
                                    If GetCellId([variant], intFirstCellOfRow, intFirstCellOfColumn) = True Then
                                        ' Cell name is correct
                                        If intFirstCellOfRow > 0 And intFirstCellOfColumn > 0 Then
                                            glngDefMFirstColOfWeekday = intFirstCellOfColumn
                                            glngDefMFirstRowOfWeekday = intFirstCellOfRow
                                        End If
                                    End If
                                ElseIf item = "WEEKDAYNAME" Then
                                    ' Kept as raw text and turned into a name-set index after the
                                    ' loop.
                                    strWeekdayName = [variant]
                                ElseIf item = "OUTWEEKNUMBER" Then
                                    gblnDefMOutWeekNumber = IIf([variant].ToUpper = "Y", True, False)
                                ElseIf item = "FIRSTCELLOFWEEKNUMBER" Then
                                    ' Fallback is the day row, one column to the left, clamped to
                                    ' column 1: a day cell at column 2 row 5 gives column 1 row 5;
                                    ' column 1 also gives column 1.
                                    glngDefMFirstRowOfWeekNumber = glngDefMFirstRowOfDay
                                    glngDefMFirstColOfWeekNumber = IIf(glngDefMFirstColOfDay >= 2, _
                                                                       glngDefMFirstColOfDay - 1, _
                                                                       1)
                                    If GetCellId([variant], intFirstCellOfRow, intFirstCellOfColumn) = True Then
                                        ' cell name is correct
                                        If intFirstCellOfRow > 0 And intFirstCellOfColumn > 0 Then
                                            glngDefMFirstColOfWeekNumber = intFirstCellOfColumn
                                            glngDefMFirstRowOfWeekNumber = intFirstCellOfRow
                                        End If
                                    End If
                                ElseIf item = "FIRSTWEEKCONTAINATLEASTDAY" Then
                                    ' Accepted 1..7, fallback 1.
                                    gintDefMFirstWeekContainAtLeastDay = 1
                                    If IsNumeric([variant]) = True Then
                                        ' Parameter is number
                                        intPRIvalue = CType([variant], Integer)
                                        If intPRIvalue >= 1 And intPRIvalue <= 7 Then
                                            ' Correct value
                                            gintDefMFirstWeekContainAtLeastDay = CType(intPRIvalue, Short)
                                        End If
                                    End If
                                ElseIf item = "OUTMONTH" Then
                                    gblnDefMOutMonth = IIf([variant].ToUpper = "Y", True, False)
                                ElseIf item = "FIRSTCELLOFMONTH" Then
                                    glngDefMFirstColOfMonth = glngDefMFirstColOfDay
                                    ' Fallback is two rows above the day cell, clamped to row 1:
                                    ' day row 5 gives row 3, day row 2 gives row 1.
                                    glngDefMFirstRowOfMonth = IIf(glngDefMFirstRowOfDay >= 3, _
                                                             glngDefMFirstRowOfDay - 2, _
                                                             1)
                                    If GetCellId([variant], intFirstCellOfRow, intFirstCellOfColumn) = True Then
                                        ' Cell name is correct
                                        If intFirstCellOfRow > 0 And intFirstCellOfColumn > 0 Then
                                            glngDefMFirstColOfMonth = intFirstCellOfColumn
                                            glngDefMFirstRowOfMonth = intFirstCellOfRow
                                        End If
                                    End If
                                ElseIf item = "MONTHNAME" Then
                                    strMonthName = [variant]
                                ElseIf item = "OUTYEAR" Then
                                    gblnDefMOutYear = IIf([variant].ToUpper = "Y", True, False)
                                ElseIf item = "FIRSTCELLOFYEAR" Then
                                    glngDefMFirstColOfYear = glngDefMFirstColOfDay
                                    ' The year cell falls back to row 1 in the day column.
                                    glngDefMFirstRowOfYear = 1
                                    If GetCellId([variant], intFirstCellOfRow, intFirstCellOfColumn) = True Then
                                        ' Cell name is correct
                                        If intFirstCellOfRow > 0 And intFirstCellOfColumn > 0 Then
                                            glngDefMFirstColOfYear = intFirstCellOfColumn
                                            glngDefMFirstRowOfYear = intFirstCellOfRow
                                        End If
                                    End If
                                ElseIf item = "OUTHOLIDAY" Then
                                    gblnDefMOutHoliday = IIf([variant].ToUpper = "Y", True, False)
                                ElseIf item = "FIRSTCELLOFHOLIDAY" Then
                                    glngDefMFirstColOfHoliday = glngDefMFirstColOfDay
                                    ' The holiday cell falls back to one row below the day cell in
                                    ' the same column: day row 5 gives row 6.
                                    glngDefMFirstRowOfHoliday = glngDefMFirstRowOfDay + 1
                                    If GetCellId([variant], intFirstCellOfRow, intFirstCellOfColumn) = True Then
                                        ' Cell name is correct
                                        If intFirstCellOfRow > 0 And intFirstCellOfColumn > 0 Then
                                            glngDefMFirstColOfHoliday = intFirstCellOfColumn
                                            glngDefMFirstRowOfHoliday = intFirstCellOfRow
                                        End If
                                    End If
                                ElseIf item = "MULTIHOLIDAYS" Then
                                    ' Accepted 0..2, fallback 0. The text is converted to Short,
                                    ' so a number outside Short's range throws and ends the read
                                    ' through the Catch.
                                    gintDefMMultiHolidays = 0
                                    If IsNumeric([variant]) = True Then
                                        ' Parameter is number
                                        intIndex = CType([variant], Short)
                                        If intIndex >= 0 And intIndex <= 2 Then
                                            ' Correct value
                                            gintDefMMultiHolidays = intIndex
                                        End If
                                    End If
                                ElseIf item = "HOLIDAYFILE" Then
                                    ' The name is combined with the holiday folder. If no such
                                    ' file exists, the first plain file in that folder is used
                                    ' instead. If the folder holds none, the path becomes empty
                                    ' and the holiday list keeps whatever it held before.
                                    gstrDefMHolidayFile = My.Computer.FileSystem. _
                                                        CombinePath(gstrHolidayPath, _
                                                                    [variant])
                                    If My.Computer.FileSystem.FileExists(gstrDefMHolidayFile) = False Then
                                        gstrDefMHolidayFile = GetFirstFile(gstrHolidayPath)
                                    End If
                                    ' Read Holiday file
                                    If gstrDefMHolidayFile <> "" Then
                                        ReadHolidayFile(gstrDefMHolidayFile, _
                                                        gholDefMHolidayList)
                                    End If
                                End If
                            Case 3
                                ' Yearly Calendar
                                If item = "OUTPUT" Then
                                    ' In the yearly section Output is true only for Y, in any
                                    ' case.
                                    gblnDefYOutput = IIf([variant].ToUpper = "Y", True, False)
                                ElseIf item = "SHEETNAME" Then
                                    gstrDefYSheetName = [variant]
                                ElseIf item = "FIRSTDAYOFWEEK" Then
                                    ' Same day-name and number rules as the monthly
                                    ' FirstDayOfWeek, stored in the yearly global.
                                    gintDefYFirstDayOfWeek = 0
                                    If IsNumeric([variant]) = True Then
                                        ' Parameter is number
                                        intPRIvalue = CType([variant], Integer)
                                        If intPRIvalue >= 0 And intPRIvalue <= 6 Then
                                            ' Correct value
                                            gintDefYFirstDayOfWeek = CType(intPRIvalue, Short)
                                        End If
                                    Else
                                        ' Parameter is string
                                        Select Case [variant].ToUpper
                                            Case "SUNDAY"
                                                gintDefYFirstDayOfWeek = 0
                                            Case "MONDAY"
                                                gintDefYFirstDayOfWeek = 1
                                            Case "TUESDAY"
                                                gintDefYFirstDayOfWeek = 2
                                            Case "WEDNESDAY"
                                                gintDefYFirstDayOfWeek = 3
                                            Case "THURSDAY"
                                                gintDefYFirstDayOfWeek = 4
                                            Case "FRIDAY"
                                                gintDefYFirstDayOfWeek = 5
                                            Case "SATURDAY"
                                                gintDefYFirstDayOfWeek = 6
                                        End Select
                                    End If
                                ElseIf item = "MONTHLAYOUT" Then
                                    ' Accepted 1..12, fallback 3.
                                    glngDefYMonthLayout = 3
                                    If IsNumeric([variant]) = True Then
                                        ' Parameter is number
                                        intPRIvalue = CType([variant], Integer)
                                        If intPRIvalue >= 1 And intPRIvalue <= 12 Then
                                            ' Correct value
                                            glngDefYMonthLayout = intPRIvalue
                                        End If
                                    End If
                                ElseIf item = "COLINTERVALOFMONTH" Then
                                    ' Column step between months; accepted 1..256, fallback 8.
                                    glngDefYColIntervalOfMonth = 8
                                    If IsNumeric([variant]) = True Then
                                        ' Parameter is number
                                        intPRIvalue = CType([variant], Integer)
                                        If intPRIvalue >= 1 And intPRIvalue <= 256 Then
                                            ' Correct value
                                            glngDefYColIntervalOfMonth = intPRIvalue
                                        End If
                                    End If
                                ElseIf item = "ROWINTERVALOFMONTH" Then
                                    ' Row step between months; accepted 1..10000, fallback 9.
                                    glngDefYRowIntervalOfMonth = 9
                                    If IsNumeric([variant]) = True Then
                                        ' Parameter is number
                                        intPRIvalue = CType([variant], Integer)
                                        If intPRIvalue >= 1 And intPRIvalue <= 10000 Then
                                            ' Correct value
                                            glngDefYRowIntervalOfMonth = intPRIvalue
                                        End If
                                    End If
                                ElseIf item = "FIRSTCELLOFDAY" Then
                                    ' Yearly day cell uses the same column 2, row 5 fallback as
                                    ' the monthly one.
                                    glngDefYFirstColOfDay = 2
                                    glngDefYFirstRowOfDay = 5
                                    If GetCellId([variant], intFirstCellOfRow, intFirstCellOfColumn) = True Then
                                        ' Cell name is correct
                                        If intFirstCellOfRow > 0 And intFirstCellOfColumn > 0 Then
                                            glngDefYFirstColOfDay = intFirstCellOfColumn
                                            glngDefYFirstRowOfDay = intFirstCellOfRow
                                        End If
                                    End If
                                ElseIf item = "COLINTERVALOFDAY" Then
                                    glngDefYColIntervalOfDay = 1
                                    If IsNumeric([variant]) = True Then
                                        ' Parameter is number
                                        intPRIvalue = CType([variant], Integer)
                                        If intPRIvalue >= 1 And intPRIvalue <= 36 Then
                                            ' Correct value
                                            glngDefYColIntervalOfDay = intPRIvalue
                                        End If
                                    End If
                                ElseIf item = "ROWINTERVALOFDAY" Then
                                    ' Yearly row step between days falls back to 1, unlike the
                                    ' monthly fallback of 5.
                                    glngDefYRowIntervalOfDay = 1
                                    If IsNumeric([variant]) = True Then
                                        ' Parameter is number
                                        intPRIvalue = CType([variant], Integer)
                                        If intPRIvalue >= 1 And intPRIvalue <= 10000 Then
                                            ' Correct value
                                            glngDefYRowIntervalOfDay = intPRIvalue
                                        End If
                                    End If
                                ElseIf item = "OUTWEEKDAY" Then
                                    gblnDefYOutWeekday = IIf([variant].ToUpper = "Y", True, False)
                                ElseIf item = "FIRSTCELLOFWEEKDAY" Then
                                    ' Same derivation as the monthly weekday cell, from the yearly
                                    ' day cell read so far.
                                    glngDefYFirstColOfWeekday = glngDefYFirstColOfDay
                                    glngDefYFirstRowOfWeekday = IIf(glngDefYFirstRowOfDay >= 2, _
                                                             glngDefYFirstRowOfDay - 1, _
                                                             1)

                                    If GetCellId([variant], intFirstCellOfRow, intFirstCellOfColumn) = True Then
                                        ' Cell name is correct
                                        If intFirstCellOfRow > 0 And intFirstCellOfColumn > 0 Then
                                            glngDefYFirstColOfWeekday = intFirstCellOfColumn
                                            glngDefYFirstRowOfWeekday = intFirstCellOfRow
                                        End If
                                    End If
                                ElseIf item = "WEEKDAYNAME" Then
                                    ' Kept raw in the yearly variable and resolved after the loop.
                                    strWeekdayNameItem = [variant]
                                ElseIf item = "OUTWEEKNUMBER" Then
                                    gblnDefYOutWeekNumber = IIf([variant].ToUpper = "Y", True, False)
                                ElseIf item = "FIRSTCELLOFWEEKNUMBER" Then
                                    glngDefYFirstRowOfWeekNumber = glngDefYFirstRowOfDay
                                    ' One column left of the yearly day cell on the same row,
                                    ' clamped to column 1.
                                    glngDefYFirstColOfWeekNumber = IIf(glngDefYFirstColOfDay >= 2, _
                                                             glngDefYFirstColOfDay - 1, _
                                                             1)
                                    If GetCellId([variant], intFirstCellOfRow, intFirstCellOfColumn) = True Then
                                        ' cell name is correct
                                        If intFirstCellOfRow > 0 And intFirstCellOfColumn > 0 Then
                                            glngDefYFirstColOfWeekNumber = intFirstCellOfColumn
                                            glngDefYFirstRowOfWeekNumber = intFirstCellOfRow
                                        End If
                                    End If
                                ElseIf item = "FIRSTWEEKCONTAINATLEASTDAY" Then
                                    gintDefYFirstWeekContainAtLeastDay = 1
                                    If IsNumeric([variant]) = True Then
                                        ' Parameter is number
                                        intPRIvalue = CType([variant], Integer)
                                        If intPRIvalue >= 1 And intPRIvalue <= 7 Then
                                            ' Correct value
                                            gintDefYFirstWeekContainAtLeastDay = CType(intPRIvalue, Short)
                                        End If
                                    End If
                                ElseIf item = "OUTMONTH" Then
                                    gblnDefYOutMonth = IIf([variant].ToUpper = "Y", True, False)
                                ElseIf item = "FIRSTCELLOFMONTH" Then
                                    glngDefYFirstColOfMonth = glngDefYFirstColOfDay
                                    ' Two rows above the yearly day cell, clamped to row 1.
                                    glngDefYFirstRowOfMonth = IIf(glngDefYFirstRowOfDay >= 3, _
                                                             glngDefYFirstRowOfDay - 2, _
                                                             1)
                                    If GetCellId([variant], intFirstCellOfRow, intFirstCellOfColumn) = True Then
                                        ' Cell name is correct
                                        If intFirstCellOfRow > 0 And intFirstCellOfColumn > 0 Then
                                            glngDefYFirstColOfMonth = intFirstCellOfColumn
                                            glngDefYFirstRowOfMonth = intFirstCellOfRow
                                        End If
                                    End If
                                ElseIf item = "MONTHNAME" Then
                                    strMonthNameItem = [variant]
                                ElseIf item = "OUTYEAR" Then
                                    gblnDefYOutYear = IIf([variant].ToUpper = "Y", True, False)
                                ElseIf item = "FIRSTCELLOFYEAR" Or _
                                       item = "CELLOFFIRSTYEAR" Then
                                    ' Both spellings are accepted; WriteParameterFile emits the
                                    ' CellOfFirstYear form for the yearly section.
                                    glngDefYFirstColOfYear = glngDefYFirstColOfDay
                                    glngDefYFirstRowOfYear = 1
                                    If GetCellId([variant], intFirstCellOfRow, intFirstCellOfColumn) = True Then
                                        ' Cell name is correct
                                        If intFirstCellOfRow > 0 And intFirstCellOfColumn > 0 Then
                                            glngDefYFirstColOfYear = intFirstCellOfColumn
                                            glngDefYFirstRowOfYear = intFirstCellOfRow
                                        End If
                                    End If
                                ElseIf item = "SECONDCELLOFYEAR" Or _
                                       item = "CELLOFSECONDYEAR" Then
                                    ' Falls back to the first year cell as currently set, so this
                                    ' key must follow FirstCellOfYear to inherit a configured
                                    ' value.
                                    glngDefYSecondColOfYear = glngDefYFirstColOfYear
                                    glngDefYSecondRowOfYear = glngDefYFirstRowOfYear
                                    If GetCellId([variant], intFirstCellOfRow, intFirstCellOfColumn) = True Then
                                        ' Cell name is correct
                                        If intFirstCellOfRow > 0 And intFirstCellOfColumn > 0 Then
                                            glngDefYSecondColOfYear = intFirstCellOfColumn
                                            glngDefYSecondRowOfYear = intFirstCellOfRow
                                        End If
                                    End If
                                ElseIf item = "OUTHOLIDAY" Then
                                    gblnDefYOutHoliday = IIf([variant].ToUpper = "Y", True, False)
                                ElseIf item = "FIRSTCELLOFHOLIDAY" Then
                                    glngDefYFirstColOfHoliday = glngDefYFirstColOfDay
                                    ' One row below the yearly day cell, as in the monthly
                                    ' section.
                                    glngDefYFirstRowOfHoliday = glngDefYFirstRowOfDay + 1
                                    If GetCellId([variant], intFirstCellOfRow, intFirstCellOfColumn) = True Then
                                        ' Cell name is correct
                                        If intFirstCellOfRow > 0 And intFirstCellOfColumn > 0 Then
                                            glngDefYFirstColOfHoliday = intFirstCellOfColumn
                                            glngDefYFirstRowOfHoliday = intFirstCellOfRow
                                        End If
                                    End If
                                ElseIf item = "MULTIHOLIDAYS" Then
                                    ' Accepted 0..2, fallback 0; out-of-range Short text throws as
                                    ' in the monthly section.
                                    gintDefYMultiHolidays = 0
                                    If IsNumeric([variant]) = True Then
                                        ' Parameter is number
                                        intIndex = CType([variant], Short)
                                        If intIndex >= 0 And intIndex <= 2 Then
                                            ' Correct value
                                            gintDefYMultiHolidays = intIndex
                                        End If
                                    End If
                                ElseIf item = "HOLIDAYFILE" Then
                                    ' Same lookup and fallback as the monthly HolidayFile, filling
                                    ' the yearly default list.
                                    gstrDefYHolidayFile = My.Computer.FileSystem.
                                                        CombinePath(gstrHolidayPath,
                                                                    [variant])
                                    If My.Computer.FileSystem.FileExists(gstrDefYHolidayFile) = False Then
                                        gstrDefYHolidayFile = GetFirstFile(gstrHolidayPath)
                                    End If
                                    ' Read Holiday file
                                    If gstrDefYHolidayFile <> "" Then
                                        ReadHolidayFile(gstrDefYHolidayFile,
                                                        gholDefYHolidayList)
                                    End If
                                End If
                            Case 4
                                ' Month Name
                                If item.Length >= 4 AndAlso
                                   item.Substring(0, 4) = "NAME" Then
                                    ' Keys NAME followed by one to three digits, such as NAME1 or
                                    ' NAME012, each add one set. The digits are not used as a
                                    ' slot: sets are stored in file order at the current count.
                                    ' Because item is uppercased, name1 matches too.
                                    If System.Text.RegularExpressions.Regex.IsMatch(item.Substring(4), "^\d{1,3}$") Then
                                        strMonthNameArry =
                                            Split([variant], _
                                                  ",")

                                        ' UBound >= 11 means at least twelve comma-separated
                                        ' parts; extra parts are ignored, and each name is
                                        ' trimmed. A shorter list is skipped without adding a set.
                                        If UBound(strMonthNameArry) >= 11 Then
                                            For intIndex = 0 To 11
                                                gstrMonthName(gintMonthNameCnt, intIndex) = Trim(strMonthNameArry(intIndex))
                                            Next intIndex
                                            gintMonthNameCnt += 1
                                        End If
                                    End If
                                End If
                            Case 5
                                ' Week Name
                                If item.Length >= 4 AndAlso
                                   item.Substring(0, 4) = "NAME" Then
                                    ' Same rules as month names, with seven parts needed for one
                                    ' weekday set.
                                    If System.Text.RegularExpressions.Regex.IsMatch(item.Substring(4), "^\d{1,3}$") Then
                                        strWeekdayNameArry =
                                            Split([variant], _
                                                  ",")
                                        ' At least seven parts are needed; a shorter list adds
                                        ' nothing.
                                        If UBound(strWeekdayNameArry) >= 6 Then
                                            For intIndex = 0 To 6
                                                gstrWeekdayName(gintWeekdayNameCnt, intIndex) = _
                                                    Trim(strWeekdayNameArry(intIndex))
                                            Next intIndex
                                            gintWeekdayNameCnt += 1
                                        End If
                                    End If
                                End If

                        End Select
                    End If
                End If
            Loop

            ' Without any usable [MonthName] set, slot 0 gets the English names, so index 0, the
            ' fallback used below, refers to a full set either way.
            If gintMonthNameCnt < 1 Then
                ' Set to English by default
                gintMonthNameCnt = 1
                gstrMonthName(0, 0) = "January"
                gstrMonthName(0, 1) = "February"
                gstrMonthName(0, 2) = "March"
                gstrMonthName(0, 3) = "April"
                gstrMonthName(0, 4) = "May"
                gstrMonthName(0, 5) = "June"
                gstrMonthName(0, 6) = "July"
                gstrMonthName(0, 7) = "August"
                gstrMonthName(0, 8) = "September"
                gstrMonthName(0, 9) = "October"
                gstrMonthName(0, 10) = "November"
                gstrMonthName(0, 11) = "December"
            End If

            ' Same English fallback for weekday names when no [WeekdayName] set was read.
            If gintWeekdayNameCnt < 1 Then
                ' Set to English by default
                gintWeekdayNameCnt = 1
                gstrWeekdayName(0, 0) = "Sunday"
                gstrWeekdayName(0, 1) = "Monday"
                gstrWeekdayName(0, 2) = "Tuesday"
                gstrWeekdayName(0, 3) = "Wednesday"
                gstrWeekdayName(0, 4) = "Thursday"
                gstrWeekdayName(0, 5) = "Friday"
                gstrWeekdayName(0, 6) = "Saturday"
            End If

            ' Split replaces this array, so its declared size does not matter. An empty or missing
            ' list splits into a single element, which falls to the else branch and picks set 0.
            Dim strMonthWeekdayName(6) As String

            strMonthWeekdayName = Split(strWeekdayName, _
                                        ",")

            If UBound(strMonthWeekdayName) >= 6 Then
                For intIndex = 0 To 6
                    strMonthWeekdayName(intIndex) = Trim(strMonthWeekdayName(intIndex))
                Next intIndex

                ' The seven trimmed names are looked up in the weekday table; the code treats a
                ' negative result as no match and falls back to set 0, rather than adding a new
                ' set as ReadParameterFile does.
                gintDefMWeekdayNameIdx = cal.GetWeekdayNameIdx(strMonthWeekdayName(0), strMonthWeekdayName(1), _
                                                               strMonthWeekdayName(2), strMonthWeekdayName(3), _
                                                               strMonthWeekdayName(4), strMonthWeekdayName(5), _
                                                               strMonthWeekdayName(6))
                If gintDefMWeekdayNameIdx < 0 Then
                    gintDefMWeekdayNameIdx = 0
                End If
            Else
                gintDefMWeekdayNameIdx = 0
            End If


            ' Same resolution for the yearly section's weekday list, stored in the yearly index.
            strMonthWeekdayName = Split(strWeekdayNameItem, _
                                        ",")

            If UBound(strMonthWeekdayName) >= 6 Then
                For intIndex = 0 To 6
                    strMonthWeekdayName(intIndex) = Trim(strMonthWeekdayName(intIndex))
                Next intIndex

                gintDefYWeekdayNameIdx = cal.GetWeekdayNameIdx(strMonthWeekdayName(0), strMonthWeekdayName(1), _
                                                               strMonthWeekdayName(2), strMonthWeekdayName(3), _
                                                               strMonthWeekdayName(4), strMonthWeekdayName(5), _
                                                               strMonthWeekdayName(6))
                If gintDefYWeekdayNameIdx < 0 Then
                    gintDefYWeekdayNameIdx = 0
                End If
            Else
                gintDefYWeekdayNameIdx = 0
            End If

            Dim strMonthMonthName(11) As String

            ' Month names are resolved the same way, needing twelve parts.
            strMonthMonthName = Split(strMonthName, _
                                      ",")

            If UBound(strMonthMonthName) >= 11 Then
                For intIndex = 0 To 11
                    strMonthMonthName(intIndex) = Trim(strMonthMonthName(intIndex))
                Next intIndex

                ' A negative lookup result again falls back to set 0.
                gintDefMMonthNameIdx = cal.GetMonthNameIdx(strMonthMonthName(0), strMonthMonthName(1), _
                                                           strMonthMonthName(2), strMonthMonthName(3), _
                                                           strMonthMonthName(4), strMonthMonthName(5), _
                                                           strMonthMonthName(6), strMonthMonthName(7), _
                                                           strMonthMonthName(8), strMonthMonthName(9), _
                                                           strMonthMonthName(10), strMonthMonthName(11))

                If gintDefMMonthNameIdx < 0 Then
                    gintDefMMonthNameIdx = 0
                End If
            Else
                gintDefMMonthNameIdx = 0
            End If

            ' Yearly month list, resolved into the yearly month-name index.
            strMonthMonthName = Split(strMonthNameItem, _
                                      ",")

            If UBound(strMonthMonthName) >= 11 Then
                For intIndex = 0 To 11
                    strMonthMonthName(intIndex) = Trim(strMonthMonthName(intIndex))
                Next intIndex

                gintDefYMonthNameIdx = cal.GetMonthNameIdx(strMonthMonthName(0), strMonthMonthName(1), _
                                                           strMonthMonthName(2), strMonthMonthName(3), _
                                                           strMonthMonthName(4), strMonthMonthName(5), _
                                                           strMonthMonthName(6), strMonthMonthName(7), _
                                                           strMonthMonthName(8), strMonthMonthName(9), _
                                                           strMonthMonthName(10), strMonthMonthName(11))
                If gintDefYMonthNameIdx < 0 Then
                    gintDefYMonthNameIdx = 0
                End If
            Else
                gintDefYMonthNameIdx = 0
            End If

        Catch Ex As Exception
            ' Any exception stops reading at that line. Globals keep the values set so far, and
            ' the English name fallbacks and index resolution after the loop are skipped, since
            ' they sit inside the same Try.
            ErrBox("Error reading file '" & strOptionFile & "'." & vbCrLf & Ex.Message)
        Finally
            ' Close file when error or finished
            If Not (reader Is Nothing) Then
                reader.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Copies the defaults loaded by GetOptionData into a monthly and a yearly calendar structure,
    ''' so it has to run after GetOptionData has filled the globals and name indexes. Every setting
    ''' is copied field by field, including the default holiday entries and their count. Fields that
    ''' ReadParameterFile later leaves untouched keep these values.
    ''' </summary>
    Public Sub SetParameterToDefault(ByRef calMCalendar As Define.MonthlyCalendarStruct, _
                                     ByRef calYCalendar As Define.YearlyCalendarStruct)

        Dim intIndex As Short

        ' Monthly Calendar
        calMCalendar.Output = gblnDefMOutput
        calMCalendar.MParameter.SheetName = gstrDefMSheetName
        calMCalendar.MParameter.FirstDayOfWeek = gintDefMFirstDayOfWeek
        calMCalendar.MParameter.FirstColOfDay = glngDefMFirstColOfDay
        calMCalendar.MParameter.FirstRowOfDay = glngDefMFirstRowOfDay
        calMCalendar.MParameter.ColIntervalOfDay = glngDefMColIntervalOfDay
        calMCalendar.MParameter.RowIntervalOfDay = glngDefMRowIntervalOfDay
        calMCalendar.MParameter.OutWeekday = gblnDefMOutWeekday
        calMCalendar.MParameter.FirstColOfWeekday = glngDefMFirstColOfWeekday
        calMCalendar.MParameter.FirstRowOfWeekday = glngDefMFirstRowOfWeekday
        calMCalendar.MParameter.WeekdayNameIdx = gintDefMWeekdayNameIdx
        calMCalendar.MParameter.OutWeekNumber = gblnDefMOutWeekNumber
        calMCalendar.MParameter.FirstRowOfWeekNumber = glngDefMFirstRowOfWeekNumber
        calMCalendar.MParameter.FirstColOfWeekNumber = glngDefMFirstColOfWeekNumber
        calMCalendar.MParameter.FirstWeekContainAtLeastDay = gintDefMFirstWeekContainAtLeastDay
        calMCalendar.MParameter.OutMonth = gblnDefMOutMonth
        calMCalendar.MParameter.FirstColOfMonth = glngDefMFirstColOfMonth
        calMCalendar.MParameter.FirstRowOfMonth = glngDefMFirstRowOfMonth
        calMCalendar.MParameter.MonthNameIdx = gintDefMMonthNameIdx
        calMCalendar.MParameter.OutYear = gblnDefMOutYear
        calMCalendar.MParameter.FirstColOfYear = glngDefMFirstColOfYear
        calMCalendar.MParameter.FirstRowOfYear = glngDefMFirstRowOfYear
        calMCalendar.MParameter.OutHoliday = gblnDefMOutHoliday
        calMCalendar.MParameter.FirstColOfHoliday = glngDefMFirstColOfHoliday
        calMCalendar.MParameter.FirstRowOfHoliday = glngDefMFirstRowOfHoliday
        calMCalendar.MParameter.MultiHolidays = gintDefMMultiHolidays
        ' HolidayCnt mirrors the default list's count, and the entries are copied slot by slot
        ' into the structure's parallel date, type and name arrays.
        calMCalendar.MParameter.HolidayCnt = gholDefMHolidayList.Count

        For intIndex = 0 To gholDefMHolidayList.Count
            calMCalendar.MParameter.HolidayDate(intIndex) = gholDefMHolidayList.list(intIndex).Expression
            calMCalendar.MParameter.HolidayType(intIndex) = gholDefMHolidayList.list(intIndex).Type
            calMCalendar.MParameter.HolidayName(intIndex) = gholDefMHolidayList.list(intIndex).Name
        Next intIndex

        ' Yearly Calendar
        calYCalendar.Output = gblnDefYOutput
        ' The yearly block mirrors the monthly one field for field, adding the second year cell
        ' and the month layout settings.
        calYCalendar.MParameter.SheetName = gstrDefYSheetName
        calYCalendar.MParameter.FirstDayOfWeek = gintDefYFirstDayOfWeek
        calYCalendar.MParameter.FirstColOfDay = glngDefYFirstColOfDay
        calYCalendar.MParameter.FirstRowOfDay = glngDefYFirstRowOfDay
        calYCalendar.MParameter.ColIntervalOfDay = glngDefYColIntervalOfDay
        calYCalendar.MParameter.RowIntervalOfDay = glngDefYRowIntervalOfDay
        calYCalendar.MParameter.OutWeekday = gblnDefYOutWeekday
        calYCalendar.MParameter.FirstColOfWeekday = glngDefYFirstColOfWeekday
        calYCalendar.MParameter.FirstRowOfWeekday = glngDefYFirstRowOfWeekday
        calYCalendar.MParameter.WeekdayNameIdx = gintDefYWeekdayNameIdx
        calYCalendar.MParameter.OutWeekNumber = gblnDefYOutWeekNumber
        calYCalendar.MParameter.FirstRowOfWeekNumber = glngDefYFirstRowOfWeekNumber
        calYCalendar.MParameter.FirstColOfWeekNumber = glngDefYFirstColOfWeekNumber
        calYCalendar.MParameter.FirstWeekContainAtLeastDay = gintDefYFirstWeekContainAtLeastDay
        calYCalendar.MParameter.OutMonth = gblnDefYOutMonth
        calYCalendar.MParameter.FirstColOfMonth = glngDefYFirstColOfMonth
        calYCalendar.MParameter.FirstRowOfMonth = glngDefYFirstRowOfMonth
        calYCalendar.MParameter.MonthNameIdx = gintDefYMonthNameIdx
        calYCalendar.MParameter.OutYear = gblnDefYOutYear
        calYCalendar.MParameter.FirstColOfYear = glngDefYFirstColOfYear
        calYCalendar.MParameter.FirstRowOfYear = glngDefYFirstRowOfYear
        calYCalendar.MParameter.SecondColOfYear = glngDefYSecondColOfYear
        calYCalendar.MParameter.SecondRowOfYear = glngDefYSecondRowOfYear
        calYCalendar.MParameter.OutHoliday = gblnDefYOutHoliday
        calYCalendar.MParameter.FirstColOfHoliday = glngDefYFirstColOfHoliday
        calYCalendar.MParameter.FirstRowOfHoliday = glngDefYFirstRowOfHoliday
        calYCalendar.MParameter.MultiHolidays = gintDefYMultiHolidays
        ' Month layout and month spacing belong to OParameter, not MParameter, so they are copied
        ' separately.
        calYCalendar.OParameter.MonthLayout = glngDefYMonthLayout
        calYCalendar.OParameter.ColIntervalOfMonth = glngDefYColIntervalOfMonth
        calYCalendar.OParameter.RowIntervalOfMonth = glngDefYRowIntervalOfMonth
        ' Yearly holidays come from their own default list, filled from the yearly HolidayFile
        ' key.
        calYCalendar.MParameter.HolidayCnt = gholDefYHolidayList.Count
        For intIndex = 0 To gholDefYHolidayList.Count
            calYCalendar.MParameter.HolidayDate(intIndex) = gholDefYHolidayList.list(intIndex).Expression
            calYCalendar.MParameter.HolidayType(intIndex) = gholDefYHolidayList.list(intIndex).Type
            calYCalendar.MParameter.HolidayName(intIndex) = gholDefYHolidayList.list(intIndex).Name
        Next intIndex

    End Sub

    ''' <summary>
    ''' Parses one 'date,type,name' record into the three ByRef outputs and returns True when it is
    ''' usable. Type is a day name in short or full form, empty or DAY for a fixed date, or EASTER
    ''' with an optional day. For types 0..7 the date must be a numeric MMDD with month 1..12, and a
    ''' fixed date's day must also fit that month. Outputs are written as parsing goes, so after a
    ''' False result they may already hold changed values.
    ''' </summary>
    Public Function ParseHolidayString(ByRef strHoliday As String, _
                                       ByRef intHolidayDate As Short, _
                                       ByRef intHolidayType As Short, _
                                       ByRef strHolidayName As String) As Boolean

        Dim intPosEndOfDate, intPosStartOfType As Short
        Dim intPosEndOfType As Short
        Dim strDate, strType As String
        Dim intMonth, intDay As Integer
        Dim intTmp As Integer

        ParseHolidayString = False

        ' InStr is 1-based and returns 0 when the comma is absent; a record without two commas
        ' leaves the result False.
        intPosEndOfDate = InStr(strHoliday, ",")

        If intPosEndOfDate > 0 Then
            strDate = Trim(Left(strHoliday, intPosEndOfDate - 1))

            intPosStartOfType = intPosEndOfDate + 1
            ' The search for the second comma starts just past the first, so the type is the text
            ' between them.
            intPosEndOfType = InStr(intPosStartOfType, strHoliday, ",")

            If intPosEndOfType > 0 Then
                ' For '0101,,New Year' the commas are at 5 and 6, so Mid is asked for zero
                ' characters from position 6, giving an empty type, which is type 0.
                strType = Trim(Mid(strHoliday, intPosStartOfType, intPosEndOfType - intPosStartOfType))  ' Calculate data length to prevent error on special character.

                strType = UCase(strType)

                Select Case strType
                    Case "SUN", "SUNDAY"
                        intHolidayType = 1
                    Case "MON", "MONDAY"
                        intHolidayType = 2
                    Case "TUE", "TUESDAY"
                        intHolidayType = 3
                    Case "WED", "WEDNESDAY"
                        intHolidayType = 4
                    Case "THU", "THURSDAY"
                        intHolidayType = 5
                    Case "FRI", "FRIDAY"
                        intHolidayType = 6
                    Case "SAT", "SATURDAY"
                        intHolidayType = 7
                    ' An empty type or DAY marks a fixed calendar date, type 0.
                    Case "", "DAY"
                        intHolidayType = 0
                    Case Else
                        ' EASTER followed by a day name gives type 8 with a date value from -2 for
                        ' Friday up to 2 for Tuesday, Sunday being 0; 'EASTERMON' works too
                        ' because the suffix is trimmed after the sixth character. Any other
                        ' suffix, including none, takes the numeric date field instead, or 0 if it
                        ' is not numeric, so 'EASTER' with date 1 stores the same values as EASTER
                        ' MON.
                        If Left(strType, 6) = "EASTER" Then
                            Dim strTypeMisc As String
                            strTypeMisc = Trim(Mid(strType, 7))
                            If strTypeMisc = "FRI" Or strTypeMisc = "FRIDAY" Then
                                intHolidayType = 8
                                intHolidayDate = -2
                            ElseIf strTypeMisc = "SAT" Or strTypeMisc = "SATURDAY" Then
                                intHolidayType = 8
                                intHolidayDate = -1
                            ElseIf strTypeMisc = "SUN" Or strTypeMisc = "SUNDAY" Then
                                intHolidayType = 8
                                intHolidayDate = 0
                            ElseIf strTypeMisc = "MON" Or strTypeMisc = "MONDAY" Then
                                intHolidayType = 8
                                intHolidayDate = 1
                            ElseIf strTypeMisc = "TUE" Or strTypeMisc = "TUESDAY" Then
                                intHolidayType = 8
                                intHolidayDate = 2
                            Else
                                intHolidayType = 8
                                intHolidayDate = 0

                                ' The number is narrowed to Short on assignment; a date outside
                                ' Short's range throws to the caller, since this function catches
                                ' nothing.
                                If IsNumeric(strDate) = True Then
                                    intHolidayDate = CType(strDate, Integer)
                                End If

                            End If
                        Else
                            ' Unknown type text rejects the record before any output is set.
                            Exit Function
                        End If
                End Select
                ' Types below 8 need a numeric MMDD date; Easter records already have their date
                ' set above.
                If intHolidayType < 8 Then
                    ' Normal calendar!!!

                    If IsNumeric(strDate) = True Then
                        intTmp = CType(strDate, Integer)

                        ' Integer division splits MMDD: 1225 gives month 12, day 25, and 512 gives
                        ' month 5, day 12. Values below 100, including negatives, give month 0 and
                        ' are rejected.
                        intMonth = intTmp \ 100
                        intDay = intTmp Mod 100

                        ' Check month and day
                        If intMonth < 1 Or intMonth > 12 Then
                            Exit Function
                        Else
                            If intHolidayType = 0 Then
                                ' A fixed date's day may run from 0 to gintMonthDays(month - 1),
                                ' the table being indexed from 0: month 12 checks the twelfth
                                ' entry.
                                If intDay < 0 Or intDay > gintMonthDays(intMonth - 1) Then
                                    Exit Function
                                End If
                            Else
                                ' For weekday types only a negative day is rejected here.
                                If intDay < 0 Then
                                    Exit Function
                                End If
                                If intDay > 8 Then
                                    intDay = 5
                                End If
                            End If
                        End If

                        ' Month 1..12 limits intTmp to at most 1299, so narrowing to Short cannot
                        ' overflow; the whole MMDD number is stored, e.g. 101 for '0101'.
                        intHolidayDate = CType(intTmp, Short)
                    Else
                        Exit Function
                    End If
                End If

                ' The name is everything after the second comma, untrimmed, so it may itself
                ' contain commas.
                strHolidayName = Mid(strHoliday, intPosEndOfType + 1)

                ParseHolidayString = True
            End If
        End If

    End Function

    ''' <summary>
    ''' Collects HolidayN entries from one section of a parameter file into holHolidayList: intFlag
    ''' 1 selects [Monthly Calendar], 2 [Yearly Calendar]. Lines are skipped up to the exact,
    ''' case-sensitive header, then read until the next line starting with '[' or the end of file.
    ''' With any other flag the target is empty, the skip loop ends at once, and entries before the
    ''' first header are read. Exceptions are swallowed, leaving the entries parsed so far.
    ''' </summary>
    Public Sub GetHolidayFromParaFile(ByRef intFlag As Short, _
                                      ByRef strFileName As String, _
                                      ByRef holHolidayList As Define.HolidayListStruct)


        Dim intPosStartOfCellName As Integer
        Dim reader As StreamReader = Nothing
        Dim section As String = "", strRecord As String = "", strValue As String
        Dim strWord As String = ""
        ' Cleared before the file is opened, so a failed open returns an empty list.
        holHolidayList.Count = 0

        Select Case intFlag
            Case 1
                section = "[Monthly Calendar]"
            Case 2
                section = "[Yearly Calendar]"
        End Select

        Try
            reader = New StreamReader(strFileName)

            ' Stops after reading the header line itself, so the next ReadLine gives the first
            ' line of the section; if the header never appears, the file is consumed and the list
            ' stays empty.
            Do While reader.EndOfStream = False AndAlso strRecord <> section
                strRecord = reader.ReadLine.Trim
            Loop

            Do While reader.EndOfStream = False
                strRecord = reader.ReadLine.Trim
                If Left(strRecord, 1) = "[" Then
                    ' Exit Sub inside the Try still runs the Finally, so the reader is closed.
                    Exit Sub
                End If
                intPosStartOfCellName = 1
                ' The first call returns the key word; the code relies on it moving
                ' intPosStartOfCellName past that word, so that the second call returns the '='
                ' and leaves the position at the start of the value.
                strWord = UCase(strGetWordBySymbol(strRecord, intPosStartOfCellName, True))

                If strGetWordBySymbol(strRecord, intPosStartOfCellName, True) = "=" Then
                    strValue = Trim(Mid(strRecord, intPosStartOfCellName))
                    ' Keys with an empty value are skipped.
                    If strValue = "" Then
                        Continue Do
                    End If
                    With holHolidayList

                        ' Any key starting with HOLIDAY is taken whatever follows, and entries are
                        ' appended in file order, not by their number. Parsing writes straight
                        ' into the slot at Count, which advances only on success.
                        If (Left(strWord, 7) = "HOLIDAY") Then
                            ' Fetch holiday data
                            If ParseHolidayString(strValue, .list(.Count).Expression, .list(.Count).Type, .list(.Count).Name) = True Then
                                .Count += 1
                            End If
                        End If

                    End With
                End If
            Loop

        Catch Ex As Exception
        Finally
            ' Close file when error or finished
            If Not (reader Is Nothing) Then
                reader.Close()
            End If

        End Try
    End Sub


    ''' <summary>
    ''' Applies a parameter file on top of the two calendar structures. Only the exact headers
    ''' [Monthly Calendar] and [Yearly Calendar] select a target; any other header sets section 0,
    ''' where most keys have no effect. Keys match case-insensitively, empty values are skipped, and
    ''' out-of-range numbers leave the field as it was, so unset fields keep what the structures
    ''' held on entry. Holiday lists differ: both counts are reset, so the file's holidays replace
    ''' earlier ones. Exceptions are swallowed and stop reading at that line.
    ''' </summary>
    Public Sub ReadParameterFile(ByRef strFileName As String, _
                                 ByRef calMCalendar As Define.MonthlyCalendarStruct, _
                                 ByRef calYCalendar As Define.YearlyCalendarStruct)

        Dim arrWeekdayName(6) As String
        Dim arrMonthName(11) As String

        Dim reader As StreamReader = Nothing

        Dim intIndex As Short
        Dim intTmp As Integer
        Dim intCol As Integer
        Dim arrTmp() As String
        Dim intNameIdx As Short
        Dim intHolidayDate As Short
        Dim intHolidayType As Short
        Dim strHolidayName As String = ""
        Dim section As Short = 0
        Dim strRecord As String
        Dim strWord As String
        Dim strValue As String
        Dim intPosStartOfCellName As Integer
        ' Resetting both counts drops any holidays copied in by SetParameterToDefault; only
        ' HolidayN lines from this file remain.
        calMCalendar.MParameter.HolidayCnt = 0
        calYCalendar.MParameter.HolidayCnt = 0
        Try
            reader = New StreamReader(strFileName)

            Do While reader.EndOfStream = False
                strRecord = reader.ReadLine.Trim

                If Left(strRecord, 1) = "[" Then
                    ' Unlike GetOptionData, header matching is case-sensitive, and an unknown
                    ' header resets section to 0 instead of keeping the previous section.
                    Select Case strRecord
                        Case "[Monthly Calendar]"
                            section = 1
                        Case "[Yearly Calendar]"
                            section = 2
                        Case Else
                            section = 0
                    End Select
                Else
                    intPosStartOfCellName = 1
                    ' Key and value are found with the same two strGetWordBySymbol calls used in
                    ' GetHolidayFromParaFile; the key is uppercased for the Select below.
                    strWord = UCase(strGetWordBySymbol(strRecord, intPosStartOfCellName, True))

                    If strGetWordBySymbol(strRecord, intPosStartOfCellName, True) = "=" Then
                        strValue = Trim(Mid(strRecord, intPosStartOfCellName))

                        ' Empty values are skipped, so a line such as 'SheetName=' cannot blank a
                        ' field.
                        If strValue = "" Then
                            Continue Do
                        End If

                        Select Case strWord
                            Case "OUTPUT"
                                Select Case section
                                    Case 1
                                        ' Only Y, in any case, gives True; any other non-empty
                                        ' value gives False.
                                        If UCase(strValue) = "Y" Then
                                            calMCalendar.Output = True
                                        Else
                                            calMCalendar.Output = False
                                        End If
                                    Case 2
                                        If UCase(strValue) = "Y" Then
                                            calYCalendar.Output = True
                                        Else
                                            calYCalendar.Output = False
                                        End If
                                End Select
                            Case "SHEETNAME"
                                Select Case section
                                    Case 1
                                        calMCalendar.MParameter.SheetName = strValue
                                    Case 2
                                        calYCalendar.MParameter.SheetName = strValue
                                End Select
                            Case "MONTHLAYOUT"
                                ' MonthLayout and the month spacing keys apply only under the
                                ' yearly header; elsewhere they are ignored.
                                If section = 2 Then
                                    If IsNumeric(strValue) = True Then
                                        intTmp = CType(strValue, Integer)
                                        If intTmp >= 1 And intTmp <= 12 Then
                                            calYCalendar.OParameter.MonthLayout = CType(intTmp, Short)
                                        End If
                                    End If
                                End If
                            Case "COLINTERVALOFMONTH"
                                If section = 2 Then
                                    If IsNumeric(strValue) = True Then
                                        intTmp = CType(strValue, Integer)
                                        If intTmp >= 1 And intTmp <= 256 Then
                                            calYCalendar.OParameter.ColIntervalOfMonth = intTmp
                                        End If
                                    End If
                                End If
                            Case "ROWINTERVALOFMONTH"
                                If section = 2 Then
                                    If IsNumeric(strValue) = True Then
                                        intTmp = CType(strValue, Integer)
                                        If intTmp >= 1 And intTmp <= 10000 Then
                                            calYCalendar.OParameter.RowIntervalOfMonth = intTmp
                                        End If
                                    End If
                                End If
                            Case "COLINTERVALOFDAY"
                                ' The range is checked before the section, so a valid number under
                                ' section 0 is read but stored nowhere.
                                If IsNumeric(strValue) = True Then
                                    intTmp = CType(strValue, Integer)
                                    If intTmp >= 1 And intTmp <= 36 Then
                                        Select Case section
                                            Case 1
                                                calMCalendar.MParameter.ColIntervalOfDay = intTmp
                                            Case 2
                                                calYCalendar.MParameter.ColIntervalOfDay = intTmp
                                        End Select
                                    End If
                                End If
                            Case "ROWINTERVALOFDAY"
                                If IsNumeric(strValue) = True Then
                                    intTmp = CType(strValue, Integer)
                                    If intTmp >= 1 And intTmp <= 10000 Then
                                        Select Case section
                                            Case 1
                                                calMCalendar.MParameter.RowIntervalOfDay = intTmp
                                            Case 2
                                                calYCalendar.MParameter.RowIntervalOfDay = intTmp
                                        End Select
                                    End If
                                End If
                            Case "FIRSTDAYOFWEEK"
                                ' Calculate Day of Week
                                If IsNumeric(strValue) = True Then
                                    ' Parameter is number
                                    intTmp = CType(strValue, Integer)
                                    ' Unlike the interval keys, an invalid FirstDayOfWeek is not
                                    ' ignored: it becomes 0, Sunday. Fractional text is rounded by
                                    ' CType, e.g. '5.5' to 6.
                                    If intTmp < 0 Or intTmp > 6 Then
                                        intTmp = 0
                                    End If
                                Else
                                    ' Parameter is string
                                    Select Case UCase(strValue)
                                        Case "SUNDAY"
                                            intTmp = 0
                                        Case "MONDAY"
                                            intTmp = 1
                                        Case "TUESDAY"
                                            intTmp = 2
                                        Case "WEDNESDAY"
                                            intTmp = 3
                                        Case "THURSDAY"
                                            intTmp = 4
                                        Case "FRIDAY"
                                            intTmp = 5
                                        Case "SATURDAY"
                                            intTmp = 6
                                        Case Else
                                            intTmp = 0
                                    End Select
                                End If
                                ' The resolved day number, 0..6, goes to whichever calendar the
                                ' current section names.
                                Select Case section
                                    Case 1
                                        calMCalendar.MParameter.FirstDayOfWeek = CType(intTmp, Short)
                                    Case 2
                                        calYCalendar.MParameter.FirstDayOfWeek = CType(intTmp, Short)
                                End Select
                            Case "FIRSTCELLOFDAY"
                                ' The code uses intTmp as the row and intCol as the column
                                ' returned by GetCellId; both must be positive before either is
                                ' stored, so a partly valid cell changes nothing.
                                If GetCellId(strValue, intTmp, intCol) = True Then
                                    Select Case section
                                        Case 1
                                            If intTmp > 0 And intCol > 0 Then
                                                calMCalendar.MParameter.FirstRowOfDay = intTmp
                                                calMCalendar.MParameter.FirstColOfDay = intCol
                                            End If
                                        Case 2
                                            If intTmp > 0 And intCol > 0 Then
                                                calYCalendar.MParameter.FirstRowOfDay = intTmp
                                                calYCalendar.MParameter.FirstColOfDay = intCol
                                            End If
                                    End Select
                                End If
                            Case "OUTWEEKDAY"
                                Select Case section
                                    Case 1
                                        If UCase(strValue) = "Y" Then
                                            calMCalendar.MParameter.OutWeekday = True
                                        Else
                                            calMCalendar.MParameter.OutWeekday = False
                                        End If
                                    Case 2
                                        If UCase(strValue) = "Y" Then
                                            calYCalendar.MParameter.OutWeekday = True
                                        Else
                                            calYCalendar.MParameter.OutWeekday = False
                                        End If
                                End Select
                            Case "FIRSTCELLOFWEEKDAY"
                                If GetCellId(strValue, intTmp, intCol) = True Then
                                    Select Case section
                                        Case 1
                                            If intTmp > 0 And intCol > 0 Then
                                                calMCalendar.MParameter.FirstRowOfWeekday = intTmp
                                                calMCalendar.MParameter.FirstColOfWeekday = intCol
                                            End If
                                        Case 2
                                            If intTmp > 0 And intCol > 0 Then
                                                calYCalendar.MParameter.FirstRowOfWeekday = intTmp
                                                calYCalendar.MParameter.FirstColOfWeekday = intCol
                                            End If
                                    End Select
                                End If
                            Case "WEEKDAYNAME"
                                ' Weekday name
                                arrTmp = Split(strValue, _
                                               ",")

                                ' Seven or more parts are needed. The trimmed names are looked up
                                ' in the shared weekday table; if no set matches, they are
                                ' appended as a new set and that index is used, so
                                ' WriteParameterFile can write them back later. This also runs
                                ' under section 0, where a new set is added though no structure
                                ' records its index.
                                If UBound(arrTmp) >= 6 Then
                                    For intIndex = 0 To 6
                                        arrWeekdayName(intIndex) = Trim(arrTmp(intIndex))
                                    Next intIndex

                                    intNameIdx = cal.GetWeekdayNameIdx(arrWeekdayName(0), arrWeekdayName(1), _
                                                                     arrWeekdayName(2), arrWeekdayName(3), _
                                                                     arrWeekdayName(4), arrWeekdayName(5), _
                                                                     arrWeekdayName(6))
                                    If intNameIdx < 0 Then
                                        For intIndex = 0 To 6
                                            gstrWeekdayName(gintWeekdayNameCnt, intIndex) = arrWeekdayName(intIndex)
                                        Next intIndex

                                        ' The new set's index is the count before the increment:
                                        ' with two sets loaded, the appended set becomes index 2.
                                        intNameIdx = gintWeekdayNameCnt
                                        gintWeekdayNameCnt += 1
                                    End If
                                Else
                                    ' Fewer than seven parts select set 0, replacing any earlier
                                    ' WeekdayName setting of that section.
                                    intNameIdx = 0
                                End If

                                Select Case section
                                    Case 1
                                        calMCalendar.MParameter.WeekdayNameIdx = intNameIdx
                                    Case 2
                                        calYCalendar.MParameter.WeekdayNameIdx = intNameIdx
                                End Select
                            Case "OUTWEEKNUMBER"
                                Select Case section
                                    Case 1
                                        If UCase(strValue) = "Y" Then
                                            calMCalendar.MParameter.OutWeekNumber = True
                                        Else
                                            calMCalendar.MParameter.OutWeekNumber = False
                                        End If
                                    Case 2
                                        If UCase(strValue) = "Y" Then
                                            calYCalendar.MParameter.OutWeekNumber = True
                                        Else
                                            calYCalendar.MParameter.OutWeekNumber = False
                                        End If
                                End Select
                            Case "FIRSTCELLOFWEEKNUMBER"
                                If GetCellId(strValue, intTmp, intCol) = True Then
                                    Select Case section
                                        Case 1
                                            If intTmp > 0 And intCol > 0 Then
                                                calMCalendar.MParameter.FirstRowOfWeekNumber = intTmp
                                                calMCalendar.MParameter.FirstColOfWeekNumber = intCol
                                            End If
                                        Case 2
                                            If intTmp > 0 And intCol > 0 Then
                                                calYCalendar.MParameter.FirstRowOfWeekNumber = intTmp
                                                calYCalendar.MParameter.FirstColOfWeekNumber = intCol
                                            End If
                                    End Select
                                End If
                            Case "FIRSTWEEKCONTAINATLEASTDAY"
                                If IsNumeric(strValue) = True Then
                                    intTmp = CType(strValue, Integer)
                                    If intTmp >= 1 And intTmp <= 7 Then
                                        Select Case section
                                            Case 1
                                                calMCalendar.MParameter.FirstWeekContainAtLeastDay = CType(intTmp, Short)
                                            Case 2
                                                calYCalendar.MParameter.FirstWeekContainAtLeastDay = CType(intTmp, Short)
                                        End Select
                                    End If
                                End If
                            Case "OUTMONTH"
                                Select Case section
                                    Case 1
                                        If UCase(strValue) = "Y" Then
                                            calMCalendar.MParameter.OutMonth = True
                                        Else
                                            calMCalendar.MParameter.OutMonth = False
                                        End If
                                    Case 2
                                        If UCase(strValue) = "Y" Then
                                            calYCalendar.MParameter.OutMonth = True
                                        Else
                                            calYCalendar.MParameter.OutMonth = False
                                        End If
                                End Select
                            Case "FIRSTCELLOFMONTH"
                                If GetCellId(strValue, intTmp, intCol) = True Then
                                    Select Case section
                                        Case 1
                                            If intTmp > 0 And intCol > 0 Then
                                                calMCalendar.MParameter.FirstRowOfMonth = intTmp
                                                calMCalendar.MParameter.FirstColOfMonth = intCol
                                            End If
                                        Case 2
                                            If intTmp > 0 And intCol > 0 Then
                                                calYCalendar.MParameter.FirstRowOfMonth = intTmp
                                                calYCalendar.MParameter.FirstColOfMonth = intCol
                                            End If
                                    End Select
                                End If
                            Case "MONTHNAME"
                                ' Month name
                                arrTmp = Split(strValue, _
                                               ",")

                                ' Month names follow the weekday rules with twelve parts: lookup,
                                ' append on no match, set 0 when the list is short.
                                If UBound(arrTmp) >= 11 Then
                                    For intIndex = 0 To 11
                                        arrMonthName(intIndex) = Trim(arrTmp(intIndex))
                                    Next intIndex

                                    intNameIdx = cal.GetMonthNameIdx(arrMonthName(0), arrMonthName(1), _
                                                                     arrMonthName(2), arrMonthName(3), _
                                                                     arrMonthName(4), arrMonthName(5), _
                                                                     arrMonthName(6), arrMonthName(7), _
                                                                     arrMonthName(8), arrMonthName(9), _
                                                                     arrMonthName(10), arrMonthName(11))
                                    ' Unmatched month names are appended as a new set at the
                                    ' current count, which then advances.
                                    If intNameIdx < 0 Then
                                        For intIndex = 0 To 11
                                            gstrMonthName(gintMonthNameCnt, intIndex) = arrMonthName(intIndex)
                                        Next intIndex

                                        intNameIdx = gintMonthNameCnt
                                        gintMonthNameCnt += 1
                                    End If
                                Else
                                    intNameIdx = 0
                                End If

                                Select Case section
                                    Case 1
                                        calMCalendar.MParameter.MonthNameIdx = intNameIdx
                                    Case 2
                                        calYCalendar.MParameter.MonthNameIdx = intNameIdx
                                End Select
                            Case "OUTYEAR"
                                Select Case section
                                    Case 1
                                        If UCase(strValue) = "Y" Then
                                            calMCalendar.MParameter.OutYear = True
                                        Else
                                            calMCalendar.MParameter.OutYear = False
                                        End If
                                    Case 2
                                        If UCase(strValue) = "Y" Then
                                            calYCalendar.MParameter.OutYear = True
                                        Else
                                            calYCalendar.MParameter.OutYear = False
                                        End If
                                End Select
                            ' Both spellings are accepted for either section, matching what
                            ' WriteParameterFile writes.
                            Case "FIRSTCELLOFYEAR", "CELLOFFIRSTYEAR"
                                If GetCellId(strValue, intTmp, intCol) = True Then
                                    Select Case section
                                        Case 1
                                            If intTmp > 0 And intCol > 0 Then
                                                calMCalendar.MParameter.FirstRowOfYear = intTmp
                                                calMCalendar.MParameter.FirstColOfYear = intCol
                                            End If
                                        Case 2
                                            If intTmp > 0 And intCol > 0 Then
                                                calYCalendar.MParameter.FirstRowOfYear = intTmp
                                                calYCalendar.MParameter.FirstColOfYear = intCol
                                            End If
                                    End Select
                                End If
                            ' The second year cell exists only for the yearly calendar; under the
                            ' monthly header this key does nothing.
                            Case "SECONDCELLOFYEAR", "CELLOFSECONDYEAR"
                                If GetCellId(strValue, intTmp, intCol) = True Then
                                    Select Case section
                                        Case 2
                                            If intTmp > 0 And intCol > 0 Then
                                                calYCalendar.MParameter.SecondRowOfYear = intTmp
                                                calYCalendar.MParameter.SecondColOfYear = intCol
                                            End If
                                    End Select
                                End If
                            Case "OUTHOLIDAY"
                                Select Case section
                                    Case 1
                                        If UCase(strValue) = "Y" Then
                                            calMCalendar.MParameter.OutHoliday = True
                                        Else
                                            calMCalendar.MParameter.OutHoliday = False
                                        End If
                                    Case 2
                                        If UCase(strValue) = "Y" Then
                                            calYCalendar.MParameter.OutHoliday = True
                                        Else
                                            calYCalendar.MParameter.OutHoliday = False
                                        End If
                                End Select
                            Case "FIRSTCELLOFHOLIDAY"
                                If GetCellId(strValue, intTmp, intCol) = True Then
                                    Select Case section
                                        Case 1
                                            If intTmp > 0 And intCol > 0 Then
                                                calMCalendar.MParameter.FirstRowOfHoliday = intTmp
                                                calMCalendar.MParameter.FirstColOfHoliday = intCol
                                            End If
                                        Case 2
                                            If intTmp > 0 And intCol > 0 Then
                                                calYCalendar.MParameter.FirstRowOfHoliday = intTmp
                                                calYCalendar.MParameter.FirstColOfHoliday = intCol
                                            End If
                                    End Select
                                End If
                            Case "MULTIHOLIDAYS"
                                If IsNumeric(strValue) = True Then
                                    ' intNameIdx is reused as a Short here; 0..2 is accepted, and
                                    ' text outside Short's range throws, which the Catch swallows,
                                    ' ending the read at this line.
                                    intNameIdx = CType(strValue, Short)
                                    If intNameIdx >= 0 And intNameIdx <= 2 Then
                                        Select Case section
                                            Case 1
                                                calMCalendar.MParameter.MultiHolidays = intNameIdx
                                            Case 2
                                                calYCalendar.MParameter.MultiHolidays = intNameIdx
                                        End Select
                                    End If
                                End If
                            Case Else
                                ' Any other key starting with HOLIDAY is parsed into local
                                ' variables first, so a rejected record never touches the
                                ' structures; accepted ones are appended at HolidayCnt in file
                                ' order. Under section 0 a valid record is parsed but stored
                                ' nowhere.
                                If Left(strWord, 7) = "HOLIDAY" _
                                   AndAlso ParseHolidayString(strValue, _
                                                              intHolidayDate, _
                                                              intHolidayType, _
                                                              strHolidayName) = True Then
                                    Select Case section
                                        Case 1
                                            With calMCalendar.MParameter
                                                ' The count is both the next free slot and, after
                                                ' the increment, the number of stored holidays.
                                                .HolidayDate(.HolidayCnt) = intHolidayDate
                                                .HolidayType(.HolidayCnt) = intHolidayType
                                                .HolidayName(.HolidayCnt) = strHolidayName
                                                .HolidayCnt += 1
                                            End With
                                        Case 2
                                            With calYCalendar.MParameter
                                                .HolidayDate(.HolidayCnt) = intHolidayDate
                                                .HolidayType(.HolidayCnt) = intHolidayType
                                                .HolidayName(.HolidayCnt) = strHolidayName
                                                .HolidayCnt += 1
                                            End With
                                    End Select
                                End If
                        End Select
                    End If
                End If
            Loop

        Catch Ex As Exception
        Finally
            ' Close file when error or finished
            If Not (reader Is Nothing) Then
                reader.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Writes both structures as a parameter file in the key=value form ReadParameterFile reads,
    ''' monthly section first, then a blank line and the yearly section. Name lists are written as
    ''' the comma-joined entries of the shared name tables at the stored indexes, and holidays as
    ''' Holiday1, Holiday2 and so on, in a form ParseHolidayString accepts again. Returns True only
    ''' when every line was written; an exception is swallowed and leaves False, possibly with a
    ''' partly written file.
    ''' </summary>
    Public Function WriteParameterFile(ByRef strFileName As String, _
                                       ByRef calMCalendar As Define.MonthlyCalendarStruct, _
                                       ByRef calYCalendar As Define.YearlyCalendarStruct) As Boolean

        Dim intIndex As Short
        Dim arrHolidayType(12) As String
        Dim strRecord As String
        Dim writer As StreamWriter = Nothing

        WriteParameterFile = False

        ' Maps holiday type codes back to the type text ParseHolidayString understands: 0 becomes
        ' empty, a fixed date; 1..7 become full day names; 8 becomes Easter.
        arrHolidayType(0) = ""
        arrHolidayType(1) = "Sunday"
        arrHolidayType(2) = "Monday"
        arrHolidayType(3) = "Tuesday"
        arrHolidayType(4) = "Wednesday"
        arrHolidayType(5) = "Thursday"
        arrHolidayType(6) = "Friday"
        arrHolidayType(7) = "Saturday"
        arrHolidayType(8) = "Easter"

        Try
            ' Opening with only a path replaces any existing file.
            writer = New StreamWriter(strFileName)
            ' Monthly Calendar
            writer.WriteLine("[Monthly Calendar]")
            ' IIf returns Object, and concatenation turns the chosen Y or N into text.
            strRecord = "Output=" & IIf(calMCalendar.Output = True, "Y", "N")
            writer.WriteLine(strRecord)
            strRecord = "SheetName=" & calMCalendar.MParameter.SheetName
            writer.WriteLine(strRecord)
            ' Numbers use default string conversion, e.g. FirstDayOfWeek 1 is written '1', which
            ' the reader's number branch accepts.
            strRecord = "FirstDayOfWeek=" & calMCalendar.MParameter.FirstDayOfWeek
            writer.WriteLine(strRecord)
            ' Row and column go through GetCellAddress; the reader hands that text to GetCellId,
            ' so the two have to agree on the cell format.
            strRecord = "FirstCellOfDay=" & _
                        GetCellAddress(calMCalendar.MParameter.FirstRowOfDay, calMCalendar.MParameter.FirstColOfDay)
            writer.WriteLine(strRecord)
            strRecord = "ColIntervalOfDay=" & calMCalendar.MParameter.ColIntervalOfDay
            writer.WriteLine(strRecord)
            strRecord = "RowIntervalOfDay=" & calMCalendar.MParameter.RowIntervalOfDay
            writer.WriteLine(strRecord)
            strRecord = "OutWeekday=" & IIf(calMCalendar.MParameter.OutWeekday = True, "Y", "N")
            writer.WriteLine(strRecord)
            strRecord = "FirstCellOfWeekday=" & _
                        GetCellAddress(calMCalendar.MParameter.FirstRowOfWeekday, calMCalendar.MParameter.FirstColOfWeekday)
            writer.WriteLine(strRecord)
            ' All seven names of the set at WeekdayNameIdx are joined with commas, the form the
            ' readers split again.
            strRecord = "WeekdayName=" & _
                        gstrWeekdayName(calMCalendar.MParameter.WeekdayNameIdx, 0)
            For intIndex = 1 To 6
                strRecord = strRecord & "," & gstrWeekdayName(calMCalendar.MParameter.WeekdayNameIdx, intIndex)
            Next intIndex
            writer.WriteLine(strRecord)
            strRecord = "OutWeekNumber=" & IIf(calMCalendar.MParameter.OutWeekNumber = True, "Y", "N")
            writer.WriteLine(strRecord)
            strRecord = "FirstCellOfWeekNumber=" & _
                        GetCellAddress(calMCalendar.MParameter.FirstRowOfWeekNumber, calMCalendar.MParameter.FirstColOfWeekNumber)
            writer.WriteLine(strRecord)
            strRecord = "FirstWeekContainAtLeastDay=" & calMCalendar.MParameter.FirstWeekContainAtLeastDay
            writer.WriteLine(strRecord)
            strRecord = "OutMonth=" & IIf(calMCalendar.MParameter.OutMonth = True, "Y", "N")
            writer.WriteLine(strRecord)
            strRecord = "FirstCellOfMonth=" & _
                        GetCellAddress(calMCalendar.MParameter.FirstRowOfMonth, calMCalendar.MParameter.FirstColOfMonth)
            writer.WriteLine(strRecord)
            ' The twelve names of the chosen month set are joined the same way.
            strRecord = "MonthName=" & _
                        gstrMonthName(calMCalendar.MParameter.MonthNameIdx, 0)
            For intIndex = 1 To 11
                strRecord = strRecord & "," & gstrMonthName(calMCalendar.MParameter.MonthNameIdx, intIndex)
            Next
            writer.WriteLine(strRecord)
            strRecord = "OutYear=" & IIf(calMCalendar.MParameter.OutYear = True, "Y", "N")
            writer.WriteLine(strRecord)
            strRecord = "FirstCellOfYear=" & _
                        GetCellAddress(calMCalendar.MParameter.FirstRowOfYear, calMCalendar.MParameter.FirstColOfYear)
            writer.WriteLine(strRecord)
            strRecord = "OutHoliday=" & IIf(calMCalendar.MParameter.OutHoliday = True, "Y", "N")
            writer.WriteLine(strRecord)
            strRecord = "FirstCellOfHoliday=" & _
                        GetCellAddress(calMCalendar.MParameter.FirstRowOfHoliday, calMCalendar.MParameter.FirstColOfHoliday)
            writer.WriteLine(strRecord)
            strRecord = "MultiHolidays=" & calMCalendar.MParameter.MultiHolidays
            writer.WriteLine(strRecord)

            ' Records are numbered from 1 while the arrays start at 0, hence intIndex - 1. Types
            ' below 8 pad the MMDD date to four digits, so 101 is written '0101'. Easter types
            ' write their value as is: Easter Monday, stored as date 1 and type 8, is written
            ' '1,Easter,Name' and read back through the EASTER branch with an empty suffix, which
            ' takes date 1 from the numeric field.
            For intIndex = 1 To calMCalendar.MParameter.HolidayCnt

                strRecord = "Holiday" & intIndex & "=" & _
                            IIf(calMCalendar.MParameter.HolidayType(intIndex - 1) < 8, _
                                Format(calMCalendar.MParameter.HolidayDate(intIndex - 1), _
                                       "0000"), _
                                calMCalendar.MParameter.HolidayDate(intIndex - 1)) & "," & _
                            arrHolidayType(calMCalendar.MParameter.HolidayType(intIndex - 1)) & "," & _
                            calMCalendar.MParameter.HolidayName(intIndex - 1)
                writer.WriteLine(strRecord)
            Next intIndex

            ' Yearly Calendar
            writer.WriteLine("")
            ' The yearly block repeats the monthly keys and adds the month layout keys and a
            ' second year cell.
            writer.WriteLine("[Yearly Calendar]")
            strRecord = "Output=" & IIf(calYCalendar.Output = True, "Y", "N")
            writer.WriteLine(strRecord)
            strRecord = "SheetName=" & calYCalendar.MParameter.SheetName
            writer.WriteLine(strRecord)
            strRecord = "FirstDayOfWeek=" & calYCalendar.MParameter.FirstDayOfWeek
            writer.WriteLine(strRecord)
            ' Layout and month spacing come from OParameter.
            strRecord = "MonthLayout=" & calYCalendar.OParameter.MonthLayout
            writer.WriteLine(strRecord)
            strRecord = "ColIntervalOfMonth=" & calYCalendar.OParameter.ColIntervalOfMonth
            writer.WriteLine(strRecord)
            strRecord = "RowIntervalOfMonth=" & calYCalendar.OParameter.RowIntervalOfMonth
            writer.WriteLine(strRecord)
            strRecord = "FirstCellOfDay=" & _
                        GetCellAddress(calYCalendar.MParameter.FirstRowOfDay, calYCalendar.MParameter.FirstColOfDay)
            writer.WriteLine(strRecord)
            strRecord = "ColIntervalOfDay=" & calYCalendar.MParameter.ColIntervalOfDay
            writer.WriteLine(strRecord)
            strRecord = "RowIntervalOfDay=" & calYCalendar.MParameter.RowIntervalOfDay
            writer.WriteLine(strRecord)
            strRecord = "OutWeekday=" & IIf(calYCalendar.MParameter.OutWeekday = True, "Y", "N")
            writer.WriteLine(strRecord)
            strRecord = "FirstCellOfWeekday=" & _
                        GetCellAddress(calYCalendar.MParameter.FirstRowOfWeekday, calYCalendar.MParameter.FirstColOfWeekday)
            writer.WriteLine(strRecord)
            strRecord = "WeekdayName=" & _
                        gstrWeekdayName(calYCalendar.MParameter.WeekdayNameIdx, 0)
            For intIndex = 1 To 6
                strRecord = strRecord & "," & gstrWeekdayName(calYCalendar.MParameter.WeekdayNameIdx, intIndex)
            Next
            writer.WriteLine(strRecord)
            strRecord = "OutWeekNumber=" & IIf(calYCalendar.MParameter.OutWeekNumber = True, "Y", "N")
            writer.WriteLine(strRecord)
            strRecord = "FirstCellOfWeekNumber=" & _
                        GetCellAddress(calYCalendar.MParameter.FirstRowOfWeekNumber, calYCalendar.MParameter.FirstColOfWeekNumber)
            writer.WriteLine(strRecord)
            strRecord = "FirstWeekContainAtLeastDay=" & calYCalendar.MParameter.FirstWeekContainAtLeastDay
            writer.WriteLine(strRecord)
            strRecord = "OutMonth=" & IIf(calYCalendar.MParameter.OutMonth = True, "Y", "N")
            writer.WriteLine(strRecord)
            strRecord = "FirstCellOfMonth=" & _
                        GetCellAddress(calYCalendar.MParameter.FirstRowOfMonth, calYCalendar.MParameter.FirstColOfMonth)
            writer.WriteLine(strRecord)
            strRecord = "MonthName=" & _
                        gstrMonthName(calYCalendar.MParameter.MonthNameIdx, 0)
            For intIndex = 1 To 11
                strRecord = strRecord & "," & gstrMonthName(calYCalendar.MParameter.MonthNameIdx, intIndex)
            Next intIndex
            writer.WriteLine(strRecord)
            strRecord = "OutYear=" & IIf(calYCalendar.MParameter.OutYear = True, "Y", "N")
            writer.WriteLine(strRecord)
            ' The yearly year cells use the CellOfFirstYear and CellOfSecondYear spellings, which
            ' both readers accept as aliases of FirstCellOfYear and SecondCellOfYear.
            strRecord = "CellOfFirstYear=" & _
                        GetCellAddress(calYCalendar.MParameter.FirstRowOfYear, calYCalendar.MParameter.FirstColOfYear)
            writer.WriteLine(strRecord)
            strRecord = "CellOfSecondYear=" & _
                        GetCellAddress(calYCalendar.MParameter.SecondRowOfYear, calYCalendar.MParameter.SecondColOfYear)
            writer.WriteLine(strRecord)
            strRecord = "OutHoliday=" & IIf(calYCalendar.MParameter.OutHoliday = True, "Y", "N")
            writer.WriteLine(strRecord)
            strRecord = "FirstCellOfHoliday=" & _
                        GetCellAddress(calYCalendar.MParameter.FirstRowOfHoliday, calYCalendar.MParameter.FirstColOfHoliday)
            writer.WriteLine(strRecord)
            strRecord = "MultiHolidays=" & calYCalendar.MParameter.MultiHolidays
            writer.WriteLine(strRecord)

            For intIndex = 1 To calYCalendar.MParameter.HolidayCnt

                ' Yearly holidays use the same record format and numbering as the monthly ones,
                ' restarting at Holiday1.
                strRecord = "Holiday" & intIndex & "=" & _
                            IIf(calYCalendar.MParameter.HolidayType(intIndex - 1) < 8, _
                                Format(calYCalendar.MParameter.HolidayDate(intIndex - 1), "0000"), _
                                calYCalendar.MParameter.HolidayDate(intIndex - 1)) & "," & _
                            arrHolidayType(calYCalendar.MParameter.HolidayType(intIndex - 1)) & "," & _
                            calYCalendar.MParameter.HolidayName(intIndex - 1)
                writer.WriteLine(strRecord)
            Next intIndex

            ' Set only after the last record, so a False result means an exception interrupted
            ' writing.
            WriteParameterFile = True
        Catch Ex As Exception
        Finally
            ' Close file when error or finished
            If Not (writer Is Nothing) Then
                ' Closing flushes buffered text to the file; it runs whether writing finished or
                ' failed.
                writer.Close()
            End If

        End Try

    End Function

#End Region


End Module

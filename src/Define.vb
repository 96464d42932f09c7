' Holds the program-wide calendar settings as public module fields and value-type structures, with
' no logic beyond sizing arrays. The month and yearly calendar settings exist twice: as flat
' gxxDefM and gxxDefY fields, and as MonthParameterStruct inside gcalMCalendar and gcalYCalendar.
' Nothing here copies one set into the other. A structure that owns arrays starts with them as
' Nothing, so its Initialize must run before any slot is indexed. Copying such a structure to a
' local duplicates its scalar fields but shares its arrays, so changed scalars such as counts must
' be written back to the module field.
Option Strict On
Option Explicit On

Module Define

    '   Common
    Public cal As New Calendar()
    '   Month Calendar Parameter
    Public Structure MonthParameterStruct  ' For month calendar & year calendar parameter.
        ''' <summary>
        ''' Fields are grouped per output item: an OutXxx flag, then the row and column where that
        ''' item starts.
        ''' </summary>
        Dim SheetName As String
        Dim FirstDayOfWeek As Short
        Dim ColIntervalOfDay As Integer
        Dim RowIntervalOfDay As Integer
        Dim FirstRowOfDay As Integer
        Dim FirstColOfDay As Integer

        Dim OutWeekday As Boolean
        Dim FirstRowOfWeekday As Integer
        Dim FirstColOfWeekday As Integer
        Dim WeekdayNameIdx As Short

        Dim OutWeekNumber As Boolean
        Dim FirstRowOfWeekNumber As Integer
        Dim FirstColOfWeekNumber As Integer
        Dim FirstWeekContainAtLeastDay As Short

        Dim OutMonth As Boolean
        Dim FirstRowOfMonth As Integer
        Dim FirstColOfMonth As Integer
        Dim MonthNameIdx As Short

        Dim OutYear As Boolean
        Dim FirstRowOfYear As Integer
        Dim FirstColOfYear As Integer
        ''' <summary>
        ''' Year is the only item with a second row and column pair; the yearly flat fields mirror
        ''' it, while the month flat fields have no second pair.
        ''' </summary>
        Dim SecondRowOfYear As Integer
        Dim SecondColOfYear As Integer

        Dim OutHoliday As Boolean
        Dim FirstRowOfHoliday As Integer
        Dim FirstColOfHoliday As Integer
        Dim MultiHolidays As Short
        ''' <summary>
        ''' Initialize sizes the three holiday arrays alike, so one index reaches a date, a type and
        ''' a name together.
        ''' </summary>
        Dim HolidayCnt As Short
        Dim HolidayDate() As Short
        Dim HolidayType() As Short
        Dim HolidayName() As String

        ''' <summary>
        ''' ReDim takes an inclusive upper bound, giving 1025 slots (0 to 1024). It drops earlier
        ''' contents, so calling this again empties the arrays but leaves HolidayCnt as it was.
        ''' </summary>
        Public Sub Initialize()
            ReDim HolidayDate(1024)
            ReDim HolidayType(1024)
            ReDim HolidayName(1024)
        End Sub
    End Structure

    '   Month Calendar Output Flag
    Public gblnDefMOutput As Boolean

    '   Month Calendar Parameter
    Public gstrDefMSheetName As String
    Public gintDefMFirstDayOfWeek As Short
    Public glngDefMFirstColOfDay As Integer
    Public glngDefMFirstRowOfDay As Integer
    Public glngDefMColIntervalOfDay As Integer
    Public glngDefMRowIntervalOfDay As Integer

    Public gblnDefMOutWeekday As Boolean
    Public glngDefMFirstColOfWeekday As Integer
    Public glngDefMFirstRowOfWeekday As Integer
    Public gintDefMWeekdayNameIdx As Short

    Public gblnDefMOutWeekNumber As Boolean
    Public glngDefMFirstRowOfWeekNumber As Integer
    Public glngDefMFirstColOfWeekNumber As Integer
    Public gintDefMFirstWeekContainAtLeastDay As Short

    Public gblnDefMOutMonth As Boolean
    Public glngDefMFirstColOfMonth As Integer
    Public glngDefMFirstRowOfMonth As Integer
    Public gintDefMMonthNameIdx As Short

    Public gblnDefMOutYear As Boolean
    Public glngDefMFirstColOfYear As Integer
    Public glngDefMFirstRowOfYear As Integer

    Public gblnDefMOutHoliday As Boolean
    Public glngDefMFirstColOfHoliday As Integer
    Public glngDefMFirstRowOfHoliday As Integer
    Public gintDefMMultiHolidays As Short
    Public gstrDefMHolidayFile As String

    '   Holiday
    Public Structure HolidaysStruct
        ''' <summary>
        ''' Initialize sizes both arrays to 1025 slots; Count and IndexPointer are plain Shorts that
        ''' it leaves untouched.
        ''' </summary>
        Dim HolidayDate() As Date
        Dim HolidayName() As String
        Dim Count As Short
        Dim IndexPointer As Short

        Public Sub Initialize()
            ReDim HolidayDate(1024)
            ReDim HolidayName(1024)
        End Sub
    End Structure

    ' Month Calendar Holiday List
    Public Structure HolidayListStruct
        ''' <summary>
        ''' After Initialize, list.Length stays 1025 whatever Count holds, so the two must not be
        ''' confused.
        ''' </summary>
        Dim Count As Short
        Dim list() As HolidayInfoStruct

        Public Sub Initialize()
            ReDim list(1024)
        End Sub
    End Structure

    ''' <summary>
    ''' Holiday types as ParseHolidayString stores them: weekday types carry the Weekday() numbers
    ''' Sunday = 1 to Saturday = 7, and Easter entries start at 8.
    ''' </summary>
    Public Enum HolidaysItemType
        ''' <summary>
        ''' Only the ends of each range are named. For example, a stored type of 3 lies between
        ''' ihtOneWeekUp and ihtOneWeekDown but has no member of its own.
        ''' </summary>
        ihtOneWeekUp = 1
        ihtOneWeekDown = 7
        ihtEasterBefore2 = 8
        ihtEasterAfter2 = 12
    End Enum

    ''' <summary>
    ''' MultiHolidays, in the order of the "Overwrite", "Next Row" and "Next Column" items.
    ''' </summary>
    Public Enum MustOneHoliday
        movhOneHoliday = 0
        movhHorizontalHoliday = 1
        movhVerticalHoliday = 2
    End Enum

    ' Holiday Type & Name
    Public Structure HolidayInfoStruct
        ''' <summary>
        ''' A slot created by ReDim, and not yet assigned, has Expression and Type 0 and Name
        ''' Nothing.
        ''' </summary>
        Dim Expression As Short
        Dim Type As Short
        Dim Name As String
    End Structure

    '   Month Calendar Holiday List
    Public gholDefMHolidayList As HolidayListStruct

    '   Yearly Calendar Parameter
    Public gblnDefYOutput As Boolean

    Public gstrDefYSheetName As String
    Public gintDefYFirstDayOfWeek As Short
    ''' <summary>
    ''' This is an Integer, while OtherParameterStruct.MonthLayout is a Short, so under Option
    ''' Strict On copying it into the structure needs CShort.
    ''' </summary>
    Public glngDefYMonthLayout As Integer
    Public glngDefYColIntervalOfMonth As Integer
    Public glngDefYRowIntervalOfMonth As Integer
    Public glngDefYFirstColOfDay As Integer
    Public glngDefYFirstRowOfDay As Integer
    Public glngDefYColIntervalOfDay As Integer
    Public glngDefYRowIntervalOfDay As Integer

    Public gblnDefYOutWeekday As Boolean
    Public glngDefYFirstColOfWeekday As Integer
    Public glngDefYFirstRowOfWeekday As Integer
    Public gintDefYWeekdayNameIdx As Short

    Public gblnDefYOutWeekNumber As Boolean
    Public glngDefYFirstRowOfWeekNumber As Integer
    Public glngDefYFirstColOfWeekNumber As Integer
    Public gintDefYFirstWeekContainAtLeastDay As Short

    Public gblnDefYOutMonth As Boolean
    Public glngDefYFirstColOfMonth As Integer
    Public glngDefYFirstRowOfMonth As Integer
    Public gintDefYMonthNameIdx As Short

    Public gblnDefYOutYear As Boolean
    Public glngDefYFirstColOfYear As Integer
    Public glngDefYFirstRowOfYear As Integer
    Public glngDefYSecondColOfYear As Integer
    Public glngDefYSecondRowOfYear As Integer

    Public gblnDefYOutHoliday As Boolean
    Public glngDefYFirstColOfHoliday As Integer
    Public glngDefYFirstRowOfHoliday As Integer
    Public gintDefYMultiHolidays As Short
    Public gstrDefYHolidayFile As String
    Public gholDefYHolidayList As HolidayListStruct

    Public Structure MonthlyCalendarStruct
        Dim Output As Boolean
        Dim MParameter As MonthParameterStruct

        ''' <summary>
        ''' Calls Initialize on the field itself rather than on a copy, so the arrays are allocated
        ''' inside this structure's MParameter.
        ''' </summary>
        Public Sub Initialize()
            MParameter.Initialize()
        End Sub
    End Structure

    Public gcalMCalendar As MonthlyCalendarStruct

    Public Structure YearlyCalendarStruct
        Dim Output As Boolean
        Dim MParameter As MonthParameterStruct
        Dim OParameter As OtherParameterStruct

        ''' <summary>
        ''' Only MParameter owns arrays; OParameter holds just scalars and needs no setup.
        ''' </summary>
        Public Sub Initialize()
            MParameter.Initialize()
        End Sub
    End Structure

    Public Structure OtherParameterStruct
        Dim MonthLayout As Short
        Dim ColIntervalOfMonth As Integer
        Dim RowIntervalOfMonth As Integer
    End Structure

    Public gcalYCalendar As YearlyCalendarStruct

    '   Parameters Common
    Public gintMonthNameCnt As Short
    Public gintWeekdayNameCnt As Short

    Public gstrTemplatePath As String
    Public gstrOutputPath As String
    Public gstrHolidayPath As String

    Public gblnParameterFileExist As Boolean

    ''' <summary>
    ''' These lists are separate from gholDefMHolidayList and gholDefYHolidayList, and like them
    ''' each needs Initialize before list is indexed.
    ''' </summary>
    Public gholChgMHolidayList As HolidayListStruct
    Public gholChgYHolidayList As HolidayListStruct

    '   Holidays
    Public ghtHolidays As HolidaysStruct

    Public gdtmEaster1 As Date
    Public gdtmEaster2 As Date
    Public gintStartYear As Short
    Public gintStartMonth As Short
    Public gintEndYear As Short
    Public gintEndMonth As Short
    Public gintMonthCnt As Short

    ' Command button CheckCode
    Public Const GINT_CMD_CHGMH As Short = 1S
    ''' <summary>
    ''' The two codes differ so that gintCmdBtn can record which one applies; its default of 0
    ''' matches neither.
    ''' </summary>
    Public Const GINT_CMD_CHGYH As Short = 2S
    Public gintCmdBtn As Short

    ''' <summary>
    ''' The bounds are inclusive, so gstrMonthName is 257 by 12, gstrWeekdayName is 257 by 7, and
    ''' gintMonthDays has 12 entries indexed 0 to 11.
    ''' </summary>
    Public gstrMonthName(256, 11) As String
    Public gstrWeekdayName(256, 6) As String
    Public gintMonthDays(11) As Short


End Module

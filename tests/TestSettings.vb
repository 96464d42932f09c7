''' <summary>
''' Shared steps of the tests: the settings as the program loads them, and workbooks through NPOI.
''' </summary>
Friend Module TestSettings

    Friend ReadOnly gstrTestDir As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' Loads the shipped XLCalendar.ini as frmMain_Load does, then copies its defaults into
    ''' gcalMCalendar and gcalYCalendar as choosing a template without a settings file does.
    ''' </summary>
    Friend Sub LoadShippedSettings()
        Using frmMain As New MainForm
            frmMain.Initialize()
        End Using
        File.GetOptionData(IO.Path.Combine(gstrTestDir, "XLCalendar.ini"))
        File.SetParameterToDefault(gcalMCalendar, gcalYCalendar)
    End Sub

    ''' <summary>
    ''' A new file name in the temporary folder.
    ''' </summary>
    Friend Function GetTempName(ByVal strName As String) As String
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(strDir)
        Return IO.Path.Combine(strDir, strName)
    End Function

    Friend Function ReadWorkbook(ByVal strFile As String) As IWorkbook
        Using stmFile As New IO.FileStream(strFile, IO.FileMode.Open, IO.FileAccess.Read)
            Return WorkbookFactory.Create(stmFile)
        End Using
    End Function

    ''' <summary>
    ''' The text of a cell by its address, "" for an empty one.
    ''' </summary>
    Friend Function GetText(ByVal shtSheet As ISheet, ByVal strCell As String) As String
        Dim refCell As New NPOI.SS.Util.CellReference(strCell)
        Dim rowCells As IRow = shtSheet.GetRow(refCell.Row)
        If rowCells Is Nothing OrElse rowCells.GetCell(refCell.Col) Is Nothing Then Return ""
        Return New DataFormatter().FormatCellValue(rowCells.GetCell(refCell.Col))
    End Function

End Module

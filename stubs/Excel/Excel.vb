' ********************************************************************************
'  Stand-in for Microsoft Excel's interop assembly (Microsoft.Office.Interop.Excel).
'  There is no Excel and no COM on these machines: this library holds only the members
'  that Calendar.vb calls, and does their work on the workbook file through NPOI.
' ********************************************************************************
Namespace Microsoft.Office.Interop.Excel

    ''' <summary>
    ''' The application. The display settings are kept but change nothing, as nothing is shown.
    ''' </summary>
    Public Class Application
        Public Property Visible As Boolean
        Public Property DisplayAlerts As Boolean
        Public Property Interactive As Boolean
        Public Property ScreenUpdating As Boolean
        Public ReadOnly Property Workbooks As New Workbooks

        Public ReadOnly Property Version As String
            Get
                Return GetType(Application).Assembly.GetName().Version.ToString()
            End Get
        End Property

        ''' <summary>
        ''' Nothing stays open to close: each workbook was read into memory by Open.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        ''' <summary>
        ''' Reads the whole file, .xls or .xlsx, and leaves it unchanged: only SaveAs writes.
        ''' </summary>
        Public Function Open(ByVal Filename As String, ByVal [ReadOnly] As Boolean) As Workbook
            Using stmFile As New IO.FileStream(Filename, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                Return New Workbook(WorkbookFactory.Create(stmFile))
            End Using
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly Book As IWorkbook

        Friend Sub New(ByVal wbkBook As IWorkbook)
            Book = wbkBook
        End Sub

        ''' <summary>
        ''' The sheet of that name; an ArgumentException when the workbook holds none.
        ''' </summary>
        Public ReadOnly Property Worksheets(ByVal Index As String) As Worksheet
            Get
                Dim shtSheet As ISheet = Book.GetSheet(Index)
                If shtSheet Is Nothing Then
                    Throw New ArgumentException("The workbook holds no sheet named " & Index & ".")
                End If
                Return New Worksheet(Book, shtSheet)
            End Get
        End Property

        ''' <summary>
        ''' Writes the workbook in the format it was read in.
        ''' </summary>
        Public Sub SaveAs(ByVal Filename As String)
            Using stmFile As New IO.FileStream(Filename, IO.FileMode.Create, IO.FileAccess.Write)
                Book.Write(stmFile)
            End Using
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly Book As IWorkbook
        Private ReadOnly Sheet As ISheet

        Friend Sub New(ByVal wbkBook As IWorkbook, ByVal shtSheet As ISheet)
            Book = wbkBook
            Sheet = shtSheet
        End Sub

        ''' <summary>
        ''' Setting a name that is too long, holds a character such as "/" or "[", or is taken by
        ''' another sheet throws an ArgumentException, and the sheet keeps its name.
        ''' </summary>
        Public Property Name As String
            Get
                Return Sheet.SheetName
            End Get
            Set(ByVal value As String)
                Book.SetSheetName(Book.GetSheetIndex(Sheet), value)
            End Set
        End Property

        ''' <summary>
        ''' The sheet after this one, or Nothing for the last sheet.
        ''' </summary>
        Public ReadOnly Property [Next] As Worksheet
            Get
                Dim intIndex As Integer = Book.GetSheetIndex(Sheet) + 1
                If intIndex >= Book.NumberOfSheets Then Return Nothing
                Return New Worksheet(Book, Book.GetSheetAt(intIndex))
            End Get
        End Property

        ''' <summary>
        ''' Places a copy of this sheet right after the sheet After.
        ''' </summary>
        Public Sub Copy(ByVal After As Worksheet)
            Dim shtCopy As ISheet = Book.CloneSheet(Book.GetSheetIndex(Sheet))
            Book.SetSheetOrder(shtCopy.SheetName, Book.GetSheetIndex(After.Sheet) + 1)
        End Sub

        ''' <summary>
        ''' The cell at a 1-based row and column. Reading gives a Range whose Value can be set;
        ''' assigning sets the cell's value.
        ''' </summary>
        Public Property Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Object
            Get
                Return New Range(GetCell(RowIndex, ColumnIndex))
            End Get
            Set(ByVal value As Object)
                Range.SetCellValue(GetCell(RowIndex, ColumnIndex), value)
            End Set
        End Property

        Private Function GetCell(ByVal intRow As Integer, ByVal intCol As Integer) As ICell
            Dim rowCells As IRow = If(Sheet.GetRow(intRow - 1), Sheet.CreateRow(intRow - 1))
            Return If(rowCells.GetCell(intCol - 1), rowCells.CreateCell(intCol - 1))
        End Function
    End Class

    Public Class Range
        Private ReadOnly Cell As ICell

        Friend Sub New(ByVal celCell As ICell)
            Cell = celCell
        End Sub

        Public WriteOnly Property Value As Object
            Set(ByVal value As Object)
                SetCellValue(Cell, value)
            End Set
        End Property

        ''' <summary>
        ''' Numbers are written as numbers, anything else as text.
        ''' </summary>
        Friend Shared Sub SetCellValue(ByVal celCell As ICell, ByVal objValue As Object)
            If TypeOf objValue Is String OrElse Not IsNumeric(objValue) Then
                celCell.SetCellValue(CStr(objValue))
            Else
                celCell.SetCellValue(CDbl(objValue))
            End If
        End Sub
    End Class

End Namespace

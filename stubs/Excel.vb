' A stand-in for Microsoft.Office.Interop.Excel, with only the members that the program calls.
' Excel cannot run here: the workbooks are real .xls and .xlsx files, read and written by NPOI.
Imports NPOI.SS.UserModel

Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks

        ''' <summary>
        ''' Does nothing in this stub, which starts no process; Excel's Quit closes the running
        ''' Excel application.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Public Function Add() As Workbook
            Return New Workbook(New NPOI.XSSF.UserModel.XSSFWorkbook())
        End Function

        Public Function Open(ByVal Filename As String) As Workbook
            Using file As New System.IO.FileStream(Filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Return New Workbook(WorkbookFactory.Create(file))
            End Using
        End Function
    End Class

    Public Class Workbook
        Private book As IWorkbook

        Friend Sub New(ByVal book As IWorkbook)
            Me.book = book
            If book.NumberOfSheets = 0 Then book.CreateSheet("Sheet1")
        End Sub

        ''' <summary>Sheets count from 1, as in Excel.</summary>
        Public ReadOnly Property Worksheets(ByVal index As Integer) As Worksheet
            Get
                Return New Worksheet(book.GetSheetAt(index - 1))
            End Get
        End Property

        ''' <summary>Writes the workbook in the format of the file's extension: .xls or .xlsx.</summary>
        Public Sub SaveAs(ByVal Filename As String)
            Dim target As IWorkbook = book
            Dim xls As Boolean = System.IO.Path.GetExtension(Filename).ToLower() = ".xls"
            If xls <> (TypeOf book Is NPOI.HSSF.UserModel.HSSFWorkbook) Then
                target = If(xls, New NPOI.HSSF.UserModel.HSSFWorkbook(), New NPOI.XSSF.UserModel.XSSFWorkbook())
                For s As Integer = 0 To book.NumberOfSheets - 1
                    Dim from As ISheet = book.GetSheetAt(s)
                    Dim into As New Worksheet(target.CreateSheet(from.SheetName))
                    For Each row As IRow In from
                        For Each cell As ICell In row
                            into.Cells(cell.RowIndex + 1, cell.ColumnIndex + 1).Value = New Range(cell).Value
                        Next
                    Next
                Next
            End If
            Using file As New System.IO.FileStream(Filename, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                target.Write(file)
            End Using
        End Sub

        Public Sub Close()
            book.Close()
        End Sub
    End Class

    Public Class Worksheet
        Private sheet As ISheet

        Friend Sub New(ByVal sheet As ISheet)
            Me.sheet = sheet
        End Sub

        ''' <summary>The cell at row and column, both counted from 1.</summary>
        Public ReadOnly Property Cells(ByVal row As Integer, ByVal column As Integer) As Range
            Get
                Dim r As IRow = If(sheet.GetRow(row - 1), sheet.CreateRow(row - 1))
                Return New Range(If(r.GetCell(column - 1), r.CreateCell(column - 1)))
            End Get
        End Property
    End Class

    Public Class Range
        Private cell As ICell

        Friend Sub New(ByVal cell As ICell)
            Me.cell = cell
        End Sub

        ''' <summary>A number, a string, or Nothing for an empty cell.</summary>
        Public Property Value As Object
            Get
                Select Case If(cell.CellType = CellType.Formula, cell.CachedFormulaResultType, cell.CellType)
                    Case CellType.Numeric
                        Return cell.NumericCellValue
                    Case CellType.String
                        Return cell.StringCellValue
                    Case CellType.Boolean
                        Return cell.BooleanCellValue
                    Case Else
                        Return Nothing
                End Select
            End Get
            Set(ByVal value As Object)
                If value Is Nothing Then
                    cell.SetBlank()
                ElseIf TypeOf value Is String Then
                    ' A string stays text here even when it reads as a number, so a code keeps its
                    ' leading zeros; Excel's Value parses such a string into a number.
                    cell.SetCellValue(CStr(value))
                Else
                    cell.SetCellValue(CDbl(value))
                End If
            End Set
        End Property
    End Class

End Namespace

' Stand-in for Excel, which can't be had here (no COM). It holds only the members that the
' program calls and hands the reading and writing of workbook files to NPOI. It has no window:
' setting Visible to True writes each workbook made with Workbooks.Add that is still open to
' BookN.xlsx in the working folder and prints that file's path.
Imports System.Collections
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel

Public Enum XlCellType
    xlCellTypeLastCell = 11
End Enum

<ProgId("Excel.Application")>
Public Class Application
    Public ReadOnly Property Workbooks As New Workbooks()

    Public WriteOnly Property Visible As Boolean
        Set(value As Boolean)
            If Not value Then Return
            For Each wb As Workbook In Workbooks.Books
                If wb.BookName IsNot Nothing Then
                    Dim file As String = Path.GetFullPath(wb.BookName & ".xlsx")
                    Using fs As New FileStream(file, FileMode.Create, FileAccess.Write)
                        wb.Book.Write(fs)
                    End Using
                    Console.WriteLine(file)
                End If
            Next
        End Set
    End Property

    Public Sub Quit()
        Workbooks.Books.Clear()
    End Sub
End Class

Public Class Workbooks
    Friend ReadOnly Books As New List(Of Workbook)()
    Private added As Integer

    ''' <summary>Opens the file read-only: the stand-in never writes a workbook it opened.</summary>
    Public Function Open(ByVal Filename As String) As Workbook
        Using fs As New FileStream(Filename, FileMode.Open, FileAccess.Read)
            Return Track(New Workbook(Me, WorkbookFactory.Create(fs), Nothing))
        End Using
    End Function

    Public Function Add() As Workbook
        added += 1
        Dim book As New XSSFWorkbook()
        book.CreateSheet("Sheet1")
        Return Track(New Workbook(Me, book, "Book" & added))
    End Function

    Private Function Track(ByVal wb As Workbook) As Workbook
        Books.Add(wb)
        Return wb
    End Function
End Class

Public Class Workbook
    Private ReadOnly owner As Workbooks
    Friend ReadOnly Book As IWorkbook
    ''' <summary>BookN for a workbook made with Workbooks.Add; Nothing for one opened from a file.</summary>
    Friend ReadOnly BookName As String

    Friend Sub New(ByVal owner As Workbooks, ByVal book As IWorkbook, ByVal name As String)
        Me.owner = owner
        Me.Book = book
        Me.BookName = name
    End Sub

    Public ReadOnly Property Worksheets As Sheets
        Get
            Return New Sheets(Book)
        End Get
    End Property

    ''' <summary>Nothing is ever saved here, so SaveChanges changes nothing.</summary>
    Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        owner.Books.Remove(Me)
    End Sub
End Class

Public Class Sheets
    Implements IEnumerable

    Private ReadOnly book As IWorkbook

    Friend Sub New(ByVal book As IWorkbook)
        Me.book = book
    End Sub

    ''' <summary>A sheet by its name, or by its number counted from 1.</summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
        Get
            If TypeOf Index Is String Then
                Return New Worksheet(book.GetSheet(CStr(Index)))
            End If
            Return New Worksheet(book.GetSheetAt(CInt(Index) - 1))
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Dim all As New List(Of Worksheet)()
        For i As Integer = 0 To book.NumberOfSheets - 1
            all.Add(New Worksheet(book.GetSheetAt(i)))
        Next
        Return all.GetEnumerator()
    End Function
End Class

Public Class Worksheet
    Private ReadOnly sheet As ISheet

    Friend Sub New(ByVal sheet As ISheet)
        Me.sheet = sheet
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return sheet.SheetName
        End Get
    End Property

    Public ReadOnly Property Cells As Range
        Get
            Return New Range(sheet, 1, 1)
        End Get
    End Property
End Class

''' <summary>One cell, or all the cells of a sheet from the cell at Row and Column on.</summary>
Public Class Range
    Private ReadOnly sheet As ISheet
    Public ReadOnly Property Row As Integer
    Public ReadOnly Property Column As Integer

    Friend Sub New(ByVal sheet As ISheet, ByVal row As Integer, ByVal column As Integer)
        Me.sheet = sheet
        Me.Row = row
        Me.Column = column
    End Sub

    Default Public ReadOnly Property Item(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
        Get
            Return New Range(sheet, Row + RowIndex - 1, Column + ColumnIndex - 1)
        End Get
    End Property

    ''' <summary>The last cell: the last row and the last column that hold a cell, A1 on an empty sheet.</summary>
    Public Function SpecialCells(ByVal Type As XlCellType) As Range
        Dim lastColumn As Integer = 1
        For r As Integer = sheet.FirstRowNum To sheet.LastRowNum
            Dim cellRow As IRow = sheet.GetRow(r)
            If cellRow IsNot Nothing Then lastColumn = Math.Max(lastColumn, cellRow.LastCellNum)
        Next
        Return New Range(sheet, sheet.LastRowNum + 1, lastColumn)
    End Function

    ''' <summary>Numbers as Double, text as String, TRUE/FALSE as Boolean, a formula as its last
    ''' computed value, an empty cell as Nothing.</summary>
    Public Property Value As Object
        Get
            Dim cellRow As IRow = sheet.GetRow(Row - 1)
            Dim cell As ICell = If(cellRow Is Nothing, Nothing, cellRow.GetCell(Column - 1))
            If cell Is Nothing Then Return Nothing
            Dim kind As CellType = cell.CellType
            If kind = CellType.Formula Then kind = cell.CachedFormulaResultType
            Select Case kind
                Case CellType.Numeric
                    Return cell.NumericCellValue
                Case CellType.String
                    Return cell.StringCellValue
                Case CellType.Boolean
                    Return cell.BooleanCellValue
            End Select
            Return Nothing
        End Get
        Set(value As Object)
            Dim cellRow As IRow = If(sheet.GetRow(Row - 1), sheet.CreateRow(Row - 1))
            Dim cell As ICell = If(cellRow.GetCell(Column - 1), cellRow.CreateCell(Column - 1))
            If value Is Nothing Then
                cellRow.RemoveCell(cell)
            ElseIf TypeOf value Is String Then
                cell.SetCellValue(CStr(value))
            ElseIf TypeOf value Is Boolean Then
                cell.SetCellValue(CBool(value))
            Else
                cell.SetCellValue(CDbl(value))
            End If
        End Set
    End Property
End Class

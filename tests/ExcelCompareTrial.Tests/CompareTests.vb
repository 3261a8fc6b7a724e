Imports System.IO
Imports ExcelCompareTrial
Imports NPOI.XSSF.UserModel
Imports Xunit

' The forms share their state through Form1's shared fields, so these tests run one at a time
' (one class), each in a working folder of its own.
Public Class CompareTests
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
        Form1.strDB1 = Nothing
        Form1.strDB2 = Nothing
        Form1.blnDB1Selected = False
        Form1.blnDB2Selected = False
    End Sub

    ''' <summary>Writes a workbook whose first sheet is "Cover" and whose second, "Data", holds rows (Nothing: no cell).</summary>
    Private Function MakeBook(ByVal name As String, ByVal rows As Object()()) As String
        Dim book As New XSSFWorkbook()
        book.CreateSheet("Cover")
        Dim sheet = book.CreateSheet("Data")
        For r As Integer = 0 To rows.Length - 1
            Dim row = sheet.CreateRow(r)
            For c As Integer = 0 To rows(r).Length - 1
                If TypeOf rows(r)(c) Is String Then row.CreateCell(c).SetCellValue(CStr(rows(r)(c)))
                If TypeOf rows(r)(c) Is Double Then row.CreateCell(c).SetCellValue(CDbl(rows(r)(c)))
            Next
        Next
        Dim file As String = Path.Combine(folder, name)
        Using fs As New FileStream(file, FileMode.Create)
            book.Write(fs)
        End Using
        Return file
    End Function

    Private Function Table(ByVal ParamArray changes As Object()) As Object()()
        Dim rows As Object()() = {
            New Object() {"id", "name"}, New Object() {1.0, "b"}, New Object() {2.0, "c"}, New Object() {3.0, "d"},
            New Object() {4.0, "e"}, New Object() {5.0, "f"}, New Object() {6.0, "g"}}
        ' Changes come in pairs: a row number counted from 1, then the row that replaces it. For
        ' example, Table(2, {1.0, "x"}) turns row 2 from {1.0, "b"} into {1.0, "x"}.
        For i As Integer = 0 To changes.Length - 1 Step 2
            rows(CInt(changes(i)) - 1) = CType(changes(i + 1), Object())
        Next
        Return rows
    End Function

    Private Function OutputRows() As List(Of Object())
        Dim result As New List(Of Object())
        Dim cells = Form1.wb1.Worksheets(1).Cells
        For r As Integer = 1 To 5
            result.Add({cells(r, 1).Value, cells(r, 2).Value, cells(r, 3).Value, cells(r, 4).Value})
        Next
        Return result
    End Function

    Private Sub CompareThroughForm1(ByVal rows1 As Object()(), ByVal rows2 As Object()())
        Form1.strDB1 = MakeBook("one.xlsx", rows1)
        Form1.strDB2 = MakeBook("two.xlsx", rows2)
        Form1.strSelSheet1 = "Data"
        Form1.strSelSheet2 = "Data"
        Form1.blnDB1Selected = True
        Form1.blnDB2Selected = True
        Using form As New Form1()
            form.Show()
            form.FindTotal()
            ' Both tables have 7 rows: a header and six data rows.
            Assert.Equal("Rows in use: 7", form.lblMax.Text)
            ' Enabled is set before the click, since PerformClick does nothing on a disabled
            ' button.
            form.cmdCompare.Enabled = True
            form.cmdCompare.PerformClick()
            Assert.Equal("", form.lblProcess.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SheetPickerListsTheSheetsAndHandsBackThePickedOne()
        Form1.strDB1 = MakeBook("one.xlsx", Table())
        Form1.blnGetDB1 = True
        Using picker As New frmSelectWork()
            picker.Show()
            Assert.Equal(New String() {"Cover", "Data"}, picker.lstWorkSheets.Items.Cast(Of String)())
            Assert.False(picker.cmdContinue.Enabled)
            picker.lstWorkSheets.SelectedIndex = 1
            Assert.True(picker.cmdContinue.Enabled)
            picker.cmdContinue.PerformClick()
        End Using
        Assert.Equal("Data", Form1.strSelSheet1)
        Assert.True(Form1.blnDB1Selected)
        Assert.False(Form1.blnGetDB1)
    End Sub

    <Fact>
    Public Sub CompareListsTheCellsThatDifferWithinTheTrialRowCap()
        ' Row 2 changes its name from b to x, row 4 gains 9.0 in column 3, and row 7 changes g to
        ' z. Each output row holds the row, the column, the first value and the second value, so
        ' row 4 shows Nothing where sheet one has no cell. Row 7 is expected not to be listed.
        CompareThroughForm1(Table(), Table(2, New Object() {1.0, "x"}, 4, New Object() {3.0, "d", 9.0}, 7, New Object() {6.0, "z"}))
        Assert.False(Form1.blnAllMatch)
        Assert.Equal(New List(Of Object()) From {
            New Object() {2.0, 2.0, "b", "x"},
            New Object() {4.0, 3.0, Nothing, 9.0},
            New Object() {"COMPARE COMPLETE", Nothing, Nothing, Nothing},
            New Object() {Nothing, Nothing, Nothing, Nothing},
            New Object() {Nothing, Nothing, Nothing, Nothing}}, OutputRows())
        Assert.True(File.Exists(Path.Combine(folder, "Book1.xlsx")))
    End Sub

    <Fact>
    Public Sub CompareOfMatchingSheetsSaysSo()
        CompareThroughForm1(Table(), Table())
        Assert.True(Form1.blnAllMatch)
        ' With no differences, the match line takes output row 1 and the completion line moves up
        ' to row 2.
        Assert.Equal("ALL CELLS MATCH", OutputRows()(0)(0))
        Assert.Equal("COMPARE COMPLETE", OutputRows()(1)(0))
    End Sub
End Class

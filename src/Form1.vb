' Compares one worksheet from each of two Excel workbooks cell by cell through Excel automation,
' and writes each cell that differs to a new workbook. Each browse handler stores a path in a
' shared field, sets a request flag and opens frmSelectWork, which reads those fields, writes the
' chosen sheet name back and marks that side as selected. Once both sides are selected, FindTotal
' sets RecCount, and Compare runs CompareSheets over rows up to the smaller of RecCount and
' strMaxNum. Each step starts its own Excel instance and opens the workbooks again by path.
Option Explicit On 

Imports Excel = Microsoft.Office.Interop.Excel

Public Class Form1

    ''' <summary>
    ''' Shared fields carry state between this form and frmSelectWork, which reads and writes the
    ''' paths, sheet names, request flags and selected flags directly.
    ''' </summary>
    Public Shared LastRec As Boolean
    Public Shared blnAllMatch As Boolean
    Public Shared blnDB1Selected As Boolean
    Public Shared blnDB2Selected As Boolean
    Public Shared RecCount As Long
    Public Shared strDB1 As String
    Public Shared strDB2 As String
    Public Shared strLBL1 As String
    Public Shared wb1 As Excel.Workbook
    Public Shared blnGetDB1 As Boolean
    Public Shared blnGetDB2 As Boolean
    Public Shared blnMaxSet As Boolean
    Public Shared blnAppOpen As Boolean
    Public Shared strSelSheet1 As String
    Public Shared strSelSheet2 As String
    Public Shared strMaxNum As Long
    Public stMsg As String

    Private Sub cmdGetDB1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetDB1.Click
        Dim dlgOpen As New OpenFileDialog
        dlgOpen.Filter = "Excel Workbooks|*.xls;*.xlsx"
        dlgOpen.Title = "Excel Workbook"
        dlgOpen.ShowDialog(Me)
        If Len(dlgOpen.FileName) > 0 Then
            strDB1 = dlgOpen.FileName
            ' On a match the handler exits before the sheet picker opens and before the enable
            ' check below, so this click cannot enable Compare.
            If strDB1 = strDB2 Then
                MsgBox("WORKSHEETS BEING COMPARED MUST BE IN SEPARATE WORKBOOKS", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Tells frmSelectWork to open strDB1 and to store the chosen name in strSelSheet1; its
            ' Continue button clears the flag again.
            blnGetDB1 = True
            Dim frmSelSheet As New frmSelectWork()
            frmSelSheet.ShowDialog(Me)
            frmSelSheet.Dispose()
            lblDB1.Text = strDB1 & " | " & strSelSheet1
        End If
        ' Both selected flags are set only by frmSelectWork's Continue button, so the row count
        ' and Compare wait until both sides have a chosen sheet; after that, each new pick on
        ' either side recounts.
        If blnDB1Selected And blnDB2Selected Then
            FindTotal()
            cmdCompare.Enabled = True
        End If

    End Sub

    Private Sub cmdGetDB2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetDB2.Click
        Dim dlgOpen As New OpenFileDialog
        dlgOpen.Filter = "Excel Workbooks|*.xls;*.xlsx"
        dlgOpen.Title = "Excel Workbook"
        dlgOpen.ShowDialog(Me)
        If Len(dlgOpen.FileName) > 0 Then
            strDB2 = dlgOpen.FileName
            If strDB2 = strDB1 Then
                MsgBox("WORKSHEETS BEING COMPARED MUST BE IN SEPARATE WORKBOOKS", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            blnGetDB2 = True
            Dim frmSelSheet As New frmSelectWork()
            frmSelSheet.ShowDialog(Me)
            frmSelSheet.Dispose()
            lblDB2.Text = strDB2 & " | " & strSelSheet2
        End If
        If blnDB1Selected And blnDB2Selected Then
            FindTotal()
            cmdCompare.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps the larger last row in use of the two chosen sheets in RecCount and shows it in lblMax.
    ''' </summary>
    Public Sub FindTotal()
        Dim wbA As Excel.Workbook
        Dim wbB As Excel.Workbook
        Dim lngRows1 As Long
        Dim lngRows2 As Long
        Dim objExcel As Object
        objExcel = CreateObject("excel.application")

        wbA = objExcel.Workbooks.Open(strDB1)
        wbB = objExcel.Workbooks.Open(strDB2)
        ' The last-cell row is the bottom of the sheet's used range; for example, 120 on the first
        ' sheet and 95 on the second give RecCount 120, so the compare covers every row that
        ' either sheet uses.
        lngRows1 = wbA.Worksheets(strSelSheet1).Cells.SpecialCells(Excel.XlCellType.xlCellTypeLastCell).Row
        lngRows2 = wbB.Worksheets(strSelSheet2).Cells.SpecialCells(Excel.XlCellType.xlCellTypeLastCell).Row
        RecCount = Math.Max(lngRows1, lngRows2)
        lblMax.Text = "Rows in use: " & RecCount

        wbA.Close()
        wbB.Close()
        objExcel.quit()
    End Sub

    ''' <summary>
    ''' Compares the chosen sheets cell by cell, rows 1 to the smaller of RecCount and strMaxNum, and
    ''' lists each cell that differs in a new workbook, wb1, which is left open.
    ''' </summary>
    Public Sub CompareSheets()
        Dim wbA As Excel.Workbook
        Dim wbB As Excel.Workbook
        Dim ws1 As Excel.Worksheet
        Dim ws2 As Excel.Worksheet
        Dim wsOut As Excel.Worksheet
        Dim lngLastRow As Long
        Dim lngLastCol As Long
        Dim lngOutRow As Long
        Dim lngRow As Long
        Dim lngCol As Long
        Dim varVal1 As Object
        Dim varVal2 As Object
        Dim objExcel As Object
        objExcel = CreateObject("excel.application")

        wbA = objExcel.Workbooks.Open(strDB1)
        wbB = objExcel.Workbooks.Open(strDB2)
        ws1 = wbA.Worksheets(strSelSheet1)
        ws2 = wbB.Worksheets(strSelSheet2)
        ' wb1 is a new workbook in the same Excel instance; its first sheet collects the results,
        ' one row per differing cell holding sheet row, sheet column, first value and second
        ' value.
        wb1 = objExcel.Workbooks.Add()
        wsOut = wb1.Worksheets(1)

        ' With no row limit strMaxNum is 999999999, so RecCount wins; with a limit of 50 and
        ' RecCount 120, only rows 1 to 50 are compared.
        lngLastRow = Math.Min(RecCount, strMaxNum)
        ' Columns are taken from whichever sheet reaches further right, so a column used on only
        ' one sheet still shows up as differences.
        lngLastCol = Math.Max(ws1.Cells.SpecialCells(Excel.XlCellType.xlCellTypeLastCell).Column, _
            ws2.Cells.SpecialCells(Excel.XlCellType.xlCellTypeLastCell).Column)
        blnAllMatch = True
        lngOutRow = 1
        For lngRow = 1 To lngLastRow
            For lngCol = 1 To lngLastCol
                ' Equals, not =, so that an empty cell matches only an empty cell and text never
                ' matches a number.
                varVal1 = ws1.Cells(lngRow, lngCol).Value
                varVal2 = ws2.Cells(lngRow, lngCol).Value
                If Not Equals(varVal1, varVal2) Then
                    blnAllMatch = False
                    wsOut.Cells(lngOutRow, 1).Value = lngRow
                    wsOut.Cells(lngOutRow, 2).Value = lngCol
                    wsOut.Cells(lngOutRow, 3).Value = varVal1
                    wsOut.Cells(lngOutRow, 4).Value = varVal2
                    lngOutRow = lngOutRow + 1
                End If
            Next lngCol
        Next lngRow
        ' The match line is written only when no cell differed, while the completion line is
        ' written in every case, so the results sheet is never left blank.
        If blnAllMatch Then
            wsOut.Cells(lngOutRow, 1).Value = "ALL CELLS MATCH"
            lngOutRow = lngOutRow + 1
        End If
        wsOut.Cells(lngOutRow, 1).Value = "COMPARE COMPLETE"

        ' Close(False) closes the source workbooks without saving or prompting; Excel is then made
        ' visible so the user sees wb1, and the instance is left running.
        wbA.Close(False)
        wbB.Close(False)
        objExcel.Visible = True
        blnAppOpen = True
    End Sub

    Private Function GetUNC(ByVal stPath As String) As String

    End Function

    Private Sub cmdCompare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCompare.Click
        lblProcess.Text = "Processing....."
        ' Refresh paints the processing label before the compare, which runs on the UI thread and
        ' blocks the form until it ends.
        Me.Refresh()
        If blnMaxSet Then
            ' The text box value is converted to Long implicitly, so text that is not numeric
            ' raises an InvalidCastException here.
            strMaxNum = txtMaxNum.Text
        Else
            strMaxNum = 999999999
        End If
        CompareSheets()
        lblProcess.Text = ""
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdCompare.Enabled = False
        lblProcess.Text = ""
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub chkSetNum_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSetNum.CheckedChanged
        ' blnMaxSet mirrors the check box and is read only when Compare is clicked, so a change of
        ' limit takes effect on the next compare.
        If chkSetNum.Checked = True Then
            txtMaxNum.Enabled = True
            blnMaxSet = True
        End If
        If chkSetNum.Checked = False Then
            txtMaxNum.Enabled = False
            blnMaxSet = False
        End If
    End Sub

    Private Sub llblInstructions_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblInstructions.LinkClicked
        stMsg = "Click top browse button to select first workbook. From new window select worksheet and click continue. Repeat process for second workbook|worksheet by clicking lower browse button.  Set Maximum Row option is available for testing large workbooks for cases of mismatched rows.  COMPARE COMPLETE will show at bottom of compare results. You must close new workbook that is created, with or without saving it, before rerunning application.  "
        MessageBox.Show(stMsg, "Excel Worksheet Compare", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    Private Sub lblFullVersion_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblFullVersion.LinkClicked
        System.Diagnostics.Process.Start("www.downloads.example")
    End Sub

End Class

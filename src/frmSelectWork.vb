' Lists the sheet names of the workbook that Form1 has flagged for selection and writes the chosen
' name back into Form1's shared sheet field for that side. On Continue, it marks that side as
' selected and clears its request flag.
Imports Excel = Microsoft.Office.Interop.Excel

Public Class frmSelectWork

    Public Sub frmSelectWork_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        cmdContinue.Enabled = False
        Dim MyWorkSheet As Excel.Worksheet
        Dim wb As Excel.Workbook
        Dim objExcel As Object
        objExcel = CreateObject("excel.application")

        If Form1.blnGetDB1 Then
            wb = objExcel.Workbooks.Open(Form1.strDB1)
        End If
        If Form1.blnGetDB2 Then
            wb = objExcel.Workbooks.Open(Form1.strDB2)

        End If
        ' Only names are kept; the workbook is closed and Excel quit right after, so the list
        ' holds no live Excel objects.
        For Each MyWorkSheet In wb.Worksheets
            lstWorkSheets.Items.Add(MyWorkSheet.Name)
        Next MyWorkSheet

        wb.Close()
        objExcel.quit()
    End Sub
    Private Sub lstWorkSheets_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstWorkSheets.SelectedIndexChanged

        If Form1.blnGetDB1 Then
            Form1.strSelSheet1 = lstWorkSheets.SelectedItem
        End If
        If Form1.blnGetDB2 Then
            Form1.strSelSheet2 = lstWorkSheets.SelectedItem
        End If
        ' Continue is enabled only here, so it cannot be used before a pick has stored a sheet
        ' name.
        cmdContinue.Enabled = True
    End Sub

    Private Sub cmdContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContinue.Click
        If Form1.blnGetDB1 Then
            Form1.blnDB1Selected = True
            Form1.blnGetDB1 = False
        End If
        If Form1.blnGetDB2 Then
            Form1.blnDB2Selected = True
            Form1.blnGetDB2 = False

        End If
        Me.Close()
    End Sub
End Class

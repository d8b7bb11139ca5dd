' Clears the shared print query and closes the form, and offers a helper that adds a worksheet to
' a given Excel workbook.
Imports System.Data.SqlClient


Imports Microsoft.Office.Interop.Excel

Partial Public Class 列印_預告訂單
    Inherits System.Windows.Forms.Form

    Dim xlBook As Microsoft.Office.Interop.Excel.Workbook


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        全域變數.列印用SQL = ""
        Me.Close()

    End Sub
    Private Shared Function 新增工作表(xlBook As Microsoft.Office.Interop.Excel.Workbook) As Worksheet
        ' With no arguments, Excel inserts the new sheet before the active sheet.
        Return xlBook.Worksheets.Add
    End Function
End Class

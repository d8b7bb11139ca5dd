Imports System.Data.SqlClient
Imports System.Math
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop

Partial Public Class 列印_樣品單
    Inherits System.Windows.Forms.Form

    Dim xlBook As Excel.Workbook
    '退出
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        列印用SQL = ""
        Me.Close()
    End Sub

    Private Shared Function NewMethod(xlBook As Excel.Workbook) As Excel.Worksheet
        ' Missing.Value keeps Excel's defaults for Before, After, Count and Type, adding one
        ' worksheet ahead of the active sheet.
        Return CType(xlBook.Worksheets.Add(System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value), Excel.Worksheet)
    End Function
End Class

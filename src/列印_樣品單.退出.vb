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

    Private Shared Function 新增工作表(xlBook As Excel.Workbook) As Excel.Worksheet
        ' With no arguments, Excel adds one worksheet ahead of the active sheet.
        Return xlBook.Worksheets.Add()
    End Function
End Class

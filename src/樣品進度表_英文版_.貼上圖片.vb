' Copies the PictureBox2 image through the clipboard into the worksheet at cell C of row N3, then
' resizes it and nudges it away from the cell edge.
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop

Partial Public Class 樣品進度表_英文版_
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBox2 As PictureBox
    Dim N3 As Integer
    Dim xlSheet As Excel.Worksheet

    Private Sub 貼上圖片(ByVal myExcel As Excel.Application, ByVal xlSheet As Excel.Worksheet)
        '將圖片拷貝到剪貼板裡
        Clipboard.SetDataObject(PictureBox2.Image)
        '將圖片從剪貼板裡黏貼到excel工作表中
        xlSheet.Cells(1, 1).Select()
        System.Threading.Thread.Sleep(100)
        xlSheet.Range("C" & CStr(N3)).Select()
        ' Paste lands at the active cell, so N3 must already hold the target row.
        myExcel.ActiveSheet.Paste()
        '調整被黏貼進來的圖片的大小

        If PictureBox2.Image.Height < PictureBox2.Image.Width Then
            ' Wider-than-tall images are sized by width, others by height.
            myExcel.Selection.ShapeRange.Width = 45

        Else
            myExcel.Selection.ShapeRange.Height = 40

        End If
        myExcel.Selection.ShapeRange.IncrementLeft(2)
        myExcel.Selection.ShapeRange.IncrementTop(2)

    End Sub
End Class

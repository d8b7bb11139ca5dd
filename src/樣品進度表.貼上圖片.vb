' Pastes the image in PictureBox2 into column C of an Excel worksheet at row N3, then sizes it and
' nudges it slightly.
Imports Microsoft.Office.Interop
Imports System.Threading

Partial Public Class 樣品進度表
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Target row for the paste; it must be at least 1 before 貼上圖片 runs.
    ''' </summary>
    Dim N3 As Integer
    Dim xlSheet As Excel.Worksheet
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

    Private Sub 貼上圖片(ByVal myExcel As Excel.Application, ByVal xlSheet As Excel.Worksheet)
        Clipboard.SetDataObject(Me.PictureBox2.Image)
        xlSheet.Cells(1, 1).Select()
        Thread.Sleep(100)
        xlSheet.Range("C" & N3).Select()
        ' Paste lands on the active selection, so the Select above decides the cell.
        myExcel.ActiveSheet.Paste()

        ' Wider images get a width of 90, and all others a height of 85.
        If Me.PictureBox2.Image.Height < Me.PictureBox2.Image.Width Then
            myExcel.Selection.ShapeRange.Width = 90
        Else
            myExcel.Selection.ShapeRange.Height = 85
        End If
        myExcel.Selection.ShapeRange.IncrementLeft(2)
        myExcel.Selection.ShapeRange.IncrementTop(2)
    End Sub

End Class

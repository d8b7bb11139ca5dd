' Builds a printable Excel sheet through Office interop for this form. It draws a medium outer
' border around a detail block, sets up the page, and pastes the PictureBox1 image into the header
' and the detail area through the clipboard. It also makes three checkboxes act as mutually
' exclusive choices. The detail rows are worked out from the shared fields N9 and N11. Every Excel
' helper works on myExcel.Selection or ActiveSheet, so the xlSheet passed in must be the active
' sheet of that Excel instance.
Imports System.Data.SqlClient
Partial Public Class 列印_樣品單
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Each helper below takes its own xlSheet parameter, which hides this field inside that
    ''' method.
    ''' </summary>
    Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet
    ''' <summary>
    ''' Moves the last row of the detail border down from row 17.
    ''' </summary>
    Dim N11 As Integer
    ''' <summary>
    ''' Moves the first row of the detail border down from row 13, and the detail picture row with
    ''' it.
    ''' </summary>
    Dim N9 As Integer
    Private Sub 明細外框(ByVal myExcel As Microsoft.Office.Interop.Excel.Application, ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet)

        ' For example, N9 = 2 and N11 = 5 select A15:AH22, while both at zero select A13:AH17. The
        ' range is selected because the Borders calls that follow act on myExcel.Selection, not on
        ' the range object.
        xlSheet.Range("A" & 13 + N9 & ":AH" & 17 + N11).Select()
        ' Diagonals are cleared and then only the four outer edges are drawn, so borders between
        ' the cells inside the block are left as they were.
        With myExcel.Selection.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlDiagonalDown)
            .LineStyle = Microsoft.Office.Interop.Excel.Constants.xlNone
        End With
        With myExcel.Selection.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlDiagonalUp)
            .LineStyle = Microsoft.Office.Interop.Excel.Constants.xlNone
        End With
        With myExcel.Selection.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft)
            .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlMedium
        End With
        With myExcel.Selection.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
            .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlMedium
        End With
        With myExcel.Selection.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlMedium
        End With
        With myExcel.Selection.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight)
            .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlMedium
        End With
    End Sub
    Private Sub 版面設定(ByVal myExcel As Microsoft.Office.Interop.Excel.Application, ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet)

        xlSheet.Columns("A:AH").Select()
        ' Printing is limited to columns A through AH, the same width as the detail border.
        myExcel.ActiveSheet.PageSetup.PrintArea = "$A:$AH"
        ' PrintCommunication is turned off while page settings are changed so Excel applies them
        ' in one batch; each False is paired with a True later in this method.
        myExcel.Application.PrintCommunication = False

        With myExcel.ActiveSheet.PageSetup
            ' Rows 1 to 12, the area above the detail block, repeat at the top of every printed
            ' page.
            .PrintTitleRows = "$1:$12"
            .PrintTitleColumns = ""
        End With

        myExcel.Application.PrintCommunication = True

        myExcel.ActiveSheet.PageSetup.PrintArea = "$A:$AH"

        myExcel.Application.PrintCommunication = False
        With myExcel.ActiveSheet.PageSetup
            .LeftHeader = ""
            .CenterHeader = ""
            .RightHeader = ""
            .LeftFooter = ""
            .CenterFooter = ""
            .RightFooter = ""
            ' The margins are given in inches: 0.19685 inch is 5 mm and 0.3937 inch is 10 mm.
            ' InchesToPoints turns them into the points PageSetup expects.
            .LeftMargin = myExcel.Application.InchesToPoints(0.196850393700787)
            .RightMargin = myExcel.Application.InchesToPoints(0.196850393700787)
            .TopMargin = myExcel.Application.InchesToPoints(0.393700787401575)
            .BottomMargin = myExcel.Application.InchesToPoints(0.196850393700787)
            .HeaderMargin = myExcel.Application.InchesToPoints(0)
            .FooterMargin = myExcel.Application.InchesToPoints(0)
            .PrintHeadings = False
            .PrintGridlines = False
            .PrintQuality = 600
            .CenterHorizontally = True
            .CenterVertically = False
            .Draft = False
            .FirstPageNumber = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
            .BlackAndWhite = False
            ' Zoom must be False for the fit settings to apply: one page wide and, with
            ' FitToPagesTall = 0, as many pages tall as needed.
            .Zoom = False
            .FitToPagesWide = 1
            .FitToPagesTall = 0
            .OddAndEvenPagesHeaderFooter = False
            .DifferentFirstPageHeaderFooter = False
            .ScaleWithDocHeaderFooter = True
            .AlignMarginsHeaderFooter = True
            .EvenPage.LeftHeader.Text = ""
            .EvenPage.CenterHeader.Text = ""
            .EvenPage.RightHeader.Text = ""
            .EvenPage.LeftFooter.Text = ""
            .EvenPage.CenterFooter.Text = ""
            .EvenPage.RightFooter.Text = ""
            .FirstPage.LeftHeader.Text = ""
            .FirstPage.CenterHeader.Text = ""
            .FirstPage.RightHeader.Text = ""
            .FirstPage.LeftFooter.Text = ""
            .FirstPage.CenterFooter.Text = ""
            .FirstPage.RightFooter.Text = ""
        End With
        myExcel.Application.PrintCommunication = True

    End Sub
    Private Sub 表頭貼圖(ByVal myExcel As Microsoft.Office.Interop.Excel.Application, ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet)


        ' The image goes in through the clipboard, so whatever the user had copied there is
        ' replaced.
        Clipboard.SetDataObject(PictureBox1.Image)

        ' The pasted picture is placed at the selected cell, AB5, in the header rows.
        xlSheet.Range("AB5").Select()

        myExcel.ActiveSheet.Pictures.Paste.Select()
        myExcel.Selection.ShapeRange.Height = 79  '圖片大小

    End Sub
    Private Sub 明細貼圖(ByVal myExcel As Microsoft.Office.Interop.Excel.Application, ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet)


        Clipboard.SetDataObject(PictureBox1.Image)

        ' Places the picture on the first row of the detail block, row 13 + N9, which is the top
        ' row bordered by 明細外框. It is also smaller than the header copy.
        xlSheet.Range("AB" & N9 + 13).Select()

        myExcel.ActiveSheet.Pictures.Paste.Select()
        myExcel.Selection.ShapeRange.Height = 59  '圖片大小

    End Sub

    ''' <summary>
    ''' These handlers respond to Click rather than CheckedChanged, so setting Checked in code does
    ''' not fire them again. Each click leaves only the clicked box checked, and clicking an already
    ''' checked box keeps it checked.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.Click
        CheckBox3.Checked = True
        CheckBox1.Checked = False
        CheckBox2.Checked = False
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        CheckBox3.Checked = False
        CheckBox1.Checked = True
        CheckBox2.Checked = False
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.Click
        CheckBox3.Checked = False
        CheckBox1.Checked = False
        CheckBox2.Checked = True
    End Sub
End Class

' Formats an Excel worksheet for printing from this form through Office interop. One routine draws
' a medium outer frame around a detail block whose rows shift with N9 and N11. Another sets up the
' page: print area, repeated title rows, margins and width scaling. Two routines paste
' PictureBox1's image through the clipboard, once into the header and once at the top of the
' detail block. Every Excel routine acts on the current Selection, so each selects its range first
' and must be called with N9 and N11 already set. The six checkbox handlers make CheckBox1–3 and
' CheckBox4–6 behave as two groups of exclusive choices.
Imports Microsoft.Office.Interop

Partial Public Class 列印_預告訂單
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Row offset for the top of the detail block. The frame starts at row 14 + N9, and 明細貼圖 pastes
    ''' at that same row.
    ''' </summary>
    Dim N9 As Int32
    ''' <summary>
    ''' Row offset for the bottom of the detail block, which ends at row 18 + N11.
    ''' </summary>
    Dim N11 As Int32

    Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet

    Private Sub 明細外框(ByVal myExcel As Microsoft.Office.Interop.Excel.Application, ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet)

        ' The + is evaluated before &, so the numbers are added before being joined into the
        ' address. For example, N9 = 0 and N11 = 2 give "A14:AH20".
        xlSheet.Range("A" & 14 + N9 & ":AH" & 18 + N11).Select()
        ' Clears both diagonals so that only the four outer edges set below show. Inner cell
        ' borders are left as they are.
        myExcel.Selection.Borders(Excel.XlBordersIndex.xlDiagonalDown).LineStyle = Microsoft.Office.Interop.Excel.Constants.xlNone
        ' Borders
        myExcel.Selection.Borders(Excel.XlBordersIndex.xlDiagonalUp).LineStyle = Microsoft.Office.Interop.Excel.Constants.xlNone

        ' Each edge gets a continuous medium line with automatic colour (ColorIndex 0). The result
        ' is one box around the whole selection.
        With myExcel.Selection.Borders(Excel.XlBordersIndex.xlEdgeLeft)
            .LineStyle = Excel.XlLineStyle.xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Excel.XlBorderWeight.xlMedium
        End With
        With myExcel.Selection.Borders(Excel.XlBordersIndex.xlEdgeTop)
            .LineStyle = Excel.XlLineStyle.xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Excel.XlBorderWeight.xlMedium
        End With

        With myExcel.Selection.Borders(Excel.XlBordersIndex.xlEdgeBottom)
            .LineStyle = Excel.XlLineStyle.xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Excel.XlBorderWeight.xlMedium
        End With

        With myExcel.Selection.Borders(Excel.XlBordersIndex.xlEdgeRight)
            .LineStyle = Excel.XlLineStyle.xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Excel.XlBorderWeight.xlMedium
        End With
    End Sub
    Private Sub 版面設定(ByVal myExcel As Microsoft.Office.Interop.Excel.Application, ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet)
        ' Selecting the columns also makes this sheet the active sheet, which the later
        ' ActiveSheet.PageSetup calls rely on.
        xlSheet.Columns("A:AH").Select()

        myExcel.ActiveSheet.PageSetup.PrintArea = "$A:$AH"
        ' Turning PrintCommunication off lets Excel batch the following page-setup changes.
        ' Setting it back to True applies them in one step.
        myExcel.Application.PrintCommunication = False
        With myExcel.ActiveSheet.PageSetup
            ' Rows 1–12 repeat at the top of every printed page, so the header stays visible above
            ' the detail rows, which start at row 14.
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


            ' At 2.54 cm per inch, 0.19685 inches is 0.5 cm for the left, right and bottom
            ' margins. The top margin below is 0.3937 inches, which is 1 cm.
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

            .FirstPageNumber = Excel.Constants.xlAutomatic

            .BlackAndWhite = False

            ' Zoom must be False for the FitToPages settings to take effect.
            .Zoom = False

            ' The sheet is scaled to one page wide. A FitToPagesTall of 0 lets the height run onto
            ' as many pages as the rows need.
            .FitToPagesWide = 1

            .FitToPagesTall = 0

            .OddAndEvenPagesHeaderFooter = False

            .DifferentFirstPageHeaderFooter = False

            .ScaleWithDocHeaderFooter = True

            .AlignMarginsHeaderFooter = True

            .EvenPage.LeftHeader.Text = ("")

            .EvenPage.CenterHeader.Text = ("")

            .EvenPage.RightHeader.Text = ("")

            .EvenPage.LeftFooter.Text = ("")

            .EvenPage.CenterFooter.Text = ("")

            .EvenPage.RightFooter.Text = ("")

            .FirstPage.LeftHeader.Text = ("")

            .FirstPage.CenterHeader.Text = ("")

            .FirstPage.RightHeader.Text = ("")

            .FirstPage.LeftFooter.Text = ("")

            .FirstPage.CenterFooter.Text = ("")

            .FirstPage.RightFooter.Text = ("")
        End With
        myExcel.Application.PrintCommunication = True
    End Sub
    Private Sub 表頭貼圖(ByVal myExcel As Microsoft.Office.Interop.Excel.Application, ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet)
        ' Replaces the current clipboard contents with the image, which the paste below then uses.
        Clipboard.SetDataObject(PictureBox1.Image)
        xlSheet.Range("AB5").Select()
        ' Pictures.Paste places the image at the active cell, AB5. The pasted picture is then
        ' selected so that its height (79 points) can be set.
        myExcel.ActiveSheet.Pictures.Paste.Select()
        myExcel.Selection.ShapeRange.Height = 79
    End Sub
    Private Sub 明細貼圖(ByVal myExcel As Microsoft.Office.Interop.Excel.Application, ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet)
        Clipboard.SetDataObject(PictureBox1.Image)
        ' Same row as the top edge of the bordered range drawn by 明細外框.
        xlSheet.Range("AB" & N9 + 14).Select()
        myExcel.ActiveSheet.Pictures.Paste.Select()
        myExcel.Selection.ShapeRange.Height = 59
    End Sub

    ''' <summary>
    ''' Handles Click rather than CheckedChanged. The box is forced to checked after Windows toggles
    ''' it, so clicking a ticked box leaves it ticked, and the other two boxes are cleared.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.Click
        CheckBox3.Checked = True
        CheckBox1.Checked = False
        CheckBox2.Checked = False

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.Click
        CheckBox3.Checked = False
        CheckBox1.Checked = True
        CheckBox2.Checked = False

    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.Click
        CheckBox3.Checked = False
        CheckBox1.Checked = False
        CheckBox2.Checked = True
    End Sub

    ''' <summary>
    ''' Applies the same exclusive-choice rule to the second group, CheckBox4 to CheckBox6.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.Click
        CheckBox4.Checked = True
        CheckBox5.Checked = False
        CheckBox6.Checked = False
    End Sub

    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox5.Click
        CheckBox4.Checked = False
        CheckBox5.Checked = True
        CheckBox6.Checked = False
    End Sub

    Private Sub CheckBox6_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox6.Click
        CheckBox4.Checked = False
        CheckBox5.Checked = False
        CheckBox6.Checked = True
    End Sub

End Class

' Formats an Excel worksheet for print layout entirely through select-then-format calls on the
' application's current selection. It gives the whole sheet a 12-point base font. It then gives
' the data rows 4 to 最後一列 a smaller font, a fixed height and wrapping, sets a width for each
' column A to Q and centres selected columns. Finally it sizes rows 2 and 3. Order matters,
' because each later block overwrites what earlier blocks set on the same cells. 最後一列 must hold
' the last data row before the call.
Imports Excel = Microsoft.Office.Interop.Excel

Partial Class 樣品進度表_英文版_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every formatting call acts on myExcel.Selection rather than on xlSheet directly, so xlSheet
    ''' must belong to myExcel and be its active sheet for each Select to take effect. The method
    ''' leaves columns Q:Q selected when it returns.
    ''' </summary>
    Private Sub 表格格式(ByVal myExcel As Microsoft.Office.Interop.Excel.Application, ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet)

        ' Sets the base font for all cells. Rows 1 and 2 keep this 12-point size because no later
        ' block touches their font.
        xlSheet.Cells.Select()
        With myExcel.Selection.Font
            .Name = "微軟正黑體"
            .Size = 12
            .Strikethrough = False
            .Superscript = False
            .Subscript = False
            .OutlineFont = False
            .Shadow = False
            .Underline = Excel.XlUnderlineStyle.xlUnderlineStyleNone
            .ThemeColor = Excel.XlThemeColor.xlThemeColorLight1
            .TintAndShade = 0
            .ThemeFont = Excel.XlThemeFont.xlThemeFontNone
        End With
        ' The range address is built as text, so 最後一列 must produce a row number. Otherwise the
        ' address is invalid and the call fails.
        xlSheet.Rows("4:" & 最後一列).Select
        ' Replaces the 12-point base with 8 points for the data rows. For example, with 最後一列 = 50
        ' this covers rows 4 to 50, which is 47 rows. A value below 4, such as 2, still forms a
        ' valid address, and Excel reads "4:2" as rows 2 to 4.
        With myExcel.Selection.Font
            .Name = "微軟正黑體"
            .Size = 8
            .Strikethrough = False
            .Superscript = False
            .Subscript = False
            .OutlineFont = False
            .Shadow = False
            .Underline = Excel.XlUnderlineStyle.xlUnderlineStyleNone
            .ThemeColor = Excel.XlThemeColor.xlThemeColorLight1
            .TintAndShade = 0
            .ThemeFont = Excel.XlThemeFont.xlThemeFontNone
        End With
        ' A fixed height stops Excel from growing the row to fit wrapped text, so any wrapped text
        ' taller than 90 points is cut off on screen and in print.
        myExcel.Selection.RowHeight = 90
        With myExcel.Selection
            ' xlBoth has the value 1 of General alignment: text to the left, numbers to the
            ' right. Columns given their own alignment below replace it with centring.
            .HorizontalAlignment = Excel.Constants.xlBoth
            .VerticalAlignment = Excel.Constants.xlCenter
            .WrapText = True
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
            .ReadingOrder = Excel.Constants.xlContext
            ' Setting MergeCells to False unmerges any merged cells that lie in the data rows.
            .MergeCells = False
        End With
        ' Column settings cover every row of the column, including rows 1–3. Because they come
        ' after the row settings, the centring overrides the General alignment for columns A, B,
        ' D, E, F, G, N and O. C, H–M, P and Q keep General alignment in rows 4 to 最後一列.
        xlSheet.Columns("A:A").Select
        ' ColumnWidth counts characters of the workbook's Normal style font, not points, so these
        ' widths do not follow the 12-point or 8-point sizes set here.
        myExcel.Selection.ColumnWidth = 3
        With myExcel.Selection
            .HorizontalAlignment = Excel.Constants.xlCenter
            .VerticalAlignment = Excel.Constants.xlCenter
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
            .ReadingOrder = Excel.Constants.xlContext
        End With
        xlSheet.Columns("B:B").Select
        myExcel.Selection.ColumnWidth = 10
        With myExcel.Selection
            .HorizontalAlignment = Excel.Constants.xlCenter
            .VerticalAlignment = Excel.Constants.xlCenter
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
            .ReadingOrder = Excel.Constants.xlContext
        End With
        ' Column C receives only a width, so its cells keep the alignment set on the rows.
        xlSheet.Columns("C:C").Select
        myExcel.Selection.ColumnWidth = 16
        xlSheet.Columns("D:D").Select
        myExcel.Selection.ColumnWidth = 9
        With myExcel.Selection
            .HorizontalAlignment = Excel.Constants.xlCenter
            .VerticalAlignment = Excel.Constants.xlCenter
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
            .ReadingOrder = Excel.Constants.xlContext
        End With
        xlSheet.Columns("E:E").Select
        myExcel.Selection.ColumnWidth = 4
        With myExcel.Selection
            .HorizontalAlignment = Excel.Constants.xlCenter
            .VerticalAlignment = Excel.Constants.xlCenter
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
            .ReadingOrder = Excel.Constants.xlContext
        End With
        xlSheet.Columns("F:F").Select
        myExcel.Selection.ColumnWidth = 12
        With myExcel.Selection
            .HorizontalAlignment = Excel.Constants.xlCenter
            .VerticalAlignment = Excel.Constants.xlCenter
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
            .ReadingOrder = Excel.Constants.xlContext
        End With
        xlSheet.Columns("G:G").Select
        myExcel.Selection.ColumnWidth = 5
        With myExcel.Selection
            .HorizontalAlignment = Excel.Constants.xlCenter
            .VerticalAlignment = Excel.Constants.xlCenter
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
            .ReadingOrder = Excel.Constants.xlContext
        End With
        ' Columns H to M receive only widths: 27 for each of them except J, which gets 20. Their
        ' wrapped text in the data rows therefore stays in General alignment.
        xlSheet.Columns("H:H").Select
        myExcel.Selection.ColumnWidth = 27
        xlSheet.Columns("I:I").Select
        myExcel.Selection.ColumnWidth = 27
        xlSheet.Columns("J:J").Select
        myExcel.Selection.ColumnWidth = 20
        xlSheet.Columns("K:K").Select
        myExcel.Selection.ColumnWidth = 27
        xlSheet.Columns("L:L").Select
        myExcel.Selection.ColumnWidth = 27
        xlSheet.Columns("M:M").Select
        myExcel.Selection.ColumnWidth = 27
        xlSheet.Columns("N:N").Select
        myExcel.Selection.ColumnWidth = 6
        With myExcel.Selection
            .HorizontalAlignment = Excel.Constants.xlCenter
            .VerticalAlignment = Excel.Constants.xlCenter
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
            .ReadingOrder = Excel.Constants.xlContext
        End With
        xlSheet.Columns("O:O").Select
        myExcel.Selection.ColumnWidth = 8
        With myExcel.Selection
            .HorizontalAlignment = Excel.Constants.xlCenter
            .VerticalAlignment = Excel.Constants.xlCenter
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
            .ReadingOrder = Excel.Constants.xlContext
        End With
        xlSheet.Columns("P:P").Select
        myExcel.Selection.ColumnWidth = 16
        xlSheet.Columns("Q:Q").Select
        myExcel.Selection.ColumnWidth = 15
        xlSheet.Columns("I:I").Select
        myExcel.Selection.ColumnWidth = 27
        ' Row 2 is set to 5 points, which is lower than its 12-point font, so any text in it is
        ' clipped. Row 1 receives no height, so Excel sizes it automatically.
        xlSheet.Rows("2:2").Select
        myExcel.Selection.RowHeight = 5
        ' Row 3 gets the same 8-point font as rows 4 to 最後一列 but no wrapping or alignment. Any
        ' centring comes only from the column settings above.
        xlSheet.Rows("3:3").Select
        ' Row 3's height and font are set after the column blocks. The column centring applied
        ' earlier to A, B, D to G, N and O still holds in this row, because a font change does not
        ' reset alignment.
        myExcel.Selection.RowHeight = 35
        With myExcel.Selection.Font
            .Name = "微軟正黑體"
            .Size = 8
            .Strikethrough = False
            .Superscript = False
            .Subscript = False
            .OutlineFont = False
            .Shadow = False
            .Underline = Excel.XlUnderlineStyle.xlUnderlineStyleNone
            .ThemeColor = Excel.XlThemeColor.xlThemeColorLight1
            .TintAndShade = 0
            .ThemeFont = Excel.XlThemeFont.xlThemeFontNone
        End With
    End Sub
End Class

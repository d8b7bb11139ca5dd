' Part of the Excel stand-in: the window that shows the workbook when the program makes Excel
' visible. One tab per sheet, the cells as written (formulas as their text), and a mark where a
' picture was pasted. This window is the user's view of the print; nothing else is printed.
Imports System.Drawing
Imports System.Windows.Forms

Friend Class ExcelWindow
    Inherits Form

    Private ReadOnly app As Application
    Private ReadOnly tabs As New TabControl With {.Dock = DockStyle.Fill}
    Private ReadOnly timer As New Timer With {.Interval = 500}
    Private drawn As Integer = -1

    Sub New(app As Application)
        Me.app = app
        Text = "Excel"
        Size = New Size(1000, 700)
        Controls.Add(tabs)
        AddHandler timer.Tick, Sub() Redraw()
        timer.Start()
    End Sub

    Protected Overrides Sub OnVisibleChanged(e As EventArgs)
        MyBase.OnVisibleChanged(e)
        If Visible Then Redraw()
    End Sub

    Private Sub Redraw()
        If drawn = app.Version OrElse app.ActiveWorkbook Is Nothing Then Return
        drawn = app.Version
        tabs.TabPages.Clear()
        For Each sheet In app.ActiveWorkbook.Worksheets.List
            Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersWidth = 60}
            Dim cells = sheet.Values.Keys.Concat(sheet.Pasted.Select(Function(p) New Point(p.Column, p.Row))).ToList()
            Dim lastColumn = If(cells.Count = 0, 1, cells.Max(Function(c) c.X))
            Dim lastRow = If(cells.Count = 0, 1, cells.Max(Function(c) c.Y))
            For c = 1 To lastColumn
                grid.Columns.Add(Range.ColumnLetters(c), Range.ColumnLetters(c))
            Next
            grid.Rows.Add(lastRow)
            For r = 1 To lastRow
                grid.Rows(r - 1).HeaderCell.Value = r.ToString()
            Next
            For Each cell In sheet.Values
                grid.Rows(cell.Key.Y - 1).Cells(cell.Key.X - 1).Value = If(cell.Value Is Nothing, "", cell.Value.ToString())
            Next
            For Each picture In sheet.Pasted
                grid.Rows(picture.Row - 1).Cells(picture.Column - 1).Value = "[圖片]"
            Next
            Dim page As New TabPage(sheet.Name)
            page.Controls.Add(grid)
            tabs.TabPages.Add(page)
        Next
        tabs.SelectedIndex = app.ActiveWorkbook.Worksheets.List.IndexOf(app.ActiveWorkbook.ActiveSheet)
    End Sub
End Class

Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

''' <summary>
''' Prints the sample order that 樣品單控制表 hands over (列印用SQL, read with its SO and 版次) in
''' the newer layout: DataGridView1 to 5 hold its header, colourways, parts, materials and remarks,
''' and 列印1 writes them. NumericUpDown1 sets N2, the colourway groups printed.
''' </summary>
Partial Public Class 列印_樣品單_NEW
    Inherits Form

    Friend WithEvents DataGridView1 As New DataGridView
    Friend WithEvents DataGridView2 As New DataGridView
    Friend WithEvents DataGridView3 As New DataGridView
    Friend WithEvents DataGridView4 As New DataGridView
    Friend WithEvents DataGridView5 As New DataGridView
    Friend WithEvents PictureBox1 As New PictureBox With {.Location = New Point(10, 10), .Size = New Size(200, 150), .SizeMode = PictureBoxSizeMode.Zoom}
    Friend WithEvents NumericUpDown1 As New NumericUpDown With {.Location = New Point(220, 10), .Minimum = 3, .Maximum = 99, .Value = 3}
    Friend WithEvents Button1 As New Button With {.Location = New Point(220, 50), .Size = New Size(100, 30), .Text = "列印"}
    Friend WithEvents Button2 As New Button With {.Location = New Point(220, 90), .Size = New Size(100, 30), .Text = "退出"}
    Dim conn As New SqlConnection
    Dim cmd As New SqlCommand
    Dim dr As SqlDataReader
    Dim xlApp As Excel.Application
    Dim xlBook As Excel.Workbook
    Dim xlSheet As Excel.Worksheet
    Dim N1, N2, N3, N4, N5 As Integer
    Dim AAA1, AAA2 As Object
    Public SO As String = ""
    Public 版次 As String = ""

    Public Sub New()
        Dim grids = {DataGridView1, DataGridView2, DataGridView3, DataGridView4, DataGridView5}
        For i = 0 To grids.Length - 1
            grids(i).SetBounds(10 + i * 190, 170, 180, 200)
            grids(i).AllowUserToAddRows = False
        Next
        Controls.AddRange(grids)
        Controls.AddRange({PictureBox1, NumericUpDown1, Button1, Button2})
        ClientSize = New Size(970, 380)
        Text = "列印_樣品單_NEW"
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        列印用SQL = ""
        Me.Close()
    End Sub

    Private Sub Set_清單(grid As DataGridView, sql As String)
        Dim 資料 As New DataTable
        Using da As New SqlDataAdapter(sql, ConString)
            da.SelectCommand.Parameters.AddWithValue("@SO", SO)
            da.SelectCommand.Parameters.AddWithValue("@版次", 版次)
            da.Fill(資料)
        End Using
        grid.DataSource = 資料
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Set_清單(DataGridView1, 列印用SQL)
        Set_清單(DataGridView2, "SELECT 項次, 顏色, 數量, SIZE, 流水號 FROM 樣品訂單清單 WHERE SO LIKE @SO AND 版次 LIKE @版次 ORDER BY 項次")
        Set_清單(DataGridView3, "SELECT 部件 FROM 樣品訂單部件表 WHERE SO LIKE @SO AND 版次 LIKE @版次 GROUP BY 部件 ORDER BY 部件")
        Set_清單(DataGridView4, "SELECT 部件, 材料名稱, 材料說明, 備註, 廠商, 流水號 FROM 樣品訂單部件表 WHERE SO LIKE @SO AND 版次 LIKE @版次 ORDER BY 流水號, 項次")
        Set_清單(DataGridView5, "SELECT 備註 FROM 樣品訂單清單 WHERE SO LIKE @SO AND 版次 LIKE @版次 ORDER BY 項次")
        N2 = NumericUpDown1.Value
        xlApp = CreateObject("Excel.Application")
        xlBook = xlApp.Workbooks.Add()
        xlApp.Visible = True
        xlSheet = xlBook.Worksheets(1)
        xlSheet.Activate()
        列印1()
        xlSheet.Range("A1").Select()
    End Sub

    ''' <summary>Pastes the style picture at E5, as 表頭貼圖 does on the other forms.</summary>
    Private Sub 表頭貼圖(ByVal myExcel As Excel.Application, ByVal xlSheet As Excel.Worksheet)
        Clipboard.SetDataObject(PictureBox1.Image)
        xlSheet.Range("E5").Select()
        myExcel.ActiveSheet.Pictures.Paste.Select()
        myExcel.Selection.ShapeRange.Height = 79
    End Sub

    ''' <summary>The part block: labels in column A, rows 16 to 19 + N1, bordered.</summary>
    Private Sub 部件格式(ByVal myExcel As Excel.Application, ByVal xlSheet As Excel.Worksheet)
        xlSheet.Range("A16:F" & 19 + N1).Select()
        Excel格式.外框(myExcel)
        xlSheet.Columns("A").Select()
        myExcel.Selection.ColumnWidth = 20
    End Sub

    ''' <summary>The colourway columns B to F: wide, wrapped and centred.</summary>
    Private Sub 顏色欄格式(ByVal myExcel As Excel.Application, ByVal xlSheet As Excel.Worksheet)
        xlSheet.Columns("B:F").Select()
        myExcel.Selection.ColumnWidth = 27
        With myExcel.Selection
            .WrapText = True
            .VerticalAlignment = Excel.Constants.xlCenter
        End With
    End Sub

    ''' <summary>The remarks block, rows 20 + N1 down to N5, bordered.</summary>
    Private Sub 備註外框(ByVal myExcel As Excel.Application, ByVal xlSheet As Excel.Worksheet)
        xlSheet.Range("A" & N1 + 20 & ":F" & Math.Max(N5, N1 + 20)).Select()
        Excel格式.外框(myExcel)
    End Sub

    ''' <summary>Page setup: columns A to F on one page wide, rows 1 to 15 repeated on every page.</summary>
    Private Sub 版面設定(ByVal myExcel As Excel.Application, ByVal xlSheet As Excel.Worksheet)
        myExcel.ActiveSheet.PageSetup.PrintArea = "$A:$F"
        myExcel.Application.PrintCommunication = False
        With myExcel.ActiveSheet.PageSetup
            .PrintTitleRows = "$1:$15"
            .LeftMargin = myExcel.Application.InchesToPoints(0.196850393700787)
            .RightMargin = myExcel.Application.InchesToPoints(0.196850393700787)
            .Zoom = False
            .FitToPagesWide = 1
            .FitToPagesTall = 0
        End With
        myExcel.Application.PrintCommunication = True
    End Sub
End Class

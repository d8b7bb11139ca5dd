Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

Partial Public Class 訂單價格利潤明細表
    Inherits System.Windows.Forms.Form

    Private dr As SqlDataReader
    ''' <summary>The new 利潤表流水號 that Button10 builds, "PR" and eight digits.</summary>
    Private WW As String
    Private xlApp As Excel.Application
    Private xlBook As Excel.Workbook
    Private xlSheet As Excel.Worksheet
    ''' <summary>The index of the last grid row written to a data sheet.</summary>
    Private N1 As Integer

    ''' <summary>
    ''' Fills a grid with MYSQL1's columns: in unfiled mode (CheckBox1) the lines of the order
    ''' picked in DataGridView2, otherwise the filed rows of 類型, narrowed by the keyword PA when it
    ''' is set. The SQL is kept in 列印用SQL, which 列印 needs.
    ''' </summary>
    Private Sub Set_訂單清單(grid As DataGridView, 資料 As DataSet, 類型 As String)
        grid.DataSource = Nothing
        資料.Clear()
        grid.AllowUserToAddRows = False
        If CheckBox1.Checked Then
            SQL1 = MYSQL1 & "WHERE 訂單控制表.訂單流水號 LIKE @訂單流水號"
        Else
            SQL1 = MYSQL1 & "WHERE 訂單價格利潤明細表.類型 LIKE @類型"
        End If
        If PA <> "" Then
            SQL1 &= " AND (訂單控制表.訂單流水號 LIKE @關鍵字 OR 訂單控制表.客戶訂單號 LIKE @關鍵字 OR 訂單控制表.型體號碼 LIKE @關鍵字 OR 訂單控制表.APMA確認 LIKE @關鍵字 OR 訂單控制表.TVW LIKE @關鍵字 OR 訂單控制表.備註 LIKE @關鍵字)"
        End If
        SQL1 &= " ORDER BY 訂單控制表.訂單流水號 DESC, 訂單控制表.資料流水號, 訂單價格利潤明細表.利潤表流水號"
        cmd.Parameters.Clear()
        加入參數("@訂單流水號", TextBox1.Text)
        加入參數("@類型", 類型)
        加入參數("@關鍵字", "%" & PA & "%")
        全域變數.列印用SQL = SQL1
        載入清單(grid, 資料)
    End Sub

    Private Sub 載入清單(grid As DataGridView, 資料 As DataSet)
        If conn.State = ConnectionState.Closed Then
            conn.ConnectionString = ConString
            conn.Open()
        End If
        cmd.Connection = conn
        cmd.CommandText = SQL1
        da.SelectCommand = cmd
        da.Fill(資料)
        cmd.Parameters.Clear()
        conn.Close()
        grid.DataSource = 資料.Tables(0)
    End Sub

    Private Sub Set_訂單清單1()
        Set_訂單清單(清單1_dgv, ds1, "LANDED BRANDED")
    End Sub

    Private Sub Set_訂單清單2()
        Set_訂單清單(清單2_dgv, ds2, "FIRST COST")
    End Sub

    ''' <summary>Fills a grid from the staging table (MYSQL2), where split lines wait to be saved.</summary>
    Private Sub Set_編輯清單(grid As DataGridView, 資料 As DataSet)
        grid.DataSource = Nothing
        資料.Clear()
        grid.AllowUserToAddRows = False
        SQL1 = MYSQL2
        cmd.Parameters.Clear()
        載入清單(grid, 資料)
    End Sub

    Private Sub Set_編輯清單1()
        Set_編輯清單(清單1_dgv, ds1)
    End Sub

    Private Sub Set_編輯清單2()
        Set_編輯清單(清單2_dgv, ds2)
    End Sub

    ''' <summary>The orders that have no profit rows yet, the order number in column 0.</summary>
    Private Sub Set_未建檔清單()
        DataGridView2.DataSource = Nothing
        ds.Clear()
        DataGridView2.AllowUserToAddRows = False
        SQL1 = "SELECT 訂單控制表.訂單流水號 FROM 訂單控制表 LEFT OUTER JOIN 訂單價格利潤明細表 ON 訂單控制表.資料流水號 = 訂單價格利潤明細表.資料流水號 " &
               "WHERE 訂單價格利潤明細表.資料流水號 IS NULL GROUP BY 訂單控制表.訂單流水號 ORDER BY 訂單控制表.訂單流水號 DESC"
        cmd.Parameters.Clear()
        載入清單(DataGridView2, ds)
    End Sub

    ''' <summary>Lays out the 彙總 sheet: title, header row 3 and the three total rows 4 to 6.</summary>
    Private Sub 彙總表格式(ByVal myExcel As Excel.Application, ByVal xlSheet As Excel.Worksheet)
        xlSheet.Cells.Select()
        With myExcel.Selection.Font
            .Name = "微軟正黑體"
            .Size = 12
        End With
        xlSheet.Range("A2:J2").Select()
        myExcel.Selection.Font.Size = 16
        xlSheet.Columns("A").Select()
        myExcel.Selection.ColumnWidth = 20
        xlSheet.Columns("B:J").Select()
        myExcel.Selection.ColumnWidth = 15
        xlSheet.Range("A3:J6").Select()
        With myExcel.Selection
            .HorizontalAlignment = Excel.Constants.xlCenter
            .VerticalAlignment = Excel.Constants.xlCenter
        End With
        Excel格式.外框(myExcel)
    End Sub

    ''' <summary>Lays out a data sheet: header row 3, data rows 4 to N1 + 4, columns A:AH.</summary>
    Private Sub 資料表格式(ByVal myExcel As Excel.Application, ByVal xlSheet As Excel.Worksheet)
        xlSheet.Cells.Select()
        With myExcel.Selection.Font
            .Name = "微軟正黑體"
            .Size = 10
        End With
        xlSheet.Columns("A:AH").Select()
        myExcel.Selection.ColumnWidth = 12
        xlSheet.Rows("3").Select()
        With myExcel.Selection
            .HorizontalAlignment = Excel.Constants.xlCenter
            .VerticalAlignment = Excel.Constants.xlCenter
            .WrapText = True
        End With
        xlSheet.Range("A3:AH" & N1 + 4).Select()
        Excel格式.外框(myExcel)
        myExcel.ActiveSheet.PageSetup.PrintArea = "$A:$AH"
        With myExcel.ActiveSheet.PageSetup
            .PrintTitleRows = "$1:$3"
            .Zoom = False
            .FitToPagesWide = 1
            .FitToPagesTall = False
        End With
    End Sub
End Class

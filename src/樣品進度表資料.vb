Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.Office.Interop

''' <summary>What 樣品進度表 and 樣品進度表_英文版_ share: their rows, their part materials and the sheet they export.</summary>
Module 樣品進度表資料
    Private ReadOnly 欄位 As String() = {"SO", "型體號碼", "版次", "顏色", "數量", "UPPER", "LINING", "BUCKLE", "SOCK LINING", "BOTTOM", "OTHER", "SIZE", "季節", "備註", "流水號"}

    Private Function 查詢(sql As String, ParamArray 參數 As String()) As DataTable
        Dim 資料 As New DataTable
        Using da As New SqlDataAdapter(sql, ConString)
            For i = 0 To 參數.Length - 1 Step 2
                da.SelectCommand.Parameters.AddWithValue(參數(i), 參數(i + 1))
            Next
            da.Fill(資料)
        End Using
        Return 資料
    End Function

    ''' <summary>
    ''' Fills 樣品 with the sample lines of the purpose and the six material columns, empty, and
    ''' 部件(0) … 部件(5) with their part materials of class A … F.
    ''' </summary>
    Sub 載入(用途 As String, 樣品 As DataGridView, 部件 As DataGridView())
        Const 訂單 As String = " FROM 樣品訂單清單 INNER JOIN 樣品訂單控制表 ON 樣品訂單清單.SO = 樣品訂單控制表.SO AND 樣品訂單清單.版次 = 樣品訂單控制表.版次 WHERE 樣品訂單控制表.狀態 LIKE @狀態"
        樣品.AllowUserToAddRows = False
        樣品.DataSource = 查詢("SELECT 樣品訂單清單.流水號, 樣品訂單清單.SO, 樣品訂單控制表.型體號碼, 樣品訂單清單.版次, 樣品訂單清單.顏色, 樣品訂單清單.數量, 樣品訂單清單.SIZE, 樣品訂單控制表.客戶, 樣品訂單控制表.季節, 樣品訂單清單.備註, " &
                              "'' AS UPPER, '' AS LINING, '' AS BUCKLE, '' AS [SOCK LINING], '' AS BOTTOM, '' AS OTHER" & 訂單 & " ORDER BY 樣品訂單清單.SO, 樣品訂單清單.項次", "@狀態", 用途)
        For i = 0 To 部件.Length - 1
            部件(i).AllowUserToAddRows = False
            部件(i).DataSource = 查詢("SELECT 樣品訂單部件表.流水號, 樣品訂單部件表.部件, 樣品訂單部件表.材料名稱, 樣品訂單部件表.材料說明, 樣品訂單部件表.備註, 樣品訂單部件表.廠商 FROM 樣品訂單部件表 " &
                                    "INNER JOIN 部件清單 ON 樣品訂單部件表.部件 = 部件清單.部件 WHERE 部件清單.類別 LIKE @類別 AND 樣品訂單部件表.流水號 IN (SELECT 樣品訂單清單.流水號" & 訂單 & ") ORDER BY 樣品訂單部件表.流水號, 樣品訂單部件表.項次",
                                    "@類別", ChrW(AscW("A"c) + i), "@狀態", 用途)
        Next
    End Sub

    ''' <summary>Writes the title, the header in row 3 and one row a sample from row 4; returns the last row.</summary>
    Function 匯出(xlSheet As Excel.Worksheet, 樣品 As DataGridView, 標題 As String) As Integer
        xlSheet.Cells(1, 1) = 標題
        xlSheet.Cells(3, 1) = "No."
        xlSheet.Cells(3, 3) = "PICTURE"
        For c = 0 To 欄位.Length - 1
            xlSheet.Cells(3, If(c = 0, 2, c + 3)) = 欄位(c)
        Next
        For r = 0 To 樣品.Rows.Count - 1
            xlSheet.Cells(r + 4, 1) = r + 1
            For c = 0 To 欄位.Length - 1
                xlSheet.Cells(r + 4, If(c = 0, 2, c + 3)) = 樣品.Rows(r).Cells(欄位(c)).Value
            Next
        Next
        Return 樣品.Rows.Count + 3
    End Function

    ''' <summary>Lays out a progress table: the Excel button, the picture, the rows and the six part grids below.</summary>
    Sub 版面(form As Form, 樣品 As DataGridView, 部件 As DataGridView(), 圖 As PictureBox, 按鈕 As Button)
        按鈕.SetBounds(10, 10, 120, 30)
        按鈕.Text = "EXCEL"
        圖.SetBounds(140, 10, 120, 90)
        圖.SizeMode = PictureBoxSizeMode.Zoom
        樣品.SetBounds(10, 110, 1880, 500)
        For i = 0 To 部件.Length - 1
            部件(i).SetBounds(10 + i * 315, 620, 305, 330)
        Next
        form.Controls.AddRange(部件)
        form.Controls.AddRange({樣品, 圖, 按鈕})
        form.ClientSize = New Size(1914, 971)
    End Sub

    ''' <summary>For each row with a style picture: loads it into 圖 and hands the sheet row to 貼上.</summary>
    Sub 貼圖(樣品 As DataGridView, 圖 As PictureBox, 貼上 As Action(Of Integer))
        For i = 0 To 樣品.Rows.Count - 1
            圖.Image = 圖片(樣品.Rows(i).Cells("型體號碼").Value)
            If 圖.Image IsNot Nothing Then 貼上(i + 4)
        Next
    End Sub

    ''' <summary>A picture of the style, or Nothing.</summary>
    Private Function 圖片(型體號碼 As Object) As Image
        Dim 圖 = 查詢("SELECT TOP(1) 圖片 FROM 鞋型圖片資料庫 WHERE 形體號 LIKE @形體號", "@形體號", "" & 型體號碼)
        If 圖.Rows.Count = 0 OrElse IsDBNull(圖.Rows(0)(0)) Then Return Nothing
        Return Image.FromStream(New MemoryStream(CType(圖.Rows(0)(0), Byte())))
    End Function
End Module

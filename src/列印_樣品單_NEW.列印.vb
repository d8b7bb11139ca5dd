' Fills the open Excel sheet with one sample order. It writes header cells from row 0 of
' DataGridView1, two lookup rows for 中皮 and 中底, and a style picture pasted through PictureBox1 and
' 表頭貼圖. Below those it builds a grid with parts down column A from row 19 and colourways across
' from column B, followed by numbered remarks. Button1_Click must fill the five grids, set N2 and
' open xlSheet before 列印1 runs. N1 and N5 are fields because 部件格式 and 備註外框 read them to size their
' borders, and conn, cmd and dr are shared by each database lookup in turn.
Partial Public Class 列印_樣品單_NEW
    Inherits Form

    Private Sub 列印1()
        ' Every header read below uses row 0 of DataGridView1, so 列印用SQL must return at least one
        ' row that has these column names, or the first Rows(0) access throws.
        xlSheet.Cells(1, 1) = "範例製造有限公司  Example Manufacturing Co."
        ' D1 gets a title only for the five 狀態 values tested here. Any other value leaves D1
        ' blank, and so does a database null, because DBNull.ToString gives an empty string.
        If DataGridView1.Rows(0).Cells("狀態").Value.ToString = "DEVELOPMENT" Then
            xlSheet.Cells(1, 4) = "DEVELOPMENT SAMPLE ORDER (開發樣品單)"
        ElseIf DataGridView1.Rows(0).Cells("狀態").Value.ToString = "SALES" Then
            xlSheet.Cells(1, 4) = "SALES SAMPLE ORDER (銷樣樣品單)"
        ElseIf DataGridView1.Rows(0).Cells("狀態").Value.ToString = "CONFIRMATION" Then
            xlSheet.Cells(1, 4) = "CONFIRMATION SAMPLE ORDER (確認樣品單)"
        ElseIf DataGridView1.Rows(0).Cells("狀態").Value.ToString = "SHOW" Then
            xlSheet.Cells(1, 4) = "SHOW SAMPLE ORDER (秀展樣品單)"
        ElseIf DataGridView1.Rows(0).Cells("狀態").Value.ToString = "TRIAL" Then
            xlSheet.Cells(1, 4) = "TRIAL SAMPLE ORDER (試穿樣品單)"
        End If
        xlSheet.Cells(2, 1) = "範例市範例大道1號"
        xlSheet.Cells(3, 1) = "TEL:000-00000000"
        xlSheet.Cells(3, 4) = "PRINT DATE :"
        ' Written as a formula rather than a value, so E3 shows whatever date Excel computes each
        ' time the workbook recalculates.
        xlSheet.Cells(3, 5) = "=TODAY()"
        '************************************************************************************************************
        xlSheet.Cells(5, 1) = "S/O # (單號) :"
        xlSheet.Cells(6, 1) = "CUST (客戶) :"
        xlSheet.Cells(7, 1) = "FACTORY (工廠) :"
        xlSheet.Cells(8, 1) = "STYLE # (型體號) :"
        xlSheet.Cells(9, 1) = "STY.NAME (型體名) :"
        xlSheet.Cells(10, 1) = "COUNTRY (國家) :"
        xlSheet.Cells(11, 1) = "PURPOSE (目的) :"
        xlSheet.Cells(12, 1) = "楦頭編號/模具編號 :"

        ' Column B holds the values for the labels written in A5:A12, row for row. B11 shows the
        ' raw 狀態 text as the purpose.
        xlSheet.Cells(5, 2) = DataGridView1.Rows(0).Cells("SO").Value
        xlSheet.Cells(6, 2) = DataGridView1.Rows(0).Cells("客戶").Value
        xlSheet.Cells(7, 2) = DataGridView1.Rows(0).Cells("工廠").Value
        xlSheet.Cells(8, 2) = DataGridView1.Rows(0).Cells("型體號碼").Value
        xlSheet.Cells(9, 2) = DataGridView1.Rows(0).Cells("型體名稱").Value
        xlSheet.Cells(10, 2) = DataGridView1.Rows(0).Cells("國家").Value
        xlSheet.Cells(11, 2) = DataGridView1.Rows(0).Cells("狀態").Value
        ' Both numbers are joined into one cell with a slash, so a value missing on either side
        ' still leaves the slash in place.
        xlSheet.Cells(12, 2) = DataGridView1.Rows(0).Cells("楦頭編號").Value & "/" & DataGridView1.Rows(0).Cells("模具編號").Value
        '***********************************************************************************************************
        xlSheet.Cells(5, 3) = "EDITION (版次) :"
        xlSheet.Cells(6, 3) = "SEASON (季節) :"
        xlSheet.Cells(7, 3) = "ISS. DATE (制單日期) :"
        xlSheet.Cells(8, 3) = "ETD (預計寄出日期) :"
        xlSheet.Cells(9, 3) = "REQ. BY :"
        xlSheet.Cells(10, 3) = "INVOICE :"
        xlSheet.Cells(11, 3) = "TOTAL (總數) :"
        xlSheet.Cells(12, 3) = "Construction Name :"
        ' Column D holds the values for the labels in C5:C12, in the same row order.
        xlSheet.Cells(5, 4) = DataGridView1.Rows(0).Cells("版次").Value
        xlSheet.Cells(6, 4) = DataGridView1.Rows(0).Cells("季節").Value
        xlSheet.Cells(7, 4) = DataGridView1.Rows(0).Cells("ISS_DATE").Value
        xlSheet.Cells(8, 4) = DataGridView1.Rows(0).Cells("ETA").Value
        xlSheet.Cells(9, 4) = DataGridView1.Rows(0).Cells("REQ").Value
        ' The INVOICE row always gets an empty value.
        xlSheet.Cells(10, 4) = ""
        xlSheet.Cells(11, 4) = DataGridView1.Rows(0).Cells("數量").Value
        xlSheet.Cells(12, 4) = DataGridView1.Rows(0).Cells("CN").Value
        '***********************************************************************************************************************
        '***********************************************************************************************************************
        If conn.State = ConnectionState.Closed Then
            conn.ConnectionString = ConString
            conn.Open()
        End If
        ' Appending "" turns the cell value into a string, and Replace doubles any single quote so
        ' the value stays inside the N'...' literal. LIKE with no wildcard acts as equality, but a
        ' % or _ inside the value is treated as a pattern.
        SQL1 = "SELECT 中皮, 結構 FROM 中皮結構 WHERE 底台 LIKE N'" & Replace(DataGridView1.Rows(0).Cells("C_N").Value & "", "'", "''") & "'"
        cmd.Connection = conn
        cmd.CommandText = SQL1
        dr = cmd.ExecuteReader
        ' Only the first matching row is read; with none, both cells stay empty.
        If dr.Read = True Then
            AAA1 = dr.Item("中皮")
            AAA2 = dr.Item("結構")
        Else
            AAA1 = ""
            AAA2 = ""
        End If
        conn.Close()
        ' Row 13 shows the 中皮 code in A, its looked-up 中皮 value in B and its 結構 in D. B and D are
        ' blank when no row matched.
        xlSheet.Cells(13, 1) = "中皮 : " & DataGridView1.Rows(0).Cells("C_N").Value
        xlSheet.Cells(13, 2) = AAA1
        xlSheet.Cells(13, 4) = AAA2
        '***********************************************************************
        If conn.State = ConnectionState.Closed Then
            conn.ConnectionString = ConString
            conn.Open()
        End If
        ' Same lookup pattern for 中底. Only AAA1 is reset here, and row 14 reads nothing from AAA2.
        SQL1 = "SELECT 做法 FROM 中底做法 WHERE 中底 LIKE N'" & Replace(DataGridView1.Rows(0).Cells("中底").Value & "", "'", "''") & "'"
        cmd.Connection = conn
        cmd.CommandText = SQL1
        dr = cmd.ExecuteReader
        If dr.Read = True Then
            AAA1 = dr.Item("做法")
        Else
            AAA1 = ""
        End If
        conn.Close()
        xlSheet.Cells(14, 1) = "中底 : " & DataGridView1.Rows(0).Cells("中底").Value
        xlSheet.Cells(14, 2) = AAA1
        '***********************************************************************

        PictureBox1.Image = Nothing
        ' Each picture query closes the connection first, so the state check below always opens it
        ' afresh before ExecuteReader.
        conn.Close()
        If conn.State = ConnectionState.Closed Then
            conn.ConnectionString = ConString
            conn.Open()
        End If
        ' First of three picture sources, tried in order. This one needs the 設計圖 category with
        ' matching customer, style number and style name.
        SQL1 = "SELECT TOP(1) 圖片 FROM 鞋型圖片資料庫 WHERE 客戶 LIKE N'" & Replace(DataGridView1.Rows(0).Cells("客戶").Value & "", "'", "''") & "' AND 形體號 LIKE N'" & Replace(DataGridView1.Rows(0).Cells("型體號碼").Value & "", "'", "''") & "' AND 形體名 LIKE N'" & Replace(DataGridView1.Rows(0).Cells("型體名稱").Value & "", "'", "''") & "' AND 類別 LIKE N'設計圖'"
        cmd.Connection = conn
        cmd.CommandText = SQL1
        dr = cmd.ExecuteReader
        If dr.Read = True Then
            '**************************************************************************************************************
            '呈現圖片
            PictureBox1.Image = Nothing
            conn.Close()
            If conn.State = ConnectionState.Closed Then
                conn.ConnectionString = ConString
                conn.Open()
            End If
            ' The same query runs again to read the bytes. With TOP(1), the loop loads at most one
            ' image.
            SQL1 = "SELECT TOP(1) 圖片 FROM 鞋型圖片資料庫 WHERE 客戶 LIKE N'" & Replace(DataGridView1.Rows(0).Cells("客戶").Value & "", "'", "''") & "' AND 形體號 LIKE N'" & Replace(DataGridView1.Rows(0).Cells("型體號碼").Value & "", "'", "''") & "' AND 形體名 LIKE N'" & Replace(DataGridView1.Rows(0).Cells("型體名稱").Value & "", "'", "''") & "' AND 類別 LIKE N'設計圖'"
            cmd.Connection = conn
            cmd.CommandText = SQL1
            dr = cmd.ExecuteReader
            Do While (dr.Read = True)
                Dim bytes1(-1) As Byte
                ' DirectCast only succeeds when the column holds a byte array, so a NULL 圖片 value
                ' makes it throw instead of leaving the picture empty.
                Dim bytes As Byte() = DirectCast(dr("圖片"), Byte())
                Dim stream As New System.IO.MemoryStream(bytes)
                ' The MemoryStream is not disposed here. An Image made by Image.FromStream needs
                ' its stream to stay open for as long as the image is used.
                PictureBox1.Image = Image.FromStream(stream)
            Loop
            conn.Close()
            '**************************************************************************************************************
        Else
            PictureBox1.Image = Nothing
            conn.Close()
            If conn.State = ConnectionState.Closed Then
                conn.ConnectionString = ConString
                conn.Open()
            End If
            ' Second source, used only when no design picture matched. It takes any picture for
            ' the same customer and style number, whatever its name or category.
            SQL1 = "SELECT TOP(1) 圖片 FROM 鞋型圖片資料庫 WHERE 客戶 LIKE N'" & Replace(DataGridView1.Rows(0).Cells("客戶").Value & "", "'", "''") & "' AND 形體號 LIKE N'" & Replace(DataGridView1.Rows(0).Cells("型體號碼").Value & "", "'", "''") & "'"
            cmd.Connection = conn
            cmd.CommandText = SQL1
            dr = cmd.ExecuteReader
            If dr.Read = True Then
                '***************
                PictureBox1.Image = Nothing
                conn.Close()
                If conn.State = ConnectionState.Closed Then
                    conn.ConnectionString = ConString
                    conn.Open()
                End If
                SQL1 = "SELECT TOP(1) 圖片 FROM 鞋型圖片資料庫 WHERE 客戶 LIKE N'" & Replace(DataGridView1.Rows(0).Cells("客戶").Value & "", "'", "''") & "' AND 形體號 LIKE N'" & Replace(DataGridView1.Rows(0).Cells("型體號碼").Value & "", "'", "''") & "'"
                cmd.Connection = conn
                cmd.CommandText = SQL1
                dr = cmd.ExecuteReader
                Do While (dr.Read = True)
                    Dim bytes1(-1) As Byte
                    Dim bytes As Byte() = DirectCast(dr("圖片"), Byte())
                    Dim stream As New System.IO.MemoryStream(bytes)
                    PictureBox1.Image = Image.FromStream(stream)
                Loop
                conn.Close()
            Else
                PictureBox1.Image = Nothing
                conn.Close()
                If conn.State = ConnectionState.Closed Then
                    conn.ConnectionString = ConString
                    conn.Open()
                End If
                ' Third source, keyed on the style number alone. This query has no TOP, so the
                ' loop below replaces the image once per matching row and the last row read stays.
                SQL1 = "SELECT 圖片 FROM 鞋樣素描圖控制表 WHERE 型體編號 LIKE N'" & Replace(DataGridView1.Rows(0).Cells("型體號碼").Value & "", "'", "''") & "'"
                cmd.Connection = conn
                cmd.CommandText = SQL1
                dr = cmd.ExecuteReader
                If dr.Read = True Then
                    '***********************************************************************************************************************
                    '呈現圖片
                    PictureBox1.Image = Nothing
                    conn.Close()
                    If conn.State = ConnectionState.Closed Then
                        conn.ConnectionString = ConString
                        conn.Open()
                    End If
                    SQL1 = "SELECT 圖片 FROM 鞋樣素描圖控制表 WHERE 型體編號 LIKE N'" & Replace(DataGridView1.Rows(0).Cells("型體號碼").Value & "", "'", "''") & "'"
                    cmd.Connection = conn
                    cmd.CommandText = SQL1
                    dr = cmd.ExecuteReader
                    Do While dr.Read = True
                        Dim bytes1(-1) As Byte
                        Dim bytes As Byte() = DirectCast(dr("圖片"), Byte())
                        Dim stream As New System.IO.MemoryStream(bytes)
                        PictureBox1.Image = Image.FromStream(stream)
                    Loop
                    conn.Close()
                Else
                    '**************************************************************************************************************************
                    '系統中無圖片
                    conn.Close()
                End If
            End If
        End If
        ' Zoom keeps the picture's proportions inside the box before it is copied to the
        ' clipboard.
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        ' Polls up to 21 times, 100 ms apart (about 2.1 s on the UI thread), for a picture. 表頭貼圖 is
        ' called at most once.
        For I As Integer = 0 To 20
            If PictureBox1.Image Is Nothing = True Then
                Threading.Thread.Sleep(100)
            Else
                表頭貼圖(xlApp, xlSheet)
                I = 20
            End If
        Next
        If PictureBox1.Image Is Nothing Then
            ' E5 is where 表頭貼圖 pastes the picture, so this text takes the picture's place.
            xlSheet.Cells(5, 5) = "系統中無圖片"
        End If


        xlSheet.Cells(16, 1) = "Color (顏色) :"
        xlSheet.Cells(17, 1) = "QTY (數量) :"
        xlSheet.Cells(18, 1) = "SIZE (尺寸) :"
        ' N1 ends as the last part index, which is the part count minus 1. For example, 5 parts
        ' fill rows 19 to 23, leave N1 = 4 and put the remarks from row 24. With no parts N1 stays
        ' 0. Rows.Count counts only data rows because AllowUserToAddRows is off.
        N1 = 0
        For I As Integer = 0 To DataGridView3.Rows.Count - 1
            xlSheet.Cells(19 + I, 1) = DataGridView3.Rows(I).Cells("部件").Value
            N1 = I
        Next

        ' 部件格式 and 顏色欄格式 run after the part labels are written and N1 is set.
        部件格式(xlApp, xlSheet)
        顏色欄格式(xlApp, xlSheet)

        ' N3 is the last colourway index to print, capped by the rows available. With N2 = 3 and
        ' only 2 colourways, N3 = 1. With 10 colourways, N3 = 3.
        If N2 > DataGridView2.Rows.Count - 1 Then
            N3 = DataGridView2.Rows.Count - 1
        Else
            N3 = N2
        End If
        Dim CC1, BB1 As String
        If N2 = 3 Then '例如:選擇2組
            ' D runs from 0 to N3, so at most four colourways are written, in columns B to E. With
            ' N3 = 1 only B and C are filled.
            For D As Integer = 0 To N3
                xlSheet.Cells(16, D + 2) = DataGridView2.Rows(D).Cells("顏色").Value
                xlSheet.Cells(17, D + 2) = DataGridView2.Rows(D).Cells("數量").Value
                xlSheet.Cells(18, D + 2) = DataGridView2.Rows(D).Cells("SIZE").Value

                ' A material belongs in a cell when its 流水號 matches the colourway's and its 部件
                ' matches the part in row M + 19.
                CC1 = DataGridView2.Rows(D).Cells("流水號").Value
                For M As Integer = 0 To DataGridView3.Rows.Count - 1
                    BB1 = DataGridView3.Rows(M).Cells("部件").Value
                    For O As Integer = 0 To DataGridView4.Rows.Count - 1
                        ' When several material rows match the same colourway and part, each one
                        ' overwrites the cell. The row that is last in 流水號, 項次 order is the one
                        ' that remains.
                        If CC1 = DataGridView4.Rows(O).Cells("流水號").Value And BB1 = DataGridView4.Rows(O).Cells("部件").Value Then
                            ' The fifteen branches join whichever of 材料名稱, 材料說明, 備註 and 廠商 are
                            ' non-empty, in that order, with "-". For example, a name, a blank
                            ' description, a remark and a blank supplier give "name-remark". If
                            ' all four are empty, no branch matches and the cell is left as it
                            ' was.
                            If DataGridView4.Rows(O).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(O).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString <> "" Then
                                xlSheet.Cells(M + 19, D + 2) = DataGridView4.Rows(O).Cells("材料名稱").Value & "-" & DataGridView4.Rows(O).Cells("材料說明").Value & "-" & DataGridView4.Rows(O).Cells("備註").Value & "-" & DataGridView4.Rows(O).Cells("廠商").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(O).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString = "" Then
                                xlSheet.Cells(M + 19, D + 2) = DataGridView4.Rows(O).Cells("材料名稱").Value & "-" & DataGridView4.Rows(O).Cells("材料說明").Value & "-" & DataGridView4.Rows(O).Cells("備註").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(O).Cells("備註").Value.ToString = "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString <> "" Then
                                xlSheet.Cells(M + 19, D + 2) = DataGridView4.Rows(O).Cells("材料名稱").Value & "-" & DataGridView4.Rows(O).Cells("材料說明").Value & "-" & DataGridView4.Rows(O).Cells("廠商").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(O).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString <> "" Then
                                xlSheet.Cells(M + 19, D + 2) = DataGridView4.Rows(O).Cells("材料名稱").Value & "-" & DataGridView4.Rows(O).Cells("備註").Value & "-" & DataGridView4.Rows(O).Cells("廠商").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(O).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString <> "" Then
                                xlSheet.Cells(M + 19, D + 2) = DataGridView4.Rows(O).Cells("材料說明").Value & "-" & DataGridView4.Rows(O).Cells("備註").Value & "-" & DataGridView4.Rows(O).Cells("廠商").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(O).Cells("備註").Value.ToString = "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString = "" Then
                                xlSheet.Cells(M + 19, D + 2) = DataGridView4.Rows(O).Cells("材料名稱").Value & "-" & DataGridView4.Rows(O).Cells("材料說明").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(O).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString = "" Then
                                xlSheet.Cells(M + 19, D + 2) = DataGridView4.Rows(O).Cells("材料名稱").Value & "-" & DataGridView4.Rows(O).Cells("備註").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(O).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString = "" Then
                                xlSheet.Cells(M + 19, D + 2) = DataGridView4.Rows(O).Cells("材料說明").Value & "-" & DataGridView4.Rows(O).Cells("備註").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(O).Cells("備註").Value.ToString = "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString <> "" Then
                                xlSheet.Cells(M + 19, D + 2) = DataGridView4.Rows(O).Cells("材料名稱").Value & "-" & DataGridView4.Rows(O).Cells("廠商").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(O).Cells("備註").Value.ToString = "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString <> "" Then
                                xlSheet.Cells(M + 19, D + 2) = DataGridView4.Rows(O).Cells("材料說明").Value & "-" & DataGridView4.Rows(O).Cells("廠商").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(O).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString <> "" Then
                                xlSheet.Cells(M + 19, D + 2) = DataGridView4.Rows(O).Cells("備註").Value & "-" & DataGridView4.Rows(O).Cells("廠商").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(O).Cells("備註").Value.ToString = "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString = "" Then
                                xlSheet.Cells(M + 19, D + 2) = DataGridView4.Rows(O).Cells("材料名稱").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(O).Cells("備註").Value.ToString = "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString = "" Then
                                xlSheet.Cells(M + 19, D + 2) = DataGridView4.Rows(O).Cells("材料說明").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(O).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString = "" Then
                                xlSheet.Cells(M + 19, D + 2) = DataGridView4.Rows(O).Cells("備註").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(O).Cells("備註").Value.ToString = "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString <> "" Then
                                xlSheet.Cells(M + 19, D + 2) = DataGridView4.Rows(O).Cells("廠商").Value
                            End If
                        End If
                    Next
                Next
            Next
        ElseIf N2 > 3 Then '例如:選擇4組
            ' N4 is the column offset, so the first colourway printed in this branch lands in
            ' column B whatever its index.
            N4 = 0 '起算點
            ' Colourway indexes start at 4 here. With N2 = 6 and 10 colourways, N3 = 6, so indexes
            ' 4, 5 and 6 go to columns B, C and D. With fewer than 5 colourways the range is empty
            ' and nothing is written.
            For D As Integer = 4 To N3 '跑出來是4,5,6,7.....
                xlSheet.Cells(16, N4 + 2) = DataGridView2.Rows(D).Cells("顏色").Value
                xlSheet.Cells(17, N4 + 2) = DataGridView2.Rows(D).Cells("數量").Value
                xlSheet.Cells(18, N4 + 2) = DataGridView2.Rows(D).Cells("SIZE").Value

                CC1 = DataGridView2.Rows(D).Cells("流水號").Value
                For M As Integer = 0 To DataGridView3.Rows.Count - 1
                    BB1 = DataGridView3.Rows(M).Cells("部件").Value
                    For O As Integer = 0 To DataGridView4.Rows.Count - 1
                        ' Same matching and joining rules as the branch above, written to column
                        ' N4 + 2 instead of D + 2.
                        If CC1 = DataGridView4.Rows(O).Cells("流水號").Value And BB1 = DataGridView4.Rows(O).Cells("部件").Value Then
                            If DataGridView4.Rows(O).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(O).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString <> "" Then
                                xlSheet.Cells(M + 19, N4 + 2) = DataGridView4.Rows(O).Cells("材料名稱").Value & "-" & DataGridView4.Rows(O).Cells("材料說明").Value & "-" & DataGridView4.Rows(O).Cells("備註").Value & "-" & DataGridView4.Rows(O).Cells("廠商").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(O).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString = "" Then
                                xlSheet.Cells(M + 19, N4 + 2) = DataGridView4.Rows(O).Cells("材料名稱").Value & "-" & DataGridView4.Rows(O).Cells("材料說明").Value & "-" & DataGridView4.Rows(O).Cells("備註").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(O).Cells("備註").Value.ToString = "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString <> "" Then
                                xlSheet.Cells(M + 19, N4 + 2) = DataGridView4.Rows(O).Cells("材料名稱").Value & "-" & DataGridView4.Rows(O).Cells("材料說明").Value & "-" & DataGridView4.Rows(O).Cells("廠商").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(O).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString <> "" Then
                                xlSheet.Cells(M + 19, N4 + 2) = DataGridView4.Rows(O).Cells("材料名稱").Value & "-" & DataGridView4.Rows(O).Cells("備註").Value & "-" & DataGridView4.Rows(O).Cells("廠商").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(O).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString <> "" Then
                                xlSheet.Cells(M + 19, N4 + 2) = DataGridView4.Rows(O).Cells("材料說明").Value & "-" & DataGridView4.Rows(O).Cells("備註").Value & "-" & DataGridView4.Rows(O).Cells("廠商").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(O).Cells("備註").Value.ToString = "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString = "" Then
                                xlSheet.Cells(M + 19, N4 + 2) = DataGridView4.Rows(O).Cells("材料名稱").Value & "-" & DataGridView4.Rows(O).Cells("材料說明").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(O).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString = "" Then
                                xlSheet.Cells(M + 19, N4 + 2) = DataGridView4.Rows(O).Cells("材料名稱").Value & "-" & DataGridView4.Rows(O).Cells("備註").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(O).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString = "" Then
                                xlSheet.Cells(M + 19, N4 + 2) = DataGridView4.Rows(O).Cells("材料說明").Value & "-" & DataGridView4.Rows(O).Cells("備註").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(O).Cells("備註").Value.ToString = "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString <> "" Then
                                xlSheet.Cells(M + 19, N4 + 2) = DataGridView4.Rows(O).Cells("材料名稱").Value & "-" & DataGridView4.Rows(O).Cells("廠商").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(O).Cells("備註").Value.ToString = "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString <> "" Then
                                xlSheet.Cells(M + 19, N4 + 2) = DataGridView4.Rows(O).Cells("材料說明").Value & "-" & DataGridView4.Rows(O).Cells("廠商").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(O).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString <> "" Then
                                xlSheet.Cells(M + 19, N4 + 2) = DataGridView4.Rows(O).Cells("備註").Value & "-" & DataGridView4.Rows(O).Cells("廠商").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(O).Cells("備註").Value.ToString = "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString = "" Then
                                xlSheet.Cells(M + 19, N4 + 2) = DataGridView4.Rows(O).Cells("材料名稱").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(O).Cells("備註").Value.ToString = "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString = "" Then
                                xlSheet.Cells(M + 19, N4 + 2) = DataGridView4.Rows(O).Cells("材料說明").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(O).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString = "" Then
                                xlSheet.Cells(M + 19, N4 + 2) = DataGridView4.Rows(O).Cells("備註").Value
                            ElseIf DataGridView4.Rows(O).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(O).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(O).Cells("備註").Value.ToString = "" And DataGridView4.Rows(O).Cells("廠商").Value.ToString <> "" Then
                                xlSheet.Cells(M + 19, N4 + 2) = DataGridView4.Rows(O).Cells("廠商").Value
                            End If
                        End If
                    Next
                Next
                N4 += 1
            Next
        End If
        '***********************************************************************************************************
        For I As Integer = 0 To DataGridView5.Rows.Count - 1
            ' Remarks start one row below the last part row, numbered from 1. For example, N1 = 4
            ' with three remarks fills rows 24 to 26.
            xlSheet.Cells(N1 + 20 + I, 1) = "備註" & I + 1 & ":"
            xlSheet.Cells(N1 + 20 + I, 2) = DataGridView5.Rows(I).Cells("備註").Value.ToString
            ' N5 ends on the last remark row. With no remarks it keeps its earlier value, and 備註外框
            ' then falls back to the single row N1 + 20.
            N5 = N1 + 20 + I
        Next
        '**********************************************************************
        版面設定(xlApp, xlSheet)
        備註外框(xlApp, xlSheet)
    End Sub

End Class

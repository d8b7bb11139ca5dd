' These are the event handlers and save routines for the sample order form. Clicking a row in
' 樣品單_dgv copies that order's columns into the input controls, reloads the dropdowns and lists,
' and shows a picture found through a three-level fallback. Edits in DataGridView2 and
' DataGridView3 are written back to 樣品訂單清單 and 樣品訂單部件表. Button7 saves those edits, then adds a new
' line with the next 項次 and a new 流水號, plus one blank part row for each row of DataGridView4.
' Every method reuses the shared conn, cmd, dr and SQL1 fields: each opens conn if it is closed
' and closes it after use. Values are quote-doubled by SQL值 and concatenated into the SQL text.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Partial Public Class 樣品單控制表
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Concatenating with "" turns Nothing into an empty string; doubling each ' keeps a value such
    ''' as O'Neil inside its N'...' literal as O''Neil.
    ''' </summary>
    Private Function SQL值(ByVal 值 As Object) As String
        Return ("" & 值).Replace("'", "''")
    End Function
    ''' <summary>
    ''' The remark that DataGridView5 holds for the line with this 項次, as an N'...' literal, so a
    ''' sorted grid keeps each remark with its line; 備註 itself, unchanged, where it holds none.
    ''' </summary>
    Private Function 行備註(ByVal 項次 As Object) As String
        For Each row As DataGridViewRow In DataGridView5.Rows
            ' The shared Object.Equals compares the boxed values, so a cell whose 項次 holds a
            ' different type than the argument never matches.
            If Equals(row.Cells("項次").Value, 項次) Then Return "N'" & SQL值(row.Cells("備註").Value) & "'"
        Next
        Return "備註"
    End Function
    ''' <summary>
    ''' Clicks on the header row (RowIndex -1) are ignored.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles 樣品單_dgv.CellClick
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        ' The form fill and picture lookup run only while Button11 is disabled; otherwise only the
        ' TextBox16 reformat at the end runs.
        If Button11.Enabled = False Then
            TextBox7.Text = ""
            TextBox10.Text = ""
            TextBox11.Text = ""
            TextBox12.Text = ""
            ComboBox1下拉表單資料載入()
            ComboBox2下拉表單資料載入()
            ComboBox3下拉表單資料載入()
            ComboBox7下拉表單資料載入()
            ComboBox8下拉表單資料載入()
            ComboBox15下拉表單資料載入()
            ComboBox16下拉表單資料載入()
            ComboBox17下拉表單資料載入()
            ComboBox19下拉表單資料載入()
            ' Grid columns are read by position (0 to 18, with 7 and 8 going to the date pickers),
            ' so the grid's column order must match these indices.
            TextBox1.Text = 樣品單_dgv.Item(0, e.RowIndex).Value.ToString
            ComboBox7.Text = 樣品單_dgv.Item(1, e.RowIndex).Value.ToString
            ' ComboBox2 is set before ComboBox4, and ComboBox4 before ComboBox5. If setting Text
            ' changes the selection, the SelectedIndexChanged handlers reload the next combo's
            ' list before that combo gets its value.
            ComboBox2.Text = 樣品單_dgv.Item(2, e.RowIndex).Value.ToString
            ComboBox4.Text = 樣品單_dgv.Item(3, e.RowIndex).Value.ToString
            ComboBox5.Text = 樣品單_dgv.Item(4, e.RowIndex).Value.ToString
            ComboBox1.Text = 樣品單_dgv.Item(5, e.RowIndex).Value.ToString
            ComboBox3.Text = 樣品單_dgv.Item(6, e.RowIndex).Value.ToString
            TextBox16.Text = 樣品單_dgv.Item(9, e.RowIndex).Value.ToString
            TextBox2.Text = 樣品單_dgv.Item(10, e.RowIndex).Value.ToString
            DateTimePicker3.Value = 樣品單_dgv.Item(11, e.RowIndex).Value.ToString
            TextBox3.Text = 樣品單_dgv.Item(12, e.RowIndex).Value.ToString
            ComboBox8.Text = 樣品單_dgv.Item(13, e.RowIndex).Value.ToString
            TextBox6.Text = 樣品單_dgv.Item(14, e.RowIndex).Value.ToString
            ComboBox17.Text = 樣品單_dgv.Item(17, e.RowIndex).Value.ToString
            ComboBox15.Text = 樣品單_dgv.Item(15, e.RowIndex).Value.ToString
            ComboBox16.Text = 樣品單_dgv.Item(16, e.RowIndex).Value.ToString
            ComboBox19.Text = 樣品單_dgv.Item(18, e.RowIndex).Value.ToString
            ' An empty date cell blanks the picker with a single-space custom format. Value itself
            ' is untouched, so the picker still holds whatever date it had before.
            DTP1 = 樣品單_dgv.Item(7, e.RowIndex).Value.ToString
            If DTP1 = "" Then
                DateTimePicker2.Format = DateTimePickerFormat.Custom
                DateTimePicker2.CustomFormat = " "
            Else
                DateTimePicker2.Format = DateTimePickerFormat.Short
                DateTimePicker2.Text = DTP1
            End If
            DTP2 = 樣品單_dgv.Item(8, e.RowIndex).Value.ToString
            If DTP2 = "" Then
                DateTimePicker1.Format = DateTimePickerFormat.Custom
                DateTimePicker1.CustomFormat = " "
            Else
                DateTimePicker1.Format = DateTimePickerFormat.Short
                DateTimePicker1.Text = DTP2
            End If

            ' The four lists are refreshed only after TextBox1, TextBox3 and the other fields hold
            ' the clicked row's values.
            Set_清單1()
            Set_清單2()
            Set_清單3()
            Set_清單4()

            PictureBox1.Image = Nothing
            ' conn is closed first so the lookup starts on a freshly opened connection, whatever
            ' state earlier code left it in.
            conn.Close()
            If conn.State = ConnectionState.Closed Then
                conn.ConnectionString = ConString
                conn.Open()
            End If
            ' First level: a design picture (類別 設計圖) matching customer, style number and style
            ' name. Values go into LIKE patterns, so a % or _ inside them acts as a wildcard.
            SQL1 = "SELECT TOP(1) 圖片 FROM 鞋型圖片資料庫 WHERE 客戶 LIKE N'" & SQL值(樣品單_dgv.Rows(e.RowIndex).Cells("客戶").Value) & "' AND 形體號 LIKE N'" & SQL值(樣品單_dgv.Rows(e.RowIndex).Cells("型體號碼").Value) & "' AND 形體名 LIKE N'" & SQL值(樣品單_dgv.Rows(e.RowIndex).Cells("型體名稱").Value) & "' AND 類別 LIKE N'設計圖'"
            cmd.Connection = conn
            cmd.CommandText = SQL1
            dr = cmd.ExecuteReader()
            Dim vimage As Byte()       '定義Byte動態陣列
            Dim ms As IO.MemoryStream     '定義實體變數
            ' This reader only tests whether a match exists. The open reader still occupies conn,
            ' so the connection is closed and reopened before the same query runs again to read
            ' the image.
            If dr.Read = True Then
                PictureBox1.Image = Nothing
                conn.Close()
                If conn.State = ConnectionState.Closed Then
                    conn.ConnectionString = ConString
                    conn.Open()
                End If
                SQL1 = "SELECT TOP(1) 圖片 FROM 鞋型圖片資料庫 WHERE 客戶 LIKE N'" & SQL值(樣品單_dgv.Rows(e.RowIndex).Cells("客戶").Value) & "' AND 形體號 LIKE N'" & SQL值(樣品單_dgv.Rows(e.RowIndex).Cells("型體號碼").Value) & "' AND 形體名 LIKE N'" & SQL值(樣品單_dgv.Rows(e.RowIndex).Cells("型體名稱").Value) & "' AND 類別 LIKE N'設計圖'"
                cmd.Connection = conn
                cmd.CommandText = SQL1
                dr = cmd.ExecuteReader()
                ' With TOP(1) at most one row comes back, so the picture is set at most once. Each
                ' byte array is wrapped in a MemoryStream for Image.FromStream.
                Do While dr.Read()
                    vimage = New Byte() {}
                    vimage = dr("圖片")
                    ms = New IO.MemoryStream(vimage)
                    PictureBox1.Image = Image.FromStream(ms)
                Loop
                conn.Close()
            Else
                PictureBox1.Image = Nothing
                conn.Close()
                If conn.State = ConnectionState.Closed Then
                    conn.ConnectionString = ConString
                    conn.Open()
                End If
                ' Second level: any picture for the same customer and style number, with no name
                ' or category condition.
                SQL1 = "SELECT TOP(1) 圖片 FROM 鞋型圖片資料庫 WHERE 客戶 LIKE N'" & SQL值(樣品單_dgv.Rows(e.RowIndex).Cells("客戶").Value) & "' AND 形體號 LIKE N'" & SQL值(樣品單_dgv.Rows(e.RowIndex).Cells("型體號碼").Value) & "'"
                cmd.Connection = conn
                cmd.CommandText = SQL1
                dr = cmd.ExecuteReader()
                If dr.Read = True Then
                    PictureBox1.Image = Nothing
                    conn.Close()
                    If conn.State = ConnectionState.Closed Then
                        conn.ConnectionString = ConString
                        conn.Open()
                    End If
                    SQL1 = "SELECT TOP(1) 圖片 FROM 鞋型圖片資料庫 WHERE 客戶 LIKE N'" & SQL值(樣品單_dgv.Rows(e.RowIndex).Cells("客戶").Value) & "' AND 形體號 LIKE N'" & SQL值(樣品單_dgv.Rows(e.RowIndex).Cells("型體號碼").Value) & "'"
                    cmd.Connection = conn
                    cmd.CommandText = SQL1
                    dr = cmd.ExecuteReader()
                    Do While dr.Read()
                        vimage = New Byte() {}
                        vimage = dr("圖片")
                        ms = New IO.MemoryStream(vimage)
                        PictureBox1.Image = Image.FromStream(ms)
                    Loop
                    conn.Close()
                Else
                    PictureBox1.Image = Nothing
                    conn.Close()
                    If conn.State = ConnectionState.Closed Then
                        conn.ConnectionString = ConString
                        conn.Open()
                    End If
                    ' Third level: the sketch table, matched on style number only. If nothing
                    ' matches here, the picture stays empty.
                    SQL1 = "SELECT 圖片 FROM 鞋樣素描圖控制表 WHERE 型體編號 LIKE N'" & SQL值(樣品單_dgv.Rows(e.RowIndex).Cells("型體號碼").Value) & "'"
                    cmd.Connection = conn
                    cmd.CommandText = SQL1
                    dr = cmd.ExecuteReader()
                    If dr.Read = True Then
                        PictureBox1.Image = Nothing
                        conn.Close()
                        If conn.State = ConnectionState.Closed Then
                            conn.ConnectionString = ConString
                            conn.Open()
                        End If
                        SQL1 = "SELECT 圖片 FROM 鞋樣素描圖控制表 WHERE 型體編號 LIKE N'" & SQL值(樣品單_dgv.Rows(e.RowIndex).Cells("型體號碼").Value) & "'"
                        cmd.Connection = conn
                        cmd.CommandText = SQL1
                        dr = cmd.ExecuteReader()
                        ' This query has no TOP, so each row replaces the previous picture and the
                        ' last row read is the one shown.
                        Do While dr.Read()
                            vimage = New Byte() {}
                            vimage = dr("圖片")
                            ms = New IO.MemoryStream(vimage)
                            PictureBox1.Image = Image.FromStream(ms)
                        Loop
                        conn.Close()
                    Else
                        conn.Close()
                    End If
                End If
            End If

            ' Zoom scales whatever picture was loaded to fit the box while keeping its
            ' proportions.
            PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        End If
        ' Runs on every data-row click. It normalises TextBox16 to one decimal: "12" becomes
        ' "12.0", and non-numeric text becomes "0.0" because Val returns 0.
        TextBox16.Text = Format(Val(TextBox16.Text), "###0.0")
    End Sub
    ''' <summary>
    ''' Header clicks are ignored. Clicking a line copies its columns 0 and 7, and TextBox16 is
    ''' recomputed from all rows, not only the clicked one.
    ''' </summary>
    Private Sub DataGridView2_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        TextBox4.Text = DataGridView2.Item(0, e.RowIndex).Value.ToString
        TextBox5.Text = DataGridView2.Item(7, e.RowIndex).Value.ToString
        TextBox16.Text = "0"
        ' Sums 數量 over every row; rows with 2 and 3 give "5". The cell value is added to a Double,
        ' so a cell that doesn't convert to a number will fail here.
        For i = 0 To DataGridView2.Rows.Count - 1
            TextBox16.Text = Val(TextBox16.Text) + DataGridView2.Rows(i).Cells("數量").Value
        Next
    End Sub
    Private Sub DataGridView3_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellClick
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        TextBox17.Text = DataGridView3.Item(1, e.RowIndex).Value.ToString
        ' Shows the clicked row's 1-based position, e.g. "1" for the first row.
        TextBox8.Text = e.RowIndex + 1
    End Sub
    ''' <summary>
    ''' Changing ComboBox2 reloads ComboBox4's list, and ComboBox4 in turn reloads ComboBox5,
    ''' forming a cascade.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ComboBox4下拉表單資料載入()
    End Sub
    Private Sub ComboBox4_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        ComboBox5下拉表單資料載入()
    End Sub
    ''' <summary>
    ''' Once a value is chosen, the picker switches back to the Short format, undoing the blank " "
    ''' format set by the clear buttons or the row fill.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        DateTimePicker2.Format = DateTimePickerFormat.Short
    End Sub
    Private Sub DateTimePicker1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        DateTimePicker1.Format = DateTimePickerFormat.Short
    End Sub
    ''' <summary>
    ''' The Close before ShowDialog makes sure the form isn't already showing, since ShowDialog on a
    ''' visible form throws. The flag is true only while the modal dialog is open.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        清單修改.Close()
        季節清單修改 = True
        清單修改.ShowDialog()
        ' ShowDialog blocks, so this reload runs only after the dialog is closed.
        ComboBox7下拉表單資料載入()
        季節清單修改 = False
    End Sub
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        清單修改.Close()
        國家清單修改 = True
        清單修改.ShowDialog()
        ComboBox1下拉表單資料載入()
        國家清單修改 = False
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        清單修改.Close()
        PURPOSE清單修改 = True
        清單修改.ShowDialog()
        ComboBox3下拉表單資料載入()
        PURPOSE清單修改 = False
    End Sub
    ''' <summary>
    ''' Same pattern as the list buttons, but with 部件清單控制表 and 部件清單修改, followed by a ComboBox6
    ''' reload.
    ''' </summary>
    Private Sub Button14_Click(sender As System.Object, e As System.EventArgs) Handles Button14.Click
        部件清單控制表.Close()
        部件清單修改 = True
        部件清單控制表.ShowDialog()
        ComboBox6下拉表單資料載入()
        部件清單修改 = False
    End Sub
    ''' <summary>
    ''' PA is cleared before the supplier form is shown non-modally.
    ''' </summary>
    Private Sub Button17_Click(sender As System.Object, e As System.EventArgs) Handles Button17.Click
        PA = ""
        供應商管理_製鞋樣品.Show()
        供應商管理_製鞋樣品.BringToFront()
    End Sub
    Private Sub Button18_Click(sender As System.Object, e As System.EventArgs) Handles Button18.Click
        清單修改.Close()
        顏色清單修改 = True
        清單修改.ShowDialog()
        Set_清單1()
        顏色清單修改 = False
    End Sub
    Private Sub Button22_Click(sender As System.Object, e As System.EventArgs) Handles Button22.Click
        FACTORY_資料管理.Show()
        FACTORY_資料管理.BringToFront()
        ' Show does not block, so this reload runs immediately, before anything is edited in
        ' FACTORY_資料管理.
        ComboBox8下拉表單資料載入()
    End Sub
    Private Sub Button28_Click(sender As System.Object, e As System.EventArgs) Handles Button28.Click
        清單修改.Close()
        客戶清單修改 = True
        清單修改.ShowDialog()
        ComboBox2下拉表單資料載入()
        客戶清單修改 = False
    End Sub
    ''' <summary>
    ''' Blanks the picker's display only; its Value keeps the previous date.
    ''' </summary>
    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles Button13.Click
        DateTimePicker2.Format = DateTimePickerFormat.Custom
        DateTimePicker2.CustomFormat = " "
    End Sub
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        DateTimePicker1.Format = DateTimePickerFormat.Custom
        DateTimePicker1.CustomFormat = " "
    End Sub
    Private Sub Button25_Click(sender As System.Object, e As System.EventArgs) Handles Button25.Click
        DateTimePicker5.Format = DateTimePickerFormat.Custom
        DateTimePicker5.CustomFormat = " "
    End Sub
    Private Sub Button24_Click(sender As System.Object, e As System.EventArgs) Handles Button24.Click
        DateTimePicker4.Format = DateTimePickerFormat.Custom
        DateTimePicker4.CustomFormat = " "
    End Sub
    ''' <summary>
    ''' Advances 新項次 by one and keeps it two digits wide: "07" becomes "08", "09" becomes "10", and
    ''' "42" becomes "43".
    ''' </summary>
    Private Sub 新增準備3()
        NUM1 = Double.Parse(新項次) + 1
        ' At 100 or more neither branch runs, so 新項次 keeps its previous text.
        If NUM1 < 10 Then
            新項次 = "0" & NUM1
        ElseIf NUM1 > 9 And NUM1 < 100 Then
            新項次 = NUM1
        End If
    End Sub
    ''' <summary>
    ''' Writes each DataGridView2 row back to the 樣品訂單清單 row matched by SO (TextBox1), 項次 and 版次. It
    ''' reuses cmd with the connection set by earlier calls.
    ''' </summary>
    Private Sub 新增準備4_1()
        For i = 0 To DataGridView2.Rows.Count - 1
            資料數 = DataGridView2.Rows.Count
            主畫面.進度條()
            If conn.State = ConnectionState.Closed Then
                conn.ConnectionString = ConString
                conn.Open()
            End If
            ' The remark comes from DataGridView5 through 行備註. When that grid has no row for this
            ' 項次, 備註 is set to itself and stays unchanged.
            SQL1 = "UPDATE 樣品訂單清單 SET 顏色 = N'" & SQL值(DataGridView2.Rows(i).Cells("顏色").Value) & "',架號 = N'" & SQL值(DataGridView2.Rows(i).Cells("架號").Value) & "',數量 = N'" & SQL值(DataGridView2.Rows(i).Cells("數量").Value) & "',SIZE = N'" & SQL值(DataGridView2.Rows(i).Cells("SIZE").Value) & "',KEEP = N'" & SQL值(DataGridView2.Rows(i).Cells("KEEP").Value) & "', 借出者 = N'" & SQL值(DataGridView2.Rows(i).Cells("借出者").Value) & "',備註 = " & 行備註(DataGridView2.Rows(i).Cells("項次").Value) & " 
                    WHERE (SO LIKE N'" & SQL值(TextBox1.Text) & "' AND 項次 LIKE N'" & SQL值(DataGridView2.Rows(i).Cells("項次").Value) & "' AND 版次 LIKE N'" & SQL值(DataGridView2.Rows(i).Cells("版次").Value) & "')"
            cmd.CommandText = SQL1
            cmd.ExecuteNonQuery()
            conn.Close()
        Next
        ' After the loop, the progress bar and 最終數 are reset to zero.
        JALRORIA.ToolStripProgressBar1.Value = 0
        最終數 = 0
    End Sub
    ''' <summary>
    ''' Writes each DataGridView3 part row back, matched by SO, 流水號, 版次 from TextBox3, and 部件.
    ''' </summary>
    Private Sub 新增準備4_2()
        For i = 0 To DataGridView3.Rows.Count - 1
            資料數 = DataGridView3.Rows.Count
            主畫面.進度條()
            If conn.State = ConnectionState.Closed Then
                conn.ConnectionString = ConString
                conn.Open()
            End If
            ' Grid columns are renamed on the way in: the 顏色 cell goes to 材料說明 and the 排列 cell
            ' goes to 項次.
            SQL1 = "UPDATE 樣品訂單部件表 SET " & _
                   " 材料名稱 = N'" & SQL值(DataGridView3.Rows(i).Cells("材料名稱").Value) & "', " & _
                   "材料說明 = N'" & SQL值(DataGridView3.Rows(i).Cells("顏色").Value) & "', " & _
                   "備註 = N'" & SQL值(DataGridView3.Rows(i).Cells("備註").Value) & "', " & _
                   "廠商 = N'" & SQL值(DataGridView3.Rows(i).Cells("廠商").Value) & "', " & _
                   "項次 = N'" & SQL值(DataGridView3.Rows(i).Cells("排列").Value) & "' " & _
                   "WHERE (SO LIKE N'" & SQL值(TextBox1.Text) & "' AND 流水號 LIKE N'" & SQL值(DataGridView3.Rows(i).Cells("流水號").Value) & "' AND 版次 LIKE N'" & SQL值(TextBox3.Text) & "'  AND 部件 LIKE N'" & SQL值(DataGridView3.Rows(i).Cells("部件").Value) & "')"
            cmd.CommandText = SQL1
            cmd.ExecuteNonQuery()
            conn.Close()
        Next
        JALRORIA.ToolStripProgressBar1.Value = 0
        最終數 = 0
    End Sub
    ''' <summary>
    ''' Builds the next serial from the highest stored one. Because serials are fixed-width "SR"
    ''' plus ten digits, the DESC text sort finds the largest.
    ''' </summary>
    Private Sub 新流水號2()
        If conn.State = ConnectionState.Closed Then
            conn.ConnectionString = ConString
            conn.Open()
        End If
        SQL1 = "SELECT TOP(1) 流水號 FROM 樣品訂單清單 ORDER BY 流水號 DESC"
        cmd.Connection = conn
        cmd.CommandText = SQL1
        dr = cmd.ExecuteReader()
        If dr.Read = True Then
            新流水號1 = dr("流水號")
        Else
            新流水號1 = "SR0000000000"
        End If
        conn.Close()
        ' The last ten characters are parsed and incremented: "SR0000000041" gives 42. An empty
        ' table uses "SR0000000000" and gives 1.
        Dim 新序號 As Integer = Double.Parse(Microsoft.VisualBasic.Right(新流水號1, 10)) + 1
        ' Pads back to ten digits: 42 becomes "SR0000000042", and 1234567890 becomes
        ' "SR1234567890".
        If 新序號 < 10 Then
            新流水號1 = "SR000000000" & 新序號
        ElseIf 新序號 > 9 And 新序號 < 100 Then
            新流水號1 = "SR00000000" & 新序號
        ElseIf 新序號 > 99 And 新序號 < 1000 Then
            新流水號1 = "SR0000000" & 新序號
        ElseIf 新序號 > 999 And 新序號 < 10000 Then
            新流水號1 = "SR000000" & 新序號
        ElseIf 新序號 > 9999 And 新序號 < 100000 Then
            新流水號1 = "SR00000" & 新序號
        ElseIf 新序號 > 99999 And 新序號 < 1000000 Then
            新流水號1 = "SR0000" & 新序號
        ElseIf 新序號 > 999999 And 新序號 < 10000000 Then
            新流水號1 = "SR000" & 新序號
        ElseIf 新序號 > 9999999 And 新序號 < 100000000 Then
            新流水號1 = "SR00" & 新序號
        ElseIf 新序號 > 99999999 And 新序號 < 1000000000 Then
            新流水號1 = "SR0" & 新序號
        ElseIf 新序號 > 999999999 Then
            新流水號1 = "SR" & 新序號
        End If
    End Sub
    ''' <summary>
    ''' The pending edits in DataGridView2 and DataGridView3 are written first, before the new line
    ''' is added and the lists are reloaded.
    ''' </summary>
    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        新增準備4_1()
        新增準備4_2()
        If conn.State = ConnectionState.Closed Then
            conn.ConnectionString = ConString
            conn.Open()
        End If
        ' 項次 values are two-digit text, so the DESC sort finds the highest one for this SO and 版次.
        ' When there are none, "00" makes the new line "01".
        SQL1 = "SELECT TOP(1) 項次 FROM 樣品訂單清單 WHERE SO LIKE N'" & SQL值(TextBox1.Text) & "' AND (版次 LIKE N'" & SQL值(TextBox3.Text) & "') ORDER BY 項次 DESC"
        cmd.Connection = conn
        cmd.CommandText = SQL1
        dr = cmd.ExecuteReader()
        If dr.Read = True Then
            新項次 = dr("項次")
        Else
            新項次 = "00"
        End If
        conn.Close()
        新增準備3()

        新流水號2()
        If conn.State = ConnectionState.Closed Then
            conn.ConnectionString = ConString
            conn.Open()
        End If
        ' The new line starts with quantity '0' and empty fields, and its remark comes from 樣品備註.
        ' 新項次 and 新流水號1 are built from digits and "SR", so they are inserted without quoting.
        SQL1 = "INSERT INTO 樣品訂單清單 (SO, 項次, 架號, 數量, SIZE, KEEP, 顏色, 流水號, 版次, 借出者, 備註) VALUES (N'" & SQL值(TextBox1.Text) & "', N'" & 新項次 & "', N'', N'0', N'', N'', N'', N'" & 新流水號1 & "', N'" & SQL值(TextBox3.Text) & "', N'', N'" & SQL值(樣品備註) & "')"
        cmd.Connection = conn
        cmd.CommandText = SQL1
        cmd.ExecuteNonQuery()
        conn.Close()
        ' The part rows below are created from DataGridView4 as it stands after Set_清單3 runs.
        Set_清單3()
        For i = 0 To DataGridView4.Rows.Count - 1
            資料數 = DataGridView4.Rows.Count
            主畫面.進度條()
            If conn.State = ConnectionState.Closed Then
                conn.ConnectionString = ConString
                conn.Open()
            End If
            ' One blank part row is inserted for each DataGridView4 row, with the same SO and 版次.
            ' It is tied to the new line through 新流水號1, and its 項次 is left empty.
            SQL1 = "INSERT INTO 樣品訂單部件表 (SO, 項次, 部件, 材料名稱, 材料說明, 備註, 廠商, 版次, 流水號) VALUES (N'" & SQL值(TextBox1.Text) & "', N'', N'" & SQL值(DataGridView4.Rows(i).Cells("部件").Value) & "', N'', N'', N'', N'', N'" & SQL值(TextBox3.Text) & "', N'" & 新流水號1 & "')"
            cmd.Connection = conn
            cmd.CommandText = SQL1
            cmd.ExecuteNonQuery()
            conn.Close()
        Next
        JALRORIA.ToolStripProgressBar1.Value = 0
        最終數 = 0
        ' The remaining lists are reloaded last, after both the new line and its part rows exist.
        Set_清單1()
        Set_清單2()
        Set_清單4()
    End Sub
End Class

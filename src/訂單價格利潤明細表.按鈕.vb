' Handles the buttons and paint events of a form that adds, deletes and saves price and profit
' rows, switches grid views, searches, and draws group separator lines. CheckBox1 and CheckBox2
' act as one mode switch: when CheckBox1 is checked, adding and deleting work on 訂單價格利潤表暫存檔;
' otherwise they work on 訂單價格利潤明細表. Every database step shares the conn, cmd, dr and SQL1 fields.
' It opens the connection only when it is closed and closes it after each statement, so statements
' run one after another. After a write, the handlers reload lists through Set_ methods, then
' rebuild the grids and finally the totals with Set_自動彙總1.
Imports System.Data.SqlClient

Partial Public Class 訂單價格利潤明細表
    Inherits Form

    ''' <summary>
    ''' Adds one new profit row for the order in TextBox1 and the data row in TextBox16, giving it
    ''' the next PR serial of the table that CheckBox1 selects. Only the CheckBox1 branch checks
    ''' that both boxes are filled; the other branch inserts whatever they hold.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        ' Both stay 0 when the table has no rows, so the first serial issued is 1.
        Dim 暫存序號 As Integer, 明細序號 As Integer

        If CheckBox1.Checked = True Then
            If TextBox16.Text = "" Or TextBox1.Text = "" Then
                MsgBox("沒有選擇將要拆分的資料")
            Else
                If conn.State = ConnectionState.Closed Then
                    conn.ConnectionString = ConString
                    conn.Open()
                End If
                ' Sorting the text serials in descending order yields the largest number because
                ' each one is PR plus eight zero-padded digits. The last eight characters are the
                ' numeric part, so PR00000042 gives 42.
                SQL1 = "Select Top(1) 利潤表流水號 FROM 訂單價格利潤表暫存檔 ORDER BY 利潤表流水號 DESC"
                cmd.Connection = conn
                cmd.CommandText = SQL1
                dr = cmd.ExecuteReader
                If dr.Read Then
                    暫存序號 = CInt(Microsoft.VisualBasic.Right(dr.Item("利潤表流水號").ToString, 8))
                End If
                ' Closing the connection also ends the open reader, which must happen before cmd
                ' can run another statement.
                conn.Close()

                暫存序號 = 暫存序號 + 1

                ' Pads the next number to eight digits after PR. For example, 42 + 1 = 43 falls in
                ' the 10 to 99 branch and becomes PR00000043, and an empty table gives 0 + 1 = 1,
                ' which becomes PR00000001.
                If 暫存序號 < 10 Then
                    WW = "PR0000000" & 暫存序號
                ElseIf 暫存序號 > 9 And 暫存序號 < 100 Then
                    WW = "PR000000" & 暫存序號
                ElseIf 暫存序號 > 99 And 暫存序號 < 1000 Then
                    WW = "PR00000" & 暫存序號
                ElseIf 暫存序號 > 999 And 暫存序號 < 10000 Then
                    WW = "PR0000" & 暫存序號
                ElseIf 暫存序號 > 9999 And 暫存序號 < 100000 Then
                    WW = "PR000" & 暫存序號
                ElseIf 暫存序號 > 99999 And 暫存序號 < 1000000 Then
                    WW = "PR00" & 暫存序號
                ElseIf 暫存序號 > 999999 And 暫存序號 < 10000000 Then
                    WW = "PR0" & 暫存序號
                ElseIf 暫存序號 > 9999999 Then
                    ' From 10000000 upward no zeros are added, so 10000000 becomes PR10000000.
                    WW = "PR" & 暫存序號
                End If

                If conn.State = ConnectionState.Closed Then
                    conn.ConnectionString = ConString
                    conn.Open()
                End If
                ' Only these three columns are written to the temporary row.
                SQL1 = "INSERT INTO 訂單價格利潤表暫存檔 (資料流水號, 利潤表流水號, 訂單流水號) VALUES (@資料流水號, @利潤表流水號, @訂單流水號)"
                cmd.Connection = conn
                cmd.CommandText = SQL1
                ' cmd is shared by every handler, so parameters left from an earlier statement are
                ' removed before these are added.
                cmd.Parameters.Clear()
                加入參數("@資料流水號", TextBox16.Text)
                加入參數("@利潤表流水號", WW)
                加入參數("@訂單流水號", TextBox1.Text)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                conn.Close()

                ' In this mode the edit lists are reloaded instead of the order lists, then both
                ' grids and the totals are rebuilt.
                Set_編輯清單1()
                Set_編輯清單2()
                Set_grid()
                Set_grid3()
                Set_自動彙總1()

            End If
        ElseIf CheckBox1.Checked = False Then

            If conn.State = ConnectionState.Closed Then
                conn.ConnectionString = ConString
                conn.Open()
            End If
            ' Uses the same serial scheme as the temporary branch, but reads the detail table, so
            ' the two tables are numbered separately.
            SQL1 = "SELECT TOP (1) 利潤表流水號 FROM 訂單價格利潤明細表 ORDER BY 利潤表流水號 DESC"
            cmd.Connection = conn
            cmd.CommandText = SQL1
            dr = cmd.ExecuteReader
            If dr.Read Then
                明細序號 = CInt(Microsoft.VisualBasic.Right(dr.Item("利潤表流水號").ToString, 8))
            End If
            conn.Close()

            明細序號 = 明細序號 + 1

            If 明細序號 < 10 Then
                WW = "PR0000000" & 明細序號
            ElseIf 明細序號 > 9 And 明細序號 < 100 Then
                WW = "PR000000" & 明細序號
            ElseIf 明細序號 > 99 And 明細序號 < 1000 Then
                WW = "PR00000" & 明細序號
            ElseIf 明細序號 > 999 And 明細序號 < 10000 Then
                WW = "PR0000" & 明細序號
            ElseIf 明細序號 > 9999 And 明細序號 < 100000 Then
                WW = "PR000" & 明細序號
            ElseIf 明細序號 > 99999 And 明細序號 < 1000000 Then
                WW = "PR00" & 明細序號
            ElseIf 明細序號 > 999999 And 明細序號 < 10000000 Then
                WW = "PR0" & 明細序號
            ElseIf 明細序號 > 9999999 Then
                WW = "PR" & 明細序號
            End If

            If conn.State = ConnectionState.Closed Then
                conn.ConnectionString = ConString
                conn.Open()
            End If
            ' Numeric columns are inserted as the text '0' and remark or code columns as empty
            ' strings. The new row is therefore blank apart from its keys and the year, type and
            ' currency taken from the form.
            SQL1 = "INSERT INTO 訂單價格利潤明細表 (資料流水號, 訂單流水號, 客戶訂單號, 利潤表流水號, 年份, Quantity, Exchange, 審核, 類型, Price, 
                            Discount_price, Commercial_invoice, Overage_invoice, Selling_price, HTS_code, Remark1, Fty_price, Mold_cost, 
                            Collected_mold_cost, Amortization_qty, Profit, Commission, Remark2, Currency) VALUES (@資料流水號, @訂單流水號, @客戶訂單號, @利潤表流水號, @年份, N'0', N'0', N'0', @類型, N'0', N'0', N'0', N'0', N'0', N'', N'', N'0', N'0', N'0', N'0', N'0', N'0', N'', @Currency)"
            cmd.Connection = conn
            cmd.CommandText = SQL1
            cmd.Parameters.Clear()
            加入參數("@資料流水號", TextBox16.Text)
            加入參數("@訂單流水號", TextBox1.Text)
            加入參數("@客戶訂單號", TextBox12.Text)
            加入參數("@利潤表流水號", WW)
            加入參數("@年份", ComboBox1.Text)
            加入參數("@類型", ComboBox10.Text)
            加入參數("@Currency", ComboBox2.Text)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            conn.Close()

            ' In this mode the order lists are reloaded instead of the edit lists.
            Set_訂單清單1()
            Set_訂單清單2()
            Set_grid()
            Set_grid3()
            Set_自動彙總1()

        End If
    End Sub

    ''' <summary>
    ''' Deletes the rows whose 利潤表流水號 matches TextBox17 from the table that CheckBox1 selects, then
    ''' refreshes the same lists that Button10 refreshes for that mode.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click

        If CheckBox1.Checked = True Then
            If conn.State = ConnectionState.Closed Then
                conn.ConnectionString = ConString
                conn.Open()
            End If
            ' Because the match uses LIKE, % and _ typed into TextBox17 act as wildcards, so one
            ' entry can remove several rows.
            SQL1 = "DELETE FROM 訂單價格利潤表暫存檔 WHERE 利潤表流水號 LIKE @利潤表流水號"
            cmd.CommandText = SQL1
            cmd.Connection = conn
            cmd.Parameters.Clear()
            加入參數("@利潤表流水號", TextBox17.Text)
            cmd.ExecuteNonQuery()
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            conn.Close()
            Set_編輯清單1()
            Set_編輯清單2()
            Set_grid()
            Set_grid3()
            Set_自動彙總1()

        ElseIf CheckBox1.Checked = False Then

            If conn.State = ConnectionState.Closed Then
                conn.ConnectionString = ConString
                conn.Open()
            End If
            ' Uses the same LIKE match as the temporary branch, applied to the detail table.
            SQL1 = "DELETE FROM 訂單價格利潤明細表 WHERE 利潤表流水號 LIKE @利潤表流水號"
            cmd.CommandText = SQL1
            cmd.Connection = conn
            cmd.Parameters.Clear()
            加入參數("@利潤表流水號", TextBox17.Text)
            cmd.ExecuteNonQuery()
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            conn.Close()
            Set_訂單清單1()
            Set_訂單清單2()
            Set_grid()
            Set_grid3()
            Set_自動彙總1()

        End If
    End Sub

    ''' <summary>
    ''' Draws a 2-pixel blue line along the bottom of a row when the cell in column index 2 differs
    ''' from the same cell in the next row. This marks group boundaries, which are only contiguous
    ''' when the rows are ordered by that column.
    ''' </summary>
    Private Sub DataGridView1_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles 清單1_dgv.RowPostPaint

        Using pn As New Pen(Color.Blue, 2)

            ' The last row has no next row to compare with. Exit Sub inside Using still disposes
            ' the pen.
            If e.RowIndex = 清單1_dgv.Rows.Count - 1 Then Exit Sub

            If 清單1_dgv.Item(2, e.RowIndex).Value.ToString <> 清單1_dgv.Item(2, e.RowIndex + 1).Value.ToString Then
                ' The line starts after the row header, or at x = 0 when row headers are hidden.
                Dim rowheaderwidth As Integer = IIf(清單1_dgv.RowHeadersVisible, 清單1_dgv.RowHeadersWidth, 0)
                ' y is the last pixel row inside the row's bounds; for example, Top 40 and Height
                ' 22 give 61.
                Dim y As Integer = e.RowBounds.Top + e.RowBounds.Height - 1
                ' x2 ends at the right edge of the visible columns, shifted left by the horizontal
                ' scroll, so the line moves with the columns when the grid scrolls.
                Dim x2 As Integer = rowheaderwidth + 清單1_dgv.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) - 清單1_dgv.HorizontalScrollingOffset
                e.Graphics.DrawLine(pn, rowheaderwidth, y, x2, y)
            Else

            End If
        End Using


    End Sub

    ''' <summary>
    ''' Draws the same group separator in 清單2_dgv, comparing its column index 2 with the next row.
    ''' </summary>
    Private Sub DataGridView3_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles 清單2_dgv.RowPostPaint

        Using pn As New Pen(Color.Blue, 2)

            If e.RowIndex = 清單2_dgv.Rows.Count - 1 Then Exit Sub

            If 清單2_dgv.Item(2, e.RowIndex).Value.ToString <> 清單2_dgv.Item(2, e.RowIndex + 1).Value.ToString Then
                Dim rowheaderwidth As Integer = IIf(清單2_dgv.RowHeadersVisible, 清單2_dgv.RowHeadersWidth, 0)
                Dim y As Integer = e.RowBounds.Top + e.RowBounds.Height - 1
                Dim x2 As Integer = rowheaderwidth + 清單2_dgv.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) - 清單2_dgv.HorizontalScrollingOffset
                e.Graphics.DrawLine(pn, rowheaderwidth, y, x2, y)
            Else

            End If
        End Using

    End Sub

    ''' <summary>
    ''' Returns the form to its default state with no search: it empties PA, selects CheckBox2 mode,
    ''' stops Timer1, resets the button states, and reloads every list, grid and total.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        PA = ""
        CheckBox1.Checked = False
        CheckBox2.Checked = True
        TextBox1.Text = ""
        Timer1.Enabled = False
        Label47.Visible = False
        Button6.Enabled = False
        Button5.Enabled = True
        Button9.Enabled = True
        Button11.Enabled = False
        Button12.Enabled = False
        Button13.Enabled = False
        Set_訂單清單1()
        Set_訂單清單2()
        Set_grid()
        Set_grid3()
        Set_未建檔清單()
        Set_grid1()
        Set_自動彙總1()
    End Sub


    ''' <summary>
    ''' Exactly one of 檢視模式(0) to 檢視模式(2) is True and it picks the grid layout; the pressed button is
    ''' disabled so it shows the current view.
    ''' </summary>
    Private Sub Button34_Click(sender As Object, e As EventArgs) Handles Button34.Click
        ' Besides picking view 0, each of the three view buttons also clears 檢視模式(3).
        Button34.Enabled = False
        Button35.Enabled = True
        Button2.Enabled = True
        檢視模式(0) = True
        檢視模式(1) = False
        檢視模式(2) = False
        檢視模式(3) = False
        ' Only the two grid builders run after a view change; no list is reloaded.
        Set_grid()
        Set_grid3()
    End Sub

    ''' <summary>
    ''' Selects view 1, following the same pattern as Button34.
    ''' </summary>
    Private Sub Button35_Click(sender As Object, e As EventArgs) Handles Button35.Click
        Button34.Enabled = True
        Button35.Enabled = False
        Button2.Enabled = True
        檢視模式(0) = False
        檢視模式(1) = True
        檢視模式(2) = False
        檢視模式(3) = False
        Set_grid()
        Set_grid3()
    End Sub

    ''' <summary>
    ''' Selects view 2, following the same pattern as Button34.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Button34.Enabled = True
        Button35.Enabled = True
        Button2.Enabled = False
        檢視模式(0) = False
        檢視模式(1) = False
        檢視模式(2) = True
        檢視模式(3) = False
        Set_grid()
        Set_grid3()
    End Sub

    ''' <summary>
    ''' Stores the search text in PA, which becomes an empty string if the box is cancelled. It then
    ''' reloads only the list, grid and totals for the type in ComboBox10: 清單1 for LANDED BRANDED
    ''' and 清單2 for any other value.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        PA = InputBox("請輸入要查詢的資料")
        TextBox1.Text = ""
        If ComboBox10.Text = "LANDED BRANDED" Then
            Set_訂單清單1()
            Set_grid()
            Set_自動彙總1()
        Else
            Set_訂單清單2()
            Set_grid3()
            Set_自動彙總1()
        End If
    End Sub

    ''' <summary>
    ''' Handles Click rather than CheckedChanged and always turns this box on and the other off, so
    ''' the pair behaves like radio buttons; clicking a box that is already checked leaves it
    ''' checked.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.Click
        CheckBox1.Checked = True
        CheckBox2.Checked = False
    End Sub

    ''' <summary>
    ''' Mirrors the CheckBox1 handler, turning CheckBox2 on and CheckBox1 off.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.Click
        CheckBox1.Checked = False
        CheckBox2.Checked = True
    End Sub

    ''' <summary>
    ''' Reloads only the list built by Set_未建檔清單 and the grid that Set_grid1 builds.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Set_未建檔清單()
        Set_grid1()
    End Sub

    ''' <summary>
    ''' Saves each row of the grid for the current type into 訂單價格利潤明細表, skipping rows already saved.
    ''' Before each insert, it copies that row's price and sales amount into 訂單控制表. Nothing is
    ''' written unless both the year and the currency are chosen, because both go into every
    ''' inserted row.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        If ComboBox1.Text = "" Or ComboBox2.Text = "" Then
            MsgBox("年份或幣別沒有選擇")
        Else
            If ComboBox10.Text = "LANDED BRANDED" Then
                ' ComboBox10 picks the grid: 清單1_dgv for LANDED BRANDED and 清單2_dgv otherwise. For
                ' each row, 資料數 is set to the row count and 進度條 is called before that row's
                ' database work.
                For mm04 As Integer = 0 To 清單1_dgv.Rows.Count - 1
                    資料數 = 清單1_dgv.Rows.Count()
                    進度條()

                    If conn.State = ConnectionState.Closed Then
                        conn.ConnectionString = ConString
                        conn.Open()
                    End If
                    ' If a detail row already holds this 資料流水號, the grid row counts as saved, and
                    ' both the update and the insert are skipped for it.
                    SQL1 = "SELECT 利潤表流水號 FROM 訂單價格利潤明細表 WHERE (資料流水號 LIKE @資料流水號)"
                    cmd.Connection = conn
                    cmd.CommandText = SQL1
                    cmd.Parameters.Clear()
                    加入參數("@資料流水號", 清單1_dgv.Rows(mm04).Cells("資料流水號").Value)
                    dr = cmd.ExecuteReader
                    ' The parameters can be cleared here because the query was already sent when
                    ' ExecuteReader ran.
                    cmd.Parameters.Clear()
                    If dr.Read Then
                        ' Both branches close the connection first, which also ends the reader so
                        ' the next command can run.
                        conn.Close()
                    Else
                        conn.Close()
                        '*********************************************** 資料流水號(計算控制表資料數量)

                        If conn.State = ConnectionState.Closed Then
                            conn.ConnectionString = ConString
                            conn.Open()
                        End If
                        ' 單價 takes the grid's 單價 cell, while 總金額 takes its 銷售金額 cell.
                        SQL1 = "UPDATE 訂單控制表 SET  單價 = @單價, 總金額 = @總金額 " &
                                "WHERE (資料流水號 LIKE @資料流水號)"
                        cmd.Connection = conn
                        cmd.CommandText = SQL1
                        cmd.Parameters.Clear()
                        加入參數("@單價", 清單1_dgv.Rows(mm04).Cells("單價").Value)
                        加入參數("@總金額", 清單1_dgv.Rows(mm04).Cells("銷售金額").Value)
                        加入參數("@資料流水號", 清單1_dgv.Rows(mm04).Cells("資料流水號").Value)
                        cmd.ExecuteNonQuery()
                        cmd.Parameters.Clear()
                        conn.Close()


                        If conn.State = ConnectionState.Closed Then
                            conn.ConnectionString = ConString
                            conn.Open()
                        End If
                        ' The year, type and currency come from the combo boxes and are the same
                        ' for every row. All other values come from the row's cells, whose header
                        ' names contain spaces where the parameter names use underscores.
                        SQL1 = "INSERT INTO 訂單價格利潤明細表 (資料流水號, 訂單流水號, 客戶訂單號, 利潤表流水號, 年份, Quantity, Exchange, 審核, 類型, Price, 
                            Discount_price, Commercial_invoice, Overage_invoice, Selling_price, HTS_code, Remark1, Fty_price, Mold_cost, 
                            Collected_mold_cost, Amortization_qty, Profit, Commission, Remark2, Currency) VALUES (@資料流水號, @訂單流水號, @客戶訂單號, @利潤表流水號, @年份, @Quantity, @Exchange, @審核, @類型, @Price, @Discount_price, @Commercial_invoice, @Overage_invoice, @Selling_price, @HTS_code, @Remark1, @Fty_price, @Mold_cost, @Collected_mold_cost, @Amortization_qty, @Profit, @Commission, @Remark2, @Currency)"
                        cmd.Connection = conn
                        cmd.CommandText = SQL1
                        cmd.Parameters.Clear()
                        加入參數("@資料流水號", 清單1_dgv.Rows(mm04).Cells("資料流水號").Value)
                        加入參數("@訂單流水號", 清單1_dgv.Rows(mm04).Cells("訂單流水號").Value)
                        加入參數("@客戶訂單號", 清單1_dgv.Rows(mm04).Cells("客戶訂單號").Value)
                        加入參數("@利潤表流水號", 清單1_dgv.Rows(mm04).Cells("利潤表流水號").Value)
                        加入參數("@年份", ComboBox1.Text)
                        加入參數("@Quantity", 清單1_dgv.Rows(mm04).Cells("Quantity").Value)
                        加入參數("@Exchange", 清單1_dgv.Rows(mm04).Cells("Exchange").Value)
                        加入參數("@審核", 清單1_dgv.Rows(mm04).Cells("審核").Value)
                        加入參數("@類型", ComboBox10.Text)
                        加入參數("@Price", 清單1_dgv.Rows(mm04).Cells("Price").Value)
                        加入參數("@Discount_price", 清單1_dgv.Rows(mm04).Cells("Discount price").Value)
                        加入參數("@Commercial_invoice", 清單1_dgv.Rows(mm04).Cells("Commercial invoice").Value)
                        加入參數("@Overage_invoice", 清單1_dgv.Rows(mm04).Cells("Overage invoice").Value)
                        加入參數("@Selling_price", 清單1_dgv.Rows(mm04).Cells("Selling price").Value)
                        加入參數("@HTS_code", 清單1_dgv.Rows(mm04).Cells("HTS code").Value)
                        加入參數("@Remark1", 清單1_dgv.Rows(mm04).Cells("Remark1").Value)
                        加入參數("@Fty_price", 清單1_dgv.Rows(mm04).Cells("Fty price").Value)
                        加入參數("@Mold_cost", 清單1_dgv.Rows(mm04).Cells("Mold cost").Value)
                        加入參數("@Collected_mold_cost", 清單1_dgv.Rows(mm04).Cells("Collected mold cost").Value)
                        加入參數("@Amortization_qty", 清單1_dgv.Rows(mm04).Cells("Amortization qty").Value)
                        加入參數("@Profit", 清單1_dgv.Rows(mm04).Cells("Profit").Value)
                        加入參數("@Commission", 清單1_dgv.Rows(mm04).Cells("Commission").Value)
                        加入參數("@Remark2", 清單1_dgv.Rows(mm04).Cells("Remark2").Value)
                        加入參數("@Currency", ComboBox2.Text)
                        cmd.ExecuteNonQuery()
                        cmd.Parameters.Clear()
                        conn.Close()

                    End If
                Next
                ' ProgressBar1 and 最終數 are reset after the loop, so the next save starts its
                ' progress from zero.
                ProgressBar1.Value = 0
                最終數 = 0
            Else
                ' Runs the same existence check, update and insert for each row of 清單2_dgv.
                For mm04 As Integer = 0 To 清單2_dgv.Rows.Count - 1
                    資料數 = 清單2_dgv.Rows.Count()
                    進度條()

                    If conn.State = ConnectionState.Closed Then
                        conn.ConnectionString = ConString
                        conn.Open()
                    End If
                    ' Skips rows of 清單2_dgv whose 資料流水號 already exists in the detail table.
                    SQL1 = "SELECT 利潤表流水號 FROM 訂單價格利潤明細表 WHERE (資料流水號 LIKE @資料流水號)"
                    cmd.Connection = conn
                    cmd.CommandText = SQL1
                    cmd.Parameters.Clear()
                    加入參數("@資料流水號", 清單2_dgv.Rows(mm04).Cells("資料流水號").Value)
                    dr = cmd.ExecuteReader
                    cmd.Parameters.Clear()
                    If dr.Read Then
                        conn.Close()
                    Else
                        conn.Close()

                        If conn.State = ConnectionState.Closed Then
                            conn.ConnectionString = ConString
                            conn.Open()
                        End If
                        SQL1 = "UPDATE 訂單控制表 SET  單價 = @單價, 總金額 = @總金額 " &
                                    "WHERE (資料流水號 LIKE @資料流水號)"
                        cmd.Connection = conn
                        cmd.CommandText = SQL1
                        cmd.Parameters.Clear()
                        加入參數("@單價", 清單2_dgv.Rows(mm04).Cells("單價").Value)
                        加入參數("@總金額", 清單2_dgv.Rows(mm04).Cells("銷售金額").Value)
                        加入參數("@資料流水號", 清單2_dgv.Rows(mm04).Cells("資料流水號").Value)
                        cmd.ExecuteNonQuery()
                        cmd.Parameters.Clear()
                        conn.Close()

                        If conn.State = ConnectionState.Closed Then
                            conn.ConnectionString = ConString
                            conn.Open()
                        End If
                        ' Fills the insert from 清單2_dgv cells, plus the combo box year, type and
                        ' currency.
                        SQL1 = "INSERT INTO 訂單價格利潤明細表 (資料流水號, 訂單流水號, 客戶訂單號, 利潤表流水號, 年份, Quantity, Exchange, 審核, 類型, Price, 
                            Discount_price, Commercial_invoice, Overage_invoice, Selling_price, HTS_code, Remark1, Fty_price, Mold_cost, 
                            Collected_mold_cost, Amortization_qty, Profit, Commission, Remark2, Currency) VALUES (@資料流水號, @訂單流水號, @客戶訂單號, @利潤表流水號, @年份, @Quantity, @Exchange, @審核, @類型, @Price, @Discount_price, @Commercial_invoice, @Overage_invoice, @Selling_price, @HTS_code, @Remark1, @Fty_price, @Mold_cost, @Collected_mold_cost, @Amortization_qty, @Profit, @Commission, @Remark2, @Currency)"
                        cmd.Connection = conn
                        cmd.CommandText = SQL1
                        cmd.Parameters.Clear()
                        加入參數("@資料流水號", 清單2_dgv.Rows(mm04).Cells("資料流水號").Value)
                        加入參數("@訂單流水號", 清單2_dgv.Rows(mm04).Cells("訂單流水號").Value)
                        加入參數("@客戶訂單號", 清單2_dgv.Rows(mm04).Cells("客戶訂單號").Value)
                        加入參數("@利潤表流水號", 清單2_dgv.Rows(mm04).Cells("利潤表流水號").Value)
                        加入參數("@年份", ComboBox1.Text)
                        加入參數("@Quantity", 清單2_dgv.Rows(mm04).Cells("Quantity").Value)
                        加入參數("@Exchange", 清單2_dgv.Rows(mm04).Cells("Exchange").Value)
                        加入參數("@審核", 清單2_dgv.Rows(mm04).Cells("審核").Value)
                        加入參數("@類型", ComboBox10.Text)
                        加入參數("@Price", 清單2_dgv.Rows(mm04).Cells("Price").Value)
                        加入參數("@Discount_price", 清單2_dgv.Rows(mm04).Cells("Discount price").Value)
                        加入參數("@Commercial_invoice", 清單2_dgv.Rows(mm04).Cells("Commercial invoice").Value)
                        加入參數("@Overage_invoice", 清單2_dgv.Rows(mm04).Cells("Overage invoice").Value)
                        加入參數("@Selling_price", 清單2_dgv.Rows(mm04).Cells("Selling price").Value)
                        加入參數("@HTS_code", 清單2_dgv.Rows(mm04).Cells("HTS code").Value)
                        加入參數("@Remark1", 清單2_dgv.Rows(mm04).Cells("Remark1").Value)
                        加入參數("@Fty_price", 清單2_dgv.Rows(mm04).Cells("Fty price").Value)
                        加入參數("@Mold_cost", 清單2_dgv.Rows(mm04).Cells("Mold cost").Value)
                        加入參數("@Collected_mold_cost", 清單2_dgv.Rows(mm04).Cells("Collected mold cost").Value)
                        加入參數("@Amortization_qty", 清單2_dgv.Rows(mm04).Cells("Amortization qty").Value)
                        加入參數("@Profit", 清單2_dgv.Rows(mm04).Cells("Profit").Value)
                        加入參數("@Commission", 清單2_dgv.Rows(mm04).Cells("Commission").Value)
                        加入參數("@Remark2", 清單2_dgv.Rows(mm04).Cells("Remark2").Value)
                        加入參數("@Currency", ComboBox2.Text)
                        cmd.ExecuteNonQuery()
                        cmd.Parameters.Clear()
                        conn.Close()

                    End If
                Next
                ProgressBar1.Value = 0
                最終數 = 0
            End If

            ' Shown once after whichever loop ran. The form then returns to CheckBox2 mode and
            ' reloads everything, as Button1 does, and also calls Set_格式.
            MsgBox("存檔完成")
            CheckBox1.Checked = False
            CheckBox2.Checked = True
            Set_訂單清單1()
            Set_訂單清單2()
            Set_grid()
            Set_grid3()
            Set_未建檔清單()
            Set_grid1()
            Set_自動彙總1()
            Set_格式()
        End If

    End Sub

End Class

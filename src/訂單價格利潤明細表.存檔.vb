' Saves, deletes and bulk-edits the order price and profit rows shown in one of two grids, using
' 清單1_dgv when ComboBox10 reads "LANDED BRANDED" and 清單2_dgv otherwise. Saving walks the chosen
' grid row by row. For each row it writes the unit price and amount back to 訂單控制表 and the profit
' fields to 訂單價格利潤明細表, while 進度條 and TextBox18 report progress. Every database step reuses the
' form-wide conn, cmd and SQL1, so each step clears the parameters and reopens the connection
' before it runs. The quantity, exchange, year and currency handlers only change grid cells, and
' their values reach the database only when the save button runs.
Imports System.Data.SqlClient
Partial Public Class 訂單價格利潤明細表
    Inherits System.Windows.Forms.Form

    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar

    ''' <summary>
    ''' The per-row progress step on a 0 to 10000 scale, recomputed on each call to 進度條 from the row
    ''' count in 資料數.
    ''' </summary>
    Public 平均數 As Integer

    '//以下計算, 請放在要執行進度列的事件.

    Private Sub 進度條()
        平均數 = 10000 / 資料數
        最終數 += 平均數
        ' 進度條 is only called inside the save loops, so 資料數 is at least 1 there. The quotient is
        ' rounded to an Integer, so the sum can overshoot. For example, 6 rows give 10000 / 6 =
        ' 1666.67, which rounds to 1667, and six steps reach 10002, so the cap holds the total at
        ' 10000. With 3 rows each step is 3333, so the last row ends at 9999.
        If 最終數 > 10000 Then 最終數 = 10000
        ' 最終數 keeps growing across calls and is set back to 0 only after a save loop finishes.
        ProgressBar1.Value = 最終數
    End Sub

    ''' <summary>
    ''' Binds a named value on the shared cmd, so the caller must clear cmd.Parameters before the
    ''' first call for each statement. Concatenating with "" sends every value as a string, and SQL
    ''' Server converts it to the column's type. An empty cell (Nothing) becomes an empty string.
    ''' </summary>
    Private Sub 加入參數(ByVal 名稱 As String, ByVal 值 As Object)
        cmd.Parameters.AddWithValue(名稱, 值 & "")
    End Sub

    ''' <summary>
    ''' Saves every row of the active grid. Each row runs two UPDATE statements, one after the
    ''' other, each on a freshly opened connection with no transaction, so a failure partway leaves
    ''' the earlier rows already written.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ' Both a year and a currency are required, because the currency is bound from ComboBox2 on
        ' every row.
        If ComboBox1.Text = "" Or ComboBox2.Text = "" Then
            MsgBox("年份或幣別沒有選擇")
        Else
            ' The same test decides which grid the bulk-edit handlers below change, so the grid
            ' being saved matches the one that was edited.
            If ComboBox10.Text = "LANDED BRANDED" Then
                For i = 0 To 清單1_dgv.Rows.Count - 1

                    資料數 = 清單1_dgv.Rows.Count : 進度條()

                    ' The connection is closed first because a SqlConnection rejects a new
                    ' ConnectionString while it is open, and the check below then always reopens
                    ' it.
                    conn.Close()
                    If conn.State = ConnectionState.Closed Then
                        conn.ConnectionString = ConString
                        conn.Open()
                    End If
                    ' Writes the grid's 單價 and 銷售金額 back to the order-control row found by that
                    ' row's 資料流水號.
                    SQL1 = "UPDATE 訂單控制表 SET  " _
                    & "單價 = @UnitPrice" _
                    & ", 總金額 = @Amount " _
                    & "WHERE (資料流水號 LIKE @SerialNo)"
                    cmd.Connection = conn
                    cmd.CommandText = SQL1
                    ' cmd is shared. Without this, the parameters bound for the previous statement
                    ' or row would still be attached and would clash with the same names added
                    ' again.
                    cmd.Parameters.Clear()
                    加入參數("@UnitPrice", 清單1_dgv.Rows(i).Cells("單價").Value)
                    加入參數("@Amount", 清單1_dgv.Rows(i).Cells("銷售金額").Value)
                    加入參數("@SerialNo", 清單1_dgv.Rows(i).Cells("資料流水號").Value)
                    cmd.ExecuteNonQuery()
                    conn.Close()

                    If conn.State = ConnectionState.Closed Then
                        conn.ConnectionString = ConString
                        conn.Open()
                    End If
                    ' Updates the profit row found by 利潤表流水號 with the remaining grid columns. Grid
                    ' column names with spaces map to database columns with underscores.
                    SQL1 = "UPDATE 訂單價格利潤明細表 SET  " _
                           & "年份 = @Year" _
                           & ", Quantity = @Quantity" _
                           & ", Exchange = @Exchange" _
                           & ", 審核 = @Approved" _
                           & ", Price = @Price" _
                           & ", Discount_price = @DiscountPrice" _
                           & ", Commercial_invoice = @CommercialInvoice" _
                           & ", Overage_invoice = @OverageInvoice" _
                           & ", Selling_price = @SellingPrice" _
                           & ", HTS_code = @HtsCode" _
                           & ", Remark1 = @Remark1" _
                           & ", Fty_price = @FtyPrice" _
                           & ", Mold_cost = @MoldCost" _
                           & ", Collected_mold_cost = @CollectedMoldCost" _
                           & ", Amortization_qty = @AmortizationQty" _
                           & " , Profit = @Profit" _
                           & ", Commission = @Commission" _
                           & ", Remark2 = @Remark2" _
                           & ", Currency = @Currency" _
                      & "
                        WHERE (利潤表流水號 LIKE @ProfitSerialNo)"

                    cmd.Connection = conn
                    cmd.CommandText = SQL1
                    cmd.Parameters.Clear()
                    加入參數("@Year", 清單1_dgv.Rows(i).Cells("年份").Value)
                    加入參數("@Quantity", 清單1_dgv.Rows(i).Cells("Quantity").Value)
                    加入參數("@Exchange", 清單1_dgv.Rows(i).Cells("Exchange").Value)
                    加入參數("@Approved", 清單1_dgv.Rows(i).Cells("審核").Value)
                    加入參數("@Price", 清單1_dgv.Rows(i).Cells("Price").Value)
                    加入參數("@DiscountPrice", 清單1_dgv.Rows(i).Cells("Discount price").Value)
                    加入參數("@CommercialInvoice", 清單1_dgv.Rows(i).Cells("Commercial invoice").Value)
                    加入參數("@OverageInvoice", 清單1_dgv.Rows(i).Cells("Overage invoice").Value)
                    加入參數("@SellingPrice", 清單1_dgv.Rows(i).Cells("Selling price").Value)
                    加入參數("@HtsCode", 清單1_dgv.Rows(i).Cells("HTS code").Value)
                    加入參數("@Remark1", 清單1_dgv.Rows(i).Cells("Remark1").Value)
                    加入參數("@FtyPrice", 清單1_dgv.Rows(i).Cells("Fty price").Value)
                    加入參數("@MoldCost", 清單1_dgv.Rows(i).Cells("Mold cost").Value)
                    加入參數("@CollectedMoldCost", 清單1_dgv.Rows(i).Cells("Collected mold cost").Value)
                    加入參數("@AmortizationQty", 清單1_dgv.Rows(i).Cells("Amortization qty").Value)
                    加入參數("@Profit", 清單1_dgv.Rows(i).Cells("Profit").Value)
                    加入參數("@Commission", 清單1_dgv.Rows(i).Cells("Commission").Value)
                    加入參數("@Remark2", 清單1_dgv.Rows(i).Cells("Remark2").Value)
                    加入參數("@Currency", ComboBox2.Text)
                    加入參數("@ProfitSerialNo", 清單1_dgv.Rows(i).Cells("利潤表流水號").Value)
                    ' Currency comes from ComboBox2.Text rather than the row's Currency cell, so
                    ' every saved row gets the currency selected at save time.
                    cmd.ExecuteNonQuery()
                    conn.Close()

                    ' This shows the share of rows saved, reaching 100.0% on the last row.
                    ' For example, with 5 rows, i = 2 gives 3 / 5 * 100 = 60.0%.
                    TextBox18.Text = Format(Val((((i + 1) / 清單1_dgv.Rows.Count) * 100)), "#,##0.0") & "%"

                Next i
                ' Resets the bar and the running total so the next save starts from zero instead
                ' of from the capped value.
                ProgressBar1.Value = 0 : 最終數 = 0
            Else
                ' Runs the same two updates per row as the branch above, but reads from 清單2_dgv.
                For j = 0 To 清單2_dgv.Rows.Count - 1
                    資料數 = 清單2_dgv.Rows.Count : 進度條()

                    conn.Close()
                    If conn.State = ConnectionState.Closed Then
                        conn.ConnectionString = ConString
                        conn.Open()
                    End If
                    SQL1 = "UPDATE 訂單控制表 SET  " _
                   & "單價 = @UnitPrice" _
                   & ", 總金額 = @Amount " _
                   & "WHERE (資料流水號 LIKE @SerialNo)"
                    cmd.Connection = conn
                    cmd.CommandText = SQL1
                    cmd.Parameters.Clear()
                    加入參數("@UnitPrice", 清單2_dgv.Rows(j).Cells("單價").Value)
                    加入參數("@Amount", 清單2_dgv.Rows(j).Cells("銷售金額").Value)
                    加入參數("@SerialNo", 清單2_dgv.Rows(j).Cells("資料流水號").Value)
                    cmd.ExecuteNonQuery()
                    conn.Close()

                    If conn.State = ConnectionState.Closed Then
                        conn.ConnectionString = ConString
                        conn.Open()
                    End If
                    SQL1 = "UPDATE 訂單價格利潤明細表 SET  " _
                           & "年份 = @Year" _
                           & ", Quantity = @Quantity" _
                           & ", Exchange = @Exchange" _
                           & ", 審核 = @Approved" _
                           & ", Price = @Price" _
                           & ", Discount_price = @DiscountPrice" _
                           & ", Commercial_invoice = @CommercialInvoice" _
                           & ", Overage_invoice = @OverageInvoice" _
                           & ", Selling_price = @SellingPrice" _
                           & ", HTS_code = @HtsCode" _
                           & ", Remark1 = @Remark1" _
                           & ", Fty_price = @FtyPrice" _
                           & ", Mold_cost = @MoldCost" _
                           & ", Collected_mold_cost = @CollectedMoldCost" _
                           & ", Amortization_qty = @AmortizationQty" _
                           & " , Profit = @Profit" _
                           & ", Commission = @Commission" _
                           & ", Remark2 = @Remark2" _
                           & ", Currency = @Currency" _
                          & "
                        WHERE (利潤表流水號 LIKE @ProfitSerialNo)"

                    cmd.Connection = conn
                    cmd.CommandText = SQL1
                    cmd.Parameters.Clear()
                    加入參數("@Year", 清單2_dgv.Rows(j).Cells("年份").Value)
                    加入參數("@Quantity", 清單2_dgv.Rows(j).Cells("Quantity").Value)
                    加入參數("@Exchange", 清單2_dgv.Rows(j).Cells("Exchange").Value)
                    加入參數("@Approved", 清單2_dgv.Rows(j).Cells("審核").Value)
                    加入參數("@Price", 清單2_dgv.Rows(j).Cells("Price").Value)
                    加入參數("@DiscountPrice", 清單2_dgv.Rows(j).Cells("Discount price").Value)
                    加入參數("@CommercialInvoice", 清單2_dgv.Rows(j).Cells("Commercial invoice").Value)
                    加入參數("@OverageInvoice", 清單2_dgv.Rows(j).Cells("Overage invoice").Value)
                    加入參數("@SellingPrice", 清單2_dgv.Rows(j).Cells("Selling price").Value)
                    加入參數("@HtsCode", 清單2_dgv.Rows(j).Cells("HTS code").Value)
                    加入參數("@Remark1", 清單2_dgv.Rows(j).Cells("Remark1").Value)
                    加入參數("@FtyPrice", 清單2_dgv.Rows(j).Cells("Fty price").Value)
                    加入參數("@MoldCost", 清單2_dgv.Rows(j).Cells("Mold cost").Value)
                    加入參數("@CollectedMoldCost", 清單2_dgv.Rows(j).Cells("Collected mold cost").Value)
                    加入參數("@AmortizationQty", 清單2_dgv.Rows(j).Cells("Amortization qty").Value)
                    加入參數("@Profit", 清單2_dgv.Rows(j).Cells("Profit").Value)
                    加入參數("@Commission", 清單2_dgv.Rows(j).Cells("Commission").Value)
                    加入參數("@Remark2", 清單2_dgv.Rows(j).Cells("Remark2").Value)
                    加入參數("@Currency", ComboBox2.Text)
                    加入參數("@ProfitSerialNo", 清單2_dgv.Rows(j).Cells("利潤表流水號").Value)
                    cmd.ExecuteNonQuery()
                    conn.Close()

                    ' Shows the percentage of 清單2_dgv rows saved, the same way as for the first
                    ' grid.
                    TextBox18.Text = Format(Val((((j + 1) / 清單2_dgv.Rows.Count) * 100)), "#,##0.0") & "%"


                Next j
                ProgressBar1.Value = 0 : 最終數 = 0
            End If
            MsgBox("修改完成")

            ' After a save, the check boxes are set to this state before the lists and grids are
            ' reloaded by the Set_ routines below, in this order.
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

    ''' <summary>
    ''' Deletes the profit rows for the order number in TextBox1 after confirmation. First it zeroes
    ''' 單價 and 總金額 in 訂單控制表 for that order, so the control table no longer carries the removed
    ''' prices.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If TextBox1.Text = "" Then
            MsgBox("請選擇要刪除的資料")
        Else
            Dim X As MsgBoxResult = MsgBox("確定要刪除該筆資料?", vbOKCancel)

            ' On Cancel nothing is changed, but the reload below still runs.
            If X = vbOK Then

                ' Unlike the save loop, this does not close the connection first, so it opens only
                ' if the connection is already closed.
                If conn.State = ConnectionState.Closed Then
                    conn.ConnectionString = ConString
                    conn.Open()
                End If
                ' Matches 訂單流水號 with LIKE, while the delete below matches it with "=".
                SQL1 = "UPDATE 訂單控制表 SET  " _
                       & "單價 = '0.00', 總金額 = '0.00' WHERE (訂單流水號 LIKE @OrderNo)"
                cmd.Connection = conn
                cmd.CommandText = SQL1
                cmd.Parameters.Clear()
                加入參數("@OrderNo", TextBox1.Text)
                cmd.ExecuteNonQuery()
                conn.Close()

                If conn.State = ConnectionState.Closed Then
                    conn.ConnectionString = ConString
                    conn.Open()
                End If
                ' This runs as a separate command after the zeroing. If it fails, the control
                ' table is left zeroed while the profit rows remain.
                SQL1 = "DELETE FROM 訂單價格利潤明細表 " _
                    & "WHERE (訂單流水號 = @OrderNo)"
                cmd.CommandText = SQL1
                cmd.Connection = conn
                cmd.Parameters.Clear()
                加入參數("@OrderNo", TextBox1.Text)
                cmd.ExecuteNonQuery()

                cmd.ExecuteNonQuery()
                conn.Close()

                MsgBox("刪除完成")
            End If
        End If
        ' The grids and lists are reloaded on every path through this handler, including an empty
        ' TextBox1 and a cancelled prompt.
        Set_訂單清單1()
        Set_訂單清單2()
        Set_grid()
        Set_grid3()
        Set_未建檔清單()
        Set_grid1()
        Set_自動彙總1()
        Set_格式()
    End Sub

    ''' <summary>
    ''' Sets Quantity to 0 on every row of the active grid. Only the cells change until the save
    ''' button writes them.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        If ComboBox10.Text = "LANDED BRANDED" Then
            For i = 0 To 清單1_dgv.Rows.Count - 1
                清單1_dgv.Rows(i).Cells("Quantity").Value = 0
            Next
        Else
            For i = 0 To 清單2_dgv.Rows.Count - 1
                清單2_dgv.Rows(i).Cells("Quantity").Value = 0
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies each row's 訂單數量 into its Quantity cell, restoring the full ordered amount before a
    ''' save.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        If ComboBox10.Text = "LANDED BRANDED" Then
            For i = 0 To 清單1_dgv.Rows.Count - 1
                清單1_dgv.Rows(i).Cells("Quantity").Value = 清單1_dgv.Rows(i).Cells("訂單數量").Value
            Next
        Else
            For i = 0 To 清單2_dgv.Rows.Count - 1
                清單2_dgv.Rows(i).Cells("Quantity").Value = 清單2_dgv.Rows(i).Cells("訂單數量").Value
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sets Exchange to 1 on every row of the active grid.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        If ComboBox10.Text = "LANDED BRANDED" Then
            For i = 0 To 清單1_dgv.Rows.Count - 1
                清單1_dgv.Rows(i).Cells("Exchange").Value = 1
            Next
        Else
            For i = 0 To 清單2_dgv.Rows.Count - 1
                清單2_dgv.Rows(i).Cells("Exchange").Value = 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen currency into each row's Currency cell for display. The save itself binds
    ''' ComboBox2.Text directly, so these cells are not what gets stored.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        If ComboBox10.Text = "LANDED BRANDED" Then
            For i = 0 To 清單1_dgv.Rows.Count - 1
                清單1_dgv.Rows(i).Cells("Currency").Value = ComboBox2.Text
            Next
        Else
            For i = 0 To 清單2_dgv.Rows.Count - 1
                清單2_dgv.Rows(i).Cells("Currency").Value = ComboBox2.Text
            Next
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox10.Text = "LANDED BRANDED" Then
            For i = 0 To 清單1_dgv.Rows.Count - 1
                清單1_dgv.Rows(i).Cells("年份").Value = ComboBox1.Text
            Next
        Else
            For i = 0 To 清單2_dgv.Rows.Count - 1
                清單2_dgv.Rows(i).Cells("年份").Value = ComboBox1.Text
            Next
        End If
    End Sub
End Class

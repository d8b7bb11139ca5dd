' Sets up the 清單1_dgv grid by column position: it locks most columns against editing, sets their
' widths, gives numeric columns thousands-separated formats and centered alignment, and colors
' them. It then shows one of three column groups chosen by the flags in 檢視模式. It switches the grid
' to edit-on-enter mode and fills each row's 年份 cell from its 交期開始 cell. Every setting assumes the
' grid already holds at least 42 columns in a fixed order, plus columns named 年份 and 交期開始, so
' Set_grid must run after the data is bound. Rows added afterwards get no 年份 value.
Partial Public Class 訂單價格利潤明細表
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set_grid configures this grid. Because the field is declared WithEvents, a handler in this
    ''' class that uses Handles 清單1_dgv.SomeEvent is attached when the field is assigned, and
    ''' detached when the field is set to another grid or to Nothing. Set_grid reaches columns only
    ''' by index and by the names 年份 and 交期開始, so the grid's column order is part of what this code
    ''' relies on.
    ''' </summary>
    Friend WithEvents 清單1_dgv As DataGridView

    ''' <summary>
    ''' Every column given a blue or red font is also made read-only. Every MistyRose column is left
    ''' editable, so the pink background marks cells a user may type into; columns 15, 23 to 25, 32
    ''' and 41 are editable as well. Column 31 is given width 80 and then 100, so 100 is what shows.
    ''' A format string applies only when the cell holds a number: 1234.5 shows as 1,234.5000 in
    ''' column 18 and as 1,234.50 in column 19, while text appears unchanged. With EditOnEnter,
    ''' focusing an editable cell opens its editor at once. An index past the last column throws
    ''' ArgumentOutOfRangeException and stops the remaining setup.
    ''' </summary>
    Private Sub Set_grid()
        清單1_dgv.Columns(0).ReadOnly = True
        清單1_dgv.Columns(1).ReadOnly = True
        清單1_dgv.Columns(2).ReadOnly = True
        清單1_dgv.Columns(3).ReadOnly = True
        清單1_dgv.Columns(4).ReadOnly = True
        清單1_dgv.Columns(5).ReadOnly = True
        清單1_dgv.Columns(6).ReadOnly = True
        清單1_dgv.Columns(7).ReadOnly = True
        清單1_dgv.Columns(8).ReadOnly = True
        清單1_dgv.Columns(9).ReadOnly = True
        清單1_dgv.Columns(10).ReadOnly = True

        清單1_dgv.Columns(12).ReadOnly = True
        清單1_dgv.Columns(13).ReadOnly = True
        清單1_dgv.Columns(14).ReadOnly = True


        清單1_dgv.Columns(20).ReadOnly = True
        清單1_dgv.Columns(22).ReadOnly = True
        清單1_dgv.Columns(28).ReadOnly = True
        清單1_dgv.Columns(30).ReadOnly = True
        清單1_dgv.Columns(31).ReadOnly = True
        清單1_dgv.Columns(33).ReadOnly = True
        清單1_dgv.Columns(34).ReadOnly = True
        清單1_dgv.Columns(35).ReadOnly = True
        清單1_dgv.Columns(36).ReadOnly = True
        清單1_dgv.Columns(37).ReadOnly = True
        清單1_dgv.Columns(38).ReadOnly = True
        清單1_dgv.Columns(39).ReadOnly = True
        清單1_dgv.Columns(40).ReadOnly = True

        清單1_dgv.Columns(0).Width = 90   '出貨批號
        清單1_dgv.Columns(1).Width = 100   '客戶單號
        清單1_dgv.Columns(2).Width = 115   '訂單單號
        清單1_dgv.Columns(3).Width = 80   'ITEM號
        清單1_dgv.Columns(4).Width = 90   '訂單產品貨號
        清單1_dgv.Columns(5).Width = 90   '銷售國家
        清單1_dgv.Columns(6).Width = 100  '客戶編號
        清單1_dgv.Columns(7).Width = 50   '幣別
        清單1_dgv.Columns(8).Width = 60   '訂單數量
        清單1_dgv.Columns(9).Width = 70   '外幣訂單單價
        清單1_dgv.Columns(10).Width = 70   '台幣訂單單價
        清單1_dgv.Columns(11).Width = 60   '包装量
        清單1_dgv.Columns(12).Width = 80   '產品報價幣別
        清單1_dgv.Columns(13).Width = 100   '產品報價單號
        清單1_dgv.Columns(14).Width = 80   '客人代號
        清單1_dgv.Columns(15).Visible = False   '報價單版本
        清單1_dgv.Columns(16).Width = 60   '已知數量
        清單1_dgv.Columns(17).Width = 60   '體積
        清單1_dgv.Columns(18).Width = 65   '售價(未稅)
        清單1_dgv.Columns(19).Width = 60   '匯率
        清單1_dgv.Columns(20).Width = 70   '售價(未稅)TWD
        清單1_dgv.Columns(21).Width = 80   '報價模式
        清單1_dgv.Columns(22).Width = 70   '成本
        清單1_dgv.Columns(23).Visible = False   '倉庫
        清單1_dgv.Columns(24).Visible = False   '採購幣別
        清單1_dgv.Columns(25).Width = 168   '採購單號
        清單1_dgv.Columns(26).Width = 60   '外幣採購單價
        清單1_dgv.Columns(27).Width = 60   '台幣採購單價
        清單1_dgv.Columns(28).Width = 80   '採購單號數量
        清單1_dgv.Columns(29).Width = 100   '已採數量
        清單1_dgv.Columns(30).Width = 80   '物流成本
        清單1_dgv.Columns(31).Width = 80   '台幣採購單價合計
        清單1_dgv.Columns(31).Width = 100   '台幣實際進貨單價
        清單1_dgv.Columns(32).Width = 263   '收貨單號
        清單1_dgv.Columns(39).Width = 70   '外幣採購發票
        清單1_dgv.Columns(40).Width = 85   '採購發票金額TWD
        清單1_dgv.Columns(41).Width = 57  '是否隱藏

        清單1_dgv.Columns(8).DefaultCellStyle.Format = "#,##0"
        清單1_dgv.Columns(11).DefaultCellStyle.Format = "#,##0.00"
        清單1_dgv.Columns(12).DefaultCellStyle.Format = "#,##0.00"
        清單1_dgv.Columns(16).DefaultCellStyle.Format = "#,##0"
        清單1_dgv.Columns(18).DefaultCellStyle.Format = "#,##0.0000"
        清單1_dgv.Columns(19).DefaultCellStyle.Format = "#,##0.00"
        清單1_dgv.Columns(20).DefaultCellStyle.Format = "#,##0.00"
        清單1_dgv.Columns(21).DefaultCellStyle.Format = "#,##0.00"
        清單1_dgv.Columns(22).DefaultCellStyle.Format = "#,##0.00"
        清單1_dgv.Columns(26).DefaultCellStyle.Format = "#,##0.00"
        清單1_dgv.Columns(27).DefaultCellStyle.Format = "#,##0.00"
        清單1_dgv.Columns(28).DefaultCellStyle.Format = "#,##0.00"
        清單1_dgv.Columns(29).DefaultCellStyle.Format = "#,##0"
        清單1_dgv.Columns(30).DefaultCellStyle.Format = "#,##0.00"
        清單1_dgv.Columns(31).DefaultCellStyle.Format = "#,##0.00"
        清單1_dgv.Columns(33).DefaultCellStyle.Format = "#,##0.00"
        清單1_dgv.Columns(34).DefaultCellStyle.Format = "#,##0.00"
        清單1_dgv.Columns(35).DefaultCellStyle.Format = "#,##0.00"
        清單1_dgv.Columns(36).DefaultCellStyle.Format = "#,##0.00"
        清單1_dgv.Columns(37).DefaultCellStyle.Format = "#,##0.00"
        清單1_dgv.Columns(38).DefaultCellStyle.Format = "#,##0.00"

        清單1_dgv.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(11).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(16).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(17).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(18).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(19).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(20).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(21).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(22).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(26).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(26).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(27).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(27).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(28).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(28).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(29).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(29).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(30).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(30).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(31).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(31).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(33).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(33).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(34).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(34).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(35).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(35).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(36).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(36).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(37).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(37).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(38).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(38).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(39).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(39).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(40).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(40).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(41).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單1_dgv.Columns(41).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter


        清單1_dgv.Columns(11).DefaultCellStyle.BackColor = Color.MistyRose '訂單數量
        清單1_dgv.Columns(16).DefaultCellStyle.BackColor = Color.MistyRose ' 已知數量
        清單1_dgv.Columns(17).DefaultCellStyle.BackColor = Color.MistyRose '體積
        清單1_dgv.Columns(18).DefaultCellStyle.BackColor = Color.MistyRose '售價(未稅)
        清單1_dgv.Columns(19).DefaultCellStyle.BackColor = Color.MistyRose '匯率
        清單1_dgv.Columns(21).DefaultCellStyle.BackColor = Color.MistyRose ' 報價模式
        清單1_dgv.Columns(26).DefaultCellStyle.BackColor = Color.MistyRose '外幣採購單價
        清單1_dgv.Columns(27).DefaultCellStyle.BackColor = Color.MistyRose '台幣採購單價
        清單1_dgv.Columns(29).DefaultCellStyle.BackColor = Color.MistyRose '已採數量

        '字體 顏色
        清單1_dgv.Columns(0).DefaultCellStyle.ForeColor = Color.Blue '採購單號
        清單1_dgv.Columns(1).DefaultCellStyle.ForeColor = Color.Blue '客戶單號
        清單1_dgv.Columns(2).DefaultCellStyle.ForeColor = Color.Blue '訂單單號
        清單1_dgv.Columns(3).DefaultCellStyle.ForeColor = Color.Blue 'ITEM號
        清單1_dgv.Columns(4).DefaultCellStyle.ForeColor = Color.Blue '訂單產品貨號
        清單1_dgv.Columns(5).DefaultCellStyle.ForeColor = Color.Blue '銷售國家
        清單1_dgv.Columns(6).DefaultCellStyle.ForeColor = Color.Blue '客戶編號
        清單1_dgv.Columns(7).DefaultCellStyle.ForeColor = Color.Blue '幣別
        清單1_dgv.Columns(8).DefaultCellStyle.ForeColor = Color.Blue '訂單數量
        清單1_dgv.Columns(9).DefaultCellStyle.ForeColor = Color.Blue '外幣訂單單價
        清單1_dgv.Columns(10).DefaultCellStyle.ForeColor = Color.Blue '台幣訂單單價

        清單1_dgv.Columns(12).DefaultCellStyle.ForeColor = Color.Red '產品報價幣別
        清單1_dgv.Columns(20).DefaultCellStyle.ForeColor = Color.Red '售價(未稅)TWD
        清單1_dgv.Columns(22).DefaultCellStyle.ForeColor = Color.Red '成本
        清單1_dgv.Columns(28).DefaultCellStyle.ForeColor = Color.Red '採購單號數量
        清單1_dgv.Columns(30).DefaultCellStyle.ForeColor = Color.Red '物流成本
        清單1_dgv.Columns(31).DefaultCellStyle.ForeColor = Color.Red '台幣實際進貨單價
        清單1_dgv.Columns(33).DefaultCellStyle.ForeColor = Color.Red '外幣採購發票 
        清單1_dgv.Columns(36).DefaultCellStyle.ForeColor = Color.Red '實採
        清單1_dgv.Columns(34).DefaultCellStyle.ForeColor = Color.Red '未發票
        清單1_dgv.Columns(37).DefaultCellStyle.ForeColor = Color.Red '已付
        清單1_dgv.Columns(35).DefaultCellStyle.ForeColor = Color.Red '未付
        清單1_dgv.Columns(38).DefaultCellStyle.ForeColor = Color.Red '採購發票金額

        ' A view applies only when exactly one of 檢視模式(0), 檢視模式(1) and 檢視模式(2) is True and 檢視模式(3) is
        ' False. Any other mix skips all three branches and leaves column visibility as it was.
        ' 檢視模式(0) shows the quotation columns 13, 14, 16 to 22 and 25, and hides 26 to 41. 檢視模式(1)
        ' shows the purchasing columns 26 to 32 and 39, and hides the quotation set and the rest
        ' of 33 to 41. 檢視模式(2) shows 33 to 41 and hides the quotation and purchasing sets. Each
        ' branch sets every column it touches, so calling this again for another view leaves no
        ' column from the earlier view showing. Columns 0 to 12 are never toggled, and 15, 23 and
        ' 24 stay hidden in every view.
        If 檢視模式(0) = True And 檢視模式(1) = False And 檢視模式(2) = False And 檢視模式(3) = False Then
            清單1_dgv.Columns(17).Visible = True
            清單1_dgv.Columns(18).Visible = True
            清單1_dgv.Columns(19).Visible = True
            清單1_dgv.Columns(20).Visible = True
            清單1_dgv.Columns(21).Visible = True
            清單1_dgv.Columns(22).Visible = True
            清單1_dgv.Columns(25).Visible = True
            清單1_dgv.Columns(13).Visible = True
            清單1_dgv.Columns(14).Visible = True
            清單1_dgv.Columns(16).Visible = True

            清單1_dgv.Columns(26).Visible = False
            清單1_dgv.Columns(27).Visible = False
            清單1_dgv.Columns(28).Visible = False
            清單1_dgv.Columns(29).Visible = False
            清單1_dgv.Columns(30).Visible = False
            清單1_dgv.Columns(31).Visible = False
            清單1_dgv.Columns(32).Visible = False
            清單1_dgv.Columns(33).Visible = False
            清單1_dgv.Columns(34).Visible = False
            清單1_dgv.Columns(35).Visible = False
            清單1_dgv.Columns(36).Visible = False
            清單1_dgv.Columns(37).Visible = False
            清單1_dgv.Columns(38).Visible = False
            清單1_dgv.Columns(39).Visible = False
            清單1_dgv.Columns(40).Visible = False
            清單1_dgv.Columns(41).Visible = False

        ElseIf 檢視模式(0) = False And 檢視模式(1) = True And 檢視模式(2) = False And 檢視模式(3) = False Then
            清單1_dgv.Columns(17).Visible = False
            清單1_dgv.Columns(18).Visible = False
            清單1_dgv.Columns(19).Visible = False
            清單1_dgv.Columns(20).Visible = False
            清單1_dgv.Columns(21).Visible = False
            清單1_dgv.Columns(22).Visible = False
            清單1_dgv.Columns(25).Visible = False
            清單1_dgv.Columns(13).Visible = False
            清單1_dgv.Columns(14).Visible = False
            清單1_dgv.Columns(16).Visible = False

            清單1_dgv.Columns(26).Visible = True
            清單1_dgv.Columns(27).Visible = True
            清單1_dgv.Columns(28).Visible = True
            清單1_dgv.Columns(29).Visible = True
            清單1_dgv.Columns(30).Visible = True
            清單1_dgv.Columns(31).Visible = True
            清單1_dgv.Columns(32).Visible = True
            清單1_dgv.Columns(39).Visible = True
            清單1_dgv.Columns(34).Visible = False
            清單1_dgv.Columns(35).Visible = False
            清單1_dgv.Columns(36).Visible = False
            清單1_dgv.Columns(37).Visible = False
            清單1_dgv.Columns(38).Visible = False
            清單1_dgv.Columns(33).Visible = False
            清單1_dgv.Columns(40).Visible = False
            清單1_dgv.Columns(41).Visible = False

        ElseIf 檢視模式(0) = False And 檢視模式(1) = False And 檢視模式(2) = True And 檢視模式(3) = False Then
            清單1_dgv.Columns(17).Visible = False
            清單1_dgv.Columns(18).Visible = False
            清單1_dgv.Columns(19).Visible = False
            清單1_dgv.Columns(20).Visible = False
            清單1_dgv.Columns(21).Visible = False
            清單1_dgv.Columns(22).Visible = False
            清單1_dgv.Columns(25).Visible = False
            清單1_dgv.Columns(13).Visible = False
            清單1_dgv.Columns(14).Visible = False
            清單1_dgv.Columns(16).Visible = False

            清單1_dgv.Columns(26).Visible = False
            清單1_dgv.Columns(27).Visible = False
            清單1_dgv.Columns(28).Visible = False
            清單1_dgv.Columns(29).Visible = False
            清單1_dgv.Columns(30).Visible = False
            清單1_dgv.Columns(31).Visible = False
            清單1_dgv.Columns(32).Visible = False
            清單1_dgv.Columns(33).Visible = True
            清單1_dgv.Columns(34).Visible = True
            清單1_dgv.Columns(35).Visible = True
            清單1_dgv.Columns(36).Visible = True
            清單1_dgv.Columns(37).Visible = True
            清單1_dgv.Columns(38).Visible = True
            清單1_dgv.Columns(39).Visible = True
            清單1_dgv.Columns(40).Visible = True
            清單1_dgv.Columns(41).Visible = True
        End If

        清單1_dgv.EditMode = DataGridViewEditMode.EditOnEnter


        ' Copies the first four characters of each row's 交期開始 text into its 年份 cell. Left returns
        ' the whole string when it has fewer than four characters, and a DBNull value gives an
        ' empty string. A cell whose Value is Nothing makes .ToString throw
        ' NullReferenceException. Every row counted by Rows.Count therefore needs a value there,
        ' including the new-row placeholder if the grid shows one. If 交期開始 holds a DateTime, its
        ' text follows the current culture, so the four characters are the year only where the
        ' culture writes the year first.
        For A = 0 To 清單1_dgv.Rows.Count - 1
            清單1_dgv.Item("年份", A).Value = Microsoft.VisualBasic.Left(清單1_dgv.Item("交期開始", A).Value.ToString, 4)
        Next
    End Sub
End Class

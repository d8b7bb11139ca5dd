' Exports the form's two order grids and its summary text boxes into a new Excel workbook through
' COM automation. The button handler will not run until a search has stored the print query. It
' then fills three sheets in turn: FIRST COST from 清單2_dgv, LANDED BRANDED from 清單1_dgv, and a
' summary sheet from text boxes. The shared xlApp, xlBook and xlSheet references carry the Excel
' objects between steps, and xlSheet is reassigned to each sheet that 新增工作表 creates before it is
' passed to the formatting routines. Each data row gets raw grid values plus per-row formulas, so
' the money columns are calculated by Excel rather than by this code.
Imports Microsoft.Office.Interop

Partial Public Class 訂單價格利潤明細表
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the workbook one sheet at a time. Each new worksheet is inserted before the active
    ''' one, so the sheet just added is Sheets(1), and the finished tab order is 彙總, LANDED BRANDED,
    ''' FIRST COST, followed by the sheets the new workbook started with.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        '列印按鈕 將清單1及清單2 的檔案依樣式列印出
        '確認已搜尋過資料
        If 全域變數.列印用SQL = "" Then
            MsgBox("請先搜尋資料後再行列印")
            Exit Sub
        End If
        ' Late-bound creation starts a new Excel instance. It is made visible and maximized so the
        ' user watches the cells fill, and it is not saved or closed here.
        xlApp = CreateObject("Excel.Application")
        '新增活頁簿
        xlBook = xlApp.Workbooks.Add()
        xlApp.DisplayAlerts = True
        xlApp.Visible = True
        xlApp.Application.WindowState = Excel.XlWindowState.xlMaximized
        ' The new sheet is inserted ahead of the active sheet and becomes index 1, so renaming
        ' Sheets(1) names the same sheet held in xlSheet.
        xlSheet = 新增工作表(xlBook)
        xlApp.Sheets(1).Name = "FIRST COST"
        ''選擇它方便查看標題會有什麼名
        xlBook.Activate()
        xlSheet.Activate()
        '設置標題和摘要
        xlSheet.Cells(3, 1) = "BUYER"
        xlSheet.Cells(3, 7) = "顏色"
        xlSheet.Cells(3, 13) = "銷售金額"
        xlSheet.Cells(3, 19) = "Remark1"
        xlSheet.Cells(3, 25) = "Commission"
        xlSheet.Cells(3, 2) = "年份季度"
        xlSheet.Cells(3, 8) = "楦型"
        xlSheet.Cells(3, 14) = "備註"
        xlSheet.Cells(3, 20) = "Fty price"
        xlSheet.Cells(3, 26) = "Remark2"
        xlSheet.Cells(3, 3) = "訂單流水號"
        xlSheet.Cells(3, 9) = "訂單數量"
        xlSheet.Cells(3, 15) = "Price"
        xlSheet.Cells(3, 21) = "Mold cost"
        xlSheet.Cells(3, 27) = "客戶付款"
        xlSheet.Cells(3, 4) = "客戶訂單號"
        xlSheet.Cells(3, 10) = "交期開始"
        xlSheet.Cells(3, 16) = "Discount price"
        xlSheet.Cells(3, 22) = "Collected mold cost"
        xlSheet.Cells(3, 28) = "預收款項"
        xlSheet.Cells(3, 5) = "型體號碼"
        xlSheet.Cells(3, 11) = "交期結束"
        xlSheet.Cells(3, 17) = "Selling price"
        xlSheet.Cells(3, 23) = "Amortization qty"
        xlSheet.Cells(3, 29) = "成本金額"
        xlSheet.Cells(3, 6) = "型體名稱"
        xlSheet.Cells(3, 12) = "單價"
        xlSheet.Cells(3, 18) = "HTS code"
        xlSheet.Cells(3, 24) = "Profit"
        xlSheet.Cells(3, 30) = "利潤"

        xlSheet.Cells(1, 8) = "Total-PRS"
        xlSheet.Cells(2, 8) = "=SUBTOTAL(9,I4:I$99999)"
        xlSheet.Cells(1, 24) = "Total-Commission"
        xlSheet.Cells(2, 24) = "=SUBTOTAL(9,Y4:Y$99999)"
        xlSheet.Cells(3, 31) = "實際收款"
        xlSheet.Cells(3, 32) = "Currency"
        xlSheet.Cells(3, 33) = "Exchange"
        xlSheet.Cells(3, 34) = "年份"

        ' Row 1 totals for columns AA through AE use the same filter-aware SUBTOTAL as the pair
        ' and commission totals.
        xlSheet.Cells(1, 26) = "合計"
        xlSheet.Cells(1, 27) = "=SUBTOTAL(9,AA4:AA$99999)"
        xlSheet.Cells(1, 28) = "=SUBTOTAL(9,AB4:AB$99999)"
        xlSheet.Cells(1, 29) = "=SUBTOTAL(9,AC4:AC$99999)"
        xlSheet.Cells(1, 30) = "=SUBTOTAL(9,AD4:AD$99999)"
        xlSheet.Cells(1, 31) = "=SUBTOTAL(9,AE4:AE$99999)"

        xlSheet.Cells(1, 1) = "FIRST COST"
        ' Grid row Z2 lands on sheet row Z2 + 4, directly under the headers. Cells are looked up
        ' by column name, so the grid must contain every named column or the lookup throws.
        For Z2 = 0 To 清單2_dgv.Rows.Count - 1 '從0開始
            xlSheet.Cells(Z2 + 4, 1) = 清單2_dgv.Rows(Z2).Cells("BUYER").Value
            xlSheet.Cells(Z2 + 4, 2) = 清單2_dgv.Rows(Z2).Cells("年份季度").Value
            xlSheet.Cells(Z2 + 4, 3) = 清單2_dgv.Rows(Z2).Cells("訂單流水號").Value
            xlSheet.Cells(Z2 + 4, 4) = 清單2_dgv.Rows(Z2).Cells("客戶訂單號").Value
            xlSheet.Cells(Z2 + 4, 5) = 清單2_dgv.Rows(Z2).Cells("型體號碼").Value
            xlSheet.Cells(Z2 + 4, 6) = 清單2_dgv.Rows(Z2).Cells("型體名稱").Value
            xlSheet.Cells(Z2 + 4, 7) = 清單2_dgv.Rows(Z2).Cells("顏色").Value
            xlSheet.Cells(Z2 + 4, 8) = 清單2_dgv.Rows(Z2).Cells("楦型").Value
            xlSheet.Cells(Z2 + 4, 9) = 清單2_dgv.Rows(Z2).Cells("訂單數量").Value
            xlSheet.Cells(Z2 + 4, 10) = 清單2_dgv.Rows(Z2).Cells("交期開始").Value
            xlSheet.Cells(Z2 + 4, 11) = 清單2_dgv.Rows(Z2).Cells("交期結束").Value
            xlSheet.Cells(Z2 + 4, 12) = 清單2_dgv.Rows(Z2).Cells("單價").Value
            xlSheet.Cells(Z2 + 4, 13) = 清單2_dgv.Rows(Z2).Cells("銷售金額").Value
            xlSheet.Cells(Z2 + 4, 14) = 清單2_dgv.Rows(Z2).Cells("備註").Value
            xlSheet.Cells(Z2 + 4, 15) = 清單2_dgv.Rows(Z2).Cells("Price").Value
            xlSheet.Cells(Z2 + 4, 16) = 清單2_dgv.Rows(Z2).Cells("Discount price").Value
            xlSheet.Cells(Z2 + 4, 17) = 清單2_dgv.Rows(Z2).Cells("Selling price").Value
            xlSheet.Cells(Z2 + 4, 18) = 清單2_dgv.Rows(Z2).Cells("HTS code").Value
            xlSheet.Cells(Z2 + 4, 19) = 清單2_dgv.Rows(Z2).Cells("Remark1").Value
            xlSheet.Cells(Z2 + 4, 20) = 清單2_dgv.Rows(Z2).Cells("Fty price").Value
            xlSheet.Cells(Z2 + 4, 21) = 清單2_dgv.Rows(Z2).Cells("Mold cost").Value
            ' Collected mold cost is Mold cost times order quantity; for example, U=2 and I=100
            ' gives 200.
            xlSheet.Cells(Z2 + 4, 22) = "=U" & Z2 + 4 & "*I" & Z2 + 4
            xlSheet.Cells(Z2 + 4, 23) = 清單2_dgv.Rows(Z2).Cells("Amortization qty").Value
            ' The margin is (Discount price − Fty price − Mold cost) / (Discount price − Mold
            ' cost). The IF returns 0 instead of a divide-by-zero error when P equals U. For P=20,
            ' T=12 and U=2 the result is 6/18 ≈ 0.333.
            xlSheet.Cells(Z2 + 4, 24) = "=IF((P" & Z2 + 4 & "-U" & Z2 + 4 & ")=0,0,(P" & Z2 + 4 & "-T" & Z2 + 4 & "-U" & Z2 + 4 & ")/(P" & Z2 + 4 & "-U" & Z2 + 4 & "))"
            ' Commission is the per-pair margin amount times quantity; with the same numbers and
            ' I=100 it is (20−12−2)×100 = 600.
            xlSheet.Cells(Z2 + 4, 25) = "=(P" & Z2 + 4 & "-T" & Z2 + 4 & "-U" & Z2 + 4 & ")*I" & Z2 + 4
            xlSheet.Cells(Z2 + 4, 26) = 清單2_dgv.Rows(Z2).Cells("Remark2").Value
            ' AA is Selling price times quantity. On this sheet AB is the gap between Selling
            ' price and Discount price times quantity, for example (25−20)×100 = 500.
            xlSheet.Cells(Z2 + 4, 27) = "=Q" & Z2 + 4 & "*I" & Z2 + 4
            xlSheet.Cells(Z2 + 4, 28) = "=(Q" & Z2 + 4 & "-P" & Z2 + 4 & ")*I" & Z2 + 4
            xlSheet.Cells(Z2 + 4, 29) = "=(T" & Z2 + 4 & "+U" & Z2 + 4 & ")*I" & Z2 + 4
            xlSheet.Cells(Z2 + 4, 30) = "=M" & Z2 + 4 & "-AC" & Z2 + 4
            xlSheet.Cells(Z2 + 4, 31) = "=AA" & Z2 + 4 & "-AC" & Z2 + 4
            xlSheet.Cells(Z2 + 4, 32) = 清單2_dgv.Rows(Z2).Cells("Currency").Value
            xlSheet.Cells(Z2 + 4, 33) = 清單2_dgv.Rows(Z2).Cells("Exchange").Value
            xlSheet.Cells(Z2 + 4, 34) = 清單2_dgv.Rows(Z2).Cells("年份").Value
            ' N1 ends up holding the zero-based index of the last grid row written. When the grid
            ' is empty the loop body never runs and N1 keeps its earlier value.
            N1 = Z2
        Next

        資料表格式(xlApp, xlSheet)
        ' The formatting call above receives the FIRST COST sheet. Reassigning xlSheet here moves
        ' every later write to the new sheet.
        xlSheet = 新增工作表(xlBook)
        xlApp.Sheets(1).Name = "LANDED BRANDED"
        ''選擇它方便查看標題會有什麼名
        xlBook.Activate()
        xlSheet.Activate()
        '設置標題和摘要
        xlSheet.Cells(3, 1) = "BUYER"
        xlSheet.Cells(3, 7) = "顏色"
        xlSheet.Cells(3, 13) = "銷售金額"
        xlSheet.Cells(3, 19) = "Remark1"
        xlSheet.Cells(3, 25) = "Commission"
        xlSheet.Cells(3, 2) = "年份季度"
        xlSheet.Cells(3, 8) = "楦型"
        xlSheet.Cells(3, 14) = "備註"
        xlSheet.Cells(3, 20) = "Fty price"
        xlSheet.Cells(3, 26) = "Remark2"
        xlSheet.Cells(3, 3) = "訂單流水號"
        xlSheet.Cells(3, 9) = "訂單數量"
        xlSheet.Cells(3, 15) = "Price"
        xlSheet.Cells(3, 21) = "Mold cost"
        xlSheet.Cells(3, 27) = "客戶付款"
        xlSheet.Cells(3, 4) = "客戶訂單號"
        xlSheet.Cells(3, 10) = "交期開始"
        xlSheet.Cells(3, 16) = "Discount price"
        xlSheet.Cells(3, 22) = "Collected mold cost"
        xlSheet.Cells(3, 28) = "未收款項"
        xlSheet.Cells(3, 5) = "型體號碼"
        xlSheet.Cells(3, 11) = "交期結束"
        ' This layout differs from FIRST COST in columns Q and R, which hold invoice amounts
        ' instead of Selling price and HTS code, and in the AB header, which reads 未收款項 here.
        xlSheet.Cells(3, 17) = "Commercial invoice"
        xlSheet.Cells(3, 23) = "Amortization qty"
        xlSheet.Cells(3, 29) = "成本金額"
        xlSheet.Cells(3, 6) = "型體名稱"
        xlSheet.Cells(3, 12) = "單價"
        xlSheet.Cells(3, 18) = "Overage invoice"
        xlSheet.Cells(3, 24) = "Profit"
        xlSheet.Cells(3, 30) = "利潤"

        xlSheet.Cells(1, 8) = "Total-PRS"
        xlSheet.Cells(2, 8) = "=SUBTOTAL(9,I4:I$99999)"
        xlSheet.Cells(1, 24) = "Total-Commission"
        xlSheet.Cells(2, 24) = "=SUBTOTAL(9,Y4:Y$99999)"
        xlSheet.Cells(3, 31) = "實際收款"
        xlSheet.Cells(3, 32) = "Currency"
        xlSheet.Cells(3, 33) = "Exchange"
        xlSheet.Cells(3, 34) = "年份"

        xlSheet.Cells(1, 26) = "合計"
        xlSheet.Cells(1, 27) = "=SUBTOTAL(9,AA4:AA$99999)"
        xlSheet.Cells(1, 28) = "=SUBTOTAL(9,AB4:AB$99999)"
        xlSheet.Cells(1, 29) = "=SUBTOTAL(9,AC4:AC$99999)"
        xlSheet.Cells(1, 30) = "=SUBTOTAL(9,AD4:AD$99999)"
        xlSheet.Cells(1, 31) = "=SUBTOTAL(9,AE4:AE$99999)"

        xlSheet.Cells(1, 1) = "LANDED BRANDED"
        For Z1 = 0 To 清單1_dgv.Rows.Count - 1 '從0開始
            xlSheet.Cells(Z1 + 4, 1) = 清單1_dgv.Rows(Z1).Cells("BUYER").Value
            xlSheet.Cells(Z1 + 4, 2) = 清單1_dgv.Rows(Z1).Cells("年份季度").Value
            xlSheet.Cells(Z1 + 4, 3) = 清單1_dgv.Rows(Z1).Cells("訂單流水號").Value
            xlSheet.Cells(Z1 + 4, 4) = 清單1_dgv.Rows(Z1).Cells("客戶訂單號").Value
            xlSheet.Cells(Z1 + 4, 5) = 清單1_dgv.Rows(Z1).Cells("型體號碼").Value
            xlSheet.Cells(Z1 + 4, 6) = 清單1_dgv.Rows(Z1).Cells("型體名稱").Value
            xlSheet.Cells(Z1 + 4, 7) = 清單1_dgv.Rows(Z1).Cells("顏色").Value
            xlSheet.Cells(Z1 + 4, 8) = 清單1_dgv.Rows(Z1).Cells("楦型").Value
            xlSheet.Cells(Z1 + 4, 9) = 清單1_dgv.Rows(Z1).Cells("訂單數量").Value
            xlSheet.Cells(Z1 + 4, 10) = 清單1_dgv.Rows(Z1).Cells("交期開始").Value
            xlSheet.Cells(Z1 + 4, 11) = 清單1_dgv.Rows(Z1).Cells("交期結束").Value
            xlSheet.Cells(Z1 + 4, 12) = 清單1_dgv.Rows(Z1).Cells("單價").Value
            xlSheet.Cells(Z1 + 4, 13) = 清單1_dgv.Rows(Z1).Cells("銷售金額").Value
            xlSheet.Cells(Z1 + 4, 14) = 清單1_dgv.Rows(Z1).Cells("備註").Value
            xlSheet.Cells(Z1 + 4, 15) = 清單1_dgv.Rows(Z1).Cells("Price").Value
            xlSheet.Cells(Z1 + 4, 16) = 清單1_dgv.Rows(Z1).Cells("Discount price").Value
            xlSheet.Cells(Z1 + 4, 17) = 清單1_dgv.Rows(Z1).Cells("Commercial invoice").Value
            xlSheet.Cells(Z1 + 4, 18) = 清單1_dgv.Rows(Z1).Cells("Overage invoice").Value
            xlSheet.Cells(Z1 + 4, 19) = 清單1_dgv.Rows(Z1).Cells("Remark1").Value
            xlSheet.Cells(Z1 + 4, 20) = 清單1_dgv.Rows(Z1).Cells("Fty price").Value
            xlSheet.Cells(Z1 + 4, 21) = 清單1_dgv.Rows(Z1).Cells("Mold cost").Value
            xlSheet.Cells(Z1 + 4, 22) = "=U" & Z1 + 4 & "*I" & Z1 + 4
            xlSheet.Cells(Z1 + 4, 23) = 清單1_dgv.Rows(Z1).Cells("Amortization qty").Value
            xlSheet.Cells(Z1 + 4, 24) = "=IF((P" & Z1 + 4 & "-U" & Z1 + 4 & ")=0,0,(P" & Z1 + 4 & "-T" & Z1 + 4 & "-U" & Z1 + 4 & ")/(P" & Z1 + 4 & "-U" & Z1 + 4 & "))"
            xlSheet.Cells(Z1 + 4, 25) = "=(P" & Z1 + 4 & "-T" & Z1 + 4 & "-U" & Z1 + 4 & ")*I" & Z1 + 4
            xlSheet.Cells(Z1 + 4, 26) = 清單1_dgv.Rows(Z1).Cells("Remark2").Value
            xlSheet.Cells(Z1 + 4, 27) = "=Q" & Z1 + 4 & "*I" & Z1 + 4
            ' Here AB is Overage invoice times quantity rather than the price gap used on FIRST
            ' COST. AA still multiplies column Q, which on this sheet holds Commercial invoice.
            xlSheet.Cells(Z1 + 4, 28) = "=R" & Z1 + 4 & "*I" & Z1 + 4
            xlSheet.Cells(Z1 + 4, 29) = "=(T" & Z1 + 4 & "+U" & Z1 + 4 & ")*I" & Z1 + 4
            xlSheet.Cells(Z1 + 4, 30) = "=M" & Z1 + 4 & "-AC" & Z1 + 4
            xlSheet.Cells(Z1 + 4, 31) = "=AA" & Z1 + 4 & "-AC" & Z1 + 4
            xlSheet.Cells(Z1 + 4, 32) = 清單1_dgv.Rows(Z1).Cells("Currency").Value
            xlSheet.Cells(Z1 + 4, 33) = 清單1_dgv.Rows(Z1).Cells("Exchange").Value
            xlSheet.Cells(Z1 + 4, 34) = 清單1_dgv.Rows(Z1).Cells("年份").Value
            ' N1 is overwritten again, so after both loops it holds this grid's last index, or the
            ' FIRST COST value if 清單1_dgv is empty.
            N1 = Z1
        Next

        資料表格式(xlApp, xlSheet)
        ' The third insertion puts the summary sheet at index 1, making it the first tab.
        xlSheet = 新增工作表(xlBook)
        xlApp.Sheets(1).Name = "彙總"
        xlBook.Activate()
        xlSheet.Activate()

        xlSheet.Cells(2, 1) = "ORDER SUMMARY DATA COLLECTION"
        xlSheet.Cells(3, 2) = "平均單價"
        xlSheet.Cells(3, 3) = "總雙數"
        xlSheet.Cells(3, 4) = "銷售金額"
        xlSheet.Cells(3, 5) = "客戶付款"
        xlSheet.Cells(3, 6) = "未收款項"
        xlSheet.Cells(3, 7) = "預收款項"
        xlSheet.Cells(3, 8) = "成本金額"
        xlSheet.Cells(3, 9) = "利潤"
        xlSheet.Cells(3, 10) = "實際收款"

        xlSheet.Cells(4, 1) = "LANDED BRANDED"
        ' Average unit price is the amount in D divided by the pairs in C, calculated by Excel
        ' from the text copied into those cells. Rows 5 and 6 repeat the same pattern.
        xlSheet.Cells(4, 2) = "=D4/C4"
        ' Summary figures are copied straight from the form's text boxes, so they show whatever
        ' those boxes held when the button was pressed, not a recount of the grids.
        xlSheet.Cells(4, 3) = TextBox2.Text
        xlSheet.Cells(4, 4) = TextBox3.Text
        xlSheet.Cells(4, 5) = TextBox5.Text
        xlSheet.Cells(4, 6) = TextBox9.Text
        xlSheet.Cells(4, 7) = TextBox21.Text
        xlSheet.Cells(4, 8) = TextBox24.Text
        xlSheet.Cells(4, 9) = TextBox26.Text
        xlSheet.Cells(4, 10) = TextBox28.Text


        xlSheet.Cells(5, 1) = "FIRST                 COST"
        xlSheet.Cells(5, 2) = "=D5/C5"
        xlSheet.Cells(5, 3) = TextBox19.Text
        xlSheet.Cells(5, 4) = TextBox4.Text
        xlSheet.Cells(5, 5) = TextBox11.Text
        xlSheet.Cells(5, 6) = TextBox20.Text
        xlSheet.Cells(5, 7) = TextBox22.Text
        xlSheet.Cells(5, 8) = TextBox23.Text
        xlSheet.Cells(5, 9) = TextBox25.Text
        xlSheet.Cells(5, 10) = TextBox27.Text

        xlSheet.Cells(6, 1) = "合                              計"
        xlSheet.Cells(6, 2) = "=D6/C6"
        xlSheet.Cells(6, 3) = TextBox34.Text
        xlSheet.Cells(6, 4) = TextBox36.Text
        xlSheet.Cells(6, 5) = TextBox35.Text
        xlSheet.Cells(6, 6) = TextBox33.Text
        xlSheet.Cells(6, 7) = TextBox32.Text
        xlSheet.Cells(6, 8) = TextBox31.Text
        xlSheet.Cells(6, 9) = TextBox30.Text
        xlSheet.Cells(7, 10) = TextBox29.Text

        ' These row 7 notes state the relation the summary relies on: 預收款項 minus 未收款項 gives the
        ' payable or receivable amount, and profit plus that amount gives total actual receipts.
        xlSheet.Cells(7, 6) = "PS : 應收應付如果 = 正數，及為應付；如果 = 負數，及惟應收。    預收款項 - 未收款項 = 應收應付"
        xlSheet.Cells(7, 9) = "利潤 + 應收應付 = 總實際收款"

        xlSheet.Cells(7, 7) = TextBox37.Text

        彙總表格式(xlApp, xlSheet)

        ' Clearing PrintArea makes printing fall back to the used range. Selecting all cells and
        ' then B1 leaves a single-cell selection when the user switches to Excel.
        xlSheet.PageSetup.PrintArea = ""
        xlApp.Cells.Select()
        xlSheet.Range("B1").Select()


        ' Excel is minimized rather than closed, so the completion message appears over the form
        ' while the workbook stays open and unsaved.
        xlApp.Application.WindowState = Excel.XlWindowState.xlMinimized
        MsgBox("列印完成")

    End Sub

    ''' <summary>
    ''' Calls Worksheets.Add with no arguments, which inserts one sheet before the active sheet and
    ''' returns it; Button8_Click relies on that position when it renames Sheets(1).
    ''' </summary>
    Private Shared Function 新增工作表(xlBook As Excel.Workbook) As Excel.Worksheet
        Return xlBook.Worksheets.Add()
    End Function

End Class

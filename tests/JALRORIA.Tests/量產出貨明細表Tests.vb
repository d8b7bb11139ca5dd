Imports System.Drawing
Imports System.IO

''' <summary>The shipment list: opened from the main menu, filtered, searched, clicked and edited.</summary>
<Collection("Program")>
Public Class 量產出貨明細表Tests
    Implements IDisposable

    ''' <summary>
    ''' Builds PNG bytes of the requested size. Each test gives every picture its own dimensions, so
    ''' the size of a displayed image shows which stored picture the form loaded.
    ''' </summary>
    Private Shared Function Png(width As Integer, height As Integer) As Byte()
        Using bitmap As New Bitmap(width, height), stream As New MemoryStream()
            bitmap.SetPixel(0, 0, Color.Red)
            bitmap.Save(stream, Imaging.ImageFormat.Png)
            Return stream.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Runs before each test. It empties every table these tests read, then seeds them. The factory
    ''' 越南廠 is inserted twice, yet the factory list expected later holds it once.
    ''' </summary>
    Public Sub New()
        For Each table In {"訂單控制表", "貨款匯入出款明細表", "季節清單", "工廠控制表", "鞋型圖片資料庫", "鞋樣素描圖控制表", "驗貨報告圖庫"}
            Exec("DELETE FROM " & table)
        Next
        Exec("INSERT INTO 季節清單 VALUES (N'2026SS'); INSERT INTO 季節清單 VALUES (N'2026FW')")
        Exec("INSERT INTO 工廠控制表 VALUES (N'越南廠'); INSERT INTO 工廠控制表 VALUES (N'越南廠'); INSERT INTO 工廠控制表 VALUES (N'印尼廠')")
        ' Columns are 資料流水號, 訂單流水號, season, style, factory, order kind, CXL, due date and report
        ' key. Row 3 has CXL 1, and it is the only row missing from the list on opening.
        Dim rows = {
            {"1", "A01", "2026SS", "ST-1", "越南廠", "MEN", "0", "2026/03/01", "R1"},
            {"2", "A02", "2026FW", "ST-2", "印尼廠", "WOMEN", "0", "2026/05/01", ""},
            {"3", "A03", "2026FW", "ST-3", "印尼廠", "KIDS", "1", "2026/05/01", ""}}
        For r = 0 To rows.GetLength(0) - 1
            ' The same @due fills both 客戶交期 and 工廠回復交期. The 備註 value becomes "note A01" and so on,
            ' which the keyword search test matches against.
            Exec("INSERT INTO 訂單控制表 (資料流水號, 訂單流水號, 年份季度, 型體號碼, 生產工廠, 訂單種類, CXL, 客戶交期, 工廠回復交期, 明細建檔, 驗貨報告圖片, 備註) VALUES (@n, @o, @s, @t, @f, @d, @c, @due, @due, 1, @r, @note)",
                 "@n", rows(r, 0), "@o", rows(r, 1), "@s", rows(r, 2), "@t", rows(r, 3), "@f", rows(r, 4), "@d", rows(r, 5), "@c", rows(r, 6), "@due", rows(r, 7), "@r", rows(r, 8), "@note", "note " & rows(r, 1))
            ' Each order gets one shipment row whose 貨款流水號 equals its 資料流水號, with 100 ordered and
            ' 90 shipped.
            Exec("INSERT INTO 貨款匯入出款明細表 (貨款流水號, 資料流水號, 訂單流水號, 年份季度, 形體號, 顏色, 楦型, 訂單數量, 出貨數量) VALUES (@n, @n, @o, @s, @t, N'BLACK', N'L1', 100, 90)",
                 "@n", rows(r, 0), "@o", rows(r, 1), "@s", rows(r, 2), "@t", rows(r, 3))
        Next
    End Sub

    ''' <summary>
    ''' Closes every form after each test, so the default form instances start fresh in the next
    ''' test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    ''' <summary>
    ''' Opens the list the way a user does, through the main window's menu item, and returns the
    ''' default instance that the click shows.
    ''' </summary>
    Private Shared Function Open() As Global.JALRORIA.量產出貨明細表
        Forms.JALRORIA.Show()
        Forms.JALRORIA.量產出貨明細表ToolStripMenuItem.PerformClick()
        Return Forms.量產出貨明細表
    End Function

    ''' <summary>
    ''' Reads 訂單流水號 from each grid row in display order, so the assertions also check row order.
    ''' </summary>
    Private Shared Function Orders(form As Global.JALRORIA.量產出貨明細表) As String()
        Return form.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("訂單流水號").Value)).ToArray()
    End Function

    <Fact>
    Public Sub MenuOpensTheShipmentListWithoutCancelledOrders()
        Dim form = Open()
        Assert.Same(Forms.JALRORIA, form.MdiParent)
        ' A03 is cancelled and absent. The two remaining orders come back in the reverse of their
        ' insertion order.
        Assert.Equal({"A02", "A01"}, Orders(form))
        Assert.Equal({"2026SS", "2026FW"}, form.ComboBox1.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToArray())
        Assert.Equal({"印尼廠", "越南廠"}, form.ComboBox5.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToArray())
        ' KIDS is listed even though its only order is cancelled.
        Assert.Equal({"KIDS", "MEN", "WOMEN"}, form.ComboBox6.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToArray())
    End Sub

    <Fact>
    Public Sub FiltersApplyOnSearchAndAnEmptyKeywordGivesTheFilteredList()
        Dim form = Open()
        Raise(form.CheckBox8, "OnClick", EventArgs.Empty)
        form.ComboBox6.SelectedItem = "WOMEN"
        ' Passes an empty keyword. Exactly one prompt is expected, and the result is only the
        ' WOMEN filter: A02.
        Dim asked = Answering(Sub() form.Button9.PerformClick(), "")
        Assert.Single(asked)
        Assert.Equal({"A02"}, Orders(form))

        Raise(form.CheckBox8, "OnClick", EventArgs.Empty)
        Raise(form.CheckBox6, "OnClick", EventArgs.Empty)
        form.DateTimePicker1.Value = New Date(2026, 2, 1)
        ' The range from 2026/02/01 to 2026/03/31 contains A01's due date of 2026/03/01 and
        ' excludes A02's 2026/05/01.
        form.DateTimePicker2.Value = New Date(2026, 3, 31)
        Answering(Sub() form.Button9.PerformClick(), "")
        Assert.Equal({"A01"}, Orders(form))
    End Sub

    <Fact>
    Public Sub KeywordSearchNarrowsTheListAndIsForgottenAfterwards()
        Dim form = Open()
        ' "note A01" matches only the first order's 備註.
        Answering(Sub() form.Button9.PerformClick(), "note A01")
        Assert.Equal({"A01"}, Orders(form))
        ' The keyword kept in 全域變數.PA must be cleared once the search finishes.
        Assert.Equal("", 全域變數.PA)
    End Sub

    <Fact>
    Public Sub ClickingARowShowsItsOrderPicturesAndReport()
        Exec("INSERT INTO 鞋型圖片資料庫 (形體號, 類別, 圖片) VALUES (N'ST-1', N'照片', @p)", "@p", Png(30, 20))
        Exec("INSERT INTO 鞋樣素描圖控制表 (型體編號, 圖片) VALUES (N'ST-1', @p)", "@p", Png(5, 5))
        Exec("INSERT INTO 驗貨報告圖庫 VALUES (N'R1', @p)", "@p", Png(10, 40))
        ' A00 has a shipment row but no 訂單控制表 row. It shows up third in the grid, at row index 2.
        Exec("INSERT INTO 貨款匯入出款明細表 (貨款流水號, 資料流水號, 訂單流水號) VALUES (4, 4, N'A00')")
        Dim form = Open()
        ' Pressing Button8 before any row is clicked leaves PictureBox2 empty.
        form.Button8.PerformClick()
        Assert.Null(form.PictureBox2.Image)
        ' Row 1 is A01. The 明細建檔 value of 1 checks CheckBox1 and enables Button30, which opens the
        ' order detail.
        ClickCell(form.DataGridView1, 1, 1)
        Assert.Equal("A01", form.TextBox1.Text)
        Assert.Equal("1", form.資料流水號_tb.Text)
        Assert.True(form.CheckBox1.Checked)
        Assert.True(form.Button30.Enabled)
        ' A01 has no 實際離廠日, and the picker is expected to show today.
        Assert.Equal(Today, form.實際離場_dtp.Value.Date)
        ' ST-1 has a 30x20 photo and a 5x5 sketch, and the photo is the one shown.
        Assert.Equal(New Size(30, 20), form.PictureBox1.Image.Size)
        Assert.Equal(New Size(10, 40), form.PictureBox2.Image.Size)
        Assert.Equal("R1", 全域變數.驗貨報告)

        form.Button8.PerformClick()
        ' Button8 swaps the report's width and height, from 10x40 to 40x10. Button6 then leaves
        ' 40x10 unchanged.
        Assert.Equal(New Size(40, 10), form.PictureBox2.Image.Size)
        form.Button6.PerformClick()
        Assert.Equal(New Size(40, 10), form.PictureBox2.Image.Size)

        Dim big = Forms.驗貨報告大圖
        ' The enlarged-report form closes itself as soon as it is shown, so the test is not left
        ' waiting on it.
        AddHandler big.Shown, Sub() big.Close()
        form.Button20.PerformClick()
        ' The large view shows the report at its stored 10x40, not the turned 40x10 from the small
        ' picture.
        Assert.Equal(New Size(10, 40), big.PictureBox1.Image.Size)

        ' A shipment with no order-control record (the LEFT JOIN) has no 明細建檔.
        ClickCell(form.DataGridView1, 1, 2)
        ' Row 2 is A00.
        Assert.Equal("A00", form.TextBox1.Text)
        Assert.False(form.CheckBox1.Checked)
        Assert.False(form.Button30.Enabled)
    End Sub

    <Fact>
    Public Sub StylePictureFallsBackToTheDesignDrawingThenTheSketch()
        Exec("INSERT INTO 鞋型圖片資料庫 (形體號, 類別, 圖片) VALUES (N'ST-2', N'照片', @p)", "@p", Png(30, 20))
        Exec("INSERT INTO 鞋型圖片資料庫 (形體號, 類別, 圖片) VALUES (N'ST-2', N'設計圖', @p)", "@p", Png(12, 12))
        Exec("INSERT INTO 鞋樣素描圖控制表 (型體編號, 圖片) VALUES (N'ST-1', @p)", "@p", Png(5, 7))
        Dim form = Open()
        ' Row 0 is A02 (ST-2), which has both a 30x20 photo and a 12x12 design drawing. The 12x12
        ' design drawing is expected.
        ClickCell(form.DataGridView1, 1, 0)
        Assert.Equal(New Size(12, 12), form.PictureBox1.Image.Size)
        ' A02's report key is empty, so no report picture appears.
        Assert.Null(form.PictureBox2.Image)
        ClickCell(form.DataGridView1, 1, 1)
        ' ST-1 now has only a sketch, so its 5x7 sketch is shown.
        Assert.Equal(New Size(5, 7), form.PictureBox1.Image.Size)
    End Sub

    <Fact>
    Public Sub EditingTheExFactoryDateWritesBothTablesAndReloads()
        Dim form = Open()
        ClickCell(form.DataGridView1, 1, 1)
        form.實際離場_dtp.Value = New Date(2026, 4, 2)
        form.實際離場日修改_bt.PerformClick()
        ' The date is stored as text in yyyy/MM/dd form, both in 訂單控制表 and in the shipment row
        ' with the same 資料流水號.
        Assert.Equal("2026/04/02", Query("SELECT 實際離廠日 FROM 訂單控制表 WHERE 資料流水號 = 1").Rows(0)(0))
        Assert.Equal("2026/04/02", Query("SELECT 實際離廠日 FROM 貨款匯入出款明細表 WHERE 資料流水號 = 1").Rows(0)(0))
        ' After the reload, A01 is still row 1 and now carries the new date.
        Assert.Equal("2026/04/02", form.DataGridView1.Rows(1).Cells("實際離廠日").Value)
    End Sub
End Class

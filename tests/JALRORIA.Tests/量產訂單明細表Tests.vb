Imports System.Drawing
Imports System.IO

''' <summary>The order detail, opened for the order clicked in the shipment list.</summary>
<Collection("Program")>
Public Class 量產訂單明細表Tests
    Implements IDisposable

    ''' <summary>
    ''' Clears the order, shipment, header, size and attachment tables before each test. It then
    ''' seeds one order, B01, with two lines.
    ''' </summary>
    Public Sub New()
        For Each table In {"訂單控制表", "貨款匯入出款明細表", "訂單明細表抬頭", "訂單明細表", "訂單附件資料"}
            Exec("DELETE FROM " & table)
        Next
        For n = 1 To 2
            ' Line n gets an order quantity of 100·n, so the lines read 100 and 200 in the detail
            ' grid.
            Exec("INSERT INTO 訂單控制表 (資料流水號, 訂單流水號, 型體號碼, 訂單數量, 客戶交期, 客戶交期1, 工廠回復交期, BUYER, 明細建檔) VALUES (@n, N'B01', N'ST-9', @q, N'2026/06/01', N'2026/06/15', N'2026/06/10', N'OLD', 1)", "@n", n, "@q", 100 * n)
            Exec("INSERT INTO 貨款匯入出款明細表 (貨款流水號, 資料流水號, 訂單流水號, 形體號) VALUES (@n, @n, N'B01', N'ST-9')", "@n", n)
            ' Line n's sizes are [4] = n, [4.5] = 5 and [14] = 7.
            Exec("INSERT INTO 訂單明細表 (資料流水號, 訂單流水號, [4], [4.5], [14]) VALUES (@n, N'B01', @n, 5, 7)", "@n", n)
        Next
        ' OTHER has no shipment row, so it stays off the shipment list unless a test adds one.
        Exec("INSERT INTO 訂單控制表 (資料流水號, 訂單流水號) VALUES (9, N'OTHER')")
        ' The empty 交期 is expected to leave DateTimePicker6 blank, with CustomFormat set to a
        ' single space.
        Exec("INSERT INTO 訂單明細表抬頭 (訂單流水號, ModeOfDelivery, Brand, CustomerName, CreatedDate, 交期) VALUES (N'B01', N'SEA', N'METOO', N'Metoo Ltd', N'2026/01/05', N'')")
        ' This second header supplies AIR and OTHERBRAND, which later tests select in the combo
        ' boxes.
        Exec("INSERT INTO 訂單明細表抬頭 (訂單流水號, ModeOfDelivery, Brand) VALUES (N'B02', N'AIR', N'OTHERBRAND')")
        ' The existing attachment V01 makes the next attachment number V02.
        Exec("INSERT INTO 訂單附件資料 (訂單流水號, 附件數) VALUES (N'B01', N'V01')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    ''' <summary>
    ''' Reaches the detail form only through the shipment list. It clicks row 0 (B01) and then
    ''' Button30.
    ''' </summary>
    Private Shared Function Open() As Global.JALRORIA.量產訂單明細表
        Forms.JALRORIA.Show()
        Forms.JALRORIA.量產出貨明細表ToolStripMenuItem.PerformClick()
        Dim list = Forms.量產出貨明細表
        ClickCell(list.DataGridView1, 1, 0)
        list.Button30.PerformClick()
        Return Forms.量產訂單明細表
    End Function

    <Fact>
    Public Sub OpensTheClickedOrderWithItsHeaderLinesSizesAndAttachments()
        Dim form = Open()
        Assert.Equal("B01", form.TextBox13.Text)
        Assert.Equal("", 全域變數.PA)
        Assert.False(form.GroupBox1.Visible)
        Assert.Equal("SEA", form.ComboBox4.Text)
        Assert.Equal("METOO", form.ComboBox1.Text)
        Assert.Equal("Metoo Ltd", form.TextBox10.Text)
        Assert.Equal(New Date(2026, 1, 5), form.DateTimePicker1.Value.Date)
        Assert.Equal(" ", form.DateTimePicker6.CustomFormat)
        ' Both 訂單控制表 lines of B01 appear in 資料流水號 order.
        Assert.Equal({100, 200}, form.DataGridView3.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("訂單數量").Value)).ToArray())
        Assert.Equal(2, form.DataGridView1.Rows.Count)
        Assert.Equal(7, form.DataGridView1.Rows(1).Cells("14").Value)
        Assert.Equal("V01", form.DataGridView2.Rows(0).Cells(0).Value)

        ' No attachment is shown yet: turning, enlarging and dragging the empty picture do nothing.
        form.Button25.PerformClick()
        form.Button20.PerformClick()
        ' A mouse-up with no image loaded is expected to leave PictureBox2 empty.
        Raise(form.PictureBox2, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 140, 30, 0))
        Assert.Null(form.PictureBox2.Image)
    End Sub

    <Fact>
    Public Sub OpeningAnotherOrderReplacesTheOpenOne()
        ' Gives OTHER a shipment row and sets 明細建檔, so it is listed and Button30 is enabled for
        ' it.
        Exec("INSERT INTO 貨款匯入出款明細表 (貨款流水號, 資料流水號, 訂單流水號) VALUES (9, 9, N'OTHER'); UPDATE 訂單控制表 SET 明細建檔 = 1 WHERE 資料流水號 = 9")
        Dim shown = Open().TextBox13.Text
        Dim list = Forms.量產出貨明細表
        Dim other = list.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("訂單流水號").Value) <> shown)
        ClickCell(list.DataGridView1, 1, other.Index)
        list.Button30.PerformClick()
        ' The same default detail instance now shows the other order instead of opening a second
        ' window.
        Assert.Equal(other.Cells("訂單流水號").Value, Forms.量產訂單明細表.TextBox13.Text)
        Assert.Equal("", 全域變數.PA)
    End Sub

    <Fact>
    Public Sub SaveWritesHeaderLinesAndSizesAndKeepsBlankDatesEmpty()
        Dim form = Open()
        form.ComboBox4.SelectedItem = "AIR"
        form.DateTimePicker1.Format = DateTimePickerFormat.Custom
        ' A single-space custom format marks the date as blank, and the save writes it as an empty
        ' string.
        form.DateTimePicker1.CustomFormat = " "
        form.DateTimePicker6.Value = New Date(2026, 7, 1)
        ' Grid row 1 is 資料流水號 2, so the note lands on that 訂單控制表 row.
        form.DataGridView3.Rows(1).Cells("備註").Value = "改"
        ' Grid row 0 of the size grid maps to 訂單明細表 row 1.
        form.DataGridView1.Rows(0).Cells("4.5").Value = 11
        Dim said = Answering(Sub() form.Button8.PerformClick())
        Assert.Contains(said, Function(t) t.Contains("存檔完成"))
        Dim header = Query("SELECT ModeOfDelivery, CreatedDate, 交期 FROM 訂單明細表抬頭 WHERE 訂單流水號 = 'B01'").Rows(0)
        Assert.Equal({"AIR", "", "2026/07/01"}, header.ItemArray.Select(Function(v) CStr(v)).ToArray())
        Assert.Equal("改", Query("SELECT 備註 FROM 訂單控制表 WHERE 資料流水號 = 2").Rows(0)(0))
        Assert.Equal(11, Query("SELECT [4.5] FROM 訂單明細表 WHERE 資料流水號 = 1").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub UpdateBuyerCopiesTheBrandToEveryLineWithoutSaving()
        Dim form = Open()
        form.ComboBox1.SelectedItem = "OTHERBRAND"
        ' Button26 only fills the BUYER cell of each line and warns that nothing is saved yet. The
        ' database keeps OLD.
        Dim said = Answering(Sub() form.Button26.PerformClick())
        Assert.All(form.DataGridView3.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal("OTHERBRAND", r.Cells("BUYER").Value))
        Assert.Contains(said, Function(t) t.Contains("注意還未存檔喔"))
        Assert.Equal("OLD", Query("SELECT BUYER FROM 訂單控制表 WHERE 資料流水號 = 1").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub AddingAnAttachmentStoresTheFtpFileDeletesItAndListsIt()
        Dim form = Open()
        ' Starts a new attachment. The next number is V02, and GroupBox1 is shown on top of the
        ' other controls.
        Answering(Sub() form.Button6.PerformClick())
        Assert.Equal("V02", form.TextBox3.Text)
        Assert.True(form.GroupBox1.Visible)
        Assert.Same(form.GroupBox1, form.GetChildAtPoint(form.GroupBox1.Location + New Size(5, 5)))

        ' The image sits under 全域變數.FTP實體位置, while the drop names a Z: path. Only the file name
        ' from the drop reaches TextBox4.
        Dim file = Path.Combine(全域變數.FTP實體位置, "attachments", "v02.png")
        Using picture As New Bitmap(8, 6)
            picture.Save(file, Imaging.ImageFormat.Png)
        End Using
        Dim drop As New DataObject(DataFormats.FileDrop, New String() {"Z:\attachments\v02.png"})
        Raise(form.TextBox4, "OnDragEnter", New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal("v02.png", form.TextBox4.Text)

        ' The import loads the 8x6 picture, deletes the file and appends V02 to the list.
        Dim said = Answering(Sub() form.Button9.PerformClick())
        Assert.Contains(said, Function(t) t.Contains("新增完成"))
        Assert.False(IO.File.Exists(file))
        Assert.Equal(New Size(8, 6), form.PictureBox2.Image.Size)
        Assert.Equal({"V01", "V02"}, form.DataGridView2.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray())

        form.Button25.PerformClick()
        ' Button25 turns the picture from 8x6 to 6x8. Buttons 24, 23 and 21 together bring it back
        ' to 8x6.
        Assert.Equal(New Size(6, 8), form.PictureBox2.Image.Size)
        form.Button24.PerformClick()
        form.Button23.PerformClick()
        form.Button21.PerformClick()
        Assert.Equal(New Size(8, 6), form.PictureBox2.Image.Size)

        form.Button20.PerformClick()
        form.Button11.PerformClick()
        ' Drags 40 pixels right and 20 down, from (100,10) to (140,30).
        Raise(form.PictureBox2, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 100, 10, 0))
        Raise(form.PictureBox2, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 140, 30, 0))
        ' m_Leftx and m_Lefty are private instance fields, so they are read through reflection.
        Dim field = Function(name As String) GetType(Global.JALRORIA.量產訂單明細表).GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(form)
        Assert.Equal({192, 20}, {field("m_Leftx"), field("m_Lefty")})
    End Sub

    <Fact>
    Public Sub ImportWithoutFileNameIsRefused()
        Dim form = Open()
        Answering(Sub() form.Button6.PerformClick())
        ' Button9 runs with TextBox4 still empty. It shows the file-ready reminder and adds no
        ' row, leaving only V01.
        Dim said = Answering(Sub() form.Button9.PerformClick())
        Assert.Contains(said, Function(t) t.Contains("請注意圖片檔案已準備完畢"))
        Assert.Equal(1, Query("SELECT * FROM 訂單附件資料").Rows.Count)
    End Sub
End Class

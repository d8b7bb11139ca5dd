' Lists shipment detail rows from 貨款匯入出款明細表, left-joined to 訂單控制表, in DataGridView1. It also shows
' a style picture and an inspection report image for the clicked row, and lets the user rewrite a
' row's 實際離廠日. The list query is built in Set_訂單清單 from six WHERE fragments (kkk1 to kkk6), which
' the filter check boxes, combo boxes and date pickers rewrite, plus an optional keyword held in
' 全域變數.PA. Changing a filter only rewrites its fragment; the grid reloads only on Load, on Button9
' and after the date update. Set_DGV1載入前設定, Set_訂單清單, Set_DGV1載入後設定 and Set_grid run in that order
' and share conn, cmd, da and ds. The row-click picture lookups reuse conn, cmd and dr, closing
' conn before each new query.
Imports System.Data.SqlClient
Imports System.IO

Public Class 量產出貨明細表
    ''' <summary>
    ''' conn carries the grid load, the row-click picture queries and the date updates; conn1 is
    ''' used only by the three combo-box loaders.
    ''' </summary>
    Dim conn As New SqlConnection()
    Dim conn1 As New SqlConnection()
    Dim da As New SqlDataAdapter()
    Dim cmd As New SqlCommand()
    Dim cmd1 As New SqlCommand()
    ''' <summary>
    ''' ds is reused for every load; clearing it before each Fill keeps Tables(0) from gaining a
    ''' second copy of the rows.
    ''' </summary>
    Dim ds As New DataSet()
    Dim dr As SqlDataReader
    Dim dr1 As SqlDataReader
    ''' <summary>
    ''' The six fragments are joined in order kkk1 to kkk6. kkk1 always holds the clause that starts
    ''' with WHERE, and kkk2 to kkk6 are either empty or start with AND, so kkk1 must never be
    ''' emptied. For example, with CheckBox8 checked and ComboBox6 showing X, kkk2 is "AND
    ''' 訂單控制表.訂單種類 LIKE 'X' ".
    ''' </summary>
    Dim kkk1, kkk2, kkk3, kkk4, kkk5, kkk6 As String

    ''' <summary>
    ''' Unbinds the grid and empties ds before a reload, then opens conn if it is not already open.
    ''' </summary>
    Private Sub Set_DGV1載入前設定()
        '設定資料庫的連線設定
        DataGridView1.DataSource = Nothing '解 決DataGridView欄位重複添加
        ds.Clear() '解 決DataGridView欄位重複添加
        DataGridView1.ColumnHeadersHeightSizeMode =
        DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        DataGridView1.ColumnHeadersHeight = 25
        DataGridView1.AllowUserToAddRows = False

        ' State 0 is ConnectionState.Closed, so an already open conn is reused as is.
        If conn.State = 0 Then
            conn.ConnectionString = SQL_Module.ConString
            conn.Open()
        End If
    End Sub

    ''' <summary>
    ''' Runs whatever SQL_Module.SQL1 holds at this moment, so the caller must set SQL1 just before
    ''' calling. Set_grid runs last because it addresses the freshly bound columns by position.
    ''' </summary>
    Private Sub Set_DGV1載入後設定()
        cmd.Connection = conn
        cmd.CommandText = SQL_Module.SQL1
        da.SelectCommand = cmd
        da.Fill(ds)
        DataGridView1.DataSource = ds.Tables(0)
        conn.Close()
        '調整欄位大小
        Set_grid()
    End Sub

    ''' <summary>
    ''' Both branches select the same 19 columns in the same order. Set_grid and CellClick rely on
    ''' that order, so a column added to one query must be added to the other, and Set_grid updated
    ''' to match.
    ''' </summary>
    Private Sub Set_訂單清單()
        Call Set_DGV1載入前設定() '設定資料庫的連線設定

        ' An empty PA gives the filter-only query. Any other text adds a substring match over six
        ' columns.
        If 全域變數.PA = "" Then '這裡的PA不為空則為模糊搜尋
            SQL_Module.SQL1 = "SELECT  貨款匯入出款明細表.貨款流水號, 貨款匯入出款明細表.訂單流水號, 貨款匯入出款明細表.年份季度, 
                            貨款匯入出款明細表.客戶訂單號, 貨款匯入出款明細表.形體號, 貨款匯入出款明細表.顏色, 
                            貨款匯入出款明細表.楦型, 貨款匯入出款明細表.訂單數量, 貨款匯入出款明細表.出貨數量, 訂單控制表.備註, 
                            訂單控制表.生產工廠, 訂單控制表.訂單種類, 訂單控制表.工廠回復交期, 訂單控制表.客戶交期 AS 交期開始, 
                            訂單控制表.客戶交期1 AS 交期結束, 貨款匯入出款明細表.實際離廠日, 訂單控制表.明細建檔, 
                            訂單控制表.驗貨報告圖片, 貨款匯入出款明細表.資料流水號 
                    FROM    貨款匯入出款明細表 LEFT OUTER JOIN 訂單控制表 ON 貨款匯入出款明細表.資料流水號 = 訂單控制表.資料流水號 
                   " & kkk1 & kkk2 & kkk3 & kkk4 & kkk5 & kkk6 & "  ORDER BY 貨款匯入出款明細表.訂單流水號 DESC, 貨款匯入出款明細表.形體號, 貨款匯入出款明細表.顏色, 貨款匯入出款明細表.楦型"
        Else
            ' Doubling each quote keeps the keyword inside its '%...%' literals; for example,
            ' O'Neil becomes O''Neil. The OR group is joined with AND, so it only narrows the rows
            ' the kkk fragments already allow.
            Dim 關鍵字 As String = Replace(全域變數.PA, "'", "''")
            SQL_Module.SQL1 = "SELECT  貨款匯入出款明細表.貨款流水號, 貨款匯入出款明細表.訂單流水號, 貨款匯入出款明細表.年份季度, 
                            貨款匯入出款明細表.客戶訂單號, 貨款匯入出款明細表.形體號, 貨款匯入出款明細表.顏色, 
                            貨款匯入出款明細表.楦型, 貨款匯入出款明細表.訂單數量, 貨款匯入出款明細表.出貨數量, 訂單控制表.備註, 
                            訂單控制表.生產工廠, 訂單控制表.訂單種類, 訂單控制表.工廠回復交期, 訂單控制表.客戶交期 AS 交期開始, 
                            訂單控制表.客戶交期1 AS 交期結束, 貨款匯入出款明細表.實際離廠日, 訂單控制表.明細建檔, 
                            訂單控制表.驗貨報告圖片, 貨款匯入出款明細表.資料流水號 
                    FROM    貨款匯入出款明細表 LEFT OUTER JOIN 訂單控制表 ON 貨款匯入出款明細表.資料流水號 = 訂單控制表.資料流水號
                   " & kkk1 & kkk2 & kkk3 & kkk4 & kkk5 & kkk6 & "
                     AND (貨款匯入出款明細表.訂單流水號 LIKE '%" & 關鍵字 & "%' OR 貨款匯入出款明細表.客戶訂單號 LIKE '%" & 關鍵字 & "%' OR 貨款匯入出款明細表.形體號 LIKE '%" & 關鍵字 & "%' 
                          OR 貨款匯入出款明細表.顏色 LIKE '%" & 關鍵字 & "%' OR 貨款匯入出款明細表.楦型 LIKE '%" & 關鍵字 & "%' OR 訂單控制表.備註 LIKE '%" & 關鍵字 & "%') ORDER BY 貨款匯入出款明細表.訂單流水號 DESC, 貨款匯入出款明細表.形體號, 貨款匯入出款明細表.顏色, 貨款匯入出款明細表.楦型"
        End If

        全域變數.列印用SQL = SQL_Module.SQL1
        Call Set_DGV1載入後設定()
    End Sub

    ''' <summary>
    ''' The indexes follow the SELECT order: 0 to 18. Columns 0, 10, 17 and 18 stay bound but are
    ''' hidden; CellClick still reads 驗貨報告圖片 and 資料流水號 by name, and 明細建檔 by index 16.
    ''' </summary>
    Private Sub Set_grid()
        DataGridView1.Columns(0).Visible = False '貨款流水號
        DataGridView1.Columns(1).FillWeight = 155 '訂單流水號 
        DataGridView1.Columns(2).FillWeight = 60 '年份季度
        DataGridView1.Columns(3).FillWeight = 120 '客戶訂單號
        DataGridView1.Columns(4).FillWeight = 200 '形體號
        DataGridView1.Columns(5).FillWeight = 130 '顏色
        DataGridView1.Columns(6).FillWeight = 60 '楦型
        DataGridView1.Columns(7).FillWeight = 80 '訂單數量
        DataGridView1.Columns(8).FillWeight = 80 '出貨數量
        DataGridView1.Columns(9).FillWeight = 235 '備註
        DataGridView1.Columns(10).Visible = False '生產工廠 
        DataGridView1.Columns(11).FillWeight = 80 '訂單種類
        DataGridView1.Columns(12).FillWeight = 80 '工廠回復交期 
        DataGridView1.Columns(13).FillWeight = 80 '交期開始 
        DataGridView1.Columns(14).FillWeight = 80 '交期結束 
        DataGridView1.Columns(15).FillWeight = 90 '實際離廠日
        DataGridView1.Columns(16).FillWeight = 90 '明細建檔
        DataGridView1.Columns(17).Visible = False '驗貨報告圖片
        DataGridView1.Columns(18).Visible = False '資料流水號

        ' "#,##0" applies to numeric cell values; for example, 12345 is shown as 12,345.
        DataGridView1.Columns(7).DefaultCellStyle.Format = "#,##0" '格式化顯示的數字
        DataGridView1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '對齊儲存格
        DataGridView1.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight '對齊標頭列
        DataGridView1.Columns(8).DefaultCellStyle.Format = "#,##0" '格式化顯示的數字
        DataGridView1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '對齊儲存格
        DataGridView1.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight '對齊標頭列
    End Sub

    ''' <summary>
    ''' Closing conn1 first makes the State check always pass, so each loader opens conn1 fresh. The
    ''' final Close also ends the dr1 reader.
    ''' </summary>
    Private Sub ComboBox1下拉表單資料載入()
        conn1.Close()
        If conn1.State = 0 Then
            conn1.ConnectionString = SQL_Module.ConString
            conn1.Open()
        End If

        ' These loaders overwrite SQL_Module.SQL1; Set_訂單清單 sets it again before the list loads.
        SQL_Module.SQL1 = "SELECT SEASON FROM 季節清單 ORDER BY SEASON DESC"
        cmd1.CommandText = SQL_Module.SQL1
        cmd1.Connection = conn1
        dr1 = cmd1.ExecuteReader()
        ComboBox1.Items.Clear()

        While dr1.Read()
            ComboBox1.Items.Add(dr1.Item("SEASON"))
        End While

        conn1.Close()
    End Sub

    Private Sub ComboBox5下拉表單資料載入()

        conn1.Close()
        If conn1.State = 0 Then
            conn1.ConnectionString = SQL_Module.ConString
            conn1.Open()
        End If

        ' GROUP BY lists each factory once, sorted.
        SQL_Module.SQL1 = "SELECT 工廠 FROM 工廠控制表 GROUP BY 工廠 ORDER BY 工廠"
        cmd1.CommandText = SQL_Module.SQL1
        cmd1.Connection = conn1
        dr1 = cmd1.ExecuteReader()
        ComboBox5.Items.Clear()

        While dr1.Read()
            ComboBox5.Items.Add(dr1.Item("工廠"))
        End While

        conn1.Close()

    End Sub

    Private Sub ComboBox6下拉表單資料載入()
        conn1.Close()
        If conn1.State = 0 Then
            conn1.ConnectionString = SQL_Module.ConString
            conn1.Open()
        End If

        ' The order types offered come from the values already stored in 訂單控制表, one entry per
        ' distinct value.
        SQL_Module.SQL1 = "SELECT 訂單種類 FROM 訂單控制表 GROUP BY 訂單種類 ORDER BY 訂單種類"
        cmd1.CommandText = SQL_Module.SQL1
        cmd1.Connection = conn1
        dr1 = cmd1.ExecuteReader()
        ComboBox6.Items.Clear()

        While dr1.Read()
            ComboBox6.Items.Add(dr1.Item("訂單種類"))
        End While

        conn1.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Taken before the window exists as well as in Load: under Mono, setting it once the window
        ' exists hangs while another MDI child is maximised.
        Me.MdiParent = JALRORIA
    End Sub

    ''' <summary>
    ''' The form opens inside the JALRORIA MDI parent, maximised.
    ''' </summary>
    Private Sub 量產出貨明細表_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The combo boxes are filled before kkk1 is set. At that point kkk2 to kkk6 are still
        ' Nothing, and & treats Nothing as an empty string, so the first query carries only the
        ' CXL condition.
        Me.MdiParent = JALRORIA
        Me.WindowState = FormWindowState.Maximized
        Me.AutoScroll = True

        ' These three controls are only for display and launching. CellClick fills TextBox1 and
        ' CheckBox1 and decides whether Button30 is enabled.
        TextBox1.Enabled = False '設定不能輸入
        CheckBox1.Enabled = False '設定不能輸入
        Button30.Enabled = False '設定不能輸入

        ComboBox1下拉表單資料載入()
        ComboBox5下拉表單資料載入()
        ComboBox6下拉表單資料載入()
        ' The default filter keeps rows whose order-control CXL is NULL or 0. That includes joined
        ' rows with no 訂單控制表 record, whose CXL comes back NULL.
        kkk1 = "WHERE (訂單控制表.CXL IS NULL or 訂單控制表.CXL = 0)"
        Call Set_訂單清單()
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Clicks on the column header arrive with RowIndex -1.
        If e.RowIndex = -1 Then '如果點表頭的話，行會變成 -1
            Exit Sub
        End If

        '給變數賦值
        TextBox1.Text = DataGridView1.Item(1, e.RowIndex).Value.ToString '訂單流水號
        資料流水號_tb.Text = DataGridView1.Item("資料流水號", e.RowIndex).Value.ToString '選擇讀取訂單控制資料
        ' The cell text is converted to Boolean. A row with no order-control record (the LEFT JOIN)
        ' holds DBNull there and leaves the box unchecked.
        CheckBox1.Checked = Not IsDBNull(DataGridView1.Item(16, e.RowIndex).Value) AndAlso DataGridView1.Item(16, e.RowIndex).Value.ToString '訂單明細建檔
        ' The date picker cannot hold DBNull, so an empty 實際離廠日 shows today. If 實際離場日修改_bt is
        ' pressed without changing it, today's date is written.
        If IsDBNull(DataGridView1.Item("實際離廠日", e.RowIndex).Value) Then '顯示目前的實際離場記錄，若是空白則秀出當日日期
            實際離場_dtp.Value = Today
        Else
            實際離場_dtp.Value = DataGridView1.Item("實際離廠日", e.RowIndex).Value
        End If
        ' The order-detail button is enabled only when the row's 明細建檔 value is true.
        If CheckBox1.Checked = False Then
            Button30.Enabled = False
        Else
            Button30.Enabled = True
        End If

        '設定顯示型號圖片
        '先清空舊圖片
        PictureBox1.Image = Nothing

        ' The style picture is searched in three places, in this order: the 設計圖 category in
        ' 鞋型圖片資料庫, then any picture of that style in 鞋型圖片資料庫, then 鞋樣素描圖控制表 by 型體編號. Each level
        ' first runs its query to test for a row, then runs it again to read the bytes.
        conn.Close()
        If conn.State = 0 Then
            conn.ConnectionString = SQL_Module.ConString
            conn.Open()
        End If

        '先抓第一張圖片
        SQL_Module.SQL1 = "SELECT TOP(1) 圖片 FROM 鞋型圖片資料庫 WHERE 形體號 LIKE @形體號  AND 類別 LIKE N'設計圖'"
        cmd.Connection = conn
        cmd.CommandText = SQL_Module.SQL1
        cmd.Parameters.Clear()
        ' LIKE with this parameter has no added wildcards, so it matches the style text exactly,
        ' unless the text itself contains % or _.
        cmd.Parameters.AddWithValue("@形體號", Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells("形體號").Value))
        dr = cmd.ExecuteReader()

        ' The test reader still occupies conn. Closing conn also closes that reader, so the same
        ' query can run again on this connection.
        If dr.Read() Then
            '先清空舊圖片
            PictureBox1.Image = Nothing
            conn.Close()
            If conn.State = 0 Then
                conn.ConnectionString = SQL_Module.ConString
                conn.Open()
            End If
            '先抓第一張圖片
            SQL_Module.SQL1 = "SELECT TOP(1) 圖片 FROM 鞋型圖片資料庫 WHERE 形體號 LIKE @形體號  AND 類別 LIKE N'設計圖'"
            cmd.Connection = conn
            cmd.CommandText = SQL_Module.SQL1
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@形體號", Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells("形體號").Value))
            dr = cmd.ExecuteReader()

            ' TOP(1) gives at most one row here, so the loop sets the image once.
            While dr.Read()
                Dim 圖片 As Byte() = New Byte() {}
                圖片 = dr("圖片")
                ' The stream is left open; an image made by Image.FromStream needs its stream to
                ' stay open for as long as the image is used.
                Dim ms As New MemoryStream(圖片)
                PictureBox1.Image = Image.FromStream(ms)
            End While
            conn.Close()

        Else '鞋型圖片資料庫與鞋型資料庫沒資料時，從舊型圖找
            '先清空舊圖片
            PictureBox1.Image = Nothing
            conn.Close()
            If conn.State = 0 Then
                conn.ConnectionString = SQL_Module.ConString
                conn.Open()
            End If
            '從舊型圖找
            SQL_Module.SQL1 = "SELECT TOP(1) 圖片 FROM 鞋型圖片資料庫 WHERE 形體號 LIKE @形體號"
            cmd.Connection = conn
            cmd.CommandText = SQL_Module.SQL1
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@形體號", Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells("形體號").Value))
            dr = cmd.ExecuteReader()

            If dr.Read() Then
                '先清空舊圖片
                PictureBox1.Image = Nothing
                conn.Close()
                If conn.State = 0 Then
                    conn.ConnectionString = SQL_Module.ConString
                    conn.Open()
                End If
                '開始抓圖片
                SQL_Module.SQL1 = "SELECT TOP(1) 圖片 FROM 鞋型圖片資料庫 WHERE 形體號 LIKE @形體號"
                cmd.Connection = conn
                cmd.CommandText = SQL_Module.SQL1
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@形體號", Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells("形體號").Value))
                dr = cmd.ExecuteReader()
                While dr.Read()
                    Dim 圖片1 As Byte() = New Byte() {}
                    圖片1 = dr("圖片")
                    Dim ms1 As New MemoryStream(圖片1)
                    PictureBox1.Image = Image.FromStream(ms1)
                End While
                conn.Close()

            Else
                '先清空舊圖片
                PictureBox1.Image = Nothing
                conn.Close()
                If conn.State = 0 Then
                    conn.ConnectionString = SQL_Module.ConString
                    conn.Open()
                End If
                '從鞋樣素描圖找
                SQL_Module.SQL1 = "SELECT 圖片 FROM 鞋樣素描圖控制表 WHERE 型體編號 LIKE @形體號"
                cmd.Connection = conn
                cmd.CommandText = SQL_Module.SQL1
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@形體號", Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells("形體號").Value))
                dr = cmd.ExecuteReader()

                If dr.Read() Then
                    '先清空舊圖片
                    PictureBox1.Image = Nothing
                    conn.Close()
                    If conn.State = 0 Then
                        conn.ConnectionString = SQL_Module.ConString
                        conn.Open()
                    End If
                    '開始抓圖片
                    SQL_Module.SQL1 = "SELECT 圖片 FROM 鞋樣素描圖控制表 WHERE 型體編號 LIKE @形體號"
                    cmd.Connection = conn
                    cmd.CommandText = SQL_Module.SQL1
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@形體號", Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells("形體號").Value))
                    dr = cmd.ExecuteReader()
                    ' With several matching sketches, each one replaces the last, and the final
                    ' row returned is the one shown.
                    While dr.Read()
                        Dim 圖片2 As Byte() = New Byte() {}
                        圖片2 = dr("圖片")
                        Dim ms2 As New MemoryStream(圖片2)
                        PictureBox1.Image = Image.FromStream(ms2)
                    End While
                    conn.Close()
                Else '找不到圖片就跳過
                    ' When no source has a picture, PictureBox1 stays empty.
                    conn.Close()
                End If
            End If
        End If

        '用驗貨報告圖片去抓驗貨報告的檔案
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom '顯示型號圖片
        ' Every branch above ends with conn closed, so this always reopens it.
        If conn.State = 0 Then
            conn.ConnectionString = SQL_Module.ConString
            conn.Open()
        End If
        ' The key is the hidden 驗貨報告圖片 cell. A DBNull there becomes "" through Convert.ToString,
        ' which matches only reports whose number is empty.
        SQL_Module.SQL1 = "SELECT TOP(1) 驗貨報告 FROM 驗貨報告圖庫 WHERE 驗貨報告編號 LIKE @驗貨報告編號"
        cmd.Connection = conn
        cmd.CommandText = SQL_Module.SQL1
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@驗貨報告編號", Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells("驗貨報告圖片").Value))
        dr = cmd.ExecuteReader()
        ' PictureBox2 is cleared here, so a row with no report does not keep the previous row's
        ' image.
        PictureBox2.Image = Nothing
        While dr.Read()
            Dim 驗貨報告 As Byte() = New Byte() {}
            驗貨報告 = dr("驗貨報告")
            Dim ms As New MemoryStream(驗貨報告)
            PictureBox2.Image = Image.FromStream(ms)
        End While
        conn.Close()
        cmd.Parameters.Clear()
        PictureBox2.SizeMode = PictureBoxSizeMode.Zoom '顯示型號圖片
        全域變數.驗貨報告 = DataGridView1.Rows(e.RowIndex).Cells("驗貨報告圖片").Value
    End Sub

    ''' <summary>
    ''' Draws a 2-pixel blue line under a row when the next row has a different 訂單流水號. Since the
    ''' list is sorted by that column, the line separates order groups; rows A, A, B get one line,
    ''' under the second A.
    ''' </summary>
    Private Sub DataGridView1_RowPostPaint(ByVal sender As Object, ByVal e As DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint
        Using aBrush As New Pen(Color.Blue, 2)
            '最後一筆時會報錯,所以要屏蔽掉:
            If e.RowIndex = DataGridView1.Rows.Count - 1 Then Exit Sub

            '當前一行與下一行的Text值不一樣時才畫線:
            If DataGridView1.Item(1, e.RowIndex).Value.ToString <> DataGridView1.Item(1, e.RowIndex + 1).Value.ToString Then
                '開始畫線
                Dim left1 As Integer = CInt(IIf(DataGridView1.RowHeadersVisible, DataGridView1.RowHeadersWidth, 0))
                ' Height - 1 puts the line on the row's bottom pixel, between it and the next row.
                Dim top1 As Integer = e.RowBounds.Top + e.RowBounds.Height - 1 '兩行之間的線
                Dim right1 As Integer = left1 + DataGridView1.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) - DataGridView1.HorizontalScrollingOffset '設置線長
                e.Graphics.DrawLine(aBrush, left1, top1, right1, top1)
            Else
            End If
        End Using
    End Sub

    ''' <summary>
    ''' InputBox returns "" on Cancel, so Cancel or blank input reloads with the filters alone; this
    ''' makes Button9 the way to apply filter changes. PA is reset afterwards, so later reloads,
    ''' such as after a date update, don't reuse the keyword.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        全域變數.PA = InputBox("請輸入要查詢的資料", "", "", -1, -1) '-1 代表對話方塊中央
        Call Set_訂單清單()
        全域變數.PA = ""
    End Sub

    ''' <summary>
    ''' The order form is used through its default instance; once closed, the next reference creates
    ''' a new one, whose Load runs and reads PA.
    ''' </summary>
    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles Button30.Click
        If TextBox1.Text = "" Then
            MsgBox("請先選擇訂單資料")
            Exit Sub
        Else
            全域變數.PA = TextBox1.Text
            ' An open order window reads PA only in Load, so it is closed first.
            量產訂單明細表.Close()
            量產訂單明細表.Show()
            量產訂單明細表.WindowState = FormWindowState.Maximized
        End If
    End Sub

    ''' <summary>
    ''' CellClick leaves the clicked row's report key in 全域變數.驗貨報告 before this dialog can be opened.
    ''' </summary>
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        驗貨報告大圖.ShowDialog() '螢幕跳出窗體並保持鎮定靜止

    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' RotateFlip changes the bitmap in place, so Refresh is needed to repaint. PictureBox2 holds
        ' an image only after a row with a matching report is clicked; until then nothing turns.
        Me.PictureBox2.Image?.RotateFlip(RotateFlipType.Rotate90FlipNone) '順時鐘90度旋轉
        Me.PictureBox2.Refresh()
        Me.PictureBox2.SizeMode = PictureBoxSizeMode.Zoom
    End Sub

    ''' <summary>
    ''' Rotate270FlipNone equals turning 90 degrees counterclockwise; the same Refresh and null
    ''' check apply as in Button8.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Me.PictureBox2.Image?.RotateFlip(RotateFlipType.Rotate270FlipNone) '逆時鐘90度旋轉
        Me.PictureBox2.Refresh()
        Me.PictureBox2.SizeMode = PictureBoxSizeMode.Zoom
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Me.PictureBox2.Image?.RotateFlip(RotateFlipType.RotateNoneFlipX) '水平翻轉
        Me.PictureBox2.Refresh()
        Me.PictureBox2.SizeMode = PictureBoxSizeMode.Zoom
    End Sub

    ''' <summary>
    ''' Rotating 180 degrees and then mirroring left to right gives a top-to-bottom flip.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.PictureBox2.Image?.RotateFlip(RotateFlipType.Rotate180FlipX) '垂直翻轉
        Me.PictureBox2.Refresh()
        Me.PictureBox2.SizeMode = PictureBoxSizeMode.Zoom
    End Sub

    ''' <summary>
    ''' Rewrites only kkk1 and does not reload. Both outcomes still start with WHERE, because kkk2
    ''' to kkk6 and the keyword group begin with AND. Without wildcards, LIKE matches the season
    ''' text exactly.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If CheckBox2.Checked Then
            kkk1 = "WHERE (訂單控制表.CXL IS NULL or 訂單控制表.CXL = 0) AND 貨款匯入出款明細表.年份季度 LIKE '" & Replace(ComboBox1.Text, "'", "''") & "' "
        Else
            kkk1 = "WHERE ((訂單控制表.CXL IS NULL or 訂單控制表.CXL = 0)) "
        End If
    End Sub

    ''' <summary>
    ''' The combo-box value counts only while CheckBox8 is checked; checking it later reads the
    ''' current ComboBox6 text.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged
        If CheckBox8.Checked Then
            kkk2 = "AND 訂單控制表.訂單種類 LIKE '" & Replace(ComboBox6.Text, "'", "''") & "' "
        Else
            kkk2 = ""
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the factory filter, tied to CheckBox7.
    ''' </summary>
    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox5.SelectedIndexChanged
        If CheckBox7.Checked Then
            kkk3 = " AND 訂單控制表.生產工廠 LIKE '" & Replace(ComboBox5.Text, "'", "''") & "' "
        Else
            kkk3 = ""
        End If
    End Sub

    ''' <summary>
    ''' Hooked to Click, not CheckedChanged. A user click has already toggled Checked when Click
    ''' fires, so Checked is the new state; setting Checked from code does not run this handler.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.Click
        If CheckBox2.Checked Then
            kkk1 = "WHERE (訂單控制表.CXL IS NULL or 訂單控制表.CXL = 0) AND 貨款匯入出款明細表.年份季度 LIKE '" & Replace(ComboBox1.Text, "'", "''") & "' "
        Else
            kkk1 = "WHERE ((訂單控制表.CXL IS NULL or 訂單控制表.CXL = 0)) "
        End If
    End Sub

    Private Sub CheckBox8_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox8.Click
        If CheckBox8.Checked Then
            kkk2 = "AND 訂單控制表.訂單種類 LIKE '" & Replace(ComboBox6.Text, "'", "''") & "' "
        Else
            kkk2 = ""
        End If
    End Sub

    Private Sub CheckBox7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox7.Click
        If CheckBox7.Checked Then
            kkk3 = " AND 訂單控制表.生產工廠 LIKE '" & Replace(ComboBox5.Text, "'", "''") & "' "
        Else
            kkk3 = ""
        End If
    End Sub

    ''' <summary>
    ''' BETWEEN includes both ends. Only the day part of each picker is written, and DateTimePicker1
    ''' must be the earlier day, or the range matches nothing.
    ''' </summary>
    Private Sub CheckBox6_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox6.Click
        If CheckBox6.Checked Then
            kkk4 = " AND 訂單控制表.客戶交期 BETWEEN '" & Format((DateTimePicker1.Value), "yyyy/MM/dd") & "' AND '" & Format((DateTimePicker2.Value), "yyyy/MM/dd") & "' "
        Else
            kkk4 = ""
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.Click
        If CheckBox3.Checked Then
            kkk5 = " AND 訂單控制表.工廠回復交期 BETWEEN '" & Format((DateTimePicker3.Value), "yyyy/MM/dd") & "' AND '" & Format((DateTimePicker4.Value), "yyyy/MM/dd") & "' "
        Else
            kkk5 = ""
        End If
    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.Click
        If CheckBox4.Checked Then
            kkk6 = " AND 貨款匯入出款明細表.實際離廠日 BETWEEN '" & Format((DateTimePicker5.Value), "yyyy/MM/dd") & "' AND '" & Format((DateTimePicker6.Value), "yyyy/MM/dd") & "' "
        Else
            kkk6 = ""
        End If
    End Sub

    ''' <summary>
    ''' Each picker in a pair rebuilds the whole fragment, so changing either end updates it, but
    ''' only while its check box is checked.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        If CheckBox6.Checked Then
            kkk4 = " AND 訂單控制表.客戶交期 BETWEEN '" & Format((DateTimePicker1.Value), "yyyy/MM/dd") & "' AND '" & Format((DateTimePicker2.Value), "yyyy/MM/dd") & "' "
        Else
            kkk4 = ""
        End If
    End Sub

    Private Sub DateTimePicker2_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker2.ValueChanged
        If CheckBox6.Checked Then
            kkk4 = " AND 訂單控制表.客戶交期 BETWEEN '" & Format((DateTimePicker1.Value), "yyyy/MM/dd") & "' AND '" & Format((DateTimePicker2.Value), "yyyy/MM/dd") & "' "
        Else
            kkk4 = ""
        End If
    End Sub

    ''' <summary>
    ''' Same pairing for 工廠回復交期, tied to CheckBox3.
    ''' </summary>
    Private Sub DateTimePicker3_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker3.ValueChanged
        If CheckBox3.Checked Then
            kkk5 = " AND 訂單控制表.工廠回復交期 BETWEEN '" & Format((DateTimePicker3.Value), "yyyy/MM/dd") & "' AND '" & Format((DateTimePicker4.Value), "yyyy/MM/dd") & "' "
        Else
            kkk5 = ""
        End If
    End Sub

    Private Sub DateTimePicker4_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker4.ValueChanged
        If CheckBox3.Checked Then
            kkk5 = " AND 訂單控制表.工廠回復交期 BETWEEN '" & Format((DateTimePicker3.Value), "yyyy/MM/dd") & "' AND '" & Format((DateTimePicker4.Value), "yyyy/MM/dd") & "' "
        Else
            kkk5 = ""
        End If
    End Sub

    ''' <summary>
    ''' Same pairing for 實際離廠日, tied to CheckBox4.
    ''' </summary>
    Private Sub DateTimePicker5_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker5.ValueChanged
        If CheckBox4.Checked Then
            kkk6 = " AND 貨款匯入出款明細表.實際離廠日 BETWEEN '" & Format((DateTimePicker5.Value), "yyyy/MM/dd") & "' AND '" & Format((DateTimePicker6.Value), "yyyy/MM/dd") & "' "
        Else
            kkk6 = ""
        End If
    End Sub

    Private Sub DateTimePicker6_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker6.ValueChanged
        If CheckBox4.Checked Then
            kkk6 = " AND 貨款匯入出款明細表.實際離廠日 BETWEEN '" & Format((DateTimePicker5.Value), "yyyy/MM/dd") & "' AND '" & Format((DateTimePicker6.Value), "yyyy/MM/dd") & "' "
        Else
            kkk6 = ""
        End If
    End Sub

    ''' <summary>
    ''' Only shows a message; no data is touched.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        MsgBox("下次開發。")
    End Sub

    ''' <summary>
    ''' Writes the picker's day into 實際離廠日 of both tables, for the rows whose 資料流水號 matches the key
    ''' CellClick put in 資料流水號_tb: first 訂單控制表, then 貨款匯入出款明細表.
    ''' </summary>
    Private Sub 實際離場日修改_bt_Click(sender As Object, e As EventArgs) Handles 實際離場日修改_bt.Click
        '先更新訂單控制表的實際離廠日

        '設定資料庫的連線設定
        If conn.State = 0 Then
            conn.ConnectionString = SQL_Module.ConString
            conn.Open()
        End If
        ' The date goes in as a quoted literal; only the key is passed as a parameter.
        SQL_Module.SQL1 = "UPDATE 訂單控制表 SET 實際離廠日 = N'" & Format((實際離場_dtp.Value), "yyyy/MM/dd") & "' WHERE 資料流水號 LIKE @資料流水號"
        cmd.CommandText = SQL_Module.SQL1
        cmd.Connection = conn
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@資料流水號", 資料流水號_tb.Text)
        cmd.ExecuteNonQuery()
        ' The two updates run as separate commands with no transaction. If the second one fails,
        ' the first stays applied.
        conn.Close()
        '再更新貨款匯入出款明細表的實際離廠日
        '設定資料庫的連線設定
        If conn.State = 0 Then
            conn.ConnectionString = SQL_Module.ConString
            conn.Open()
        End If
        SQL_Module.SQL1 = "UPDATE 貨款匯入出款明細表 SET 實際離廠日 = N'" & Format((實際離場_dtp.Value), "yyyy/MM/dd") & "' WHERE 資料流水號 LIKE @資料流水號"
        cmd.CommandText = SQL_Module.SQL1
        cmd.Connection = conn
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@資料流水號", 資料流水號_tb.Text)
        cmd.ExecuteNonQuery()
        conn.Close()
        ' Reloading afterwards shows the new date, using the current kkk fragments and an empty
        ' PA.
        cmd.Parameters.Clear()

        '重新載入訂單清單
        Call Set_訂單清單()
    End Sub

End Class

Imports System.Data.SqlClient

Partial Public Class 樣品單控制表
    Inherits System.Windows.Forms.Form

    ''' <summary>The purpose (狀態) the list is narrowed to, set by the menu item that opens the form; empty for all.</summary>
    Public 用途 As String = ""

    Private Sub 樣品單控制表_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.MdiParent = JALRORIA
        Me.WindowState = FormWindowState.Maximized
        Me.AutoScroll = True
        cmd.Connection = conn
        Button11.Enabled = False
        ComboBox1下拉表單資料載入()
        ComboBox2下拉表單資料載入()
        ComboBox3下拉表單資料載入()
        ComboBox6下拉表單資料載入()
        ComboBox7下拉表單資料載入()
        ComboBox8下拉表單資料載入()
        ComboBox15下拉表單資料載入()
        ComboBox16下拉表單資料載入()
        ComboBox17下拉表單資料載入()
        ComboBox19下拉表單資料載入()
        Set_樣品單清單()
    End Sub

    ''' <summary>Clears the shared state this form sets for others: the keyword and the print SQL.</summary>
    Private Sub 樣品單控制表_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        PA = ""
        列印用SQL = ""
    End Sub

    ''' <summary>The sample orders, columns 0 to 18 in the order CellClick reads them.</summary>
    Private Const 樣品單SQL As String = "SELECT SO, 季節, 客戶, 型體號碼, 型體名稱, 國家, 狀態, REQ, ETA, 數量, 備註, ISS_DATE, 版次, 工廠, 楦頭編號, C_N, 中底, 模具編號, CN FROM 樣品訂單控制表 "

    Private Sub Set_樣品單清單()
        SQL1 = 樣品單SQL & If(用途 = "", "", "WHERE 狀態 LIKE @狀態 ") & "ORDER BY SO DESC"
        Set_清單(樣品單_dgv, ds, "@狀態", 用途)
    End Sub

    Private Sub Set_清單(grid As DataGridView, 資料 As DataSet, ParamArray 參數 As String())
        grid.DataSource = Nothing
        資料.Clear()
        If conn.State = ConnectionState.Closed Then
            conn.ConnectionString = ConString
            conn.Open()
        End If
        cmd.Connection = conn
        cmd.CommandText = SQL1
        cmd.Parameters.Clear()
        For i = 0 To 參數.Length - 1 Step 2
            cmd.Parameters.AddWithValue(參數(i), 參數(i + 1))
        Next
        da.SelectCommand = cmd
        da.Fill(資料)
        cmd.Parameters.Clear()
        conn.Close()
        grid.DataSource = 資料.Tables(0)
    End Sub

    ''' <summary>Opens a print form for the chosen order, handing it over in 列印用SQL with its SO and 版次.</summary>
    Private Sub Button32_Click(sender As Object, e As EventArgs) Handles Button32.Click, Button29.Click
        列印用SQL = 樣品單SQL & "WHERE SO LIKE @SO AND 版次 LIKE @版次"
        If sender Is Button32 Then
            列印_樣品單.SO = TextBox1.Text
            列印_樣品單.版次 = TextBox3.Text
            列印_樣品單.PictureBox1.Image = PictureBox1.Image
            列印_樣品單.Show()
        Else
            列印_樣品單_NEW.SO = TextBox1.Text
            列印_樣品單_NEW.版次 = TextBox3.Text
            列印_樣品單_NEW.Show()
        End If
    End Sub

    ''' <summary>The colourway lines of the order in TextBox1, 版次 TextBox3; 項次 in column 0 and 流水號 in 7.</summary>
    Private Sub Set_清單1()
        SQL1 = "SELECT 項次, 顏色, 架號, 數量, SIZE, KEEP, 借出者, 流水號, 版次 FROM 樣品訂單清單 WHERE SO LIKE @SO AND 版次 LIKE @版次 ORDER BY 項次"
        Set_清單(DataGridView2, ds1, "@SO", TextBox1.Text, "@版次", TextBox3.Text)
    End Sub

    ''' <summary>The part materials of the order; 部件 in column 1.</summary>
    Private Sub Set_清單2()
        SQL1 = "SELECT 項次 AS 排列, 部件, 材料名稱, 材料說明 AS 顏色, 廠商, 備註, 流水號 FROM 樣品訂單部件表 WHERE SO LIKE @SO AND 版次 LIKE @版次 ORDER BY 流水號, 項次"
        Set_清單(DataGridView3, ds2, "@SO", TextBox1.Text, "@版次", TextBox3.Text)
    End Sub

    ''' <summary>The parts of the order, one row each.</summary>
    Private Sub Set_清單3()
        SQL1 = "SELECT 部件 FROM 樣品訂單部件表 WHERE SO LIKE @SO AND 版次 LIKE @版次 GROUP BY 部件 ORDER BY 部件"
        Set_清單(DataGridView4, ds4, "@SO", TextBox1.Text, "@版次", TextBox3.Text)
    End Sub

    ''' <summary>The remark of each colourway line, row for row with DataGridView2.</summary>
    Private Sub Set_清單4()
        SQL1 = "SELECT 項次, 備註 FROM 樣品訂單清單 WHERE SO LIKE @SO AND 版次 LIKE @版次 ORDER BY 項次"
        Set_清單(DataGridView5, ds5, "@SO", TextBox1.Text, "@版次", TextBox3.Text)
    End Sub

    ''' <summary>Fills a picker with the values of a column, in the pattern of 量產出貨明細表's loaders.</summary>
    Private Sub 下拉表單資料載入(combo As ComboBox, sql As String, ParamArray 參數 As String())
        conn.Close()
        If conn.State = ConnectionState.Closed Then
            conn.ConnectionString = ConString
            conn.Open()
        End If
        SQL1 = sql
        cmd.CommandText = SQL1
        cmd.Connection = conn
        cmd.Parameters.Clear()
        For i = 0 To 參數.Length - 1 Step 2
            cmd.Parameters.AddWithValue(參數(i), 參數(i + 1))
        Next
        dr = cmd.ExecuteReader()
        combo.Items.Clear()
        While dr.Read()
            combo.Items.Add(dr.Item(0))
        End While
        cmd.Parameters.Clear()
        conn.Close()
    End Sub

    Private Sub ComboBox1下拉表單資料載入()
        下拉表單資料載入(ComboBox1, "SELECT 國家 FROM 國家清單 GROUP BY 國家 ORDER BY 國家")
    End Sub

    Private Sub ComboBox2下拉表單資料載入()
        下拉表單資料載入(ComboBox2, "SELECT 客戶 FROM 客戶清單 GROUP BY 客戶 ORDER BY 客戶")
    End Sub

    Private Sub ComboBox3下拉表單資料載入()
        下拉表單資料載入(ComboBox3, "SELECT PURPOSE FROM PURPOSE清單 GROUP BY PURPOSE ORDER BY PURPOSE")
    End Sub

    ''' <summary>The styles of the customer in ComboBox2.</summary>
    Private Sub ComboBox4下拉表單資料載入()
        下拉表單資料載入(ComboBox4, "SELECT 形體號 FROM 鞋型圖片資料庫 WHERE 客戶 LIKE @客戶 GROUP BY 形體號 ORDER BY 形體號", "@客戶", ComboBox2.Text)
    End Sub

    ''' <summary>The style names of the style in ComboBox4.</summary>
    Private Sub ComboBox5下拉表單資料載入()
        下拉表單資料載入(ComboBox5, "SELECT 形體名 FROM 鞋型圖片資料庫 WHERE 形體號 LIKE @形體號 GROUP BY 形體名 ORDER BY 形體名", "@形體號", ComboBox4.Text)
    End Sub

    Private Sub ComboBox6下拉表單資料載入()
        下拉表單資料載入(ComboBox6, "SELECT 部件 FROM 部件清單 GROUP BY 部件 ORDER BY 部件")
    End Sub

    Private Sub ComboBox7下拉表單資料載入()
        下拉表單資料載入(ComboBox7, "SELECT SEASON FROM 季節清單 ORDER BY SEASON DESC")
    End Sub

    Private Sub ComboBox8下拉表單資料載入()
        下拉表單資料載入(ComboBox8, "SELECT 工廠 FROM 工廠控制表 GROUP BY 工廠 ORDER BY 工廠")
    End Sub

    Private Sub ComboBox15下拉表單資料載入()
        下拉表單資料載入(ComboBox15, "SELECT 底台 FROM 中皮結構 GROUP BY 底台 ORDER BY 底台")
    End Sub

    Private Sub ComboBox16下拉表單資料載入()
        下拉表單資料載入(ComboBox16, "SELECT 中底 FROM 中底做法 GROUP BY 中底 ORDER BY 中底")
    End Sub

    Private Sub ComboBox17下拉表單資料載入()
        下拉表單資料載入(ComboBox17, "SELECT 模具編號 FROM 樣品訂單控制表 GROUP BY 模具編號 ORDER BY 模具編號")
    End Sub

    Private Sub ComboBox19下拉表單資料載入()
        下拉表單資料載入(ComboBox19, "SELECT CN FROM 樣品訂單控制表 GROUP BY CN ORDER BY CN")
    End Sub
End Class

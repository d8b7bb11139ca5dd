Partial Class 訂單價格利潤明細表
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposal of the base form sits in Finally, so it still runs if disposing the designer
        ' components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Every handler shares this one connection. ConnectionString is set only while the connection
    ''' is closed, and each step closes it afterwards, which also ends any reader still open on it.
    ''' </summary>
    Private ReadOnly conn As New SqlClient.SqlConnection '導入回圈SQL要重新聲明一個實體,否則與其他方法導入的SQL會有錯誤的情形發生,資料會錯亂

    Private ReadOnly da As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' The handlers reuse this one command, so each handler clears Parameters before adding its
    ''' own.
    ''' </summary>
    Private ReadOnly cmd As New SqlClient.SqlCommand
    Private ReadOnly ds As New DataSet '通用存放區
    Private ReadOnly ds1 As New DataSet '建立 訂單控制表 資料集
    Private ReadOnly ds2 As New DataSet '建立 訂單控制表 資料集
    ''' <summary>
    ''' The array has four elements, indexes 0 to 3. ReadOnly fixes only the array reference, so the
    ''' view buttons can still set the elements. Those buttons always leave element 3 False.
    ''' </summary>
    Private ReadOnly 檢視模式(3) As Boolean '宣告布林變數
    ''' <summary>
    ''' This is the running total for ProgressBar1, capped at 10000 by 進度條. Each save loop resets it
    ''' to 0 when it finishes.
    ''' </summary>
    Public 最終數 As Integer = 0 '計算最終資料筆數

    ''' <summary>
    ''' This holds the row count of the grid being saved. 進度條 divides 10000 by it, so it is set
    ''' before every call.
    ''' </summary>
    Public 資料數 As Integer = 0 '計算資料筆數


    ''' <summary>
    ''' The LEFT JOIN lists every order row, with NULL detail columns where no 訂單價格利潤明細表 record
    ''' exists yet. The six columns from 客戶付款 to 實際收款 all read Price.
    ''' </summary>
    Private ReadOnly MYSQL1 As String = "SELECT 訂單控制表.BUYER, 訂單控制表.年份季度, 訂單控制表.訂單流水號, 訂單控制表.客戶訂單號, 訂單控制表.型體號碼, 訂單控制表.GOODBOX AS 型體名稱, 訂單控制表.APMA確認 AS 顏色, 
                                   訂單控制表.TVW AS 楦型, 訂單控制表.訂單數量, 訂單控制表.客戶交期 AS 交期開始, 訂單控制表.客戶交期1 AS 交期結束, 訂單控制表.單價, 訂單控制表.總金額 AS 銷售金額, 
                                   訂單控制表.備註, 訂單控制表.生產工廠, 訂單控制表.資料流水號, 訂單價格利潤明細表.Quantity, 訂單價格利潤明細表.Currency, 訂單價格利潤明細表.Exchange, 
                                   訂單價格利潤明細表.Price, 訂單價格利潤明細表.Discount_price AS [Discount price], 訂單價格利潤明細表.Commercial_invoice AS [Commercial invoice], 
                                   訂單價格利潤明細表.Overage_invoice AS [Overage invoice], 訂單價格利潤明細表.Selling_price AS [Selling price], 訂單價格利潤明細表.HTS_code AS [HTS code], 
                                   訂單價格利潤明細表.Remark1, 訂單價格利潤明細表.Fty_price AS [Fty price], 訂單價格利潤明細表.Mold_cost AS [Mold cost], 
                                   訂單價格利潤明細表.Collected_mold_cost AS [Collected mold cost], 訂單價格利潤明細表.Amortization_qty AS [Amortization qty], 訂單價格利潤明細表.Profit, 
                                   訂單價格利潤明細表.Commission, 訂單價格利潤明細表.Remark2, 訂單價格利潤明細表.Price AS 客戶付款, 訂單價格利潤明細表.Price AS 未收款項, 
                                   訂單價格利潤明細表.Price AS 預收款項, 訂單價格利潤明細表.Price AS 成本金額, 訂單價格利潤明細表.Price AS 利潤, 訂單價格利潤明細表.Price AS 實際收款, 
                                   訂單價格利潤明細表.年份, 訂單價格利潤明細表.利潤表流水號, 訂單價格利潤明細表.審核
                             FROM  訂單控制表 LEFT OUTER JOIN 訂單價格利潤明細表 ON 訂單控制表.資料流水號 = 訂單價格利潤明細表.資料流水號 "


    ''' <summary>
    ''' The INNER JOIN keeps only orders that have a staging record. 利潤表流水號 comes from the staging
    ''' table, so a staged row has a key even before any detail record exists. Rows are sorted by
    ''' descending order number.
    ''' </summary>
    Private ReadOnly MYSQL2 As String = "SELECT     訂單控制表.BUYER, 訂單控制表.年份季度, 訂單控制表.訂單流水號, 訂單控制表.客戶訂單號, 訂單控制表.型體號碼, 訂單控制表.GOODBOX AS 型體名稱, 
                                       訂單控制表.APMA確認 AS 顏色, 訂單控制表.TVW AS 楦型, 訂單控制表.訂單數量, 訂單控制表.客戶交期 AS 交期開始, 訂單控制表.客戶交期1 AS 交期結束, 訂單控制表.單價, 
                                       訂單控制表.總金額 AS 銷售金額, 訂單控制表.備註, 訂單控制表.生產工廠, 訂單控制表.資料流水號, 訂單價格利潤明細表.Quantity, 訂單價格利潤明細表.Currency, 
                                       訂單價格利潤明細表.Exchange, 訂單價格利潤明細表.Price, 訂單價格利潤明細表.Discount_price AS [Discount price], 
                                       訂單價格利潤明細表.Commercial_invoice AS [Commercial invoice], 訂單價格利潤明細表.Overage_invoice AS [Overage invoice], 
                                       訂單價格利潤明細表.Selling_price AS [Selling price], 訂單價格利潤明細表.HTS_code AS [HTS code], 訂單價格利潤明細表.Remark1, 
                                       訂單價格利潤明細表.Fty_price AS [Fty price], 訂單價格利潤明細表.Mold_cost AS [Mold cost], 訂單價格利潤明細表.Collected_mold_cost AS [Collected mold cost], 
                                       訂單價格利潤明細表.Amortization_qty AS [Amortization qty], 訂單價格利潤明細表.Profit, 訂單價格利潤明細表.Commission, 訂單價格利潤明細表.Remark2, 
                                       訂單價格利潤明細表.Price AS 客戶付款, 訂單價格利潤明細表.Price AS 未收款項, 訂單價格利潤明細表.Price AS 預收款項, 訂單價格利潤明細表.Price AS 成本金額, 
                                       訂單價格利潤明細表.Price AS 利潤, 訂單價格利潤明細表.Price AS 實際收款, 訂單價格利潤明細表.年份, 訂單價格利潤表暫存檔.利潤表流水號, 訂單價格利潤明細表.審核
                            FROM       訂單控制表 INNER JOIN 訂單價格利潤表暫存檔 ON 訂單控制表.資料流水號 = 訂單價格利潤表暫存檔.資料流水號 LEFT OUTER JOIN
                                       訂單價格利潤明細表 ON 訂單控制表.資料流水號 = 訂單價格利潤明細表.資料流水號
                            ORDER BY   訂單控制表.訂單流水號 DESC"

    Public Sub New()
        InitializeComponent()
        ' Taken before the window exists as well as in Load: under Mono, setting it once the window
        ' exists hangs while another MDI child is maximised.
        Me.MdiParent = JALRORIA
    End Sub

End Class

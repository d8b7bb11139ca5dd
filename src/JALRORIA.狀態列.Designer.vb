<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JALRORIA
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents 樣品進度表TITTINGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents METOO專用PAGE導入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 樣品進度表FORMETOOPAG導入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 樣品單資料庫除錯1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 樣品進度表英文版DEVELOPMENTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 樣品進度表英文版SALESToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 樣品進度表英文版SHOWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 樣品進度表英文版CONFIRMATIONToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 驗貨報告圖片導入資料庫ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 驗貨報告資料庫ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保證書出貨統計資料ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 樣品標籤批量列印DEVELOPMENTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 樣品標籤批量列印SHOWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 樣品標籤批量列印SALESToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 樣品標籤批量列印CONFIRMATIONToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 底台中皮結構ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Setting Value outside the range from Minimum to Maximum throws ArgumentOutOfRangeException.
    ''' With the default range of 0 to 100, a Value of 101 fails, so clamp the value or set the
    ''' range before reporting progress.
    ''' </summary>
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents 製鞋技術資料庫除錯1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 量產訂單輸入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 訂單價格利潤明細表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents 成本資料庫管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' An Integer field starts at 0. With Visual Basic's default integer overflow checking, adding
    ''' past 2,147,483,647 raises OverflowException rather than wrapping.
    ''' </summary>
    Private m_ChildFormNumber As Integer
End Class

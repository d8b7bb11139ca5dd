Partial Class JALRORIA
    Inherits System.Windows.Forms.Form

    Friend WithEvents ORIGINALSAMPLEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OTHERSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DORDELIADEVELOPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SKETCHToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PHOTOSToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PROTOTYPEToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SALESSAMPLEToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ORIGINALToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OTHERSToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 採購系統管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 供應商管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 製鞋技術資料管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 型體控制表ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 部件清單控制表ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 楦頭規格表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 楦頭圖片導入資料庫ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 楦頭圖片資料庫ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 一般物料供應商資料管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 零用金支付對帳表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 一般物料請購單申請ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 一般物料請購單核准ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 一般物料請購單一覽表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 人事系統管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 人員入職資料表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 人員考勤明細表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 請假申請ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 請假核准ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 考勤打卡資料補登ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 人員ID卡系統配置設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 量產訂單控制表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 量產CXL訂單紀錄表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 量產出貨明細表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 量產進度表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 預告訂單轉量產訂單ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class

Imports System.Data.OleDb
Partial Class JALRORIA
    Inherits System.Windows.Forms.Form

    Friend WithEvents 樣品物料調料單申請ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As ToolStripSeparator
    Friend WithEvents 樣品物料調料單核準ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 樣品物料調料單一覽表ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As ToolStripSeparator
    Friend WithEvents METOOBUSINESSToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CAPACITYToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OFFICIALORDERSToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PACKINGToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PRODUCTIONSCHEDULEToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OTHERSToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents METOOPREPRODUCTIONToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents COMMERCIALAZITIONREPORTToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FITTINGToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PRODUCTIONSPECToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OTHERSToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents FACTORY資料管理ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DELIVERYADDRESS資料管理ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 模具開發控制表ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 品保系統管理ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 試穿訂料授權書ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents 鞋樣素描控制表ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 形體總表MINIWALLToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 樣品單控制表SHOWToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 樣品單控制表SALESToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 樣品進度表DEVELOPMENTToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 樣品INVOICEDEVELOPMENTToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 樣品進度表SHOWToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 樣品進度表SALESToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents 樣品INVOICESHOWToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As ToolStripSeparator
    Friend WithEvents 樣品INVOICESALESToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 人員行政物料領用記錄表ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As ToolStripSeparator
    Friend WithEvents 樣品單控制表CONFIRMATIONToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 樣品進度表CONFIRMATIONToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 樣品INVOICECONFIRMATIONToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As ToolStripSeparator
    Friend WithEvents 樣品單控制表FITTINGToolStripMenuItem As ToolStripMenuItem
End Class

Partial Class JALRORIA
    Inherits System.Windows.Forms.Form

    Friend WithEvents ArrangeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents 個人帳號管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 圖片資料庫管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 鞋型圖片導入資料庫ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 鞋型圖片資料庫ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 樣品訂單管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 樣品單控制表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 量產訂單管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 預告訂單控制表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 成本系統管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 歷史單價紀錄表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 資料庫系統管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 系統使用者管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 系統編碼規則1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FTP資料夾管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 系統執行檔版本管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 財務系統管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 零用金支付申請ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 零用金支付審核ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 零用金支付核准ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 零用金支付單列印ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 零用金支付申請ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 零用金支付審核ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 零用金支付核准ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 零用金支付單列印ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 簽名檔管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 樣品報價控制表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 共享文件夾ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents METOODEVELOPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SKETCHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PHOTOSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PROTOTYPEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SALESSAMPLEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem("檔案(&F)")
        Me.NewWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("新增視窗(&N)")
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("結束(&X)")
        Me.樣品訂單管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品訂單管理")
        Me.樣品單控制表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品單控制表")
        Me.樣品單控制表SHOWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品單控制表SHOW")
        Me.樣品單控制表SALESToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品單控制表SALES")
        Me.樣品單控制表CONFIRMATIONToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品單控制表CONFIRMATION")
        Me.樣品單控制表FITTINGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品單控制表FITTING")
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.樣品進度表DEVELOPMENTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品進度表DEVELOPMENT")
        Me.樣品進度表SHOWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品進度表SHOW")
        Me.樣品進度表SALESToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品進度表SALES")
        Me.樣品進度表CONFIRMATIONToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品進度表CONFIRMATION")
        Me.樣品進度表TITTINGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品進度表TITTING")
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.樣品進度表英文版DEVELOPMENTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品進度表英文版DEVELOPMENT")
        Me.樣品進度表英文版SALESToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品進度表英文版SALES")
        Me.樣品進度表英文版SHOWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品進度表英文版SHOW")
        Me.樣品進度表英文版CONFIRMATIONToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品進度表英文版CONFIRMATION")
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.樣品INVOICEDEVELOPMENTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品INVOICEDEVELOPMENT")
        Me.樣品INVOICESHOWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品INVOICESHOW")
        Me.樣品INVOICESALESToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品INVOICESALES")
        Me.樣品INVOICECONFIRMATIONToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品INVOICECONFIRMATION")
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.樣品標籤批量列印DEVELOPMENTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品標籤批量列印DEVELOPMENT")
        Me.樣品標籤批量列印SHOWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品標籤批量列印SHOW")
        Me.樣品標籤批量列印SALESToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品標籤批量列印SALES")
        Me.樣品標籤批量列印CONFIRMATIONToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品標籤批量列印CONFIRMATION")
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.樣品報價控制表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品報價控制表")
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.樣品物料調料單申請ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品物料調料單申請")
        Me.樣品物料調料單核準ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品物料調料單核準")
        Me.樣品物料調料單一覽表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品物料調料單一覽表")
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.樣品進度表FORMETOOPAG導入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品進度表FORMETOOPAG導入")
        Me.METOO專用PAGE導入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("METOO專用PAGE導入")
        Me.樣品單資料庫除錯1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("樣品單資料庫除錯1")
        Me.量產訂單管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("量產訂單管理")
        Me.預告訂單控制表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("預告訂單控制表")
        Me.預告訂單轉量產訂單ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("預告訂單轉量產訂單")
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.量產訂單輸入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("量產訂單輸入")
        Me.量產訂單控制表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("量產訂單控制表")
        Me.量產CXL訂單紀錄表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("量產CXL訂單紀錄表")
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.量產出貨明細表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("量產出貨明細表")
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.量產進度表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("量產進度表")
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.保證書出貨統計資料ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("保證書出貨統計資料")
        Me.成本系統管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("成本系統管理")
        Me.訂單價格利潤明細表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("訂單價格利潤明細表")
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.歷史單價紀錄表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("歷史單價紀錄表")
        Me.成本資料庫管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("成本資料庫管理")
        Me.財務系統管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("財務系統管理")
        Me.零用金支付申請ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("零用金支付申請")
        Me.零用金支付審核ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("零用金支付審核")
        Me.零用金支付核准ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("零用金支付核准")
        Me.零用金支付單列印ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("零用金支付單列印")
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.零用金支付申請ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem("零用金支付申請")
        Me.零用金支付審核ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem("零用金支付審核")
        Me.零用金支付核准ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem("零用金支付核准")
        Me.零用金支付單列印ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem("零用金支付單列印")
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.零用金支付對帳表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("零用金支付對帳表")
        Me.採購系統管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("採購系統管理")
        Me.供應商管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("供應商管理")
        Me.一般物料供應商資料管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("一般物料供應商資料管理")
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.一般物料請購單申請ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("一般物料請購單申請")
        Me.一般物料請購單核准ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("一般物料請購單核准")
        Me.一般物料請購單一覽表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("一般物料請購單一覽表")
        Me.製鞋技術資料管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("製鞋技術資料管理")
        Me.型體控制表ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem("型體控制表")
        Me.部件清單控制表ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem("部件清單控制表")
        Me.楦頭規格表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("楦頭規格表")
        Me.底台中皮結構ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("底台中皮結構")
        Me.模具開發控制表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("模具開發控制表")
        Me.鞋樣素描控制表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("鞋樣素描控制表")
        Me.形體總表MINIWALLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("形體總表MINIWALL")
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FACTORY資料管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("FACTORY資料管理")
        Me.DELIVERYADDRESS資料管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("DELIVERYADDRESS資料管理")
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.製鞋技術資料庫除錯1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("製鞋技術資料庫除錯1")
        Me.品保系統管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("品保系統管理")
        Me.試穿訂料授權書ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem("試穿訂料授權書")
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.驗貨報告圖片導入資料庫ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("驗貨報告圖片導入資料庫")
        Me.驗貨報告資料庫ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("驗貨報告資料庫")
        Me.人事系統管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("人事系統管理")
        Me.人員入職資料表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("人員入職資料表")
        Me.人員考勤明細表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("人員考勤明細表")
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.請假申請ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("請假申請")
        Me.請假核准ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("請假核准")
        Me.考勤打卡資料補登ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("考勤打卡資料補登")
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.人員ID卡系統配置設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("人員ID卡系統配置設定")
        Me.人員行政物料領用記錄表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("人員行政物料領用記錄表")
        Me.圖片資料庫管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("圖片資料庫管理")
        Me.鞋型圖片導入資料庫ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("鞋型圖片導入資料庫")
        Me.鞋型圖片資料庫ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("鞋型圖片資料庫")
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.楦頭圖片導入資料庫ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("楦頭圖片導入資料庫")
        Me.楦頭圖片資料庫ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("楦頭圖片資料庫")
        Me.共享文件夾ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("共享文件夾")
        Me.METOODEVELOPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("METOODEVELOP")
        Me.DORDELIADEVELOPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("DORDELIADEVELOP")
        Me.METOOBUSINESSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("METOOBUSINESS")
        Me.METOOPREPRODUCTIONToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("METOOPREPRODUCTION")
        Me.SKETCHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("SKETCH")
        Me.PHOTOSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("PHOTOS")
        Me.PROTOTYPEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("PROTOTYPE")
        Me.SALESSAMPLEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("SALESSAMPLE")
        Me.ORIGINALSAMPLEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("ORIGINALSAMPLE")
        Me.OTHERSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("OTHERS")
        Me.SKETCHToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem("SKETCH")
        Me.PHOTOSToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem("PHOTOS")
        Me.PROTOTYPEToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem("PROTOTYPE")
        Me.SALESSAMPLEToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem("SALESSAMPLE")
        Me.ORIGINALToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("ORIGINAL")
        Me.OTHERSToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem("OTHERS")
        Me.CAPACITYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("CAPACITY")
        Me.OFFICIALORDERSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("OFFICIALORDERS")
        Me.PACKINGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("PACKING")
        Me.PRODUCTIONSCHEDULEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("PRODUCTIONSCHEDULE")
        Me.OTHERSToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem("OTHERS")
        Me.COMMERCIALAZITIONREPORTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("COMMERCIALAZITIONREPORT")
        Me.FITTINGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("FITTING")
        Me.PRODUCTIONSPECToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("PRODUCTIONSPEC")
        Me.OTHERSToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem("OTHERS")
        Me.資料庫系統管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("資料庫系統管理")
        Me.系統使用者管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("系統使用者管理")
        Me.個人帳號管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("個人帳號管理")
        Me.簽名檔管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("簽名檔管理")
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.系統編碼規則1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("系統編碼規則1")
        Me.FTP資料夾管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("FTP資料夾管理")
        Me.系統執行檔版本管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("系統執行檔版本管理")
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem("視窗(&W)")
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("重疊顯示(&C)")
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("垂直並排(&V)")
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("水平並排(&H)")
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("排列圖示(&A)")
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("全部關閉(&L)")
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewWindowToolStripMenuItem, Me.ToolStripSeparator4, Me.ExitToolStripMenuItem})
        Me.樣品訂單管理ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.樣品單控制表ToolStripMenuItem, Me.樣品單控制表SHOWToolStripMenuItem, Me.樣品單控制表SALESToolStripMenuItem, Me.樣品單控制表CONFIRMATIONToolStripMenuItem, Me.樣品單控制表FITTINGToolStripMenuItem, Me.ToolStripSeparator7, Me.樣品進度表DEVELOPMENTToolStripMenuItem, Me.樣品進度表SHOWToolStripMenuItem, Me.樣品進度表SALESToolStripMenuItem, Me.樣品進度表CONFIRMATIONToolStripMenuItem, Me.樣品進度表TITTINGToolStripMenuItem, Me.ToolStripSeparator16, Me.樣品進度表英文版DEVELOPMENTToolStripMenuItem, Me.樣品進度表英文版SALESToolStripMenuItem, Me.樣品進度表英文版SHOWToolStripMenuItem, Me.樣品進度表英文版CONFIRMATIONToolStripMenuItem, Me.ToolStripSeparator17, Me.樣品INVOICEDEVELOPMENTToolStripMenuItem, Me.樣品INVOICESHOWToolStripMenuItem, Me.樣品INVOICESALESToolStripMenuItem, Me.樣品INVOICECONFIRMATIONToolStripMenuItem, Me.ToolStripSeparator18, Me.樣品標籤批量列印DEVELOPMENTToolStripMenuItem, Me.樣品標籤批量列印SHOWToolStripMenuItem, Me.樣品標籤批量列印SALESToolStripMenuItem, Me.樣品標籤批量列印CONFIRMATIONToolStripMenuItem, Me.ToolStripSeparator19, Me.樣品報價控制表ToolStripMenuItem, Me.ToolStripSeparator15, Me.樣品物料調料單申請ToolStripMenuItem, Me.樣品物料調料單核準ToolStripMenuItem, Me.樣品物料調料單一覽表ToolStripMenuItem, Me.ToolStripSeparator20, Me.樣品進度表FORMETOOPAG導入ToolStripMenuItem, Me.METOO專用PAGE導入ToolStripMenuItem, Me.樣品單資料庫除錯1ToolStripMenuItem})
        Me.量產訂單管理ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.預告訂單控制表ToolStripMenuItem, Me.預告訂單轉量產訂單ToolStripMenuItem, Me.ToolStripSeparator12, Me.量產訂單輸入ToolStripMenuItem, Me.量產訂單控制表ToolStripMenuItem, Me.量產CXL訂單紀錄表ToolStripMenuItem, Me.ToolStripSeparator13, Me.量產出貨明細表ToolStripMenuItem, Me.ToolStripSeparator24, Me.量產進度表ToolStripMenuItem, Me.ToolStripSeparator22, Me.保證書出貨統計資料ToolStripMenuItem})
        Me.成本系統管理ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.訂單價格利潤明細表ToolStripMenuItem, Me.ToolStripSeparator23, Me.歷史單價紀錄表ToolStripMenuItem, Me.成本資料庫管理ToolStripMenuItem})
        Me.財務系統管理ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.零用金支付申請ToolStripMenuItem, Me.零用金支付審核ToolStripMenuItem, Me.零用金支付核准ToolStripMenuItem, Me.零用金支付單列印ToolStripMenuItem, Me.ToolStripSeparator3, Me.零用金支付申請ToolStripMenuItem1, Me.零用金支付審核ToolStripMenuItem2, Me.零用金支付核准ToolStripMenuItem3, Me.零用金支付單列印ToolStripMenuItem4, Me.ToolStripSeparator6, Me.零用金支付對帳表ToolStripMenuItem})
        Me.採購系統管理ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.供應商管理ToolStripMenuItem, Me.一般物料供應商資料管理ToolStripMenuItem, Me.ToolStripSeparator8, Me.一般物料請購單申請ToolStripMenuItem, Me.一般物料請購單核准ToolStripMenuItem, Me.一般物料請購單一覽表ToolStripMenuItem})
        Me.製鞋技術資料管理ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.型體控制表ToolStripMenuItem1, Me.部件清單控制表ToolStripMenuItem1, Me.楦頭規格表ToolStripMenuItem, Me.底台中皮結構ToolStripMenuItem, Me.模具開發控制表ToolStripMenuItem, Me.鞋樣素描控制表ToolStripMenuItem, Me.形體總表MINIWALLToolStripMenuItem, Me.ToolStripSeparator1, Me.FACTORY資料管理ToolStripMenuItem, Me.DELIVERYADDRESS資料管理ToolStripMenuItem, Me.ToolStripSeparator2, Me.製鞋技術資料庫除錯1ToolStripMenuItem})
        Me.品保系統管理ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.試穿訂料授權書ToolStripMenuItem1, Me.ToolStripSeparator21, Me.驗貨報告圖片導入資料庫ToolStripMenuItem, Me.驗貨報告資料庫ToolStripMenuItem})
        Me.人事系統管理ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.人員入職資料表ToolStripMenuItem, Me.人員考勤明細表ToolStripMenuItem, Me.ToolStripSeparator9, Me.請假申請ToolStripMenuItem, Me.請假核准ToolStripMenuItem, Me.考勤打卡資料補登ToolStripMenuItem, Me.ToolStripSeparator10, Me.人員ID卡系統配置設定ToolStripMenuItem, Me.人員行政物料領用記錄表ToolStripMenuItem})
        Me.圖片資料庫管理ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.鞋型圖片導入資料庫ToolStripMenuItem, Me.鞋型圖片資料庫ToolStripMenuItem, Me.ToolStripSeparator11, Me.楦頭圖片導入資料庫ToolStripMenuItem, Me.楦頭圖片資料庫ToolStripMenuItem})
        Me.共享文件夾ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.METOODEVELOPToolStripMenuItem, Me.DORDELIADEVELOPToolStripMenuItem, Me.METOOBUSINESSToolStripMenuItem, Me.METOOPREPRODUCTIONToolStripMenuItem})
        Me.METOODEVELOPToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SKETCHToolStripMenuItem, Me.PHOTOSToolStripMenuItem, Me.PROTOTYPEToolStripMenuItem, Me.SALESSAMPLEToolStripMenuItem, Me.ORIGINALSAMPLEToolStripMenuItem, Me.OTHERSToolStripMenuItem})
        Me.DORDELIADEVELOPToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SKETCHToolStripMenuItem1, Me.PHOTOSToolStripMenuItem1, Me.PROTOTYPEToolStripMenuItem1, Me.SALESSAMPLEToolStripMenuItem1, Me.ORIGINALToolStripMenuItem, Me.OTHERSToolStripMenuItem1})
        Me.METOOBUSINESSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CAPACITYToolStripMenuItem, Me.OFFICIALORDERSToolStripMenuItem, Me.PACKINGToolStripMenuItem, Me.PRODUCTIONSCHEDULEToolStripMenuItem, Me.OTHERSToolStripMenuItem2})
        Me.METOOPREPRODUCTIONToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.COMMERCIALAZITIONREPORTToolStripMenuItem, Me.FITTINGToolStripMenuItem, Me.PRODUCTIONSPECToolStripMenuItem, Me.OTHERSToolStripMenuItem3})
        Me.資料庫系統管理ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.系統使用者管理ToolStripMenuItem, Me.個人帳號管理ToolStripMenuItem, Me.簽名檔管理ToolStripMenuItem, Me.ToolStripSeparator5, Me.系統編碼規則1ToolStripMenuItem, Me.FTP資料夾管理ToolStripMenuItem, Me.系統執行檔版本管理ToolStripMenuItem})
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem, Me.ToolStripSeparator14, Me.CloseAllToolStripMenuItem})
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.樣品訂單管理ToolStripMenuItem, Me.量產訂單管理ToolStripMenuItem, Me.成本系統管理ToolStripMenuItem, Me.財務系統管理ToolStripMenuItem, Me.採購系統管理ToolStripMenuItem, Me.製鞋技術資料管理ToolStripMenuItem, Me.品保系統管理ToolStripMenuItem, Me.人事系統管理ToolStripMenuItem, Me.圖片資料庫管理ToolStripMenuItem, Me.共享文件夾ToolStripMenuItem, Me.資料庫系統管理ToolStripMenuItem, Me.WindowsMenu})
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        '進度條 的範圍 0 到 10000, 與 主畫面.進度條() 的上限相同
        Me.ToolStripProgressBar1.Maximum = 10000
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripProgressBar1})
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3.Visible = False
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button1.Visible = False
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip)
        Me.ClientSize = New System.Drawing.Size(1914, 1020)
        Me.Text = "JALRORIA"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    End Sub
End Class

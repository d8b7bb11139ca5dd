-- JALRORIA database: every table and column that the program's SQL reads or writes.
-- Dates are kept as the text 'yyyy/MM/dd' that the program writes and compares.

CREATE TABLE 鞋型圖片資料庫 (客戶 nvarchar(100), 形體號 nvarchar(100), 形體名 nvarchar(200), 類別 nvarchar(50), 圖片 varbinary(max));
CREATE TABLE 鞋樣素描圖控制表 (型體編號 nvarchar(100), 圖片 varbinary(max));
CREATE TABLE 樣品訂單清單 (SO nvarchar(50), 項次 nvarchar(10), 架號 nvarchar(50), 數量 nvarchar(20), SIZE nvarchar(50), KEEP nvarchar(50), 顏色 nvarchar(100), 流水號 nvarchar(20), 版次 nvarchar(10), 借出者 nvarchar(50), 備註 nvarchar(max));
CREATE TABLE 樣品訂單部件表 (SO nvarchar(50), 項次 nvarchar(10), 部件 nvarchar(100), 材料名稱 nvarchar(200), 材料說明 nvarchar(200), 備註 nvarchar(max), 廠商 nvarchar(100), 版次 nvarchar(10), 流水號 nvarchar(20));
CREATE TABLE 中皮結構 (底台 nvarchar(100), 中皮 nvarchar(200), 結構 nvarchar(200));
CREATE TABLE 中底做法 (中底 nvarchar(100), 做法 nvarchar(max));
CREATE TABLE 訂單控制表 (資料流水號 int, 訂單流水號 nvarchar(50), 年份季度 nvarchar(20), 客戶訂單號 nvarchar(50), BUYER nvarchar(100), 型體號碼 nvarchar(100), GOODBOX nvarchar(200), APMA確認 nvarchar(100), TVW nvarchar(50), 訂單數量 int, 客戶交期 nvarchar(10), 客戶交期1 nvarchar(10), 工廠回復交期 nvarchar(10), 實際離廠日 nvarchar(10), 單價 float, 總金額 float, 備註 nvarchar(max), 生產工廠 nvarchar(100), 訂單種類 nvarchar(50), 明細建檔 bit, 驗貨報告圖片 nvarchar(50), CXL bit);
CREATE TABLE 訂單明細表抬頭 (訂單流水號 nvarchar(50), ModeOfDelivery nvarchar(100), DeliveryTerms nvarchar(100), FromPort nvarchar(100), ToPort nvarchar(100), 工廠 nvarchar(100), DeliveryAddress nvarchar(max), CustomerRequisition nvarchar(200), OrgShipDate nvarchar(10), ShippingCarrier nvarchar(100), VendorReference nvarchar(100), ModifiedDate nvarchar(10), ShipDate nvarchar(10), SalesOrder nvarchar(100), CustomerName nvarchar(200), 下單日 nvarchar(10), 交期 nvarchar(10), ETADate nvarchar(10), CreatedDate nvarchar(10), Brand nvarchar(100));
CREATE TABLE 訂單明細表 (資料流水號 int, 訂單流水號 nvarchar(50), [4] int, [4.5] int, [5] int, [5.5] int, [6] int, [6.5] int, [7] int, [7.5] int, [8] int, [8.5] int, [9] int, [9.5] int, [10] int, [10.5] int, [11] int, [11.5] int, [12] int, [12.5] int, [13] int, [14] int);
CREATE TABLE 訂單附件資料 (訂單流水號 nvarchar(50), 附件數 nvarchar(10), 圖片 varbinary(max));
CREATE TABLE 貨款匯入出款明細表 (貨款流水號 int, 資料流水號 int, 訂單流水號 nvarchar(50), 年份季度 nvarchar(20), 客戶訂單號 nvarchar(50), 形體號 nvarchar(100), 顏色 nvarchar(100), 楦型 nvarchar(50), 訂單數量 int, 出貨數量 int, 實際離廠日 nvarchar(10));
CREATE TABLE 季節清單 (SEASON nvarchar(20));
CREATE TABLE 工廠控制表 (工廠 nvarchar(100));
CREATE TABLE 驗貨報告圖庫 (驗貨報告編號 nvarchar(50), 驗貨報告 varbinary(max));
CREATE TABLE 訂單價格利潤明細表 (利潤表流水號 nvarchar(20), 資料流水號 int, 訂單流水號 nvarchar(50), 客戶訂單號 nvarchar(50), 年份 nvarchar(10), 類型 nvarchar(50), 審核 nvarchar(10), Quantity float, Currency nvarchar(10), Exchange float, Price float, Discount_price float, Commercial_invoice float, Overage_invoice float, Selling_price float, HTS_code nvarchar(50), Remark1 nvarchar(max), Fty_price float, Mold_cost float, Collected_mold_cost float, Amortization_qty float, Profit float, Commission float, Remark2 nvarchar(max));
CREATE TABLE 訂單價格利潤表暫存檔 (利潤表流水號 nvarchar(20), 資料流水號 int, 訂單流水號 nvarchar(50));
CREATE TABLE 樣品訂單控制表 (SO nvarchar(50), 季節 nvarchar(20), 客戶 nvarchar(100), 型體號碼 nvarchar(100), 型體名稱 nvarchar(200), 國家 nvarchar(50), 狀態 nvarchar(50), REQ nvarchar(10), ETA nvarchar(10), 數量 float, 備註 nvarchar(max), ISS_DATE nvarchar(10), 版次 nvarchar(10), 工廠 nvarchar(100), 楦頭編號 nvarchar(50), C_N nvarchar(100), 中底 nvarchar(100), 模具編號 nvarchar(50), CN nvarchar(50));
CREATE TABLE 國家清單 (國家 nvarchar(50));
CREATE TABLE PURPOSE清單 (PURPOSE nvarchar(50));
CREATE TABLE 顏色清單 (顏色 nvarchar(100));
CREATE TABLE 客戶清單 (客戶 nvarchar(100));
CREATE TABLE 部件清單 (部件 nvarchar(100), 類別 nvarchar(10));
CREATE TABLE 廠商清單 (廠商 nvarchar(100), 電話 nvarchar(50));
CREATE TABLE 系統使用者 (帳號 nvarchar(50), 姓名 nvarchar(50));

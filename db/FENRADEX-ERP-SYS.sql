-- FENRADEX-ERP-SYS.sql
-- Schema of the SQL Server catalog FENRADEX-ERP-SYS that the program opens (ConString: every job of the ERP),
-- and the rows a start needs. Plain T-SQL: it runs on SQL Server, and the SQL Server stand-in
-- (stubs/SqlServer) builds <dataDir>/FENRADEX-ERP-SYS.db from this file on its first start.
-- Text, dates included, is nvarchar as the program writes it; flags are bit; amounts decimal(18, 4);
-- pictures image. No keys or indexes: the program numbers its rows itself.

-- 物料新群組: the new five-level material grouping
CREATE TABLE [dbo].[物料新群組] (
    [編號] nvarchar(50) NULL,
    [語言] nvarchar(50) NULL,
    [第一層] nvarchar(255) NULL,
    [第二層] nvarchar(255) NULL,
    [第三層] nvarchar(255) NULL,
    [第四層] nvarchar(255) NULL,
    [第五層] nvarchar(255) NULL
);
GO

-- 物料舊分類: the old material classification
CREATE TABLE [dbo].[物料舊分類] (
    [編碼] nvarchar(50) NULL,
    [層級] nvarchar(50) NULL,
    [項目] nvarchar(255) NULL
);
GO

-- 物料群組: material groups and their picture
CREATE TABLE [dbo].[物料群組] (
    [群組碼] nvarchar(50) NULL,
    [版本] nvarchar(50) NULL,
    [圖片] image NULL
);
GO

-- 物料群組轉語言: material group names per language
CREATE TABLE [dbo].[物料群組轉語言] (
    [群組碼] nvarchar(50) NULL,
    [語言] nvarchar(50) NULL,
    [主項] nvarchar(255) NULL,
    [群組] nvarchar(255) NULL
);
GO

-- 物料編碼庫: material codes (group + rule)
CREATE TABLE [dbo].[物料編碼庫] (
    [群組碼] nvarchar(50) NULL,
    [料號原則] nvarchar(50) NULL,
    [原則說明] nvarchar(255) NULL,
    [單位] nvarchar(50) NULL,
    [新群組碼] nvarchar(50) NULL
);
GO

-- 物料編碼庫轉語言: material names per language
CREATE TABLE [dbo].[物料編碼庫轉語言] (
    [群組碼] nvarchar(50) NULL,
    [料號原則] nvarchar(50) NULL,
    [語言] nvarchar(50) NULL,
    [品名] nvarchar(255) NULL
);
GO

-- 物料資訊控制表: material information
CREATE TABLE [dbo].[物料資訊控制表] (
    [群組碼] nvarchar(50) NULL,
    [料號原則] nvarchar(50) NULL,
    [品名] nvarchar(255) NULL,
    [規格庫編號] nvarchar(50) NULL,
    [規格庫抬頭指定] nvarchar(50) NULL
);
GO

-- 物料規格表: material specifications (part numbers)
CREATE TABLE [dbo].[物料規格表] (
    [料號] nvarchar(50) NULL,
    [群組碼] nvarchar(50) NULL,
    [料號原則] nvarchar(50) NULL,
    [排序] nvarchar(50) NULL,
    [圖檔編號] nvarchar(50) NULL,
    [A1] nvarchar(255) NULL,
    [A2] nvarchar(255) NULL,
    [A3] nvarchar(255) NULL,
    [A4] nvarchar(255) NULL,
    [A5] nvarchar(255) NULL,
    [A6] nvarchar(255) NULL,
    [A7] nvarchar(255) NULL,
    [A8] nvarchar(255) NULL,
    [S1] bit NULL DEFAULT ((0)),
    [S2] bit NULL DEFAULT ((0)),
    [S3] bit NULL DEFAULT ((0)),
    [S4] bit NULL DEFAULT ((0)),
    [S5] bit NULL DEFAULT ((0)),
    [S6] bit NULL DEFAULT ((0)),
    [S7] bit NULL DEFAULT ((0)),
    [S8] bit NULL DEFAULT ((0)),
    [最低庫存量] decimal(18, 4) NULL,
    [最高庫存量] decimal(18, 4) NULL
);
GO

-- 物料圖庫: material pictures
CREATE TABLE [dbo].[物料圖庫] (
    [圖片流水號] nvarchar(50) NULL,
    [群組碼] nvarchar(50) NULL,
    [料號原則] nvarchar(50) NULL,
    [版本] nvarchar(50) NULL,
    [圖檔] image NULL
);
GO

-- 規格庫抬頭: specification headings per language
CREATE TABLE [dbo].[規格庫抬頭] (
    [規格庫抬頭指定] nvarchar(50) NULL,
    [語言] nvarchar(50) NULL,
    [A1] nvarchar(255) NULL,
    [A2] nvarchar(255) NULL,
    [A3] nvarchar(255) NULL,
    [A4] nvarchar(255) NULL,
    [A5] nvarchar(255) NULL,
    [A6] nvarchar(255) NULL,
    [A7] nvarchar(255) NULL,
    [A8] nvarchar(255) NULL
);
GO

-- 請購單控制表: requisition headers
CREATE TABLE [dbo].[請購單控制表] (
    [請購單號] nvarchar(50) NULL,
    [申請人] nvarchar(50) NULL,
    [申請日期] nvarchar(50) NULL,
    [核准人] nvarchar(50) NULL,
    [核准日期] nvarchar(50) NULL,
    [需求日期] nvarchar(50) NULL,
    [合約號] nvarchar(50) NULL,
    [乙方] nvarchar(255) NULL,
    [甲方] nvarchar(255) NULL,
    [立約日] nvarchar(50) NULL,
    [序號] nvarchar(50) NULL,
    [備註] nvarchar(500) NULL,
    [加急] bit NULL DEFAULT ((0)),
    [已採購] bit NULL DEFAULT ((0)),
    [已收貨] bit NULL DEFAULT ((0)),
    [採購單號] nvarchar(50) NULL,
    [退單] bit NULL DEFAULT ((0)),
    [退單備註] nvarchar(500) NULL
);
GO

-- 請購單明細表: requisition lines
CREATE TABLE [dbo].[請購單明細表] (
    [請購單號] nvarchar(50) NULL,
    [項次] nvarchar(50) NULL,
    [群組碼] nvarchar(50) NULL,
    [群組原則] nvarchar(50) NULL,
    [料號] nvarchar(50) NULL,
    [品名] nvarchar(255) NULL,
    [規格] nvarchar(255) NULL,
    [單位] nvarchar(50) NULL,
    [數量] decimal(18, 4) NULL,
    [用途] nvarchar(255) NULL,
    [備註] nvarchar(500) NULL,
    [加急] bit NULL DEFAULT ((0)),
    [已採購] bit NULL DEFAULT ((0))
);
GO

-- 樣品採購單明細表: sample purchase lines
CREATE TABLE [dbo].[樣品採購單明細表] (
    [行政物料請購單號] nvarchar(50) NULL,
    [項次] nvarchar(50) NULL
);
GO

-- 採購單控制表: purchase order headers
CREATE TABLE [dbo].[採購單控制表] (
    [採購單號] nvarchar(50) NULL,
    [請購單號] nvarchar(50) NULL,
    [供應商編號] nvarchar(50) NULL,
    [採購員] nvarchar(50) NULL,
    [採購日期] nvarchar(50) NULL,
    [詢價員] nvarchar(50) NULL,
    [尋價日期] nvarchar(50) NULL,
    [核對員] nvarchar(50) NULL,
    [核對日期] nvarchar(50) NULL,
    [一級核准] nvarchar(50) NULL,
    [一級核准核准日期] nvarchar(50) NULL,
    [一級核准簽名檔編號] nvarchar(50) NULL,
    [核准] nvarchar(50) NULL,
    [核准日期] nvarchar(50) NULL,
    [簽名檔編號] nvarchar(50) NULL,
    [需求日期] nvarchar(50) NULL,
    [使用地點] nvarchar(255) NULL,
    [手動號碼] nvarchar(50) NULL,
    [驗證碼] nvarchar(50) NULL,
    [稅] bit NULL DEFAULT ((0)),
    [PPN] decimal(18, 4) NULL,
    [DISC] decimal(18, 4) NULL,
    [現金] bit NULL DEFAULT ((0)),
    [公帳] bit NULL DEFAULT ((0)),
    [備用金] bit NULL DEFAULT ((0)),
    [已會計] bit NULL DEFAULT ((0)),
    [已出納] bit NULL DEFAULT ((0)),
    [轉財務金額] decimal(18, 4) NULL
);
GO

-- 採購單明細表: purchase order lines
CREATE TABLE [dbo].[採購單明細表] (
    [採購單號] nvarchar(50) NULL,
    [請購單號] nvarchar(50) NULL,
    [項次] nvarchar(50) NULL,
    [合約號] nvarchar(50) NULL,
    [群組碼] nvarchar(50) NULL,
    [料號原則] nvarchar(50) NULL,
    [料號] nvarchar(50) NULL,
    [品名] nvarchar(255) NULL,
    [規格] nvarchar(255) NULL,
    [單位] nvarchar(50) NULL,
    [數量] decimal(18, 4) NULL,
    [單價] decimal(18, 4) NULL,
    [數字格式] nvarchar(50) NULL,
    [申請人] nvarchar(50) NULL,
    [備註] nvarchar(500) NULL,
    [已收貨] bit NULL DEFAULT ((0)),
    [已申請入庫] bit NULL DEFAULT ((0)),
    [已入庫] bit NULL DEFAULT ((0))
);
GO

-- 授權碼資料表: one-time authorisation codes
CREATE TABLE [dbo].[授權碼資料表] (
    [授權碼] nvarchar(50) NULL,
    [已使用] bit NULL DEFAULT ((0))
);
GO

-- HX主管簽名檔管理: signature pictures of the managers
CREATE TABLE [dbo].[HX主管簽名檔管理] (
    [圖片流水號] nvarchar(50) NULL,
    [簽名檔人名] nvarchar(50) NULL,
    [簽名檔圖片] image NULL
);
GO

-- 供應商類別: supplier categories per language
CREATE TABLE [dbo].[供應商類別] (
    [編碼] nvarchar(50) NULL,
    [語言] nvarchar(50) NULL,
    [類別] nvarchar(255) NULL
);
GO

-- 供應商資料表: suppliers
CREATE TABLE [dbo].[供應商資料表] (
    [供應商編碼] nvarchar(50) NULL,
    [供應商簡稱] nvarchar(255) NULL,
    [公司名] nvarchar(255) NULL,
    [公司地址] nvarchar(255) NULL,
    [公司電話1] nvarchar(50) NULL,
    [公司電話2] nvarchar(50) NULL,
    [公司電話3] nvarchar(50) NULL,
    [公司傳真1] nvarchar(50) NULL,
    [公司傳真2] nvarchar(50) NULL,
    [公司傳真3] nvarchar(50) NULL,
    [聯繫人1] nvarchar(50) NULL,
    [聯繫人1職稱] nvarchar(50) NULL,
    [聯繫人1電話] nvarchar(50) NULL,
    [聯繫人1郵箱] nvarchar(255) NULL,
    [聯繫人2] nvarchar(50) NULL,
    [聯繫人2職稱] nvarchar(50) NULL,
    [聯繫人2電話] nvarchar(50) NULL,
    [聯繫人2郵箱] nvarchar(255) NULL,
    [聯繫人3] nvarchar(50) NULL,
    [聯繫人3職稱] nvarchar(50) NULL,
    [聯繫人3電話] nvarchar(50) NULL,
    [聯繫人3郵箱] nvarchar(255) NULL,
    [付款條件] nvarchar(255) NULL,
    [支付對象] nvarchar(255) NULL,
    [銀行名稱] nvarchar(255) NULL,
    [銀行支行] nvarchar(255) NULL,
    [銀行帳號] nvarchar(50) NULL,
    [銀行修改] bit NULL DEFAULT ((0)),
    [新支付對象] nvarchar(255) NULL,
    [新銀行名稱] nvarchar(255) NULL,
    [新銀行支行] nvarchar(255) NULL,
    [新銀行帳號] nvarchar(50) NULL
);
GO

-- 供應商產品清單: supplier prices per part number
CREATE TABLE [dbo].[供應商產品清單] (
    [供應商編碼] nvarchar(50) NULL,
    [料號] nvarchar(50) NULL,
    [單價] decimal(18, 4) NULL,
    [日期] nvarchar(50) NULL,
    [備註] nvarchar(500) NULL
);
GO

-- 倉儲分區控制表: warehouses and storage areas
CREATE TABLE [dbo].[倉儲分區控制表] (
    [倉級] nvarchar(50) NULL,
    [倉名編號] nvarchar(50) NULL,
    [倉名] nvarchar(255) NULL,
    [CXL] bit NULL DEFAULT ((0))
);
GO

-- 倉儲明細執行單號: issued warehouse job numbers
CREATE TABLE [dbo].[倉儲明細執行單號] (
    [執行單號] nvarchar(50) NULL
);
GO

-- 倉儲明細表: warehouse movements
CREATE TABLE [dbo].[倉儲明細表] (
    [資料流水號] nvarchar(50) NULL,
    [執行單號] nvarchar(50) NULL,
    [倉級] nvarchar(50) NULL,
    [倉名編號] nvarchar(50) NULL,
    [料號] nvarchar(50) NULL,
    [入庫] decimal(18, 4) NULL,
    [出庫] decimal(18, 4) NULL,
    [單價] decimal(18, 4) NULL,
    [備註] nvarchar(500) NULL,
    [狀態] nvarchar(50) NULL,
    [採購單號] nvarchar(50) NULL,
    [申請人] nvarchar(50) NULL,
    [申請日期] nvarchar(50) NULL,
    [審核人] nvarchar(50) NULL,
    [審核日期] nvarchar(50) NULL,
    [倉庫作業] nvarchar(50) NULL,
    [作業日期] nvarchar(50) NULL,
    [使用位置] nvarchar(255) NULL,
    [合約編號] nvarchar(50) NULL,
    [乙方] nvarchar(255) NULL,
    [甲方] nvarchar(255) NULL,
    [序號] nvarchar(50) NULL,
    [尾號] nvarchar(50) NULL
);
GO

-- 合約控制表: contracts
CREATE TABLE [dbo].[合約控制表] (
    [合約編號] nvarchar(50) NULL,
    [合約種類] nvarchar(50) NULL,
    [約號排序] nvarchar(50) NULL,
    [約號尾序] nvarchar(50) NULL,
    [約號甲方] nvarchar(50) NULL,
    [合約期數] int NULL,
    [立約日期] nvarchar(50) NULL,
    [客戶名稱] nvarchar(255) NULL,
    [客戶地址] nvarchar(255) NULL,
    [我司公司] nvarchar(255) NULL,
    [我司地址] nvarchar(255) NULL,
    [負責人A] nvarchar(50) NULL,
    [負責人B] nvarchar(50) NULL,
    [工程名稱_中] nvarchar(255) NULL,
    [工程名稱_英] nvarchar(255) NULL,
    [工程地點] nvarchar(255) NULL,
    [工程廠區] nvarchar(255) NULL,
    [工程總價] decimal(18, 4) NULL,
    [幣別] nvarchar(50) NULL,
    [第一期比例] decimal(18, 4) NULL,
    [第二期比例] decimal(18, 4) NULL,
    [第三期比例] decimal(18, 4) NULL,
    [第四期比例] decimal(18, 4) NULL,
    [第五期比例] decimal(18, 4) NULL,
    [工期] int NULL,
    [逾期_中] nvarchar(500) NULL,
    [逾期_英] nvarchar(500) NULL,
    [最高扣罰_中] nvarchar(500) NULL,
    [最高扣罰_英] nvarchar(500) NULL,
    [減價] decimal(18, 4) NULL,
    [折讓比例] decimal(18, 4) NULL,
    [稅前歸零] bit NULL DEFAULT ((0)),
    [稅後歸零] bit NULL DEFAULT ((0)),
    [歸零位數] int NULL,
    [頁數] int NULL,
    [報價說明] nvarchar(500) NULL,
    [報價簽回] bit NULL DEFAULT ((0)),
    [報價放行] bit NULL DEFAULT ((0)),
    [合約停止] bit NULL DEFAULT ((0)),
    [簽回檔圖庫] nvarchar(255) NULL
);
GO

-- 合約報價明細表: contract quotation lines
CREATE TABLE [dbo].[合約報價明細表] (
    [合約號碼] nvarchar(50) NULL,
    [流水號] nvarchar(50) NULL,
    [排序] nvarchar(50) NULL,
    [層級] nvarchar(50) NULL,
    [項目] nvarchar(255) NULL,
    [料號] nvarchar(50) NULL,
    [主項_中] nvarchar(255) NULL,
    [主項_印] nvarchar(255) NULL,
    [主名_中] nvarchar(255) NULL,
    [主名_印] nvarchar(255) NULL,
    [項名_中] nvarchar(255) NULL,
    [項名_印] nvarchar(255) NULL,
    [描述_中] nvarchar(500) NULL,
    [描述_印] nvarchar(500) NULL,
    [地點_中] nvarchar(255) NULL,
    [地點_印] nvarchar(255) NULL,
    [其他_中] nvarchar(255) NULL,
    [其他_印] nvarchar(255) NULL,
    [內容] nvarchar(500) NULL,
    [單位] nvarchar(50) NULL,
    [報價數量] decimal(18, 4) NULL,
    [實際數量] decimal(18, 4) NULL,
    [單價] decimal(18, 4) NULL,
    [總價] decimal(18, 4) NULL,
    [材料成本單價] decimal(18, 4) NULL,
    [材料係數] decimal(18, 4) NULL,
    [材料報價單價] decimal(18, 4) NULL,
    [工資單價] decimal(18, 4) NULL,
    [工資成本單價] decimal(18, 4) NULL,
    [工資係數] decimal(18, 4) NULL,
    [工資報價單價] decimal(18, 4) NULL,
    [D1] nvarchar(255) NULL,
    [D2] nvarchar(255) NULL,
    [D3] nvarchar(255) NULL,
    [D4] nvarchar(255) NULL,
    [D5] nvarchar(255) NULL,
    [D6] nvarchar(255) NULL,
    [D7] nvarchar(255) NULL,
    [D8] nvarchar(255) NULL,
    [不計算] bit NULL DEFAULT ((0)),
    [預設] bit NULL DEFAULT ((0)),
    [備註] nvarchar(500) NULL
);
GO

-- 合約試算明細表: contract trial calculation lines
CREATE TABLE [dbo].[合約試算明細表] (
    [合約編號] nvarchar(50) NULL,
    [料號] nvarchar(50) NULL
);
GO

-- 使用者權限管理表: users: account, password, organisation, permission flags CC01..CC128 (CC63 = resigned)
CREATE TABLE [dbo].[使用者權限管理表] (
    [姓名] nvarchar(50) NULL,
    [帳號] nvarchar(50) NULL,
    [密碼] nvarchar(50) NULL,
    [部門] nvarchar(50) NULL,
    [處別] nvarchar(50) NULL,
    [課別] nvarchar(50) NULL,
    [組別] nvarchar(50) NULL,
    [職稱] nvarchar(50) NULL,
    [密碼日期] nvarchar(50) NULL,
    [級別] nvarchar(50) NULL,
    [NAS帳號] nvarchar(50) NULL,
    [NAS密碼] nvarchar(50) NULL,
    [ID卡號] nvarchar(50) NULL,
    [CC01] bit NULL DEFAULT ((0)),
    [CC02] bit NULL DEFAULT ((0)),
    [CC03] bit NULL DEFAULT ((0)),
    [CC04] bit NULL DEFAULT ((0)),
    [CC05] bit NULL DEFAULT ((0)),
    [CC06] bit NULL DEFAULT ((0)),
    [CC07] bit NULL DEFAULT ((0)),
    [CC08] bit NULL DEFAULT ((0)),
    [CC09] bit NULL DEFAULT ((0)),
    [CC10] bit NULL DEFAULT ((0)),
    [CC11] bit NULL DEFAULT ((0)),
    [CC12] bit NULL DEFAULT ((0)),
    [CC13] bit NULL DEFAULT ((0)),
    [CC14] bit NULL DEFAULT ((0)),
    [CC15] bit NULL DEFAULT ((0)),
    [CC16] bit NULL DEFAULT ((0)),
    [CC17] bit NULL DEFAULT ((0)),
    [CC18] bit NULL DEFAULT ((0)),
    [CC19] bit NULL DEFAULT ((0)),
    [CC20] bit NULL DEFAULT ((0)),
    [CC21] bit NULL DEFAULT ((0)),
    [CC22] bit NULL DEFAULT ((0)),
    [CC23] bit NULL DEFAULT ((0)),
    [CC24] bit NULL DEFAULT ((0)),
    [CC25] bit NULL DEFAULT ((0)),
    [CC26] bit NULL DEFAULT ((0)),
    [CC27] bit NULL DEFAULT ((0)),
    [CC28] bit NULL DEFAULT ((0)),
    [CC29] bit NULL DEFAULT ((0)),
    [CC30] bit NULL DEFAULT ((0)),
    [CC31] bit NULL DEFAULT ((0)),
    [CC32] bit NULL DEFAULT ((0)),
    [CC33] bit NULL DEFAULT ((0)),
    [CC34] bit NULL DEFAULT ((0)),
    [CC35] bit NULL DEFAULT ((0)),
    [CC36] bit NULL DEFAULT ((0)),
    [CC37] bit NULL DEFAULT ((0)),
    [CC38] bit NULL DEFAULT ((0)),
    [CC39] bit NULL DEFAULT ((0)),
    [CC40] bit NULL DEFAULT ((0)),
    [CC41] bit NULL DEFAULT ((0)),
    [CC42] bit NULL DEFAULT ((0)),
    [CC43] bit NULL DEFAULT ((0)),
    [CC44] bit NULL DEFAULT ((0)),
    [CC45] bit NULL DEFAULT ((0)),
    [CC46] bit NULL DEFAULT ((0)),
    [CC47] bit NULL DEFAULT ((0)),
    [CC48] bit NULL DEFAULT ((0)),
    [CC49] bit NULL DEFAULT ((0)),
    [CC50] bit NULL DEFAULT ((0)),
    [CC51] bit NULL DEFAULT ((0)),
    [CC52] bit NULL DEFAULT ((0)),
    [CC53] bit NULL DEFAULT ((0)),
    [CC54] bit NULL DEFAULT ((0)),
    [CC55] bit NULL DEFAULT ((0)),
    [CC56] bit NULL DEFAULT ((0)),
    [CC57] bit NULL DEFAULT ((0)),
    [CC58] bit NULL DEFAULT ((0)),
    [CC59] bit NULL DEFAULT ((0)),
    [CC60] bit NULL DEFAULT ((0)),
    [CC61] bit NULL DEFAULT ((0)),
    [CC62] bit NULL DEFAULT ((0)),
    [CC63] bit NULL DEFAULT ((0)),
    [CC64] bit NULL DEFAULT ((0)),
    [CC65] bit NULL DEFAULT ((0)),
    [CC66] bit NULL DEFAULT ((0)),
    [CC67] bit NULL DEFAULT ((0)),
    [CC68] bit NULL DEFAULT ((0)),
    [CC69] bit NULL DEFAULT ((0)),
    [CC70] bit NULL DEFAULT ((0)),
    [CC71] bit NULL DEFAULT ((0)),
    [CC72] bit NULL DEFAULT ((0)),
    [CC73] bit NULL DEFAULT ((0)),
    [CC74] bit NULL DEFAULT ((0)),
    [CC75] bit NULL DEFAULT ((0)),
    [CC76] bit NULL DEFAULT ((0)),
    [CC77] bit NULL DEFAULT ((0)),
    [CC78] bit NULL DEFAULT ((0)),
    [CC79] bit NULL DEFAULT ((0)),
    [CC80] bit NULL DEFAULT ((0)),
    [CC81] bit NULL DEFAULT ((0)),
    [CC82] bit NULL DEFAULT ((0)),
    [CC83] bit NULL DEFAULT ((0)),
    [CC84] bit NULL DEFAULT ((0)),
    [CC85] bit NULL DEFAULT ((0)),
    [CC86] bit NULL DEFAULT ((0)),
    [CC87] bit NULL DEFAULT ((0)),
    [CC88] bit NULL DEFAULT ((0)),
    [CC89] bit NULL DEFAULT ((0)),
    [CC90] bit NULL DEFAULT ((0)),
    [CC91] bit NULL DEFAULT ((0)),
    [CC92] bit NULL DEFAULT ((0)),
    [CC93] bit NULL DEFAULT ((0)),
    [CC94] bit NULL DEFAULT ((0)),
    [CC95] bit NULL DEFAULT ((0)),
    [CC96] bit NULL DEFAULT ((0)),
    [CC97] bit NULL DEFAULT ((0)),
    [CC98] bit NULL DEFAULT ((0)),
    [CC99] bit NULL DEFAULT ((0)),
    [CC100] bit NULL DEFAULT ((0)),
    [CC101] bit NULL DEFAULT ((0)),
    [CC102] bit NULL DEFAULT ((0)),
    [CC103] bit NULL DEFAULT ((0)),
    [CC104] bit NULL DEFAULT ((0)),
    [CC105] bit NULL DEFAULT ((0)),
    [CC106] bit NULL DEFAULT ((0)),
    [CC107] bit NULL DEFAULT ((0)),
    [CC108] bit NULL DEFAULT ((0)),
    [CC109] bit NULL DEFAULT ((0)),
    [CC110] bit NULL DEFAULT ((0)),
    [CC111] bit NULL DEFAULT ((0)),
    [CC112] bit NULL DEFAULT ((0)),
    [CC113] bit NULL DEFAULT ((0)),
    [CC114] bit NULL DEFAULT ((0)),
    [CC115] bit NULL DEFAULT ((0)),
    [CC116] bit NULL DEFAULT ((0)),
    [CC117] bit NULL DEFAULT ((0)),
    [CC118] bit NULL DEFAULT ((0)),
    [CC119] bit NULL DEFAULT ((0)),
    [CC120] bit NULL DEFAULT ((0)),
    [CC121] bit NULL DEFAULT ((0)),
    [CC122] bit NULL DEFAULT ((0)),
    [CC123] bit NULL DEFAULT ((0)),
    [CC124] bit NULL DEFAULT ((0)),
    [CC125] bit NULL DEFAULT ((0)),
    [CC126] bit NULL DEFAULT ((0)),
    [CC127] bit NULL DEFAULT ((0)),
    [CC128] bit NULL DEFAULT ((0))
);
GO

-- 系統權限預設表: default permission flags per job title
CREATE TABLE [dbo].[系統權限預設表] (
    [職稱] nvarchar(50) NULL,
    [CC01] bit NULL DEFAULT ((0)),
    [CC02] bit NULL DEFAULT ((0)),
    [CC03] bit NULL DEFAULT ((0)),
    [CC04] bit NULL DEFAULT ((0)),
    [CC05] bit NULL DEFAULT ((0)),
    [CC06] bit NULL DEFAULT ((0)),
    [CC07] bit NULL DEFAULT ((0)),
    [CC08] bit NULL DEFAULT ((0)),
    [CC09] bit NULL DEFAULT ((0)),
    [CC10] bit NULL DEFAULT ((0)),
    [CC11] bit NULL DEFAULT ((0)),
    [CC12] bit NULL DEFAULT ((0)),
    [CC13] bit NULL DEFAULT ((0)),
    [CC14] bit NULL DEFAULT ((0)),
    [CC15] bit NULL DEFAULT ((0)),
    [CC16] bit NULL DEFAULT ((0)),
    [CC17] bit NULL DEFAULT ((0)),
    [CC18] bit NULL DEFAULT ((0)),
    [CC19] bit NULL DEFAULT ((0)),
    [CC20] bit NULL DEFAULT ((0)),
    [CC21] bit NULL DEFAULT ((0)),
    [CC22] bit NULL DEFAULT ((0)),
    [CC23] bit NULL DEFAULT ((0)),
    [CC24] bit NULL DEFAULT ((0)),
    [CC25] bit NULL DEFAULT ((0)),
    [CC26] bit NULL DEFAULT ((0)),
    [CC27] bit NULL DEFAULT ((0)),
    [CC28] bit NULL DEFAULT ((0)),
    [CC29] bit NULL DEFAULT ((0)),
    [CC30] bit NULL DEFAULT ((0)),
    [CC31] bit NULL DEFAULT ((0)),
    [CC32] bit NULL DEFAULT ((0)),
    [CC33] bit NULL DEFAULT ((0)),
    [CC34] bit NULL DEFAULT ((0)),
    [CC35] bit NULL DEFAULT ((0)),
    [CC36] bit NULL DEFAULT ((0)),
    [CC37] bit NULL DEFAULT ((0)),
    [CC38] bit NULL DEFAULT ((0)),
    [CC39] bit NULL DEFAULT ((0)),
    [CC40] bit NULL DEFAULT ((0)),
    [CC41] bit NULL DEFAULT ((0)),
    [CC42] bit NULL DEFAULT ((0)),
    [CC43] bit NULL DEFAULT ((0)),
    [CC44] bit NULL DEFAULT ((0)),
    [CC45] bit NULL DEFAULT ((0)),
    [CC46] bit NULL DEFAULT ((0)),
    [CC47] bit NULL DEFAULT ((0)),
    [CC48] bit NULL DEFAULT ((0)),
    [CC49] bit NULL DEFAULT ((0)),
    [CC50] bit NULL DEFAULT ((0)),
    [CC51] bit NULL DEFAULT ((0)),
    [CC52] bit NULL DEFAULT ((0)),
    [CC53] bit NULL DEFAULT ((0)),
    [CC54] bit NULL DEFAULT ((0)),
    [CC55] bit NULL DEFAULT ((0)),
    [CC56] bit NULL DEFAULT ((0)),
    [CC57] bit NULL DEFAULT ((0)),
    [CC58] bit NULL DEFAULT ((0)),
    [CC59] bit NULL DEFAULT ((0)),
    [CC60] bit NULL DEFAULT ((0)),
    [CC61] bit NULL DEFAULT ((0)),
    [CC62] bit NULL DEFAULT ((0)),
    [CC63] bit NULL DEFAULT ((0)),
    [CC64] bit NULL DEFAULT ((0)),
    [CC65] bit NULL DEFAULT ((0)),
    [CC66] bit NULL DEFAULT ((0)),
    [CC67] bit NULL DEFAULT ((0)),
    [CC68] bit NULL DEFAULT ((0)),
    [CC69] bit NULL DEFAULT ((0)),
    [CC70] bit NULL DEFAULT ((0)),
    [CC71] bit NULL DEFAULT ((0)),
    [CC72] bit NULL DEFAULT ((0)),
    [CC73] bit NULL DEFAULT ((0)),
    [CC74] bit NULL DEFAULT ((0)),
    [CC75] bit NULL DEFAULT ((0)),
    [CC76] bit NULL DEFAULT ((0)),
    [CC77] bit NULL DEFAULT ((0)),
    [CC78] bit NULL DEFAULT ((0)),
    [CC79] bit NULL DEFAULT ((0)),
    [CC80] bit NULL DEFAULT ((0)),
    [CC81] bit NULL DEFAULT ((0)),
    [CC82] bit NULL DEFAULT ((0)),
    [CC83] bit NULL DEFAULT ((0)),
    [CC84] bit NULL DEFAULT ((0)),
    [CC85] bit NULL DEFAULT ((0)),
    [CC86] bit NULL DEFAULT ((0)),
    [CC87] bit NULL DEFAULT ((0)),
    [CC88] bit NULL DEFAULT ((0)),
    [CC89] bit NULL DEFAULT ((0)),
    [CC90] bit NULL DEFAULT ((0)),
    [CC91] bit NULL DEFAULT ((0)),
    [CC92] bit NULL DEFAULT ((0)),
    [CC93] bit NULL DEFAULT ((0)),
    [CC94] bit NULL DEFAULT ((0)),
    [CC95] bit NULL DEFAULT ((0)),
    [CC96] bit NULL DEFAULT ((0)),
    [CC97] bit NULL DEFAULT ((0)),
    [CC98] bit NULL DEFAULT ((0)),
    [CC99] bit NULL DEFAULT ((0)),
    [CC100] bit NULL DEFAULT ((0)),
    [CC101] bit NULL DEFAULT ((0)),
    [CC102] bit NULL DEFAULT ((0)),
    [CC103] bit NULL DEFAULT ((0)),
    [CC104] bit NULL DEFAULT ((0)),
    [CC105] bit NULL DEFAULT ((0)),
    [CC106] bit NULL DEFAULT ((0)),
    [CC107] bit NULL DEFAULT ((0)),
    [CC108] bit NULL DEFAULT ((0)),
    [CC109] bit NULL DEFAULT ((0)),
    [CC110] bit NULL DEFAULT ((0)),
    [CC111] bit NULL DEFAULT ((0)),
    [CC112] bit NULL DEFAULT ((0)),
    [CC113] bit NULL DEFAULT ((0)),
    [CC114] bit NULL DEFAULT ((0)),
    [CC115] bit NULL DEFAULT ((0)),
    [CC116] bit NULL DEFAULT ((0)),
    [CC117] bit NULL DEFAULT ((0)),
    [CC118] bit NULL DEFAULT ((0)),
    [CC119] bit NULL DEFAULT ((0)),
    [CC120] bit NULL DEFAULT ((0)),
    [CC121] bit NULL DEFAULT ((0)),
    [CC122] bit NULL DEFAULT ((0)),
    [CC123] bit NULL DEFAULT ((0)),
    [CC124] bit NULL DEFAULT ((0)),
    [CC125] bit NULL DEFAULT ((0)),
    [CC126] bit NULL DEFAULT ((0)),
    [CC127] bit NULL DEFAULT ((0)),
    [CC128] bit NULL DEFAULT ((0))
);
GO

-- 系統跨部門權限表: cross-department rights: which job titles a person may see
CREATE TABLE [dbo].[系統跨部門權限表] (
    [姓名] nvarchar(50) NULL,
    [帳號] nvarchar(50) NULL,
    [職稱] nvarchar(50) NULL,
    [時效] nvarchar(50) NULL,
    [授權] bit NULL DEFAULT ((0))
);
GO

-- HX部門清單: department list
CREATE TABLE [dbo].[HX部門清單] (
    [部門] nvarchar(50) NULL
);
GO

-- HX職稱清單: job titles with their department / division / section / group
CREATE TABLE [dbo].[HX職稱清單] (
    [職稱] nvarchar(50) NULL,
    [級別] nvarchar(50) NULL,
    [部門] nvarchar(50) NULL,
    [處別] nvarchar(50) NULL,
    [課別] nvarchar(50) NULL,
    [組別] nvarchar(50) NULL,
    [部] nvarchar(50) NULL,
    [處] nvarchar(50) NULL,
    [課] nvarchar(50) NULL,
    [組] nvarchar(50) NULL
);
GO

-- 版本號管理: the version the executable must have
CREATE TABLE [dbo].[版本號管理] (
    [系統認證版本號] nvarchar(50) NULL,
    [小更新1] nvarchar(500) NULL,
    [小更新2] nvarchar(500) NULL,
    [小更新3] nvarchar(500) NULL,
    [小更新4] nvarchar(500) NULL,
    [小更新5] nvarchar(500) NULL,
    [中更新1] nvarchar(500) NULL,
    [中更新2] nvarchar(500) NULL,
    [中更新3] nvarchar(500) NULL,
    [中更新4] nvarchar(500) NULL,
    [中更新5] nvarchar(500) NULL
);
GO

-- 系統預設值: system defaults read at login
CREATE TABLE [dbo].[系統預設值] (
    [密碼重設天數] int NULL,
    [行政採購二級] int NULL,
    [建築採購二級] int NULL,
    [比例1] int NULL,
    [比例2] int NULL,
    [比例3] int NULL,
    [圖片伺服器上限] int NULL
);
GO

-- 系統綁定電腦資訊: computers allowed to run the program
CREATE TABLE [dbo].[系統綁定電腦資訊] (
    [MAC碼] nvarchar(50) NULL,
    [硬碟ID] nvarchar(50) NULL,
    [硬碟序列] nvarchar(255) NULL,
    [磁盘型態] nvarchar(255) NULL
);
GO

-- HX空白圖片: dummy table, always empty: outer-joined on a key that never matches to give a typed image column
CREATE TABLE [dbo].[HX空白圖片] (
    [選擇] nvarchar(50) NULL,
    [圖片] image NULL
);
GO

-- HX選擇按鈕: dummy table, always empty: outer-joined on a key that never matches to give a typed bit (check box) column
CREATE TABLE [dbo].[HX選擇按鈕] (
    [對應] nvarchar(50) NULL,
    [選擇] bit NULL DEFAULT ((0))
);
GO

-- ---------------------------------------------------------------------------------------------
-- Seed: only what a start needs. No row in 系統綁定電腦資訊: no computer is registered.
-- ---------------------------------------------------------------------------------------------

-- The version the executable checks at start-up (its 版本).
INSERT INTO [dbo].[版本號管理] ([系統認證版本號], [小更新1], [小更新2], [小更新3], [小更新4], [小更新5], [中更新1], [中更新2], [中更新3], [中更新4], [中更新5])
VALUES (N'2024082501', N'', N'', N'', N'', N'', N'', N'', N'', N'', N'');
GO

-- Read at login: password lifetime in days, the two purchase approval thresholds, the three price-rise
-- percentages of the price history colours (比例1 < 比例2 < 比例3) and the picture limit.
INSERT INTO [dbo].[系統預設值] ([密碼重設天數], [行政採購二級], [建築採購二級], [比例1], [比例2], [比例3], [圖片伺服器上限])
VALUES (90, 50000000, 50000000, 5, 10, 20, 1000);
GO

-- The administrator: account admin, password admin. Every permission flag set except CC63 (resigned).
-- $(TODAY) is a sqlcmd scripting variable: today's date as yyyy/MM/dd (run with sqlcmd -v TODAY="2024/08/25";
-- the stand-in fills it in when it creates the catalog).
INSERT INTO [dbo].[使用者權限管理表] ([姓名], [帳號], [密碼], [部門], [處別], [課別], [組別], [職稱], [密碼日期], [級別], [NAS帳號], [NAS密碼], [ID卡號],
    [CC01], [CC02], [CC03], [CC04], [CC05], [CC06], [CC07], [CC08], [CC09], [CC10], [CC11], [CC12], [CC13], [CC14], [CC15], [CC16], [CC17], [CC18], [CC19], [CC20], [CC21], [CC22], [CC23], [CC24], [CC25], [CC26], [CC27], [CC28], [CC29], [CC30], [CC31], [CC32], [CC33], [CC34], [CC35], [CC36], [CC37], [CC38], [CC39], [CC40], [CC41], [CC42], [CC43], [CC44], [CC45], [CC46], [CC47], [CC48], [CC49], [CC50], [CC51], [CC52], [CC53], [CC54], [CC55], [CC56], [CC57], [CC58], [CC59], [CC60], [CC61], [CC62], [CC63], [CC64], [CC65], [CC66], [CC67], [CC68], [CC69], [CC70], [CC71], [CC72], [CC73], [CC74], [CC75], [CC76], [CC77], [CC78], [CC79], [CC80], [CC81], [CC82], [CC83], [CC84], [CC85], [CC86], [CC87], [CC88], [CC89], [CC90], [CC91], [CC92], [CC93], [CC94], [CC95], [CC96], [CC97], [CC98], [CC99], [CC100], [CC101], [CC102], [CC103], [CC104], [CC105], [CC106], [CC107], [CC108], [CC109], [CC110], [CC111], [CC112], [CC113], [CC114], [CC115], [CC116], [CC117], [CC118], [CC119], [CC120], [CC121], [CC122], [CC123], [CC124], [CC125], [CC126], [CC127], [CC128])
VALUES (N'系統管理員', N'admin', N'admin', N'01.管理部', N'00.NA', N'000.NA', N'0000.NA', N'系統管理員', N'$(TODAY)', N'00', N'', N'', N'0000000001',
    1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1);
GO

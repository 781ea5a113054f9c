-- TORRIDOR-SCADA.sql
-- Schema of the SQL Server catalog TORRIDOR-SCADA that the program opens (ConStringLINE: the LINE / WhatsApp notifications),
-- and the rows a start needs. Plain T-SQL: it runs on SQL Server, and the SQL Server stand-in
-- (stubs/SqlServer) builds <dataDir>/TORRIDOR-SCADA.db from this file on its first start.
-- Text, dates included, is nvarchar as the program writes it; flags are bit; amounts decimal(18, 4);
-- pictures image. No keys or indexes: the program numbers its rows itself.

-- LINE_使用者權限管理表: notification receivers and their notification rights CC200..CC260
CREATE TABLE [dbo].[LINE_使用者權限管理表] (
    [姓名] nvarchar(50) NULL,
    [帳號] nvarchar(50) NULL,
    [token] nvarchar(500) NULL,
    [通知語言] nvarchar(50) NULL,
    [電話號碼1] nvarchar(50) NULL,
    [電話號碼2] nvarchar(50) NULL,
    [電話號碼3] nvarchar(50) NULL,
    [Line] bit NULL DEFAULT ((0)),
    [WhatsApp] bit NULL DEFAULT ((0)),
    [Message] bit NULL DEFAULT ((0)),
    [CC200] bit NULL DEFAULT ((0)),
    [CC201] bit NULL DEFAULT ((0)),
    [CC202] bit NULL DEFAULT ((0)),
    [CC203] bit NULL DEFAULT ((0)),
    [CC204] bit NULL DEFAULT ((0)),
    [CC205] bit NULL DEFAULT ((0)),
    [CC206] bit NULL DEFAULT ((0)),
    [CC207] bit NULL DEFAULT ((0)),
    [CC208] bit NULL DEFAULT ((0)),
    [CC209] bit NULL DEFAULT ((0)),
    [CC210] bit NULL DEFAULT ((0)),
    [CC211] bit NULL DEFAULT ((0)),
    [CC212] bit NULL DEFAULT ((0)),
    [CC213] bit NULL DEFAULT ((0)),
    [CC214] bit NULL DEFAULT ((0)),
    [CC215] bit NULL DEFAULT ((0)),
    [CC216] bit NULL DEFAULT ((0)),
    [CC217] bit NULL DEFAULT ((0)),
    [CC218] bit NULL DEFAULT ((0)),
    [CC219] bit NULL DEFAULT ((0)),
    [CC220] bit NULL DEFAULT ((0)),
    [CC221] bit NULL DEFAULT ((0)),
    [CC222] bit NULL DEFAULT ((0)),
    [CC223] bit NULL DEFAULT ((0)),
    [CC224] bit NULL DEFAULT ((0)),
    [CC225] bit NULL DEFAULT ((0)),
    [CC226] bit NULL DEFAULT ((0)),
    [CC227] bit NULL DEFAULT ((0)),
    [CC228] bit NULL DEFAULT ((0)),
    [CC229] bit NULL DEFAULT ((0)),
    [CC230] bit NULL DEFAULT ((0)),
    [CC231] bit NULL DEFAULT ((0)),
    [CC232] bit NULL DEFAULT ((0)),
    [CC233] bit NULL DEFAULT ((0)),
    [CC234] bit NULL DEFAULT ((0)),
    [CC235] bit NULL DEFAULT ((0)),
    [CC236] bit NULL DEFAULT ((0)),
    [CC237] bit NULL DEFAULT ((0)),
    [CC238] bit NULL DEFAULT ((0)),
    [CC239] bit NULL DEFAULT ((0)),
    [CC240] bit NULL DEFAULT ((0)),
    [CC241] bit NULL DEFAULT ((0)),
    [CC242] bit NULL DEFAULT ((0)),
    [CC243] bit NULL DEFAULT ((0)),
    [CC244] bit NULL DEFAULT ((0)),
    [CC245] bit NULL DEFAULT ((0)),
    [CC246] bit NULL DEFAULT ((0)),
    [CC247] bit NULL DEFAULT ((0)),
    [CC248] bit NULL DEFAULT ((0)),
    [CC249] bit NULL DEFAULT ((0)),
    [CC250] bit NULL DEFAULT ((0)),
    [CC251] bit NULL DEFAULT ((0)),
    [CC252] bit NULL DEFAULT ((0)),
    [CC253] bit NULL DEFAULT ((0)),
    [CC254] bit NULL DEFAULT ((0)),
    [CC255] bit NULL DEFAULT ((0)),
    [CC256] bit NULL DEFAULT ((0)),
    [CC257] bit NULL DEFAULT ((0)),
    [CC258] bit NULL DEFAULT ((0)),
    [CC259] bit NULL DEFAULT ((0)),
    [CC260] bit NULL DEFAULT ((0))
);
GO

-- LINE_權限一覽表: notification codes
CREATE TABLE [dbo].[LINE_權限一覽表] (
    [權限代號] nvarchar(50) NULL,
    [權限名稱] nvarchar(255) NULL
);
GO

-- LINE_通知內容設定表: notification texts per code
CREATE TABLE [dbo].[LINE_通知內容設定表] (
    [權限代號] nvarchar(50) NULL,
    [通知格式] nvarchar(50) NULL,
    [變數位置] nvarchar(50) NULL,
    [通知內容1] nvarchar(500) NULL,
    [通知內容2] nvarchar(500) NULL,
    [通知內容3] nvarchar(500) NULL
);
GO

-- LINE_通知設定表: queued notifications (read by the sender service)
CREATE TABLE [dbo].[LINE_通知設定表] (
    [隨機碼] nvarchar(50) NULL,
    [token] nvarchar(500) NULL,
    [通知語言] nvarchar(50) NULL,
    [發送APP] nvarchar(50) NULL,
    [發送內容] nvarchar(4000) NULL
);
GO


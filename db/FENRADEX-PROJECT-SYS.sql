-- FENRADEX-PROJECT-SYS.sql
-- Schema of the SQL Server catalog FENRADEX-PROJECT-SYS that the program opens (ConString1: the project BOMs),
-- and the rows a start needs. Plain T-SQL: it runs on SQL Server, and the SQL Server stand-in
-- (stubs/SqlServer) builds <dataDir>/FENRADEX-PROJECT-SYS.db from this file on its first start.
-- Text, dates included, is nvarchar as the program writes it; flags are bit; amounts decimal(18, 4);
-- pictures image. No keys or indexes: the program numbers its rows itself.

-- 工程項目BOM表群組碼: BOM item groups
CREATE TABLE [dbo].[工程項目BOM表群組碼] (
    [群組碼] nvarchar(50) NULL,
    [中文名稱] nvarchar(255) NULL,
    [英文名稱] nvarchar(255) NULL,
    [印尼文名稱] nvarchar(255) NULL
);
GO

-- 工程項目BOM表控制: BOM headers
CREATE TABLE [dbo].[工程項目BOM表控制] (
    [流水號] nvarchar(50) NULL,
    [群組碼] nvarchar(50) NULL,
    [項目] nvarchar(255) NULL
);
GO

-- 工程項目BOM表明細: BOM lines
CREATE TABLE [dbo].[工程項目BOM表明細] (
    [明細流水] nvarchar(50) NULL,
    [流水號] nvarchar(50) NULL,
    [排序] nvarchar(50) NULL,
    [項1] nvarchar(255) NULL,
    [項2] nvarchar(255) NULL,
    [項3] nvarchar(255) NULL,
    [項4] nvarchar(255) NULL,
    [項5] nvarchar(255) NULL,
    [項6] nvarchar(255) NULL,
    [項目] nvarchar(255) NULL,
    [料號] nvarchar(50) NULL,
    [數量] decimal(18, 4) NULL,
    [單位] nvarchar(50) NULL
);
GO


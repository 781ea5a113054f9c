Imports System.Data.SqlClient

Module SQL_登入與主程式
    Friend Sub SQL_系統使用者卡號讀取()
        ' Each routine opens the connection, then sets the shared SQL1 text before the CmdSet call
        ' reads it, so that assignment must stay between the two calls.
        SQL_Module.ConnOpen()
        SQL1 = "SELECT 姓名, 級別, ID卡號, 部門 FROM 使用者權限管理表 ORDER BY 級別, ID卡號 DESC"
        ' Rows are sorted by 級別 ascending, then by ID卡號 descending within each level.
        SQL_Module.CmdSet_For_DGV()
    End Sub
    Friend Sub SQL_系統版本號驗證()
        SQL_Module.ConnOpen()
        SQL1 = "SELECT 系統認證版本號 FROM 版本號管理 "
        SQL_Module.CmdSet_For_dr()
    End Sub
    Friend Sub SQL_電腦綁定()
        SQL_Module.ConnOpen()
        ' With LIKE, any % or _ in PA2, PA3 or PA4 acts as a wildcard; only single quotes are
        ' escaped.
        SQL1 = "SELECT MAC碼 FROM 系統綁定電腦資訊 WHERE 硬碟ID LIKE N'" & SQL字串(PA2) & "' AND 硬碟序列 LIKE N'" & SQL字串(PA3) & "' AND 磁盘型態 LIKE N'" & SQL字串(PA4) & "'"
        SQL_Module.CmdSet_For_dr()
    End Sub
    Friend Sub SQL_使用者級別宣告()
        SQL_Module.ConnOpen()
        SQL1 = "SELECT 級別 FROM 使用者權限管理表 WHERE (帳號 = '" & LoginForm1.帳號_rtb.Text.Replace("'", "''") & "')"
        SQL_Module.CmdSet_For_dr()
    End Sub
    Friend Sub SQL_系統預設值()
        SQL_Module.ConnOpen()
        SQL1 = "SELECT 密碼重設天數, 行政採購二級, 建築採購二級, 比例1, 比例2, 比例3, 圖片伺服器上限 FROM 系統預設值"
        SQL_Module.CmdSet_For_dr()
    End Sub
    Friend Sub SQL_使用者權限宣告()
        SQL_Module.ConnOpen()
        ' The selected columns are whatever 登入權限 holds, inserted as-is, so it must already be a
        ' valid column list.
        SQL1 = "SELECT " & 登入權限 & " FROM 使用者權限管理表 WHERE (帳號 = '" & LoginForm1.帳號_rtb.Text.Replace("'", "''") & "')"
        SQL_Module.CmdSet_For_dr()
    End Sub
    Friend Sub SQL_刷卡登入()
        SQL_Module.ConnOpen()
        ' Card login takes the card number from the account text box and matches it against ID卡號.
        SQL1 = "SELECT 帳號, 密碼 FROM 使用者權限管理表 WHERE (ID卡號 = '" & LoginForm1.帳號_rtb.Text.Replace("'", "''") & "')"
        SQL_Module.CmdSet_For_dr()
    End Sub
    Friend Sub SQL_使用者資料()
        SQL_Module.ConnOpen()
        SQL1 = "SELECT 姓名, 帳號, 密碼, 密碼日期 FROM 使用者權限管理表 WHERE (姓名 = '" & SQL字串(gUserName) & "')"
        SQL_Module.CmdSet_For_dr()
    End Sub
    Friend Sub SQL_使用者資料修改()
        SQL_Module.ConnOpen()
        SQL1 = "UPDATE 使用者權限管理表 SET 帳號 = '" & 個人帳號管理.帳號_rtb.Text.Replace("'", "''") & "', 密碼 = '" & 個人帳號管理.密碼_rtb.Text.Replace("'", "''") & "', 密碼日期 = '" & DTP & "' 
                WHERE (姓名 = '" & 個人帳號管理.姓名_rtb.Text.Replace("'", "''") & "')"
        SQL_Module.CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Doubling quotes keeps the value inside its quoted literal, e.g. O'Neil becomes O''Neil;
    ''' Nothing becomes an empty string.
    ''' </summary>
    Private Function SQL字串(value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function
End Module

Imports System.Data.SqlClient   '引用 SqlClient  提供對 SQL Server .NET Framework 資料提供者的存取

''' <summary>
''' Each sub follows one sequence: ConnOpen, build SQL1, clear the shared cmd.Parameters, add
''' parameters, then CmdSet_For_dr or CmdSet_For_DGV. The caller then reads dr or fills with da and
''' closes conn.
''' </summary>
Module SQL資料庫系統管理

    '加入查詢參數(值為 Nothing 時視為空字串)
    Private Sub 加入參數(參數名 As String, 參數值 As Object)
        ' Appending "" turns Nothing into "" and makes every value a String, so AddWithValue
        ' always sends text, DTP and the 0/1 flags included.
        cmd.Parameters.AddWithValue(參數名, 參數值 & "")
    End Sub

    '系統執行檔版本管理
    Friend Sub SQL_系統認證版本號查詢()
        ConnOpen()
        SQL1 = "SELECT 系統認證版本號, 小更新1, 小更新2, 小更新3, 小更新4, 小更新5, 中更新1, 中更新2, 中更新3, 中更新4, 中更新5 FROM 版本號管理"
        ' cmd is shared, so clearing is needed; otherwise the previous query's parameters would
        ' still be attached.
        cmd.Parameters.Clear()
        CmdSet_For_dr()
    End Sub

    '系統使用者管理 : 使用者清單 (欄位順序同 登入權限1, 查詢字 PA, 在職/工人 篩選)
    Friend Sub SQL_系統使用者管理_使用者清單()
        ConnOpen()
        ' The column list comes from SQL_Module.登入權限1, which keeps column positions fixed. The one
        ' @PA parameter serves all seven LIKE tests.
        SQL1 = "SELECT " & SQL_Module.登入權限1 & " FROM 使用者權限管理表 
                WHERE ((姓名 LIKE @PA) OR (帳號 LIKE @PA) OR (部門 LIKE @PA) OR (處別 LIKE @PA) OR (課別 LIKE @PA) OR (組別 LIKE @PA) OR (職稱 LIKE @PA))"
        ' A level "00" user sees resigned users as well, whatever 在職 says.
        If 在職 And 登入人級別 <> "00" Then
            SQL1 = SQL1 & " AND (CC63 = 0)"
        End If
        If 工人 Then
            SQL1 = SQL1 & " AND (職稱 LIKE N'%工人%')"
        End If
        SQL1 = SQL1 & " ORDER BY 級別, 職稱, 姓名"
        cmd.Parameters.Clear()
        加入參數("@PA", "%" & PA & "%")
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_系統使用者管理_下拉清單_部門()
        ConnOpen()
        SQL1 = "SELECT 部門 FROM HX部門清單 ORDER BY 部門"
        cmd.Parameters.Clear()
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統使用者管理_下拉清單_處別()
        ConnOpen()
        ' @PA20 is a prefix match, so an empty PA20 lists every 處. 課別 and 組別 below cascade the
        ' same way from the parent level.
        SQL1 = "SELECT 處 FROM HX職稱清單 WHERE (部 LIKE @PA20) GROUP BY 處 ORDER BY 處"
        cmd.Parameters.Clear()
        加入參數("@PA20", PA20 & "%")
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統使用者管理_下拉清單_課別()
        ConnOpen()
        SQL1 = "SELECT 課 AS 課別 FROM HX職稱清單 WHERE (處 LIKE @PA20) GROUP BY 課 ORDER BY 課"
        cmd.Parameters.Clear()
        加入參數("@PA20", PA20 & "%")
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統使用者管理_下拉清單_組別()
        ConnOpen()
        SQL1 = "SELECT 組 AS 組別 FROM HX職稱清單 WHERE (課 LIKE @PA20) GROUP BY 組 ORDER BY 組"
        cmd.Parameters.Clear()
        加入參數("@PA20", PA20 & "%")
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統使用者管理_下拉清單_職稱()
        ConnOpen()
        ' Both filters are prefixes, and the list is ordered by 級別 before 職稱.
        SQL1 = "SELECT 職稱, 級別 FROM HX職稱清單 WHERE (部 LIKE @PA47) AND (處 LIKE @PA48) ORDER BY 級別, 職稱"
        cmd.Parameters.Clear()
        加入參數("@PA47", PA47 & "%")
        加入參數("@PA48", PA48 & "%")
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統使用者管理_組織帶入()
        ConnOpen()
        SQL1 = "SELECT 部, 處, 課, 組 FROM HX職稱清單 WHERE (職稱 = @PA)"
        cmd.Parameters.Clear()
        加入參數("@PA", PA)
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統權限預設表_單一讀取()
        ConnOpen()
        SQL1 = "SELECT 職稱, " & SQL_Module.系統權限 & " FROM 系統權限預設表 WHERE (職稱 = @PA40)"
        cmd.Parameters.Clear()
        加入參數("@PA40", PA40)
        CmdSet_For_DGV()
    End Sub

    '新增只建立帳號列, 其餘資料與權限由隨後的 SQL_系統使用者修改 寫入
    Friend Sub SQL_系統使用者新增()
        ConnOpen()
        ' Only the account row is written here. The password goes in as the typed text, and DTP as
        ' a string.
        SQL1 = "INSERT INTO 使用者權限管理表 (姓名, 帳號, 密碼, 密碼日期, ID卡號) VALUES (@姓名, @帳號, @密碼, @密碼日期, @ID卡號)"
        cmd.Parameters.Clear()
        加入參數("@姓名", 系統使用者管理.姓名_tb.Text)
        加入參數("@帳號", 系統使用者管理.帳號_tb.Text)
        加入參數("@密碼", 系統使用者管理.密碼_tb.Text)
        加入參數("@密碼日期", DTP)
        加入參數("@ID卡號", PA41)
        CmdSet_For_dr()
    End Sub

    '密碼顯示為遮罩時不變更密碼
    Friend Sub SQL_系統使用者修改()
        ConnOpen()
        cmd.Parameters.Clear()
        With 系統使用者管理
            Dim 設定 As String = "姓名 = @姓名, 部門 = @部門, 處別 = @處別, 課別 = @課別, 組別 = @組別, 職稱 = @職稱, 級別 = @級別, NAS帳號 = @NAS帳號, NAS密碼 = @NAS密碼"
            加入參數("@姓名", .姓名_tb.Text)
            加入參數("@部門", .部門_cb.Text)
            加入參數("@處別", .處別_cb.Text)
            加入參數("@課別", .課別_cb.Text)
            加入參數("@組別", .組別_cb.Text)
            加入參數("@職稱", .職稱_cb.Text)
            加入參數("@級別", .級別_cb.Text)
            加入參數("@NAS帳號", .NAS帳號_tb.Text)
            加入參數("@NAS密碼", .NAS密碼_tb.Text)
            ' The SET clause gets 密碼 only when the box holds something other than the ten-asterisk
            ' mask.
            If .密碼_tb.Text <> "**********" Then
                設定 = 設定 & ", 密碼 = @密碼"
                加入參數("@密碼", .密碼_tb.Text)
            End If
            ' CheckBoxk on the form sets column CCkk. Format "00" makes k = 7 give CC07 and @CC07.
            ' Controls.Find(...)(0) throws if CheckBoxk is missing.
            For k = 1 To 權限數量
                Dim HH As String = Format(k, "00")
                Dim ckb As CheckBox = DirectCast(.Controls.Find("CheckBox" & k.ToString, True)(0), CheckBox)
                設定 = 設定 & ", CC" & HH & " = @CC" & HH
                加入參數("@CC" & HH, IIf(ckb.Checked, "1", "0"))
            Next
            加入參數("@帳號", .帳號_tb.Text)
            ' SQL1 is assembled last because 設定 grows in the loop. 帳號 appears only in WHERE, so
            ' this statement cannot change the account name.
            SQL1 = "UPDATE 使用者權限管理表 SET " & 設定 & " WHERE (帳號 = @帳號)"
        End With
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統使用者刪除()
        ConnOpen()
        SQL1 = "DELETE FROM 使用者權限管理表 WHERE (帳號 = @PA37)"
        cmd.Parameters.Clear()
        加入參數("@PA37", PA37)
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統使用者密碼顯示()
        ConnOpen()
        ' Both 姓名 and 帳號 must match exactly for the password to be returned.
        SQL1 = "SELECT 密碼 FROM 使用者權限管理表 WHERE (姓名 = @PA39) AND (帳號 = @PA38)"
        cmd.Parameters.Clear()
        加入參數("@PA39", PA39)
        加入參數("@PA38", PA38)
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統使用者ID卡號()
        ConnOpen()
        ' A returned row means the card number is already stored.
        SQL1 = "SELECT ID卡號 FROM 使用者權限管理表 WHERE (ID卡號 = @PA41)"
        cmd.Parameters.Clear()
        加入參數("@PA41", PA41)
        CmdSet_For_dr()
    End Sub

End Module

' Builds the personnel and organisation queries: each routine calls ConnOpen, sets SQL1, rebinds
' cmd.Parameters from the PA-named shared values, and hands off to CmdSet_For_dr, which fills dr,
' or CmdSet_For_DGV, which prepares da. The organisation lookups walk 部, 處, 課, 組 in HX職稱清單, each
' level filtered by values chosen above it in PA, PA1 and PA2, while the _人員 lookups return names
' attached at exactly that level. Callers read results after return and must finish with dr before
' the next routine closes conn.
Imports System.Data.SqlClient   '引用 SqlClient  提供對 SQL Server .NET Framework 資料提供者的存取
Imports System.Data.OleDb       '引用 OleDb  提供對 OLE DB 資料來源的存取

Module SQL_人事系統管理

    '加入查詢參數(值為 Nothing 時視為空字串)
    Private Sub 加入參數(參數名 As String, 參數值 As Object)
        ' & "" turns Nothing into "" and any other value into text, so every parameter reaches SQL
        ' Server as a string; PA46 = 5 is sent as "5", and the int comparison in 單位主管1 relies on
        ' SQL Server converting it.
        cmd.Parameters.AddWithValue(參數名, 參數值 & "")
    End Sub

    Friend Sub SQL_系統組織結_級別讀取()
        ConnOpen()
        ' LIKE with a parameter acts as an exact match unless PA47 contains % or _ wildcards.
        SQL1 = "SELECT 級別 FROM 使用者權限管理表 WHERE (姓名 LIKE @PA47)"
        cmd.Parameters.Clear()
        加入參數("@PA47", PA47)
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統組織結構圖_單位主管1()
        ' 查詢該員級別
        SQL_系統組織結_級別讀取()
        ' Only the first row is used; with no row PA46 keeps its earlier value.
        If dr.Read Then
            PA46 = dr("級別")
        End If

        ' Reopening releases the 級別 reader so conn can serve the next query.
        ConnOpen()

        '查詢主管名單(級別高於此員的各單位主管)
        SQL1 = "SELECT  QQ.姓名 AS 主管, QQ.級別, QQ.職稱
                FROM    使用者權限管理表 INNER JOIN  系統跨部門權限表 ON 使用者權限管理表.職稱 = 系統跨部門權限表.職稱 INNER JOIN
                       (SELECT  姓名, 級別, 職稱  FROM  使用者權限管理表 AS 使用者權限管理表_1  WHERE  (CAST(級別 AS int) < @PA46) AND (級別 NOT LIKE '00')) AS QQ ON 
                        系統跨部門權限表.姓名 = QQ.姓名
                WHERE  (使用者權限管理表.姓名 LIKE @PA47) AND (系統跨部門權限表.授權 = 1) AND (系統跨部門權限表.姓名 NOT LIKE @PA47) AND 使用者權限管理表.CC63 = 0
                ORDER BY QQ.級別"
        ' Lists names that 系統跨部門權限表 authorises (授權 = 1) for the employee's 職稱, with 級別 numerically
        ' below PA46 and not '00', excluding the employee and only when the employee's CC63 is 0;
        ' e.g. PA46 = 5 keeps levels 1 to 4.
        cmd.Parameters.Clear()
        加入參數("@PA46", PA46)
        加入參數("@PA47", PA47)

        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_系統組織結構圖_部門()
        ConnOpen()
        ' NOT LIKE N'%NA' drops values ending in NA and NOT LIKE N'9%' those starting with 9;
        ' every level below applies the same two filters.
        SQL1 = "SELECT 部門 FROM HX部門清單 WHERE (部門 NOT LIKE N'%NA') AND (部門 NOT LIKE N'9%') ORDER BY 部門"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統組織結構圖_部門_人員()
        ConnOpen()
        ' Only staff whose 處別, 課別 and 組別 all hold the NA placeholders, i.e. attached directly to
        ' department PA rather than a unit under it.
        SQL1 = "SELECT  姓名 FROM  使用者權限管理表 WHERE (部門 LIKE @PA) AND (處別 LIKE N'00.NA') AND (課別 LIKE N'000.NA') AND (組別 LIKE N'0000.NA') AND CC63 = 0"
        cmd.Parameters.Clear()
        加入參數("@PA", PA)
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統組織結構圖_處別()
        ConnOpen()
        ' GROUP BY returns each 處 once however many rows share it; PA holds a 部 value here.
        SQL1 = "SELECT 處 FROM HX職稱清單 WHERE (部 LIKE @PA) AND (處 NOT LIKE N'%NA') AND (處 NOT LIKE N'9%') GROUP BY   處 ORDER BY   處"
        cmd.Parameters.Clear()
        加入參數("@PA", PA)
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統組織結構圖_處別1()
        ConnOpen()
        SQL1 = "SELECT 處 FROM HX職稱清單 WHERE (處 NOT LIKE N'%NA') AND (處 NOT LIKE N'9%')  GROUP BY 處 ORDER BY   處"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統組織結構圖_處別_人員()
        ConnOpen()
        ' Matches 處別 alone, so PA holds a 處 value here.
        SQL1 = "SELECT  姓名 FROM  使用者權限管理表 WHERE (處別 LIKE @PA) AND (課別 LIKE N'000.NA') AND (組別 LIKE N'0000.NA') AND CC63 = 0"
        cmd.Parameters.Clear()
        加入參數("@PA", PA)
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統組織結構圖_課別()
        ConnOpen()
        ' Needs the 部 in PA and the 處 in PA1, both taken from the levels already chosen.
        SQL1 = "SELECT 課 FROM HX職稱清單 WHERE (部 LIKE @PA) AND (處 LIKE @PA1) AND (課 NOT LIKE N'%NA') AND (課 NOT LIKE N'9%') GROUP BY   課 ORDER BY   課"
        cmd.Parameters.Clear()
        加入參數("@PA", PA)
        加入參數("@PA1", PA1)
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_系統組織結構圖_課別1()
        ConnOpen()
        SQL1 = "SELECT 課 FROM HX職稱清單 WHERE (課 NOT LIKE N'%NA') AND (課 NOT LIKE N'9%') GROUP BY   課 ORDER BY   課"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統組織結構圖_課別_人員()
        ConnOpen()
        SQL1 = "SELECT  姓名 FROM  使用者權限管理表 WHERE (課別 LIKE @PA) AND (組別 LIKE N'0000.NA') AND CC63 = 0"
        cmd.Parameters.Clear()
        加入參數("@PA", PA)
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統組織結構圖_組別()
        ConnOpen()
        ' PA, PA1 and PA2 carry 部, 處 and 課; an unset one is sent as an empty string.
        SQL1 = "SELECT 組 FROM HX職稱清單 
                WHERE (部 LIKE @PA) AND (處 LIKE @PA1) AND (課 LIKE @PA2)  AND (組 NOT LIKE N'%NA') AND (組 NOT LIKE N'9%') GROUP BY   組 ORDER BY   組"
        cmd.Parameters.Clear()
        加入參數("@PA", PA)
        加入參數("@PA1", PA1)
        加入參數("@PA2", PA2)
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_系統組織結構圖_組別1()
        ConnOpen()
        SQL1 = "SELECT 組 FROM HX職稱清單 WHERE (組 NOT LIKE N'%NA') AND (組 NOT LIKE N'9%') GROUP BY 組 ORDER BY 組"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統組織結構圖_組別_人員()
        ConnOpen()
        SQL1 = "SELECT  姓名 FROM  使用者權限管理表 WHERE (組別 LIKE @PA) AND CC63 = 0"
        cmd.Parameters.Clear()
        加入參數("@PA", PA)
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統組織結構圖_人員()

        ConnOpen()

        '//【程式關聯】_BT0_系統組織結構圖
        SQL1 = "SELECT      使用者權限管理表.姓名, 使用者權限管理表.職稱, 使用者權限管理表.級別, 使用者權限管理表.部門, 
                            使用者權限管理表.處別, 使用者權限管理表.課別, 使用者權限管理表.組別, 
                            使用者權限管理表.帳號
                FROM              使用者權限管理表 INNER JOIN
                                (SELECT            系統跨部門權限表.姓名
                                  FROM             系統跨部門權限表 INNER JOIN
                                                   HX職稱清單 ON 系統跨部門權限表.職稱 = HX職稱清單.職稱
                                  WHERE           (系統跨部門權限表.授權 = 1) AND (系統跨部門權限表.姓名 NOT LIKE N'NA') AND 
                                                  (系統跨部門權限表.姓名 NOT LIKE N'王大明') AND 
                                                  (系統跨部門權限表.姓名 NOT LIKE N'WANG TA MING') AND 
                                                  (系統跨部門權限表.姓名 NOT LIKE N'%test%') AND 
                                                  (系統跨部門權限表.姓名 NOT LIKE N'%測試%') AND 
                                                  (HX職稱清單.部 LIKE @PA) OR
                                                  (系統跨部門權限表.授權 = 1) AND (系統跨部門權限表.姓名 NOT LIKE N'NA') AND 
                                                  (系統跨部門權限表.姓名 NOT LIKE N'王大明') AND 
                                                  (系統跨部門權限表.姓名 NOT LIKE N'WANG TA MING') AND 
                                                  (系統跨部門權限表.姓名 NOT LIKE N'%test%') AND 
                                                  (系統跨部門權限表.姓名 NOT LIKE N'%測試%') AND 
                                                  (HX職稱清單.處 LIKE @PA) OR
                                                  (系統跨部門權限表.授權 = 1) AND (系統跨部門權限表.姓名 NOT LIKE N'NA') AND 
                                                  (系統跨部門權限表.姓名 NOT LIKE N'王大明') AND 
                                                  (系統跨部門權限表.姓名 NOT LIKE N'WANG TA MING') AND 
                                                  (系統跨部門權限表.姓名 NOT LIKE N'%test%') AND 
                                                  (系統跨部門權限表.姓名 NOT LIKE N'%測試%') AND 
                                                  (HX職稱清單.課 LIKE @PA) OR
                                                  (系統跨部門權限表.授權 = 1) AND (系統跨部門權限表.姓名 NOT LIKE N'NA') AND 
                                                  (系統跨部門權限表.姓名 NOT LIKE N'王大明') AND 
                                                  (系統跨部門權限表.姓名 NOT LIKE N'WANG TA MING') AND 
                                                  (系統跨部門權限表.姓名 NOT LIKE N'%test%') AND 
                                                  (系統跨部門權限表.姓名 NOT LIKE N'%測試%') AND 
                                                  (HX職稱清單.組 LIKE @PA)
                GROUP BY   系統跨部門權限表.姓名) AS QQQ ON 使用者權限管理表.姓名 = QQQ.姓名
                WHERE      使用者權限管理表.CC63 = 0
                ORDER BY   使用者權限管理表.級別"
        ' PA is tried against 部, 處, 課 and 組, so one call lists a unit at any level. AND binds
        ' tighter than OR, so each OR branch repeats the full name exclusions; dropping them from
        ' one branch would let those names through at that level. GROUP BY 姓名 keeps each person
        ' once when several titles match.
        cmd.Parameters.Clear()
        加入參數("@PA", PA)

        CmdSet_For_DGV()
    End Sub

    '有人員ID刷卡做登入系統，所以使用者設定、搜尋權限、編排課表、計件員工、計薪條件設定
    '及須包含系統所有人員要新增資料時，須要系統所有人員
    Friend Sub SQL_人員ID卡系統配置設定_清單()
        ConnOpen()
        ' Val returns 0 for an empty or non-numeric 登入人級別, which also gets the full list; above 1
        ' the list also requires CC24 = 0.
        If Val(登入人級別) <= 1 Then
            SQL1 = "SELECT 姓名, 帳號, 部門, 課別, 組別, 職稱, ID卡號 FROM 使用者權限管理表 WHERE CC63 = 0 ORDER BY 職稱"
        Else
            SQL1 = "SELECT 姓名, 帳號, 部門, 課別, 組別, 職稱, ID卡號 FROM 使用者權限管理表 WHERE CC24 = 0 AND CC63 = 0 ORDER BY 職稱"
        End If
        CmdSet_For_DGV()
    End Sub


    '有人員ID刷卡做登入系統，所以使用者設定、搜尋權限、編排課表、計件員工、計薪條件設定
    '及須包含系統所有人員要新增資料時，須要系統所有人員
    Friend Sub SQL_人員ID卡系統配置設定_配卡()
        ConnOpen()
        ' Both 帳號 and 姓名 must match exactly; with no match no row changes and no error is raised.
        SQL1 = "UPDATE 使用者權限管理表 SET ID卡號 = @PA42 " &
               " WHERE (帳號 = @PA43) AND (姓名 = @PA44)"
        cmd.Parameters.Clear()
        加入參數("@PA42", PA42)
        加入參數("@PA43", PA43)
        加入參數("@PA44", PA44)
        ' The UPDATE runs through ExecuteReader, so dr holds no rows afterwards.
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_人員ID卡系統配置設定_驗證()
        ConnOpen()
        ' dr gets a row for each user already holding card number PA42; an empty result means no
        ' user has it.
        SQL1 = "SELECT ID卡號 FROM 使用者權限管理表 WHERE (ID卡號 LIKE @PA42)"
        cmd.Parameters.Clear()
        加入參數("@PA42", PA42)
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_系統帳號確認()
        ConnOpen()
        ' dr has a row only when the account already exists.
        SQL1 = "SELECT 帳號 FROM 使用者權限管理表 WHERE (帳號 = @PA32)"
        cmd.Parameters.Clear()
        加入參數("@PA32", PA32)
        CmdSet_For_dr()
    End Sub

End Module

''' <summary>
''' Builds SQL text for a requisition-to-purchase workflow: requisitions, their approval, conversion
''' into purchase orders, checking and two-level approval of orders, supplier data, receipt and
''' warehouse-entry requests, and purchase statistics. Most routines call ConnOpen, write one
''' statement into the shared SQL1 and hand it to CmdSet_For_DGV or CmdSet_For_dr; three only set
''' SQL1 for the caller. Inputs come from shared variables (PA-numbered values, DTP, DTP2, BL1, NU1,
''' gUserName, 系統語言, 低網速模式, SQL2) and from form text boxes, so callers set them first. Stages are
''' linked by status columns such as 核准人, 核准, 核對員, 一級核准, 已採購 and 已收貨, whose empty or filled values
''' the later list queries test.
''' </summary>
Module SQL_請採購系統管理
#Region "請採購SQL"
    '*合約清單(倉儲用)
    Friend Sub SQL_合約清單_倉儲用()
        ' The branch depends on PA. With PA empty, the list is narrowed by the contract-number
        ' parts PA46 and PA47. Otherwise PA is searched across seven descriptive columns. Both
        ' branches bind their values on cmd rather than placing them in the text. Both sort by
        ' 約號排序 descending, then by 約號尾序, 約號甲方 and 合約期數.
        ConnOpen()
        If PA = "" Then
            ' The two branches name the project-name columns differently: this one returns 工程名稱
            ' and [Nama Proyek], while the other keeps 工程名稱_中 and 工程名稱_英, so code reading the
            ' result by column name must allow for both.
            SQL1 = "SELECT  合約編號 AS [Kontrak], 客戶名稱, 負責人A, 工程地點, 客戶地址, 工程名稱_中 AS 工程名稱, 工程名稱_英 AS [Nama Proyek], 我司公司, 負責人B, 我司地址, 
                            工程總價, 第一期比例, 第二期比例, 第三期比例, 第四期比例, 第五期比例, 工期, 逾期_中, 最高扣罰_中, 逾期_英, 
                            最高扣罰_英, 減價, 工程廠區, 頁數, 立約日期, 合約種類, 約號排序, 約號尾序, 約號甲方, 報價說明, 合約停止 AS 停止, 
                            簽回檔圖庫, 報價簽回 AS MAT, 報價放行 AS 審核通過, 幣別, 折讓比例, 稅前歸零, 稅後歸零, 歸零位數
                FROM        合約控制表
                WHERE       約號甲方 LIKE @PA46 AND 合約期數 LIKE @PA47 
                ORDER BY    約號排序  DESC, 約號尾序, 約號甲方, 合約期數"
            ' Clearing first drops any parameters still on cmd from an earlier statement. The
            ' surrounding % signs turn an empty PA46 or PA47 into %%, which matches every non-NULL
            ' value, so an empty part does not narrow the list.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@PA46", "%" & PA46 & "%")
            cmd.Parameters.AddWithValue("@PA47", "%" & PA47 & "%")
        Else
            SQL1 = "SELECT  合約編號 AS [Kontrak], 客戶名稱, 負責人A, 工程地點, 客戶地址, 工程名稱_中, 工程名稱_英, 我司公司, 負責人B, 我司地址, 
                            工程總價, 第一期比例, 第二期比例, 第三期比例, 第四期比例, 第五期比例, 工期, 逾期_中, 最高扣罰_中, 逾期_英, 
                            最高扣罰_英, 減價, 工程廠區, 頁數, 立約日期, 合約種類, 約號排序, 約號尾序, 約號甲方, 報價說明, 合約停止 AS 停止, 
                            簽回檔圖庫, 報價簽回 AS MAT, 報價放行 AS 審核通過, 幣別, 折讓比例, 稅前歸零, 稅後歸零, 歸零位數
                FROM        合約控制表
                WHERE      (合約編號 LIKE @PA OR 客戶名稱 LIKE @PA OR 負責人A LIKE @PA OR 
                            工程地點 LIKE @PA OR 客戶地址 LIKE @PA OR 工程名稱_中 LIKE @PA OR 
                            工程名稱_英 LIKE @PA) 
                ORDER BY    約號排序  DESC, 約號尾序, 約號甲方, 合約期數"
            ' One @PA serves all seven OR terms. For example, PA = "A12" becomes %A12%, which
            ' matches that text anywhere in the contract number, customer, contact, site, address
            ' or either project name.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@PA", "%" & PA & "%")
        End If

        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Returns material groups with their picture, one row per 群組碼 in the current 系統語言. With 物料查詢
    ''' False, it keeps the groups whose 主項 matches PA1 with no wildcard added. With 物料查詢 True, it
    ''' keeps the groups holding at least one item whose 品名 contains 物料關鍵字.
    ''' </summary>
    Friend Sub SQL_物料群組()
        ConnOpen()
        If 物料查詢 = False Then
            SQL1 = "SELECT     物料群組轉語言.群組碼, 物料群組轉語言.群組, 物料群組.圖片
                    FROM       物料群組轉語言 INNER JOIN 物料群組 ON 物料群組轉語言.群組碼 = 物料群組.群組碼
                    WHERE     (物料群組轉語言.主項 LIKE '" & PA1 & "') AND (物料群組轉語言.語言 LIKE '" & 系統語言 & "')
                    ORDER BY   物料群組轉語言.群組碼"
        Else
            ' The derived table QQ groups matching items by 群組碼, so a group with many matching
            ' items joins once and is not repeated in the list.
            SQL1 = "SELECT    物料群組轉語言.群組碼, 物料群組轉語言.群組, 物料群組.圖片
                    FROM      物料群組轉語言 INNER JOIN
                              物料群組 ON 物料群組轉語言.群組碼 = 物料群組.群組碼 INNER JOIN
                             (SELECT    群組碼  FROM  物料編碼庫轉語言  WHERE  (品名 LIKE N'%" & 物料關鍵字 & "%')
                              GROUP BY  群組碼) AS QQ ON 物料群組轉語言.群組碼 = QQ.群組碼
                    WHERE    (物料群組轉語言.語言 LIKE '" & 系統語言 & "')
                    ORDER BY  物料群組轉語言.群組碼"
        End If

        CmdSet_For_DGV()
    End Sub
    '-請購單申請--------------------------------------------------------------------------------
    Friend Sub SQL_建築物料請購單申請_未核准()
        ' Pending list: requisitions whose 核准人 is an empty string. The joins keep only those whose
        ' applicant's 職稱 equals a 職稱 granted to gUserName with 授權 = 1 in 系統跨部門權限表. LIKE N'' has no
        ' wildcard, so neither a NULL nor any text 核准人 matches.
        ConnOpen()
        ' LEFT(..., 10) keeps the first ten characters of the stored 申請日期 and 核准日期 and drops the
        ' rest. TOP (100) with the descending sort keeps the 100 highest requisition numbers.
        SQL1 = "SELECT      TOP (100) 請購單控制表.請購單號, 請購單控制表.申請人, LEFT(請購單控制表.申請日期, 10) AS [申請日期], 請購單控制表.核准人, 
                            LEFT(請購單控制表.核准日期, 10) AS [核准日期], 請購單控制表.需求日期, 請購單控制表.合約號 , 備註, 乙方, 甲方, 立約日, 序號, 請購單控制表.退單, 
                            請購單控制表.退單備註
                FROM        請購單控制表 INNER JOIN 使用者權限管理表 ON 請購單控制表.申請人 = 使用者權限管理表.姓名 INNER JOIN
                                (SELECT          姓名, 帳號, 職稱, 時效, 授權
                                  FROM           系統跨部門權限表
                                  WHERE         (姓名 LIKE N'" & gUserName & "') AND (授權 = 1)) AS QQQ ON 
                            使用者權限管理表.職稱 = QQQ.職稱
                WHERE      (請購單控制表.核准人 LIKE N'') ORDER BY 請購單控制表.請購單號 DESC"

        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Same shape and permission joins as the pending list, but picks requisitions whose 核准人 begins
    ''' with 作廢.
    ''' </summary>
    Friend Sub SQL_建築物料請購單申請_作廢清單()
        ConnOpen()
        SQL1 = "SELECT      TOP (100) 請購單控制表.請購單號, 請購單控制表.申請人, LEFT(請購單控制表.申請日期, 10) AS [申請日期], 請購單控制表.核准人, 
                            LEFT(請購單控制表.核准日期, 10) AS [核准日期], 請購單控制表.需求日期, 請購單控制表.合約號, 備註, 乙方, 甲方, 立約日, 序號, 請購單控制表.退單, 
                            請購單控制表.退單備註
                FROM        請購單控制表 INNER JOIN
                            使用者權限管理表 ON 請購單控制表.申請人 = 使用者權限管理表.姓名 INNER JOIN
                                (SELECT          姓名, 帳號, 職稱, 時效, 授權
                                  FROM           系統跨部門權限表
                                  WHERE         (姓名 LIKE N'" & gUserName & "') AND (授權 = 1)) AS QQQ ON 
                            使用者權限管理表.職稱 = QQQ.職稱
                WHERE      (請購單控制表.核准人 LIKE N'作廢%') ORDER BY 請購單控制表.請購單號 DESC"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Approved list: 核准人 neither empty nor beginning with 作廢, and the applicant's 使用者權限管理表 row has
    ''' CC63 = 0. NOT LIKE gives unknown on NULL, so a requisition with a NULL 核准人 appears in none
    ''' of the pending, void or approved lists.
    ''' </summary>
    Friend Sub SQL_建築物料請購單申請_已核准()
        ConnOpen()
        SQL1 = "SELECT      TOP (100) 請購單控制表.請購單號, 請購單控制表.申請人, LEFT(請購單控制表.申請日期, 10) AS [申請日期], 請購單控制表.核准人, 
                            LEFT(請購單控制表.核准日期, 10) AS [核准日期], 請購單控制表.需求日期, 請購單控制表.合約號, 備註, 乙方, 甲方, 立約日, 序號, 請購單控制表.退單, 
                            請購單控制表.退單備註
                FROM        請購單控制表 INNER JOIN
                            使用者權限管理表 ON 請購單控制表.申請人 = 使用者權限管理表.姓名 INNER JOIN
                                (SELECT          姓名, 帳號, 職稱, 時效, 授權
                                  FROM           系統跨部門權限表
                                  WHERE         (姓名 LIKE N'" & gUserName & "') AND (授權 = 1)) AS QQQ ON 
                            使用者權限管理表.職稱 = QQQ.職稱
                WHERE      (請購單控制表.核准人 NOT LIKE N'作廢%') AND (請購單控制表.核准人 NOT LIKE N'')  AND 使用者權限管理表.CC63 = 0  
                ORDER BY    請購單控制表.請購單號 DESC"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Returns the lines of the requisition typed in 請購單申請.請購單號_tb, with translated 品名, spec
    ''' columns A1–A8 and warehouse name. 低網 adds the 物料圖庫 picture column only when 低網速模式 is False,
    ''' but the join to 物料圖庫 stays in both modes.
    ''' </summary>
    Friend Sub SQL_建築物料請購單申請_請購單清單()
        ConnOpen()
        If 低網速模式 = False Then
            低網 = ", 物料圖庫.圖檔"
        Else
            低網 = ""
        End If
        ' The inner joins to 物料規格表 on 料號, to 物料圖庫 and to the translation table drop any line
        ' missing one of those rows. 倉儲分區控制表 is left-joined, so a line whose 用途 matches no
        ' warehouse still appears, with a NULL 倉名.
        SQL1 = "SELECT      請購單明細表.請購單號, 請購單明細表.項次, 物料編碼庫轉語言.品名, 物料規格表.A1 AS [規格], 請購單明細表.備註, 請購單明細表.數量, 
                            物料編碼庫.單位, 倉儲分區控制表.倉名, 請購單明細表.群組碼, 請購單明細表.群組原則, 
                            請購單明細表.料號, 物料資訊控制表.規格庫抬頭指定, 物料資訊控制表.規格庫編號, 物料規格表.A2, 
                            物料規格表.A3, 物料規格表.A4, 物料規格表.A5, 物料規格表.A6, 物料規格表.A7, 物料規格表.A8, 請購單明細表.已採購 
                            " & 低網 & "
                 FROM       請購單明細表 INNER JOIN
                            物料編碼庫 ON 請購單明細表.群組碼 = 物料編碼庫.群組碼 AND 
                            請購單明細表.群組原則 = 物料編碼庫.料號原則 INNER JOIN
                            物料圖庫 ON 物料編碼庫.群組碼 = 物料圖庫.群組碼 AND 物料編碼庫.料號原則 = 物料圖庫.料號原則 INNER JOIN
                            物料資訊控制表 ON 物料編碼庫.料號原則 = 物料資訊控制表.料號原則 INNER JOIN
                            物料規格表 ON 請購單明細表.料號 = 物料規格表.料號 LEFT OUTER JOIN
                            倉儲分區控制表 ON 請購單明細表.用途 = 倉儲分區控制表.倉名編號 INNER JOIN
                            物料編碼庫轉語言 ON 物料編碼庫.料號原則 = 物料編碼庫轉語言.料號原則 AND 
                            物料編碼庫.群組碼 = 物料編碼庫轉語言.群組碼
                 WHERE     (請購單明細表.請購單號 LIKE N'" & 請購單申請.請購單號_tb.Text & "') AND (物料資訊控制表.規格庫編號 IS NOT NULL) AND (物料編碼庫轉語言.語言 LIKE N'" & 系統語言 & "')
                 ORDER BY   請購單明細表.項次"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Only prepares SQL1 (and SQL2); the caller opens the connection and runs it. With 物料查詢 False
    ''' it lists items whose 群組碼 starts with PA1 in the current language. With 物料查詢 True it searches
    ''' PA1 through the item and spec tables.
    ''' </summary>
    Friend Sub SQL_建築物料請購單申請_物料清單一()
        If 低網速模式 = False Then
            低網 = ", 物料圖庫.圖檔"
        Else : 低網 = ""
        End If

        If 物料查詢 = False Then
            SQL1 = "SELECT     物料編碼庫.群組碼 AS No, 物料編碼庫.料號原則, 物料編碼庫轉語言.品名, 物料編碼庫.群組碼, 
                               物料編碼庫.單位 " & 低網 & "
                    FROM       物料編碼庫 INNER JOIN 物料圖庫 ON 物料編碼庫.群組碼 = 物料圖庫.群組碼 AND 物料編碼庫.料號原則 = 物料圖庫.料號原則 INNER JOIN
                               物料編碼庫轉語言 ON 物料編碼庫.料號原則 = 物料編碼庫轉語言.料號原則 AND 物料編碼庫.群組碼 = 物料編碼庫轉語言.群組碼
                    WHERE     (物料編碼庫.群組碼 LIKE N'" & PA1 & "%') AND (物料編碼庫轉語言.語言 LIKE N'" & 系統語言 & "')
                    ORDER BY   品名, 料號原則"
        Else
            ' 精準 sets how PA1 matches. False looks for PA1 anywhere in 原則說明 or A1–A8, or at the
            ' start of 料號原則. True looks only at the start of 料號原則. For PA1 = "AB", an A3 value
            ' "XABY" matches only when 精準 is False.
            If 精準 = False Then
                SQL2 = "WHERE    (物料編碼庫.原則說明 LIKE N'%" & PA1 & "%') OR (物料規格表.A1 LIKE N'%" & PA1 & "%') OR (物料規格表.A2 LIKE N'%" & PA1 & "%') OR
                                 (物料規格表.A3 LIKE N'%" & PA1 & "%') OR (物料規格表.A4 LIKE N'%" & PA1 & "%') OR (物料規格表.A5 LIKE N'%" & PA1 & "%') OR
                                 (物料規格表.A6 LIKE N'%" & PA1 & "%') OR (物料規格表.A7 LIKE N'%" & PA1 & "%') OR (物料規格表.A8 LIKE N'%" & PA1 & "%') OR 
                                 (物料編碼庫.料號原則 LIKE N'" & PA1 & "%')"
            Else
                SQL2 = "WHERE    (物料編碼庫.料號原則 LIKE N'" & PA1 & "%')"
            End If

            ' The inner query is grouped by 料號原則 and its descriptors, so an item with several
            ' matching 物料規格表 rows yields one row. The RIGHT OUTER JOIN keeps items that have no
            ' 物料圖庫 picture. This branch overwrites SQL2, so any clause a caller left there is
            ' replaced.
            SQL1 = "SELECT    QQ.項次 AS No, QQ.料號原則, QQ.原則說明 AS 品名, QQ.群組碼, QQ.單位 " & 低網 & "
                    FROM      物料圖庫 RIGHT OUTER JOIN
                             (SELECT    物料編碼庫.群組碼 AS 項次, 物料編碼庫.料號原則, 物料編碼庫.原則說明, 物料編碼庫.單位, HX選擇按鈕.選擇, 物料編碼庫.群組碼, 
                                        HX選擇按鈕.選擇 AS 存檔, 物料資訊控制表.規格庫編號, 物料資訊控制表.規格庫抬頭指定
                              FROM      物料編碼庫 LEFT OUTER JOIN 物料規格表 ON 物料編碼庫.群組碼 = 物料規格表.群組碼 AND 物料編碼庫.料號原則 = 物料規格表.料號原則 LEFT OUTER JOIN
                                        物料資訊控制表 ON 物料編碼庫.群組碼 = 物料資訊控制表.群組碼 AND 物料編碼庫.料號原則 = 物料資訊控制表.料號原則 LEFT OUTER JOIN
                                        HX選擇按鈕 ON 物料編碼庫.群組碼 = HX選擇按鈕.對應 " & SQL2 & "
                              GROUP BY  物料編碼庫.群組碼, 物料編碼庫.料號原則, 物料編碼庫.原則說明, 物料編碼庫.單位, HX選擇按鈕.選擇, 物料編碼庫.群組碼, HX選擇按鈕.選擇, 
                                        物料資訊控制表.規格庫編號, 物料資訊控制表.規格庫抬頭指定) AS QQ ON 物料圖庫.料號原則 = QQ.料號原則 AND 物料圖庫.群組碼 = QQ.群組碼
                              ORDER BY  QQ.料號原則"
        End If

    End Sub
    ''' <summary>
    ''' For part PA3, returns its 最高庫存量 with the totals of 入庫 and 出庫 from 倉儲明細表. The left join keeps
    ''' a part that has no warehouse rows, and both of its sums come back NULL rather than 0.
    ''' </summary>
    Friend Sub SQL_建築物料請購單申請_物料狀況查詢()
        ConnOpen()
        SQL1 = "SELECT    物料規格表.料號, 物料規格表.最高庫存量, SUM(倉儲明細表.入庫) AS 入庫, SUM(倉儲明細表.出庫) AS 出庫
                FROM      物料規格表 LEFT OUTER JOIN 倉儲明細表 ON 物料規格表.料號 = 倉儲明細表.料號
                WHERE    (物料規格表.料號 LIKE N'" & PA3 & "')
                GROUP BY  物料規格表.料號, 物料規格表.最高庫存量"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Only sets SQL1. It lists items whose 料號原則 starts with PA1, uses 原則說明 as 品名, and returns 料號原則
    ''' twice under the same name. Items without a 物料圖庫 row are dropped by the inner join.
    ''' </summary>
    Friend Sub SQL_建築物料請購單申請_物料清單二()
        If 低網速模式 = False Then
            低網 = ", 物料圖庫.圖檔"
        Else : 低網 = ""
        End If

        SQL1 = "SELECT    物料編碼庫.群組碼 AS No, 物料編碼庫.料號原則 AS 料號原則, 物料編碼庫.原則說明 AS 品名, 物料編碼庫.群組碼, 
                          物料編碼庫.料號原則, 物料編碼庫.單位 " & 低網 & "
                FROM      物料編碼庫 INNER JOIN 物料圖庫 ON 物料編碼庫.群組碼 = 物料圖庫.群組碼 AND 物料編碼庫.料號原則 = 物料圖庫.料號原則
                WHERE     物料編碼庫.料號原則 LIKE N'" & PA1 & "%'
                ORDER BY  品名, 料號原則"
    End Sub
    ''' <summary>
    ''' Rewrites 備註, 數量 (from NU1), 單位 and 用途 of the single requisition line chosen by requisition
    ''' number PA4 and item number PA5. Other lines keep their values.
    ''' </summary>
    Friend Sub SQL_建築物料請購單申請_存檔()
        ConnOpen()
        SQL1 = "UPDATE 請購單明細表 SET 備註 = N'" & PA1 & "', 數量 = N'" & NU1 & "', 單位 = N'" & PA2 & "', 用途 = N'" & PA3 & "'
                   WHERE (請購單號 LIKE N'" & PA4 & "' AND 項次 LIKE N'" & PA5 & "')"

        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Sets the 需求日期 of requisition PA1 to DTP. DTP is placed in quotes as text, so the stored form
    ''' is whatever DTP becomes when concatenated.
    ''' </summary>
    Friend Sub SQL_請購單需求日其修改()
        ConnOpen()
        SQL1 = "UPDATE 請購單控制表 SET 需求日期 = '" & DTP & "' WHERE 請購單號 LIKE N'" & PA1 & "'"
        CmdSet_For_dr()
    End Sub

    ''' <summary>
    ''' Approves requisition PA by writing approver PA1 and date DTP, matching the number exactly. A
    ''' non-empty 核准人 takes the requisition off the pending list. A value beginning with 作廢 puts it
    ''' in the void list instead of the approved one.
    ''' </summary>
    Friend Sub SQL_建築物料請購單核准_請購單核准()
        ConnOpen()
        '----請購單控制表
        SQL1 = "UPDATE 請購單控制表 SET 核准人 = N'" & PA1 & "', 核准日期 = N'" & DTP & "' WHERE (請購單號 = N'" & PA & "')"
        CmdSet_For_dr()
    End Sub

    ''' <summary>
    ''' Checks whether part PA2 is already on requisition PA1; a returned row means it is. TOP(1)
    ''' with the descending 項次 sort returns the last such line.
    ''' </summary>
    Friend Sub SQL_建築物料請購單申請_增選取資料驗證()
        ConnOpen()
        SQL1 = "SELECT TOP(1) 料號 FROM 請購單明細表 WHERE 請購單號 LIKE N'" & PA1 & "' AND 料號 LIKE N'" & PA2 & "' ORDER BY 項次 DESC"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Reads the largest 項次 on requisition PA1. No row comes back for a requisition that has no
    ''' lines yet.
    ''' </summary>
    Friend Sub SQL_請購單明細表_項次最後一筆()
        ConnOpen()
        SQL1 = "SELECT TOP(1) 項次 FROM 請購單明細表 WHERE 請購單號 LIKE N'" & PA1 & "' ORDER BY 項次 DESC"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Inserts one requisition line: 請購單號 PA, 品名 PA1, 規格 PA2, 備註 PA3, 數量 NU1, 單位 PA4, 用途 PA5, 項次
    ''' PA6, 群組碼 PA7, 群組原則 PA8, 料號 PA9. 已採購 is not among the inserted columns. The purchase lists
    ''' treat both NULL and 0 as not yet purchased.
    ''' </summary>
    Friend Sub SQL_請購單明細表_新增()
        ConnOpen()
        SQL1 = "INSERT INTO 請購單明細表 (請購單號, 品名, 規格, 備註, 數量, 單位, 用途, 項次, 群組碼, 群組原則, 料號) 
                VALUES (N'" & PA & "',N'" & PA1 & "',N'" & PA2 & "',N'" & PA3 & "',N'" & NU1 & "',N'" & PA4 & "',N'" & PA5 & "',N'" & PA6 & "',N'" & PA7 & "',N'" & PA8 & "',N'" & PA9 & "')"
        CmdSet_For_dr()
    End Sub

    ''' <summary>
    ''' Looks up 群組碼, 料號原則 and 品名 for part PA2 by joining its spec row to 物料資訊控制表 on 料號原則.
    ''' </summary>
    Friend Sub SQL_請購單新增查詢1()
        ConnOpen()
        SQL1 = "SELECT  物料規格表.群組碼, 物料規格表.料號原則, 物料資訊控制表.品名  FROM  物料規格表 INNER JOIN  物料資訊控制表 ON 物料規格表.料號原則 = 物料資訊控制表.料號原則
                WHERE  (物料規格表.料號 LIKE N'" & PA2 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Returns a requisition number matching PA, as an existence test. There is no ORDER BY, so
    ''' when a pattern in PA matches several numbers, which one TOP (1) returns is not fixed.
    ''' </summary>
    Friend Sub SQL_請購單控制表_流水號查詢()
        ConnOpen()
        SQL1 = "SELECT TOP (1)  請購單號 FROM 請購單控制表 WHERE ( 請購單號 LIKE N'" & PA & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Creates the requisition header with applicant gUserName, date DTP, empty 核准人 and 核准日期, 已採購
    ''' and 已收貨 set to '0', and an empty 採購單號. 合約號 comes from PA1, and 備註, 乙方, 甲方, 立約日 and 序號 from
    ''' PA43–PA47. The empty 核准人 is what places the new requisition in the pending list.
    ''' </summary>
    Friend Sub SQL_請購單控制表_新增()
        ConnOpen()
        SQL1 = "INSERT INTO 請購單控制表 (請購單號, 申請人, 申請日期, 核准人, 核准日期, 已採購, 已收貨, 採購單號,合約號, 備註, 乙方, 甲方, 立約日, 序號) 
                VALUES (N'" & PA & "',N'" & gUserName & "',N'" & DTP & "',N'',N'',N'0',N'0',N'',N'" & PA1 & "',N'" & PA43 & "',N'" & PA44 & "',N'" & PA45 & "',N'" & PA46 & "',N'" & PA47 & "')"
        CmdSet_For_dr()
    End Sub

    ''' <summary>
    ''' Looks for authorization code PA20 while 已使用 is still 0. Appending "" turns a Nothing PA20
    ''' into a string, so the parameter always has a value. A returned row means the code is unused;
    ''' SQL_授權使用 then marks it.
    ''' </summary>
    Friend Sub SQL_請購功能單次授權碼使用驗證()
        ConnOpen()
        SQL1 = "SELECT 授權碼 FROM 授權碼資料表 WHERE 授權碼 = @授權碼 AND 已使用 = 0"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@授權碼", PA20 & "")
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Confirms that contract PA exists in 合約控制表; an empty result means it does not.
    ''' </summary>
    Friend Sub SQL_合約號確認()
        ConnOpen()
        SQL1 = "SELECT  合約編號  FROM  合約控制表  WHERE  (合約編號 LIKE N'" & PA & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Marks code PA20 as used, so SQL_請購功能單次授權碼使用驗證 no longer finds it. The check has to run
    ''' first, because an UPDATE that matches no row simply changes nothing.
    ''' </summary>
    Friend Sub SQL_授權使用()
        ConnOpen()
        SQL1 = "UPDATE 授權碼資料表 SET 已使用 = '1' WHERE 授權碼 = @授權碼"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@授權碼", PA20 & "")
        CmdSet_For_dr()
    End Sub

    ''' <summary>
    ''' Deletes the header of requisition PA. Its lines are removed separately by SQL_請購單明細表_刪除.
    ''' </summary>
    Friend Sub SQL_請購單控制表_刪除()
        ConnOpen()
        SQL1 = "DELETE FROM 請購單控制表 WHERE (請購單號 LIKE N'" & PA & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Deletes every line of requisition PA. If PA holds LIKE wildcards, every requisition number
    ''' it matches is affected.
    ''' </summary>
    Friend Sub SQL_請購單明細表_刪除()
        ConnOpen()
        SQL1 = "DELETE FROM 請購單明細表 WHERE (請購單號 LIKE N'" & PA & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Deletes line PA2 of requisition PA1. The remaining lines keep their item numbers, and
    ''' SQL_請購單明細表_項次修改 can move a line to another number.
    ''' </summary>
    Friend Sub SQL_請購單明細表_指定刪除()
        ConnOpen()
        SQL1 = "DELETE FROM 請購單明細表 WHERE (請購單號 LIKE N'" & PA1 & "' AND 項次 LIKE N'" & PA2 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Moves the line of requisition PA1 from item number PA2 to PA. If another line already holds
    ''' PA, the two lines then share that number.
    ''' </summary>
    Friend Sub SQL_請購單明細表_項次修改()
        ConnOpen()
        SQL1 = "UPDATE 請購單明細表 SET 項次 = N'" & PA & "' WHERE (請購單號 LIKE N'" & PA1 & "' AND 項次 LIKE N'" & PA2 & "')"
        CmdSet_For_dr()
    End Sub

    ''' <summary>
    ''' Reads 倉級 and 倉名編號 for warehouse name PA6, considering only rows whose CXL is '0'.
    ''' </summary>
    Friend Sub SQL_指定倉儲_資料讀取()
        ConnOpen()
        SQL1 = "SELECT 倉級, 倉名編號 FROM 倉儲分區控制表 WHERE (倉名 LIKE N'" & PA6 & "') AND CXL = '0'"
        CmdSet_For_dr()
    End Sub
    '-請購單核准--------------------------------------------------------------------------------
    Friend Sub SQL_建築物料請購單核准_請購單清單()
        ' Approval screen's line list for the requisition in 請購單核准.請購單號_tb; it also returns 圖檔編號.
        ' 物料資訊控制表 is left-joined, but the 規格庫編號 IS NOT NULL test still drops lines without a
        ' matching 物料資訊控制表 row.
        ConnOpen()
        If 低網速模式 = False Then
            低網 = ", 物料圖庫.圖檔"
        Else : 低網 = ""
        End If
        SQL1 = "SELECT      請購單明細表.請購單號, 請購單明細表.項次, 請購單明細表.料號, 物料編碼庫轉語言.品名, 物料規格表.A1 AS [規格], 
                            請購單明細表.備註, 請購單明細表.數量, 物料編碼庫.單位, 倉儲分區控制表.倉名, 物料規格表.圖檔編號, 
                            請購單明細表.群組碼, 請購單明細表.群組原則, 物料資訊控制表.規格庫編號, 
                            物料資訊控制表.規格庫抬頭指定, 物料規格表.A2, 物料規格表.A3, 物料規格表.A4, 物料規格表.A5, 物料規格表.A6, 
                            物料規格表.A7, 物料規格表.A8, 請購單明細表.已採購 " & 低網 & "
                FROM        請購單明細表 INNER JOIN
                            物料編碼庫 ON 請購單明細表.群組碼 = 物料編碼庫.群組碼 AND 
                            請購單明細表.群組原則 = 物料編碼庫.料號原則 INNER JOIN
                            物料圖庫 ON 物料編碼庫.群組碼 = 物料圖庫.群組碼 AND 
                            物料編碼庫.料號原則 = 物料圖庫.料號原則 LEFT OUTER JOIN
                            物料資訊控制表 ON 請購單明細表.群組原則 = 物料資訊控制表.料號原則 LEFT OUTER JOIN
                            物料規格表 ON 請購單明細表.料號 = 物料規格表.料號 LEFT OUTER JOIN
                            倉儲分區控制表 ON 請購單明細表.用途 = 倉儲分區控制表.倉名編號 INNER JOIN
                            物料編碼庫轉語言 ON 物料編碼庫.料號原則 = 物料編碼庫轉語言.料號原則 AND 
                            物料編碼庫.群組碼 = 物料編碼庫轉語言.群組碼
                WHERE      (請購單明細表.請購單號 LIKE N'" & 請購單核准.請購單號_tb.Text & "') AND (物料資訊控制表.規格庫編號 IS NOT NULL) AND (物料編碼庫轉語言.語言 LIKE N'" & 系統語言 & "')
                ORDER BY    請購單明細表.項次"

        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Reads the A1–A8 values of the 規格庫抬頭 row for 規格庫抬頭指定 PA3 in language PA20. The line lists
    ''' return 規格庫抬頭指定 next to 物料規格表.A1–A8, which gives the key to pass here.
    ''' </summary>
    Friend Sub SQL_規格庫抬頭讀取_列印用()
        ConnOpen()
        SQL1 = "SELECT 規格庫抬頭指定, A1, A2, A3, A4, A5, A6, A7, A8 FROM 規格庫抬頭 WHERE 規格庫抬頭指定 LIKE N'" & PA3 & "' AND 語言 LIKE N'" & PA20 & "'"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Reads 部門, 課別, 組別 and 級別 of the user whose 姓名 exactly equals the applicant shown in
    ''' 請購單核准.申請人_tb.
    ''' </summary>
    Friend Sub SQL_請購單審核_申請人資料()
        ConnOpen()
        SQL1 = "SELECT 部門, 課別, 組別, 級別 FROM 使用者權限管理表 WHERE (姓名 = '" & 請購單核准.申請人_tb.Text & "')"
        CmdSet_For_dr()
    End Sub

    ''' <summary>
    ''' Sets the header of requisition PA to 加急 = 1. SQL_建築物料請購單核准_請購單退回 sets it back to 0.
    ''' </summary>
    Friend Sub SQL_請購單核准_加急核准()
        ConnOpen()
        SQL1 = "UPDATE 請購單控制表 SET 加急 = 1 WHERE (請購單號 = N'" & PA & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Sets every line of requisition PA4 to 加急 = 1. The inquiry list sorts on this line-level
    ''' flag, so those lines come first there.
    ''' </summary>
    Friend Sub SQL_請購單申請_加急存檔()
        ConnOpen()
        SQL1 = "UPDATE 請購單明細表 SET 加急 = 1 WHERE (請購單號 LIKE N'" & PA4 & "')"
        CmdSet_For_dr()
    End Sub

    ''' <summary>
    ''' Computes the weighted average price of part PA as SUM(數量*單價)/SUM(數量), over purchase lines
    ''' with a positive price. For example, lines of 10 at 5 and 30 at 9 give (50+270)/40 = 8. If
    ''' the counted quantities sum to zero, SQL Server stops with a divide-by-zero error.
    ''' </summary>
    Friend Sub SQL_加權平均()
        ConnOpen()
        SQL1 = "SELECT  料號, SUM(數量 * 單價) / SUM(數量) AS 單價  FROM  採購單明細表  WHERE (料號 LIKE  N'" & PA & "') AND  單價 > 0  GROUP BY  料號 "
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Returns the price of part PA on the purchase line whose order has the latest 核准日期. The WHERE
    ''' tests on 料號 and 單價 reject the line-less rows that the RIGHT OUTER JOIN would add, so only
    ''' matched pairs are ranked.
    ''' </summary>
    Friend Sub SQL_最近日期()
        ConnOpen()
        SQL1 = "SELECT   TOP(1) 採購單明細表.料號, 採購單明細表.單價
                             FROM     採購單明細表 RIGHT OUTER Join 採購單控制表 ON 採購單明細表.採購單號 = 採購單控制表.採購單號
                             WHERE    (料號 LIKE  N'" & PA & "') AND  單價 > 0
                             ORDER BY 採購單控制表.核准日期  DESC "
        CmdSet_For_DGV()
    End Sub
    '---採購單詢價--------------------------------------------
    Friend Sub SQL_採購單詢價_請購單清單()
        ' Inquiry list of requisition lines that are approved, not void, have 已採購 NULL or 0, and
        ' have a 用途 containing PA1, plus any raw clause in SQL2. Urgent lines sort first, then by
        ' warehouse name and requisition number. The left join on both 項次 and 請購單號 fills 採購單號 when
        ' a purchase line already copies this line.
        ConnOpen()
        If 低網速模式 = False Then
            低網 = ", 物料圖庫.圖檔 AS Image"
        Else
            低網 = ""
        End If
        ' HX空白圖片 is left-joined on 選擇 = 請購單號 to supply the State column, which is NULL for rows
        ' with no match. The inner join to the translation table, together with the 規格庫編號 test,
        ' removes lines lacking those rows.
        SQL1 = "SELECT      請購單明細表.請購單號 AS No, 請購單明細表.請購單號, 請購單控制表.合約號, 物料編碼庫轉語言.品名, 物料規格表.A1 AS [規格], 
                            物料規格表.A2, 物料規格表.A3, 物料規格表.A4, 物料規格表.A5, 物料規格表.A6, 物料規格表.A7, 物料規格表.A8, 請購單明細表.備註, 
                            請購單明細表.數量, 請購單明細表.用途, 倉儲分區控制表.倉名, 請購單明細表.項次, 物料編碼庫.單位, 
                            請購單明細表.群組碼, 請購單明細表.群組原則, 請購單明細表.料號, 採購單明細表.採購單號, 
                            請購單控制表.申請人, 請購單控制表.核准人, 請購單控制表.需求日期, 物料資訊控制表.規格庫編號, 
                            物料資訊控制表.規格庫抬頭指定, 請購單明細表.已採購, 請購單明細表.加急, HX空白圖片.圖片 AS State " & 低網 & "
                 FROM       請購單明細表 LEFT OUTER JOIN
                            採購單明細表 ON 請購單明細表.項次 = 採購單明細表.項次 AND 
                            請購單明細表.請購單號 = 採購單明細表.請購單號 LEFT OUTER JOIN
                            物料圖庫 ON 請購單明細表.群組原則 = 物料圖庫.料號原則 LEFT OUTER JOIN
                            請購單控制表 ON 請購單明細表.請購單號 = 請購單控制表.請購單號 LEFT OUTER JOIN
                            物料編碼庫 ON 請購單明細表.群組原則 = 物料編碼庫.料號原則 LEFT OUTER JOIN
                            倉儲分區控制表 ON 請購單明細表.用途 = 倉儲分區控制表.倉名編號 LEFT OUTER JOIN
                            物料規格表 ON 請購單明細表.料號 = 物料規格表.料號 LEFT OUTER JOIN
                            物料資訊控制表 ON 請購單明細表.群組原則 = 物料資訊控制表.料號原則 INNER JOIN
                            物料編碼庫轉語言 ON 物料編碼庫.料號原則 = 物料編碼庫轉語言.料號原則 AND 
                            物料編碼庫.群組碼 = 物料編碼庫轉語言.群組碼 LEFT OUTER JOIN
                            HX空白圖片 ON 請購單明細表.請購單號 = HX空白圖片.選擇
                 WHERE     (請購單控制表.核准人 NOT LIKE N'') AND (請購單控制表.核准人 NOT LIKE N'作廢%') AND (請購單明細表.用途 LIKE N'%" & PA1 & "%') AND 
                           (請購單明細表.已採購 IS NULL OR 請購單明細表.已採購 = 0) AND (物料資訊控制表.規格庫編號 IS NOT NULL) AND (物料編碼庫轉語言.語言 LIKE N'" & 系統語言 & "') " & SQL2 & "
                 ORDER BY   請購單明細表.加急 DESC, 倉儲分區控制表.倉名, 請購單明細表.請購單號"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Lists purchase-order headers that have neither an approval (核准) nor a supplier (供應商編號),
    ''' newest numbers first. The list is narrowed by whatever clause the caller left in SQL2.
    ''' </summary>
    Friend Sub SQL_採購單詢價_採購()
        ConnOpen()
        SQL1 = "SELECT 採購單號, 供應商編號, 需求日期, 使用地點, 核對員, 核對日期, 詢價員, 尋價日期, 核准, 核准日期, 簽名檔編號, 驗證碼, 請購單號, DISC, 稅, PPN
                FROM   採購單控制表  WHERE (核准 LIKE N'') AND (供應商編號 LIKE N'') " & SQL2 & " ORDER BY   採購單號 DESC"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Returns the lines of purchase order PA2, with 金額 computed as 數量 × 單價 (for example, 20 × 3.5
    ''' gives 70). 單價 is repeated as OUP. HX選擇按鈕, joined on 對應 = 採購單號, supplies both 選擇 and [Cancel
    ''' order].
    ''' </summary>
    Friend Sub SQL_採購單詢價_明細()
        ConnOpen()
        If 低網速模式 = False Then
            低網 = ", 物料圖庫.圖檔 AS Image"
        Else : 低網 = ""
        End If
        SQL1 = "SELECT      採購單明細表.採購單號, 採購單明細表.項次 AS No, 採購單明細表.合約號, 物料編碼庫轉語言.品名, 物料規格表.A1 AS [規格], 
                            採購單明細表.備註, 採購單明細表.數量, 物料編碼庫.單位, 採購單明細表.單價, 
                            採購單明細表.數量 * 採購單明細表.單價 AS [金額], 採購單明細表.群組碼, 採購單明細表.料號原則, 採購單明細表.料號, 物料規格表.圖檔編號, 
                            HX選擇按鈕.選擇, 採購單明細表.項次, 物料規格表.A2, 物料規格表.A3, 物料規格表.A4, 物料規格表.A5, 物料規格表.A6, 物料規格表.A7, 
                            物料規格表.A8, 物料資訊控制表.規格庫編號, 物料資訊控制表.規格庫抬頭指定, 採購單明細表.請購單號, HX選擇按鈕.選擇 AS [Cancel order],
                            採購單明細表.單價 AS OUP " & 低網 & "
                FROM        採購單明細表 LEFT OUTER JOIN
                            物料資訊控制表 ON 採購單明細表.料號原則 = 物料資訊控制表.料號原則 LEFT OUTER JOIN
                            物料圖庫 ON 採購單明細表.群組碼 = 物料圖庫.群組碼 AND 
                            採購單明細表.料號原則 = 物料圖庫.料號原則 LEFT OUTER JOIN
                            物料編碼庫 ON 採購單明細表.群組碼 = 物料編碼庫.群組碼 AND 
                            採購單明細表.料號原則 = 物料編碼庫.料號原則 LEFT OUTER JOIN
                            HX選擇按鈕 ON 採購單明細表.採購單號 = HX選擇按鈕.對應 LEFT OUTER JOIN
                            物料規格表 ON 採購單明細表.料號 = 物料規格表.料號 INNER JOIN
                            物料編碼庫轉語言 ON 物料編碼庫.料號原則 = 物料編碼庫轉語言.料號原則 AND 
                            物料編碼庫.群組碼 = 物料編碼庫轉語言.群組碼
                WHERE      (採購單明細表.採購單號 LIKE N'" & PA2 & "') AND (物料資訊控制表.規格庫編號 IS NOT NULL) AND (物料編碼庫轉語言.語言 LIKE N'" & 系統語言 & "')
                ORDER BY   採購單明細表.項次"
        CmdSet_For_DGV()
    End Sub
    '***非單頭***
    Friend Sub SQL_料號比對價格()
        ' Price history of part PA over lines with a positive 單價. 排序 is the eight characters
        ' starting at position 7 of 採購單號, and rows are ordered by that text. For example,
        ' "ABCDEF12345678" gives "12345678".
        ConnOpen()
        SQL1 = "SELECT    採購單號, 合約號, 申請人, 單價, SUBSTRING(採購單號, 7, 8) AS 排序
                             FROM      採購單明細表    WHERE    (料號 LIKE N'" & PA & "') AND 單價 > 0    ORDER BY  SUBSTRING(採購單號, 7, 8)"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Existence check for part PA in 物料規格表.
    ''' </summary>
    Friend Sub SQL_物料規格表_查詢()
        ConnOpen()
        SQL1 = " SELECT  料號  FROM 物料規格表  WHERE (料號 LIKE N'" & PA & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_請購單明細表_刪除一筆資料()
        ConnOpen()
        ' PA is the part number, PA1 the requisition whose line it is.
        SQL1 = "DELETE FROM 請購單明細表 WHERE (料號 LIKE N'" & PA & "' AND 請購單號 = @PA1)"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@PA1", PA1 & "")
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Creates a purchase-order header: 採購單號 PA1, supplier PA2, 需求日期 DTP2, 使用地點 PA3, 核對員 PA4, 核對日期
    ''' PA5, inquirer gUserName with date DTP, 請購單號 PA6, DISC PA7, 稅 BL1, PPN PA8. 核准 and the 一級核准
    ''' fields start empty and the five money flags start at '0'. These starting values are what the
    ''' inquiry, checking and approval lists look for.
    ''' </summary>
    Friend Sub SQL_採購單控制表_新增()
        ConnOpen()
        SQL1 = "INSERT INTO 採購單控制表 (採購單號, 供應商編號, 需求日期, 使用地點, 核對員, 核對日期, 詢價員, 尋價日期, 核准, 核准日期, 
                            簽名檔編號, 驗證碼, 請購單號, DISC, 稅, PPN, 採購員, 採購日期, 已會計, 已出納, 現金, 備用金, 公帳, 一級核准, 
                            一級核准核准日期, 一級核准簽名檔編號) VALUES (N'" & PA1 & "',N'" & PA2 & "',N'" & DTP2 & "',N'" & PA3 & "',N'" & PA4 & "',N'" & PA5 & "',N'" & gUserName & "',
                            N'" & DTP & "', N'', N'', N'', N'', N'" & PA6 & "', N'" & PA7 & "', N'" & BL1 & "', N'" & PA8 & "', N'', N'', 
                            N'0', N'0', N'0', N'0', N'0', N'', N'', N'')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Sets 已採購 of requisition PA2, line PA3, to PA9. Any value other than NULL or 0 removes the
    ''' line from the inquiry and order-generation lists.
    ''' </summary>
    Friend Sub SQL_請購單明細表_轉採修改()
        ConnOpen()
        SQL1 = "UPDATE 請購單明細表 SET  已採購 = N'" & PA9 & "' WHERE (請購單號 LIKE N'" & PA2 & "') AND (項次 LIKE N'" & PA3 & "') "
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Adds a purchase line: 採購單號 PA1, 合約號 PA14, 品名 PA4, 規格 PA5, 備註 PA6, 數量 NU1, 單位 PA8, 單價 PA10,
    ''' 項次 PA3, 群組碼 PA11, 料號原則 PA12, 料號 PA13, 請購單號 PA2, 申請人 PA15. 已收貨, 已入庫 and 已申請入庫 start at '0'.
    ''' Keeping the requisition's item number in 項次 lets queries join a purchase line back to its
    ''' requisition line.
    ''' </summary>
    Friend Sub SQL_採購單明細表_新增()
        ConnOpen()
        SQL1 = "INSERT INTO 採購單明細表 (採購單號,合約號, 品名, 規格, 備註, 數量, 單位, 單價, 項次, 已收貨, 群組碼, 料號原則, 料號, 已入庫, 已申請入庫, 請購單號,申請人) 
                      VALUES (N'" & PA1 & "',N'" & PA14 & "',N'" & PA4 & "',N'" & PA5 & "',N'" & PA6 & "',N'" & NU1 & "',N'" & PA8 & "',N'" & PA10 & "',N'" & PA3 & "',N'0',
                              N'" & PA11 & "',N'" & PA12 & "',N'" & PA13 & "',N'0',N'0',N'" & PA2 & "', N'" & PA15 & "')"
        CmdSet_For_dr()
    End Sub
    '---採購單取消--------------------------------------------------------------------------------
    Friend Sub SQL_採購單控制表_刪除()
        ' Deletes the header of purchase order PA1. Its lines are deleted by separate statements.
        ConnOpen()
        SQL1 = "DELETE FROM 採購單控制表 WHERE (採購單號 LIKE N'" & PA1 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Resets 已採購 to '0' for requisition PA2, line PA3, so the line shows again in the inquiry
    ''' list.
    ''' </summary>
    Friend Sub SQL_請購單明細表_退採修改()
        ConnOpen()
        SQL1 = "UPDATE 請購單明細表 SET  已採購 = N'0' WHERE (請購單號 LIKE N'" & PA2 & "') AND (項次 LIKE N'" & PA3 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Deletes line PA3 of purchase order PA1.
    ''' </summary>
    Friend Sub SQL_採購單明細表_刪除()
        ConnOpen()
        SQL1 = "DELETE FROM 採購單明細表 WHERE (採購單號 LIKE N'" & PA1 & "' AND 項次 LIKE N'" & PA3 & "')"
        CmdSet_For_dr()
    End Sub
    '----採購單編輯----------------------------------
    Friend Sub SQL_採購單控制表_單號最後一筆()
        ' Returns a purchase-order number matching PA1, as an existence test. With no ORDER BY,
        ' the row returned when several match is not fixed.
        ConnOpen()
        SQL1 = "SELECT TOP (1)  採購單號 FROM 採購單控制表 WHERE ( 採購單號 LIKE N'" & PA1 & "')"
        CmdSet_For_dr()
    End Sub
    '---採購單詢價修改--------------------------------------------------------------------------------
    Friend Sub SQL_採購單詢價_採購明細刪除()
        ' Deletes the line of purchase order PA that came from requisition PA2, item PA3.
        ConnOpen()
        SQL1 = "DELETE FROM 採購單明細表 WHERE (採購單號 LIKE N'" & PA & "' AND 請購單號 LIKE N'" & PA2 & "' AND 項次 LIKE N'" & PA3 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Edits 備註, 單價, 數量 and 單位 of the line keyed by order PA5, requisition PA4 and item PA10. 品名
    ''' and 規格 keep their values, unlike in SQL_採購單明細表_修改二.
    ''' </summary>
    Friend Sub SQL_採購單明細表_修改()
        ConnOpen()
        SQL1 = "UPDATE 採購單明細表 SET  備註 = N'" & PA6 & "', 單價 = N'" & PA7 & "', 數量 = N'" & PA8 & "', 單位 = N'" & PA9 & "' 
                WHERE (採購單號 LIKE N'" & PA5 & "') AND (請購單號 LIKE N'" & PA4 & "') AND (項次 LIKE N'" & PA10 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Deletes purchase-order header PA. Its lines are deleted separately by SQL_採購單詢價_明細刪除.
    ''' </summary>
    Friend Sub SQL_採購單詢價_控制刪除()
        ConnOpen()
        SQL1 = "DELETE FROM 採購單控制表 WHERE (採購單號 LIKE N'" & PA & "')"
        CmdSet_For_dr()
    End Sub

    ''' <summary>
    ''' Deletes every line of purchase order PA.
    ''' </summary>
    Friend Sub SQL_採購單詢價_明細刪除()
        ConnOpen()
        SQL1 = "DELETE FROM 採購單明細表 WHERE (採購單號 LIKE N'" & PA & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Returns a requisition to its applicant. The first statement empties 核准人 and 核准日期, clears 加急,
    ''' sets 退單 = 1 and stores PA as the note, which puts the requisition back in the pending list
    ''' with its reason. The second statement clears 加急 on its lines, after ConnOpen is called
    ''' again.
    ''' </summary>
    Friend Sub SQL_建築物料請購單核准_請購單退回(ByVal 請購單號 As String)
        ConnOpen()
        SQL1 = "UPDATE 請購單控制表 SET 核准人 = N'', 核准日期 = N'', 加急 = 0, 退單 = 1, 退單備註 = N'" & PA & "' WHERE (請購單號 LIKE N'" & 請購單號 & "')"
        CmdSet_For_dr()

        ConnOpen()
        SQL1 = "UPDATE 請購單明細表 SET 加急 = 0 WHERE (請購單號 LIKE N'" & 請購單號 & "')"
        CmdSet_For_dr()
    End Sub

    ''' <summary>
    ''' For purchase order PA38, returns one row per contract and applicant found on its lines, with
    ''' the contract's English and Chinese project names. The inner join leaves out lines whose 合約號
    ''' has no 合約控制表 row.
    ''' </summary>
    Friend Sub SQL_採購資料()
        ConnOpen()
        SQL1 = "SELECT    採購單明細表.合約號, 合約控制表.工程名稱_英, 合約控制表.工程名稱_中, 採購單明細表.申請人
                FROM      採購單控制表 INNER JOIN 採購單明細表 ON 採購單控制表.採購單號 = 採購單明細表.採購單號 INNER JOIN 合約控制表 ON 採購單明細表.合約號 = 合約控制表.合約編號
                WHERE    (採購單控制表.採購單號 LIKE '" & PA38 & "')  GROUP BY   採購單明細表.合約號, 合約控制表.工程名稱_英, 合約控制表.工程名稱_中, 採購單明細表.申請人, 
                          採購單控制表.採購單號
                ORDER BY  採購單控制表.採購單號 DESC"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Line grid for building or editing an order. PA20 "A" lists the open lines of requisition
    ''' PA1, and "B" lists the lines of purchase order PA2. For any other PA20 neither branch runs,
    ''' and SQL1 still holds the previous statement when CmdSet_For_DGV is called.
    ''' </summary>
    Friend Sub SQL_建築物料採購單生成_明細()
        ConnOpen()
        If 低網速模式 = False Then
            低網 = ", 物料圖庫.圖檔 AS Image"
        Else : 低網 = ""
        End If
        If PA20 = "A" Then
            ' Branch A shapes requisition lines like purchase lines. 單價 falls back to 0 when no
            ' purchase line exists, and 金額 carries 數量 rather than a product. 選擇 is a bit 0, and
            ' [KEY] and [SP%] both hold 請購單號.
            SQL1 = "SELECT    請購單明細表.請購單號, 請購單明細表.項次 AS [No], 請購單控制表.合約號, 物料編碼庫轉語言.品名, 物料規格表.A1 AS [規格], 
                              請購單明細表.備註, 請購單明細表.數量, 物料編碼庫.單位, ISNULL(採購單明細表.單價, 0) AS 單價, 請購單明細表.數量 AS [金額], 請購單明細表.群組碼, 
                              請購單明細表.群組原則 AS 料號原則, 請購單明細表.料號, 物料規格表.圖檔編號, 
                              CAST(0 AS bit) AS 選擇, 請購單明細表.項次, 請購單明細表.請購單號 AS [KEY], 物料資訊控制表.規格庫編號, 物料資訊控制表.規格庫抬頭指定, 
                              物料規格表.A2, 物料規格表.A3, 物料規格表.A4, 物料規格表.A5, 物料規格表.A6, 物料規格表.A7, 物料規格表.A8,
                              採購單明細表.單價 AS OUP, 請購單明細表.請購單號 AS [SP%], 請購單明細表.已採購 " & 低網 & "
                    FROM      請購單明細表 INNER JOIN
                              物料圖庫 ON 請購單明細表.群組碼 = 物料圖庫.群組碼 AND 
                              請購單明細表.群組原則 = 物料圖庫.料號原則 INNER JOIN
                              物料編碼庫 ON 請購單明細表.群組碼 = 物料編碼庫.群組碼 AND 
                              請購單明細表.群組原則 = 物料編碼庫.料號原則 LEFT OUTER JOIN
                              物料規格表 ON 請購單明細表.料號 = 物料規格表.料號 INNER JOIN
                              物料編碼庫轉語言 ON 物料編碼庫.料號原則 = 物料編碼庫轉語言.料號原則 AND 
                              物料編碼庫.群組碼 = 物料編碼庫轉語言.群組碼 LEFT OUTER JOIN
                              請購單控制表 ON 請購單明細表.請購單號 = 請購單控制表.請購單號 LEFT OUTER JOIN
                              採購單明細表 ON 請購單明細表.項次 = 採購單明細表.項次 AND 請購單明細表.請購單號 = 採購單明細表.請購單號 LEFT OUTER JOIN
                              物料資訊控制表 ON 請購單明細表.群組原則 = 物料資訊控制表.料號原則
                    WHERE    (請購單明細表.請購單號 LIKE N'" & PA1 & "') AND 
                             (請購單明細表.已採購 IS NULL OR 請購單明細表.已採購 = 0) AND (物料編碼庫轉語言.語言 LIKE N'" & 系統語言 & "')
                    ORDER BY  請購單明細表.項次"
        ElseIf PA20 = "B" Then
            ' Branch B reads existing purchase lines, with 金額 = 數量 × 單價 and [SP%] holding 申請人,
            ' under the same column names as branch A.
            SQL1 = "SELECT    採購單明細表.採購單號, 採購單明細表.項次 AS [No], 採購單明細表.合約號, 物料編碼庫轉語言.品名, 物料規格表.A1 AS [規格], 
                              採購單明細表.備註, 採購單明細表.數量, 物料編碼庫.單位, 採購單明細表.單價, 採購單明細表.數量 * 採購單明細表.單價 AS [金額], 
                              採購單明細表.群組碼, 採購單明細表.料號原則, 採購單明細表.料號, 物料規格表.圖檔編號, HX選擇按鈕.選擇, 採購單明細表.項次, 
                              採購單明細表.請購單號 AS [KEY], 物料資訊控制表.規格庫編號, 物料資訊控制表.規格庫抬頭指定, 物料規格表.A2, 物料規格表.A3, 物料規格表.A4, 
                              物料規格表.A5, 物料規格表.A6, 物料規格表.A7, 物料規格表.A8, 採購單明細表.單價 AS OUP, 採購單明細表.申請人 AS [SP%] , 
                              採購單明細表.申請人 " & 低網 & "
                    FROM      採購單明細表 INNER JOIN
                              物料圖庫 ON 採購單明細表.群組碼 = 物料圖庫.群組碼 AND 
                              採購單明細表.料號原則 = 物料圖庫.料號原則 INNER JOIN
                              物料編碼庫 ON 採購單明細表.群組碼 = 物料編碼庫.群組碼 AND 
                              採購單明細表.料號原則 = 物料編碼庫.料號原則 LEFT OUTER JOIN
                              物料資訊控制表 ON 採購單明細表.料號原則 = 物料資訊控制表.料號原則 LEFT OUTER JOIN
                              HX選擇按鈕 ON 採購單明細表.採購單號 = HX選擇按鈕.對應 LEFT OUTER JOIN
                              物料規格表 ON 採購單明細表.料號 = 物料規格表.料號 INNER JOIN
                              物料編碼庫轉語言 ON 物料編碼庫.料號原則 = 物料編碼庫轉語言.料號原則 AND 
                              物料編碼庫.群組碼 = 物料編碼庫轉語言.群組碼
                    WHERE    (採購單明細表.採購單號 LIKE N'" & PA2 & "') AND (物料編碼庫轉語言.語言 LIKE N'" & 系統語言 & "')
                    ORDER BY  採購單明細表.項次"
        End If
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Lists approved, non-void requisitions that still have at least one line with 已採購 NULL or 0.
    ''' There is one row per requisition, line 用途 and warehouse name. The first column is 請購單號 named
    ''' 採購單號, and 請購單控制表.採購單號 follows under the same name.
    ''' </summary>
    Friend Sub SQL_建築物料採購單生成_請購()
        ConnOpen()
        SQL1 = "SELECT      請購單控制表.請購單號 AS [採購單號], 請購單控制表.申請人, LEFT(請購單控制表.申請日期, 10) 
                            AS 申請日期, 請購單控制表.核准人, LEFT(請購單控制表.核准日期, 10) AS 核准日期, 
                            請購單控制表.已採購, 請購單控制表.採購單號, 請購單控制表.已收貨, 
                            請購單明細表.用途, 倉儲分區控制表.倉名
                FROM        請購單控制表 INNER JOIN 請購單明細表 ON 
                            請購單控制表.請購單號 = 請購單明細表.請購單號 LEFT OUTER JOIN
                            倉儲分區控制表 ON 請購單明細表.用途 = 倉儲分區控制表.倉名編號
                WHERE       (請購單控制表.核准人 NOT LIKE N'') AND (請購單控制表.核准人 NOT LIKE N'作廢%') AND 
                            (請購單明細表.已採購 IS NULL OR
                            請購單明細表.已採購 = 0)
                GROUP BY   請購單控制表.請購單號, 請購單控制表.申請人, LEFT(請購單控制表.申請日期, 10), 
                            請購單控制表.核准人, LEFT(請購單控制表.核准日期, 10), 請購單控制表.已採購, 
                            請購單控制表.採購單號, 請購單控制表.已收貨, 請購單明細表.用途, 
                            倉儲分區控制表.倉名
                ORDER BY   請購單控制表.請購單號 DESC"

        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Lists unapproved purchase orders with their lines' contract numbers, narrowed by the raw
    ''' clause in SQL2. An order whose lines carry two contracts appears twice. Rows are sorted on
    ''' the eight characters from position 7 of 採購單號, descending.
    ''' </summary>
    Friend Sub SQL_建築物料採購單生成_採購()
        ConnOpen()
        SQL1 = "SELECT     採購單控制表.採購單號 AS [採購單號], 採購單控制表.供應商編號, 採購單控制表.需求日期, 採購單控制表.使用地點, 
                           採購單控制表.核對員, 採購單控制表.核對日期, 採購單控制表.詢價員, 採購單控制表.尋價日期, 採購單控制表.核准, 
                           採購單控制表.核准日期, 採購單控制表.簽名檔編號, 採購單控制表.驗證碼, 採購單控制表.請購單號, 採購單控制表.DISC, 採購單控制表.稅, 
                           採購單控制表.PPN, 採購單明細表.合約號, 採購單控制表.採購單號 AS [NO.], 採購單控制表.手動號碼
                FROM       採購單控制表 INNER JOIN
                           採購單明細表 ON 採購單控制表.採購單號 = 採購單明細表.採購單號
                WHERE     (採購單控制表.核准 LIKE N'') " & SQL2 & "
                GROUP BY   採購單控制表.採購單號, 採購單控制表.供應商編號, 採購單控制表.需求日期, 採購單控制表.使用地點, 
                           採購單控制表.核對員, 採購單控制表.核對日期, 採購單控制表.詢價員, 採購單控制表.尋價日期, 採購單控制表.核准, 
                           採購單控制表.核准日期, 採購單控制表.簽名檔編號, 採購單控制表.驗證碼, 採購單控制表.請購單號, 
                           採購單控制表.DISC, 採購單控制表.稅, 採購單控制表.PPN, 採購單明細表.合約號, 採購單控制表.手動號碼
                ORDER BY   SUBSTRING(採購單控制表.採購單號, 7, 8) DESC"
        CmdSet_For_DGV()
    End Sub
    '-供應商名查詢
    Friend Sub SQL_物料最新單價查詢()
        ' Returns the product list of supplier PA14, with each part's 單價, 備註 and 日期.
        ConnOpen()
        SQL1 = "SELECT 料號, 單價, 備註, 日期 FROM 供應商產品清單 WHERE (供應商編碼 LIKE '" & PA14 & "')"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Lists supplier categories in the current language, in 編碼 order.
    ''' </summary>
    Friend Sub SQL_供應商類別_下拉清單()
        ConnOpen()
        SQL1 = "SELECT 類別 FROM 供應商類別 WHERE 語言 LIKE N'" & 系統語言 & "' ORDER BY 編碼"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Lists supplier company names whose 供應商簡稱 contains PA, plus the SQL2 clause. The management
    ''' list joins 供應商簡稱 to 供應商類別.編碼, so PA is matched against that same value.
    ''' </summary>
    Friend Sub SQL_供應商資料表_公司名_下拉用()
        ConnOpen()
        SQL1 = "SELECT 公司名 FROM 供應商資料表 WHERE 供應商簡稱 LIKE N'%" & PA & "%' " & SQL2 & "  ORDER BY 公司名"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Reads name, address, phone and mail of the supplier coded PA1.
    ''' </summary>
    Friend Sub SQL_建築物料採購單生成_供應商資料一()
        ConnOpen()
        SQL1 = "SELECT 公司名, 公司地址, 公司電話1, 聯繫人1郵箱 FROM 供應商資料表 WHERE 供應商編碼 LIKE N'" & PA1 & "'"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Looks up a supplier by company name PA1 and returns its code, contact data and 付款條件.
    ''' </summary>
    Friend Sub SQL_建築物料採購單生成_供應商資料二()
        ConnOpen()
        SQL1 = "SELECT 供應商編碼, 公司地址, 公司電話1, 公司傳真1, 聯繫人1郵箱, 付款條件 FROM 供應商資料表 WHERE 公司名 LIKE N'" & PA1 & "'"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Returns the first category row, by 編碼 then 語言, whose 類別 equals PA20. An empty result means
    ''' no category has that name in any language.
    ''' </summary>
    Friend Sub SQL_供應商類別管理_查詢()
        ConnOpen()
        SQL1 = "SELECT TOP (1) 編碼, 語言, 類別 FROM 供應商類別 WHERE 類別 LIKE N'" & PA20 & "' ORDER BY   編碼, 語言"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Empties the supplier of the order in 採購單編輯.採購單號_tb. With 核准 also empty, the order qualifies
    ''' again for SQL_採購單詢價_採購.
    ''' </summary>
    Friend Sub SQL_採購單供應商_清空()
        ConnOpen()
        SQL1 = "UPDATE 採購單控制表 SET  供應商編號 = ''  WHERE (採購單號 LIKE N'" & 採購單編輯.採購單號_tb.Text & "')  "
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Saves header edits of order PA5: supplier PA1, 需求日期 DTP2, 使用地點 PA2, DISC PA3, 稅 BL1, PPN PA4
    ''' and 手動號碼 PA39. 核對員 and 核對日期 are left as they are.
    ''' </summary>
    Friend Sub SQL_採購單控制表_編輯()
        ConnOpen()
        SQL1 = "UPDATE 採購單控制表 SET  供應商編號 = N'" & PA1 & "', 需求日期 = N'" & DTP2 & "', 使用地點 = N'" & PA2 & "' , 
                                         DISC = N'" & PA3 & "', 稅 = N'" & BL1 & "', PPN = N'" & PA4 & "', 手動號碼 = '" & PA39 & "'
                WHERE (採購單號 LIKE N'" & PA5 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Makes the same edits as SQL_採購單控制表_編輯 and also stamps 核對員 with gUserName and 核對日期 with DTP.
    ''' A non-empty 核對員 moves the order from the initial-check list to the first-level approval
    ''' list.
    ''' </summary>
    Friend Sub SQL_採購單控制表_核對()
        ConnOpen()
        SQL1 = "UPDATE 採購單控制表 SET  供應商編號 = N'" & PA1 & "', 需求日期 = N'" & DTP2 & "', 使用地點 = N'" & PA2 & "', 核對日期 = N'" & DTP & "' , 
                                         DISC = N'" & PA3 & "', 稅 = N'" & BL1 & "', PPN = N'" & PA4 & "', 核對員 = '" & gUserName & "', 手動號碼 = '" & PA39 & "'
                WHERE (採購單號 LIKE N'" & PA5 & "')"
        CmdSet_For_dr()

    End Sub

    ''' <summary>
    ''' Marks requisition PA6 as purchased and records order PA1 in its 採購單號. SQL_請購單控制表_已收貨修改 later
    ''' finds requisitions by that number.
    ''' </summary>
    Friend Sub SQL_請購單控制表_轉採修改()
        ConnOpen()
        SQL1 = "UPDATE 請購單控制表 SET  已採購 = N'1', 採購單號 = N'" & PA1 & "' WHERE (請購單號 LIKE N'" & PA6 & "')"
        CmdSet_For_dr()
    End Sub
    '---供應商管理模組----------------------------------------------------
    Friend Sub SQL_建築物料供應商資料管理_清單()
        ' With PA empty, no WHERE clause is added. Otherwise @PA, wrapped in %, is searched in
        ' code, category, name, address and the three contacts. Parameters are cleared only in the
        ' searching branch.
        ConnOpen()
        If PA = "" Then
            SQL2 = ""
        Else
            SQL2 = " WHERE 供應商資料表.供應商編碼 LIKE @PA OR QQQ.類別 LIKE @PA OR 供應商資料表.公司名 LIKE @PA OR 供應商資料表.公司地址 LIKE @PA OR 
                           供應商資料表.聯繫人1 LIKE @PA OR 供應商資料表.聯繫人2 LIKE @PA OR 供應商資料表.聯繫人3 LIKE @PA "
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@PA", "%" & PA & "%")
        End If

        ' The category table is filtered to 系統語言 inside the derived table QQQ, before the left
        ' join. Suppliers with no category in that language therefore still appear, with a NULL
        ' 類別.
        SQL1 = "SELECT    供應商資料表.供應商編碼, QQQ.類別, 供應商資料表.公司名, 供應商資料表.公司地址, 供應商資料表.公司電話1, 供應商資料表.公司電話2, 供應商資料表.公司電話3, 
                          供應商資料表.公司傳真1, 供應商資料表.公司傳真2, 供應商資料表.公司傳真3, 供應商資料表.聯繫人1, 供應商資料表.聯繫人2, 供應商資料表.聯繫人3, 供應商資料表.聯繫人1職稱, 
                          聯繫人2職稱, 供應商資料表.聯繫人3職稱, 供應商資料表.聯繫人1電話, 供應商資料表.聯繫人2電話, 供應商資料表.聯繫人3電話, 供應商資料表.聯繫人1郵箱, 供應商資料表.聯繫人2郵箱, 
                          供應商資料表.聯繫人3郵箱, 供應商資料表.供應商簡稱 AS [key] , 供應商資料表.支付對象  , 供應商資料表.銀行名稱  , 供應商資料表.銀行帳號, 供應商資料表.銀行支行, 
                          供應商資料表.付款條件
                FROM      供應商資料表 LEFT OUTER JOIN
                         (SELECT   編碼, 語言, 類別   FROM    供應商類別   WHERE  (供應商類別.語言 LIKE N'" & 系統語言 & "')) AS QQQ ON 供應商資料表.供應商簡稱 = QQQ.編碼 " & SQL2 & " 
                ORDER BY  供應商資料表.供應商編碼"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Returns the highest 供應商編碼 in the column's sort order. An empty table returns no row.
    ''' </summary>
    Friend Sub SQL_建築物料供應商資料管理_最後一筆資料()
        ConnOpen()
        SQL1 = "SELECT TOP (1) 供應商編碼 FROM 供應商資料表 ORDER BY 供應商編碼 DESC"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Adds a supplier from the 供應商管理 text boxes. The pending-bank columns 新支付對象 to 新銀行支行 start
    ''' empty, and 銀行修改 starts at '0'.
    ''' </summary>
    Friend Sub SQL_供應商資料表_新增()
        ConnOpen()
        SQL1 = "INSERT INTO 供應商資料表 (供應商編碼, 供應商簡稱, 公司名, 公司地址, 公司電話1, 公司電話2, 公司電話3, 公司傳真1, 公司傳真2, 公司傳真3, 聯繫人1, 聯繫人2, 聯繫人3, 聯繫人1職稱, 
                                          聯繫人2職稱, 聯繫人3職稱, 聯繫人1電話, 聯繫人2電話, 聯繫人3電話, 聯繫人1郵箱, 聯繫人2郵箱, 聯繫人3郵箱, 支付對象, 銀行名稱, 銀行帳號, 銀行支行, 新支付對象,
                                          新銀行名稱, 新銀行帳號, 新銀行支行, 銀行修改, 付款條件) 
                VALUES (@供應商編號_tb,@供應商簡稱_tb,@公司名_tb,
                        @地址_tb,@電話1_tb,@電話2_tb,
                        @電話3_tb, @傳真1_tb,@傳真2_tb,
                        @傳真3_tb,@聯繫人1_tb, @聯繫人2_tb,
                        @聯繫人3_tb,@職稱1_tb,@職稱2_tb,
                        @職稱3_tb,@聯繫電話1_tb,@聯繫電話2_tb,
                        @聯繫電話3_tb,@信箱1_tb,@信箱2_tb,
                        @信箱3_tb,@支付對象_tb ,@銀行名稱_tb ,@銀行帳號_tb ,
                        @銀行支行_tb ,N'' ,N'' ,N'' ,N'' ,N'0', @付款條件_tb)"
        供應商參數()
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Writes the form's bank details straight into 支付對象, 銀行名稱, 銀行帳號 and 銀行支行, and sets 銀行修改 to
    ''' '0'. This takes the supplier off the bank review list.
    ''' </summary>
    Friend Sub SQL_供應商資料表_修改()
        ConnOpen()
        SQL1 = "UPDATE 供應商資料表 SET 供應商簡稱 = @供應商簡稱_tb, 公司名 = @公司名_tb, 
                                        公司地址 = @地址_tb, 公司電話1 = @電話1_tb, 
                                        公司電話2 = @電話2_tb, 公司電話3 = @電話3_tb, 
                                        公司傳真1 = @傳真1_tb, 公司傳真2 = @傳真2_tb, 
                                        公司傳真3 = @傳真3_tb, 聯繫人1 = @聯繫人1_tb, 
                                        聯繫人2 = @聯繫人2_tb, 聯繫人3 = @聯繫人3_tb, 
                                        聯繫人1職稱 = @職稱1_tb, 聯繫人2職稱 = @職稱2_tb, 
                                        聯繫人3職稱 = @職稱3_tb, 聯繫人1電話 = @聯繫電話1_tb, 
                                        聯繫人2電話 = @聯繫電話2_tb, 聯繫人3電話 = @聯繫電話3_tb, 
                                        聯繫人1郵箱 = @信箱1_tb, 聯繫人2郵箱 = @信箱2_tb, 
                                        聯繫人3郵箱 = @信箱3_tb, 支付對象 = @支付對象_tb, 
                                        銀行名稱 = @銀行名稱_tb, 銀行帳號 = @銀行帳號_tb, 
                                        銀行支行 = @銀行支行_tb, 銀行修改 = N'0', 付款條件 = @付款條件_tb
                 WHERE (供應商編碼 = @供應商編號_tb)"
        供應商參數()
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Works like SQL_供應商資料表_修改, except that the bank details go to the 新 columns and 銀行修改 becomes
    ''' '1'. The current bank columns stay as they are until SQL_供應商資料主管審核_修改 copies new values in.
    ''' The flag places the supplier in SQL_供應商資料主管審核_清單.
    ''' </summary>
    Friend Sub SQL_供應商資料表_修改_改()
        ConnOpen()
        SQL1 = "UPDATE 供應商資料表 SET 供應商簡稱 = @供應商簡稱_tb, 公司名 = @公司名_tb, 
                                        公司地址 = @地址_tb, 公司電話1 = @電話1_tb, 
                                        公司電話2 = @電話2_tb, 公司電話3 = @電話3_tb, 
                                        公司傳真1 = @傳真1_tb, 公司傳真2 = @傳真2_tb, 
                                        公司傳真3 = @傳真3_tb, 聯繫人1 = @聯繫人1_tb, 
                                        聯繫人2 = @聯繫人2_tb, 聯繫人3 = @聯繫人3_tb, 
                                        聯繫人1職稱 = @職稱1_tb, 聯繫人2職稱 = @職稱2_tb, 
                                        聯繫人3職稱 = @職稱3_tb, 聯繫人1電話 = @聯繫電話1_tb, 
                                        聯繫人2電話 = @聯繫電話2_tb, 聯繫人3電話 = @聯繫電話3_tb, 
                                        聯繫人1郵箱 = @信箱1_tb, 聯繫人2郵箱 = @信箱2_tb, 
                                        聯繫人3郵箱 = @信箱3_tb, 新支付對象 = @支付對象_tb, 
                                        新銀行名稱 = @銀行名稱_tb, 新銀行帳號 = @銀行帳號_tb, 
                                        新銀行支行 = @銀行支行_tb, 銀行修改 = N'1', 付款條件 = @付款條件_tb
                 WHERE (供應商編碼 = @供應商編號_tb)"
        供應商參數()
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_供應商資料表_刪除()
        ConnOpen()
        SQL1 = "DELETE FROM 供應商資料表 WHERE (供應商編碼 = @供應商編號_tb)"
        供應商參數()
        CmdSet_For_dr()
    End Sub
    '供應商管理 的文字框作為參數, 以框名為參數名 (@公司名_tb ...)
    Private Sub 供應商參數()
        ' Each parameter takes its name from the text box's Name. Renaming a box on 供應商管理
        ' therefore changes the parameter name, and the placeholders in the insert, update and
        ' delete statements no longer find it. The same 27 boxes serve all four statements.
        cmd.Parameters.Clear()
        For Each 框 As TextBox In {供應商管理.供應商編號_tb, 供應商管理.供應商簡稱_tb, 供應商管理.公司名_tb, 供應商管理.地址_tb,
                                 供應商管理.電話1_tb, 供應商管理.電話2_tb, 供應商管理.電話3_tb, 供應商管理.傳真1_tb, 供應商管理.傳真2_tb,
                                 供應商管理.傳真3_tb, 供應商管理.聯繫人1_tb, 供應商管理.聯繫人2_tb, 供應商管理.聯繫人3_tb, 供應商管理.職稱1_tb,
                                 供應商管理.職稱2_tb, 供應商管理.職稱3_tb, 供應商管理.聯繫電話1_tb, 供應商管理.聯繫電話2_tb, 供應商管理.聯繫電話3_tb,
                                 供應商管理.信箱1_tb, 供應商管理.信箱2_tb, 供應商管理.信箱3_tb, 供應商管理.支付對象_tb, 供應商管理.銀行名稱_tb,
                                 供應商管理.銀行帳號_tb, 供應商管理.銀行支行_tb, 供應商管理.付款條件_tb}
            ' AddWithValue binds each Text as a string, so any non-text column receives text that
            ' the server has to convert.
            cmd.Parameters.AddWithValue("@" & 框.Name, 框.Text)
        Next
    End Sub
    '----供應商類別管理-----------------------------------------------------
    Friend Sub SQL_供應商類別()
        ' Lists only the 繁體中文 rows of 供應商類別, ordered by 編碼.
        ConnOpen()
        SQL1 = "SELECT 編碼, 語言, 類別 FROM 供應商類別 WHERE 語言 LIKE N'" & "繁體中文" & "' ORDER BY   編碼, 語言"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Returns the highest category 編碼, or no row when the table is empty.
    ''' </summary>
    Friend Sub SQL_供應商類別管理_最後一筆資料()
        ConnOpen()
        SQL1 = "SELECT TOP (1) 編碼 FROM 供應商類別 ORDER BY 編碼 DESC"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Inserts name PA3 for code PA1 in language PA2. Keying rows by code and language lets one
    ''' code carry a name per language, which is the pair SQL_供應商類別管理_修改 updates by.
    ''' </summary>
    Friend Sub SQL_供應商類別管理_新增()
        ConnOpen()
        SQL1 = "INSERT INTO 供應商類別 (編碼, 語言, 類別) VALUES (N'" & PA1 & "',N'" & PA2 & "',N'" & PA3 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Renames code PA1 in language PA2 only; the other languages keep their names.
    ''' </summary>
    Friend Sub SQL_供應商類別管理_修改()
        ConnOpen()
        SQL1 = "UPDATE 供應商類別 SET 類別 = N'" & PA3 & "' WHERE 編碼 LIKE N'" & PA1 & "' AND 語言 LIKE N'" & PA2 & "'"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Removes code PA1 in every language in one statement.
    ''' </summary>
    Friend Sub SQL_供應商類別管理_刪除()
        ConnOpen()
        SQL1 = "DELETE 供應商類別 WHERE 編碼 LIKE N'" & PA1 & "'"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Lists suppliers whose 銀行修改 is '1', showing current and pending bank details side by side.
    ''' </summary>
    Friend Sub SQL_供應商資料主管審核_清單()
        ConnOpen()
        SQL1 = "SELECT  供應商編碼, 公司名, 支付對象, 銀行名稱, 銀行帳號, 銀行支行, 新支付對象, 新銀行名稱, 新銀行帳號, 新銀行支行, 銀行修改
                FROM    供應商資料表  WHERE  (銀行修改 LIKE N'1')"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Returns names of users whose 部門 starts with 部門編號 but not with 0, whose 處別 starts with 處別編號,
    ''' whose 級別 is exactly one of 02 to 07, and whose CC63 is 0. Results are ordered by 職稱, then
    ''' 級別.
    ''' </summary>
    Friend Sub SQL_主管名稱(ByVal 部門編號 As String, 處別編號 As String)
        ConnOpen()
        SQL1 = "SELECT  姓名  FROM  使用者權限管理表  
                WHERE  (部門 LIKE '" & 部門編號 & "%') AND (CC63 = 0) AND (部門 NOT LIKE '0%') AND (處別 LIKE '" & 處別編號 & "%') AND 
                       (級別 LIKE '02' OR 級別 LIKE '03' OR 級別 LIKE '04' OR 級別 LIKE '05' OR 級別 LIKE '06' OR 級別 LIKE '07')  ORDER BY   職稱, 級別"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Accepts a bank change. It writes the given payee and bank values into the current columns,
    ''' empties the 新 columns, and sets 銀行修改 to '0', which takes the supplier off the review list.
    ''' </summary>
    Friend Sub SQL_供應商資料主管審核_修改(ByVal 供應商編碼 As String, ByVal 支付對象 As String, 銀行名稱 As String, 銀行帳號 As String, 銀行支行 As String)
        ConnOpen()
        SQL1 = "UPDATE    供應商資料表  SET  支付對象=N'" & 支付對象 & "', 銀行名稱=N'" & 銀行名稱 & "', 銀行帳號=N'" & 銀行帳號 & "', 銀行支行=N'" & 銀行支行 & "', 
                                             新支付對象=N'', 新銀行名稱=N'', 新銀行帳號=N'', 新銀行支行=N'', 銀行修改=N'0'
                WHERE    (供應商編碼 LIKE N'" & 供應商編碼 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Rejects a bank change. It empties the 新 columns and resets 銀行修改, without touching the
    ''' current bank details.
    ''' </summary>
    Friend Sub SQL_供應商資料主管審核_否決(ByVal 供應商編碼 As String)
        ConnOpen()
        SQL1 = "UPDATE    供應商資料表  SET  新支付對象=N'', 新銀行名稱=N'', 新銀行帳號=N'', 新銀行支行=N'', 銀行修改=N'0'
                WHERE    (供應商編碼 LIKE N'" & 供應商編碼 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Returns the lines of purchase order PA10, with 金額 = 數量 × 單價. The inner joins drop a line
    ''' whose 群組碼 and 料號原則 have no 物料圖庫 row or no translation in 系統語言.
    ''' </summary>
    Friend Sub SQL_採購單明細表()
        ConnOpen()
        If 低網速模式 = False Then
            低網 = ", 物料圖庫.圖檔 AS Image"
        Else : 低網 = ""
        End If
        SQL1 = "SELECT      採購單明細表.採購單號, 採購單明細表.項次 AS [No],採購單明細表.合約號, 物料編碼庫轉語言.品名, 
                            物料規格表.A1 AS [規格], 採購單明細表.備註, 採購單明細表.數量, 
                            採購單明細表.單位, 採購單明細表.單價, 
                            採購單明細表.數量 * 採購單明細表.單價 AS [金額], 採購單明細表.群組碼, 
                            採購單明細表.料號原則, 採購單明細表.料號, 物料規格表.圖檔編號, 採購單明細表.項次 AS 項次01, 物料規格表.A2, 物料規格表.A3, 
                            物料規格表.A4, 物料規格表.A5, 物料規格表.A6, 物料規格表.A7, 物料規格表.A8, 
                            物料資訊控制表.規格庫編號, 物料資訊控制表.規格庫抬頭指定, 採購單明細表.請購單號 AS [KEY],
                            採購單明細表.單價 AS OUP, 採購單明細表.申請人 AS [SP%] , 採購單明細表.申請人" & 低網 & "
                FROM        採購單明細表 INNER JOIN
                            物料圖庫 ON 採購單明細表.群組碼 = 物料圖庫.群組碼 AND 
                            採購單明細表.料號原則 = 物料圖庫.料號原則 INNER JOIN
                            物料編碼庫 ON 採購單明細表.群組碼 = 物料編碼庫.群組碼 AND 
                            採購單明細表.料號原則 = 物料編碼庫.料號原則 LEFT OUTER JOIN
                            物料資訊控制表 ON 採購單明細表.料號原則 = 物料資訊控制表.料號原則 LEFT OUTER JOIN
                            物料規格表 ON 採購單明細表.料號 = 物料規格表.料號 INNER JOIN
                            物料編碼庫轉語言 ON 物料編碼庫.料號原則 = 物料編碼庫轉語言.料號原則 AND 
                            物料編碼庫.群組碼 = 物料編碼庫轉語言.群組碼
                WHERE      (採購單明細表.採購單號 LIKE N'" & PA10 & "') AND (物料編碼庫轉語言.語言 LIKE N'" & 系統語言 & "')
                ORDER BY   採購單明細表.項次"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Lists distinct suppliers of orders waiting for first-level approval (核准 empty, supplier set,
    ''' 一級核准 empty or NULL), plus SQL2. 核對員 is not tested, so suppliers whose orders are still
    ''' unchecked also appear.
    ''' </summary>
    Friend Sub SQL_採購一級核准_供應商清單()
        ConnOpen()
        SQL1 = "SELECT    DISTINCT 採購單控制表.供應商編號, 供應商資料表.公司名
                FROM      採購單控制表 INNER JOIN 供應商資料表 ON 採購單控制表.供應商編號 = 供應商資料表.供應商編碼
                WHERE    (採購單控制表.核准 LIKE N'') AND (採購單控制表.供應商編號 NOT LIKE N'') AND (採購單控制表.一級核准 LIKE N'' OR 採購單控制表.一級核准 IS NULL) " & SQL2 & "
                ORDER BY  供應商資料表.公司名 "
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Lists orders of supplier 供應商編號 not yet checked (核對員 empty), with 總價 summed over their lines.
    ''' The left join keeps orders without lines, whose 總價 is NULL. Grouping by 合約號 gives one row
    ''' per contract when an order's lines span several. 備用金 is returned as 選擇.
    ''' </summary>
    Friend Sub SQL_建築物料採購單初級核准_清單(ByVal 供應商編號 As String)
        ConnOpen()
        SQL1 = "SELECT      採購單控制表.採購單號, 採購單控制表.供應商編號, 採購單控制表.需求日期, 採購單控制表.使用地點, 
                            採購單控制表.核對員, 採購單控制表.核對日期, 採購單控制表.詢價員, 採購單控制表.尋價日期, 採購單控制表.核准, 
                            採購單控制表.核准日期, 採購單控制表.簽名檔編號, 採購單控制表.驗證碼, 採購單控制表.請購單號, 採購單控制表.DISC, 
                            採購單控制表.稅, 採購單控制表.PPN, 採購單控制表.一級核准, 採購單控制表.一級核准核准日期, 採購單控制表.一級核准簽名檔編號, 
                            SUM(採購單明細表.數量 * 採購單明細表.單價) AS 總價, 採購單明細表.合約號, 採購單控制表.採購單號 AS [NO.], 
                            採購單控制表.已會計, 採購單控制表.已出納, 採購單控制表.備用金 AS 選擇
                FROM        採購單控制表 LEFT OUTER JOIN 採購單明細表 ON 採購單控制表.採購單號 = 採購單明細表.採購單號
                WHERE      (採購單控制表.核對員 LIKE N'') AND (採購單控制表.供應商編號 NOT LIKE N'') AND (供應商編號 LIKE N'" & 供應商編號 & "')
                GROUP BY    採購單控制表.採購單號, 採購單控制表.供應商編號, 採購單控制表.需求日期, 採購單控制表.使用地點, 採購單控制表.核對員, 
                            採購單控制表.核對日期, 採購單控制表.詢價員, 採購單控制表.尋價日期, 採購單控制表.核准, 採購單控制表.核准日期, 
                            採購單控制表.簽名檔編號, 採購單控制表.驗證碼, 採購單控制表.請購單號, 採購單控制表.DISC, 採購單控制表.稅, 採購單控制表.PPN, 
                            採購單控制表.一級核准, 採購單控制表.一級核准核准日期, 採購單控制表.一級核准簽名檔編號, 採購單明細表.合約號, 
                            採購單控制表.已會計, 採購單控制表.已出納, 採購單控制表.備用金
                ORDER BY    SUBSTRING(採購單控制表.採購單號, 7, 8) DESC"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Lists one supplier's orders that are already checked but have an empty 核准 and a 一級核准 that is
    ''' empty or NULL. Columns and grouping match the initial-check list.
    ''' </summary>
    Friend Sub SQL_建築物料採購單一級核准_清單(ByVal 供應商編號 As String)
        ConnOpen()
        SQL1 = "SELECT      採購單控制表.採購單號, 採購單控制表.供應商編號, 採購單控制表.需求日期, 採購單控制表.使用地點, 
                            採購單控制表.核對員, 採購單控制表.核對日期, 採購單控制表.詢價員, 採購單控制表.尋價日期, 採購單控制表.核准, 
                            採購單控制表.核准日期, 採購單控制表.簽名檔編號, 採購單控制表.驗證碼, 採購單控制表.請購單號, 採購單控制表.DISC, 
                            採購單控制表.稅, 採購單控制表.PPN, 採購單控制表.一級核准, 採購單控制表.一級核准核准日期, 採購單控制表.一級核准簽名檔編號, 
                            SUM(採購單明細表.數量 * 採購單明細表.單價) AS 總價, 採購單明細表.合約號, 採購單控制表.採購單號 AS [NO.], 
                            採購單控制表.已會計, 採購單控制表.已出納, 採購單控制表.備用金 AS 選擇
                FROM        採購單控制表 LEFT OUTER JOIN 採購單明細表 ON 採購單控制表.採購單號 = 採購單明細表.採購單號
                WHERE      (採購單控制表.核對員 NOT LIKE N'') AND (採購單控制表.核准 LIKE N'') AND (採購單控制表.供應商編號 NOT LIKE N'') AND 
                           (採購單控制表.一級核准 LIKE N'' OR 採購單控制表.一級核准 IS NULL)  AND (供應商編號 LIKE N'" & 供應商編號 & "')
                GROUP BY    採購單控制表.採購單號, 採購單控制表.供應商編號, 採購單控制表.需求日期, 採購單控制表.使用地點, 採購單控制表.核對員, 
                            採購單控制表.核對日期, 採購單控制表.詢價員, 採購單控制表.尋價日期, 採購單控制表.核准, 採購單控制表.核准日期, 
                            採購單控制表.簽名檔編號, 採購單控制表.驗證碼, 採購單控制表.請購單號, 採購單控制表.DISC, 採購單控制表.稅, 採購單控制表.PPN, 
                            採購單控制表.一級核准, 採購單控制表.一級核准核准日期, 採購單控制表.一級核准簽名檔編號, 採購單明細表.合約號, 
                            採購單控制表.已會計, 採購單控制表.已出納, 採購單控制表.備用金
                ORDER BY    SUBSTRING(採購單控制表.採購單號, 7, 8) DESC"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Lists the signature images registered for gUserName, in 圖片流水號 order.
    ''' </summary>
    Friend Sub SQL_主管簽名檔管理()
        ConnOpen()
        SQL1 = "SELECT 圖片流水號, 簽名檔人名 FROM HX主管簽名檔管理 WHERE 簽名檔人名 LIKE N'" & gUserName & "' ORDER BY 圖片流水號"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Reads the picture stored under signature number PA1.
    ''' </summary>
    Friend Sub SQL_主管簽名檔管理_圖片流水號()
        ConnOpen()
        SQL1 = "SELECT 簽名檔圖片 FROM HX主管簽名檔管理 WHERE 圖片流水號 LIKE N'" & PA1 & "'"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Returns orders whose 驗證碼 matches PA20. An empty result means no order carries that code.
    ''' </summary>
    Friend Sub SQL_建築驗證碼()
        ConnOpen()
        SQL1 = "SELECT 驗證碼 FROM 採購單控制表 WHERE 驗證碼 LIKE N'" & PA20 & "'"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Stamps the order shown in 採購單初級審核 with 核對員 gUserName and 核對日期 DTP. This moves it from the
    ''' initial-check list to the first-level approval list.
    ''' </summary>
    Friend Sub SQL_建築物料採購單初級核准()
        ConnOpen()
        SQL1 = "UPDATE 採購單控制表 SET  核對員 = N'" & gUserName & "', 核對日期 = N'" & DTP & "' WHERE (採購單號 LIKE N'" & 採購單初級審核.採購單號_tb.Text & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Finishes approval in one step. It writes the first-level fields and also 核准, 核准日期, 簽名檔編號 and
    ''' 驗證碼 from 採購單一級核准. The order therefore skips the second-level list, which needs an empty 核准,
    ''' and enters the approved lists.
    ''' </summary>
    Friend Sub SQL_建築物料採購單一級核准_不需二級()
        ConnOpen()
        SQL1 = "UPDATE 採購單控制表 SET  一級核准 = N'" & gUserName & "', 一級核准核准日期 = N'" & DTP & "',一級核准簽名檔編號 = N'" & 採購單一級核准.圖片編碼_tb.Text & "',
                                         核准 = N'" & gUserName & "', 核准日期 = N'" & DTP & "', 簽名檔編號 = N'" & 採購單一級核准.圖片編碼_tb.Text & "', 
                                         驗證碼 = N'" & 採購單一級核准.驗證碼_tb.Text & "', 手動號碼 = N'" & 採購單一級核准.手動號碼_tb.Text & "'
                WHERE (採購單號 LIKE N'" & 採購單一級核准.採購單號_tb.Text & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Writes only the first-level fields and 手動號碼. 核准 stays empty while 一級核准 is filled, which is
    ''' exactly what SQL_建築物料採購單二級核准_清單 selects.
    ''' </summary>
    Friend Sub SQL_建築物料採購單一級核准_需二級()
        ConnOpen()
        SQL1 = "UPDATE 採購單控制表 SET  一級核准 = N'" & gUserName & "', 一級核准核准日期 = N'" & DTP & "',一級核准簽名檔編號 = N'" & 採購單一級核准.圖片編碼_tb.Text & "', 
                                         手動號碼 = N'" & 採購單一級核准.手動號碼_tb.Text & "' 
                WHERE (採購單號 LIKE N'" & 採購單一級核准.採購單號_tb.Text & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Reads 手動號碼 of order 採購單號, matched exactly through a bound parameter.
    ''' </summary>
    Friend Sub SQL_採購單控制表_手動號碼(ByVal 採購單號 As String)
        ConnOpen()
        SQL1 = "SELECT 手動號碼 FROM 採購單控制表 WHERE (採購單號 = @採購單號)"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@採購單號", 採購單號)
        CmdSet_For_dr()
        ' Clearing again after the call stops @採購單號 from remaining on cmd for the next statement
        ' built on it.
        cmd.Parameters.Clear()
    End Sub
    ''' <summary>
    ''' Returns 料號 when supplier PA1 already lists part PA2, and an empty result when it does not.
    ''' </summary>
    Friend Sub SQL_供應商商品_採購清單_查詢()
        ConnOpen()
        SQL1 = "SELECT 料號 FROM  供應商產品清單 WHERE 供應商編碼 LIKE N'" & PA1 & "' AND 料號 LIKE N'" & PA2 & "'"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Adds part PA2 to supplier PA1's product list, with price PA3, note PA4 and date PA5.
    ''' </summary>
    Friend Sub SQL_供應商商品_採購清單_新增()
        ConnOpen()
        SQL1 = "INSERT INTO 供應商產品清單 (供應商編碼, 料號, 單價, 備註, 日期) VALUES (N'" & PA1 & "',N'" & PA2 & "',N'" & PA3 & "',N'" & PA4 & "',N'" & PA5 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Updates price PA3 and date PA5 of an existing supplier-part pair; 備註 keeps its old value.
    ''' </summary>
    Friend Sub SQL_供應商商品_採購清單_修改()
        ConnOpen()
        SQL1 = "UPDATE 供應商產品清單 SET 單價 = N'" & PA3 & "', 日期 = N'" & PA5 & "' WHERE 供應商編碼 LIKE N'" & PA1 & "' AND 料號 LIKE N'" & PA2 & "'"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Voids order PA11 by writing 作廢- followed by gUserName into 核准. Lists that require 核准 NOT
    ''' LIKE N'作廢%' then drop it, and SQL_建築物料採購單一覽表_已作廢 picks it up.
    ''' </summary>
    Friend Sub SQL_採購單控制表_作廢()
        ConnOpen()
        SQL1 = "UPDATE 採購單控制表 SET  核准 = N'作廢-" & gUserName & "' WHERE (採購單號 LIKE N'" & PA11 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Also writes the void mark into 核對員. The order then no longer has an empty 核對員, so it leaves
    ''' the initial-check list as well.
    ''' </summary>
    Friend Sub SQL_採購單控制表_作廢1()
        ConnOpen()
        SQL1 = "UPDATE 採購單控制表 SET 核對員 = N'作廢-" & gUserName & "', 核准 = N'作廢-" & gUserName & "' WHERE (採購單號 LIKE N'" & PA11 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Works like SQL_採購單控制表_核對 but leaves 核對員 unchanged. 手動號碼 comes from 採購單一級核准.手動號碼_tb instead
    ''' of PA39.
    ''' </summary>
    Friend Sub SQL_採購單控制表_修改()
        ConnOpen()
        SQL1 = "UPDATE 採購單控制表 SET  供應商編號 = N'" & PA1 & "', 需求日期 = N'" & DTP2 & "', 使用地點 = N'" & PA2 & "', 核對日期 = N'" & DTP & "' , 
                                         DISC = N'" & PA3 & "', 稅 = N'" & BL1 & "', PPN = N'" & PA4 & "', 手動號碼 = N'" & 採購單一級核准.手動號碼_tb.Text & "'
                WHERE (採購單號 LIKE N'" & PA5 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Works like SQL_採購單明細表_修改 but also rewrites 品名 from PA11 and 規格 from PA12.
    ''' </summary>
    Friend Sub SQL_採購單明細表_修改二()
        ConnOpen()
        SQL1 = "UPDATE 採購單明細表 SET  品名 = N'" & PA11 & "', 規格 = N'" & PA12 & "', 備註 = N'" & PA6 & "', 單價 = N'" & PA7 & "', 數量 = N'" & PA8 & "', 單位 = N'" & PA9 & "' 
                WHERE (採購單號 LIKE N'" & PA5 & "') AND (請購單號 LIKE N'" & PA4 & "') AND (項次 LIKE N'" & PA10 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Renumbers line PA20 of purchase order PA19 to PA18.
    ''' </summary>
    Friend Sub SQL_建築物料採購單一級核准料_新項次()
        ConnOpen()
        SQL1 = "UPDATE 採購單明細表 SET 項次 = N'" & PA18 & "' WHERE (採購單號 LIKE N'" & PA19 & "' AND 項次 LIKE N'" & PA20 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Lists one supplier's orders waiting for second-level approval: 核准 empty and 一級核准 non-empty.
    ''' A NULL 一級核准 fails NOT LIKE, so such orders are not listed. Rows are sorted on the eight
    ''' characters from position 7 of 採購單號, descending.
    ''' </summary>
    Friend Sub SQL_建築物料採購單二級核准_清單(ByVal 供應商編號 As String)
        ConnOpen()
        SQL1 = "SELECT 採購單號, 供應商編號, 需求日期, 使用地點, 核對員, 核對日期, 詢價員, 尋價日期, 核准, 核准日期, 簽名檔編號, 
                       驗證碼, 請購單號, DISC, 稅, PPN, 一級核准簽名檔編號
                FROM 採購單控制表 WHERE (核准 LIKE N'') AND (一級核准 NOT LIKE N'')  AND (供應商編號 LIKE N'" & 供應商編號 & "')  ORDER BY   SUBSTRING(採購單號, 7, 8) DESC"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Records final approval from 採購單二級核准: 核准, date, signature number and 驗證碼. This moves the
    ''' order into the approved lists.
    ''' </summary>
    Friend Sub SQL_建築物料採購單二級核准_核准()
        ConnOpen()
        SQL1 = "UPDATE 採購單控制表 SET  核准 = N'" & gUserName & "', 核准日期 = N'" & DTP & "', 簽名檔編號 = N'" & 採購單二級核准.圖片編碼_tb.Text & "', 
                       驗證碼 = N'" & 採購單二級核准.驗證碼_tb.Text & "' 
                WHERE (採購單號 LIKE N'" & 採購單二級核准.採購單號_tb.Text & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Lists distinct suppliers that have orders awaiting second-level approval, plus SQL2.
    ''' </summary>
    Friend Sub SQL_採購二級核准_供應商清單()
        ConnOpen()
        SQL1 = "SELECT    DISTINCT 採購單控制表.供應商編號, 供應商資料表.公司名
                FROM      採購單控制表 INNER JOIN 供應商資料表 ON 採購單控制表.供應商編號 = 供應商資料表.供應商編碼
                WHERE    (核准 LIKE N'') AND (一級核准 NOT LIKE N'') " & SQL2 & "
                ORDER BY  供應商資料表.公司名 "
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Renumbers a line of 樣品採購單明細表, keyed by 行政物料請購單號 PA19 and item PA20, to PA18.
    ''' </summary>
    Friend Sub SQL_行政物料採購單一級核准料_新項次()
        ConnOpen()
        SQL1 = "UPDATE 樣品採購單明細表 SET 項次 = N'" & PA18 & "' WHERE (行政物料請購單號 LIKE N'" & PA19 & "' AND 項次 LIKE N'" & PA20 & "')"
        CmdSet_For_dr()
    End Sub

    ''' <summary>
    ''' Returns the lines of the order in 採購單歷史檔案.採購單號_tb. The order number comes back under the
    ''' name 請購單號, while the real 請購單號 is returned as [KEY].
    ''' </summary>
    Friend Sub SQL_建築物料採購單一覽表_明細()
        ConnOpen()
        If 低網速模式 = False Then
            低網 = ", 物料圖庫.圖檔 AS Image"
        Else : 低網 = ""
        End If
        SQL1 = "SELECT      採購單明細表.採購單號 AS 請購單號, 採購單明細表.項次 AS [No], 採購單明細表.合約號,
                            物料編碼庫轉語言.品名, 物料規格表.A1 AS [規格], 採購單明細表.備註, 採購單明細表.數量, 採購單明細表.單位, 採購單明細表.單價, 
                            採購單明細表.數量 * 採購單明細表.單價 AS [金額], 採購單明細表.群組碼, 
                            採購單明細表.料號原則, 採購單明細表.料號, 物料規格表.圖檔編號, 採購單明細表.項次, 採購單明細表.請購單號 AS [KEY], 物料資訊控制表.規格庫編號, 
                            物料資訊控制表.規格庫抬頭指定, 物料規格表.A2, 物料規格表.A3, 物料規格表.A4, 
                            物料規格表.A5, 物料規格表.A6, 物料規格表.A7, 物料規格表.A8,採購單明細表.申請人" & 低網 & "
                 FROM       採購單明細表 INNER JOIN
                            物料圖庫 ON 採購單明細表.群組碼 = 物料圖庫.群組碼 AND 
                            採購單明細表.料號原則 = 物料圖庫.料號原則 INNER JOIN
                            物料編碼庫 ON 採購單明細表.群組碼 = 物料編碼庫.群組碼 AND 
                            採購單明細表.料號原則 = 物料編碼庫.料號原則 LEFT OUTER JOIN
                            物料資訊控制表 ON 採購單明細表.料號原則 = 物料資訊控制表.料號原則 LEFT OUTER JOIN
                            HX選擇按鈕 ON 採購單明細表.採購單號 = HX選擇按鈕.對應 LEFT OUTER JOIN
                            物料規格表 ON 採購單明細表.料號 = 物料規格表.料號 INNER JOIN
                            物料編碼庫轉語言 ON 物料編碼庫.料號原則 = 物料編碼庫轉語言.料號原則 AND 
                            物料編碼庫.群組碼 = 物料編碼庫轉語言.群組碼
                 WHERE     (採購單明細表.採購單號 LIKE N'" & 採購單歷史檔案.採購單號_tb.Text & "') AND (物料編碼庫轉語言.語言 LIKE N'" & 系統語言 & "')
                 ORDER BY   採購單明細表.項次"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Lists approved, non-void orders of supplier 供應商編號 with their total, supplier name, and the
    ''' 轉財務 and 已支付 flags. Rows are sorted by company name, then by the eight characters from
    ''' position 7 of 採購單號, descending. The routine overwrites SQL2.
    ''' </summary>
    Friend Sub SQL_建築物料採購單一覽表_已核准(ByVal 供應商編號 As String)
        ' The value "%%" matches every supplier, and in that case only the first 500 rows of the
        ' sort are returned. A specific code returns all of that supplier's orders.
        If 供應商編號 = "%%" Then
            SQL2 = " TOP(500) "
        Else
            SQL2 = ""
        End If
        ConnOpen()
        ' The inner query totals 數量 × 單價 per order. HX空白圖片 is right-joined on 選擇 = 供應商編號, so every
        ' order survives, and the three picture columns are NULL unless a match exists. 轉財務金額 is
        ' selected twice.
        SQL1 = "SELECT    " & SQL2 & " QQ.採購單號, QQ.供應商編號, QQ.需求日期, QQ.使用地點, QQ.核對員, QQ.核對日期, QQ.詢價員, QQ.尋價日期, QQ.核准, 
                           QQ.核准日期, QQ.簽名檔編號, QQ.驗證碼, QQ.請購單號, QQ.DISC, QQ.稅, QQ.PPN, QQ.一級核准簽名檔編號, 
                           QQ.一級核准核准日期, QQ.採購員, QQ.採購日期, QQ.手動號碼, QQ.公司名 AS [供應商], QQ.轉財務金額, 
                           QQ.轉財務金額, QQ.總金額, 
                           HX空白圖片.圖片 AS [Select All], HX空白圖片.圖片 AS [To DK], HX空白圖片.圖片 AS [Save], QQ.[轉財務], QQ.[已支付]
                FROM       HX空白圖片 RIGHT OUTER JOIN
                          (SELECT    採購單控制表.採購單號, 採購單控制表.供應商編號, 採購單控制表.需求日期, 
                                     採購單控制表.使用地點, 採購單控制表.核對員, 採購單控制表.核對日期, 採購單控制表.詢價員, 
                                     採購單控制表.尋價日期, 採購單控制表.核准, 採購單控制表.核准日期, 採購單控制表.簽名檔編號, 
                                     採購單控制表.驗證碼, 採購單控制表.請購單號, 採購單控制表.DISC, 採購單控制表.稅, 
                                     採購單控制表.PPN, 採購單控制表.一級核准簽名檔編號, 採購單控制表.一級核准核准日期, 
                                     採購單控制表.採購員, 採購單控制表.採購日期, 採購單控制表.手動號碼, 供應商資料表.公司名, 
                                     採購單控制表.轉財務金額, SUM(採購單明細表.數量 * 採購單明細表.單價) AS 總金額, 
                                     採購單控制表.已會計 AS [轉財務], 採購單控制表.已出納 AS [已支付]
                           FROM      採購單控制表 LEFT OUTER JOIN
                                     採購單明細表 ON 採購單控制表.採購單號 = 採購單明細表.採購單號 LEFT OUTER JOIN
                                     供應商資料表 ON 採購單控制表.供應商編號 = 供應商資料表.供應商編碼
                           WHERE    (採購單控制表.核准 NOT LIKE N'') AND (採購單控制表.核准 NOT LIKE N'作廢%') AND (採購單控制表.供應商編號 LIKE N'" & 供應商編號 & "')
                           GROUP BY  採購單控制表.採購單號, 採購單控制表.供應商編號, 採購單控制表.需求日期, 採購單控制表.使用地點, 
                                     採購單控制表.核對員, 採購單控制表.核對日期, 採購單控制表.詢價員, 採購單控制表.尋價日期, 
                                     採購單控制表.核准, 採購單控制表.核准日期, 採購單控制表.簽名檔編號, 採購單控制表.驗證碼, 
                                     採購單控制表.請購單號, 採購單控制表.DISC, 採購單控制表.稅, 採購單控制表.PPN, 
                                     採購單控制表.一級核准簽名檔編號, 採購單控制表.一級核准核准日期, 採購單控制表.採購員, 
                                     採購單控制表.採購日期, 採購單控制表.手動號碼, 供應商資料表.公司名, 採購單控制表.轉財務金額, 
                                     採購單控制表.已會計, 採購單控制表.已出納) AS QQ ON 
                           HX空白圖片.選擇 = QQ.供應商編號
                ORDER BY   QQ.公司名, SUBSTRING(QQ.採購單號, 7, 8) DESC"
        CmdSet_For_DGV()
        ' Resetting SQL2 here stops the TOP clause from ending up in the next query that appends
        ' SQL2.
        SQL2 = ""

    End Sub
    ''' <summary>
    ''' Covers all suppliers and keeps only orders where total + total/100×PPN − total/100×DISC −
    ''' 轉財務金額 exceeds 0. For example, total 1000, PPN 10, DISC 5 and 轉財務金額 500 give 1000 + 100 − 50
    ''' − 500 = 550, so the order is listed. A NULL 轉財務金額 makes the expression NULL and drops the
    ''' order; SQL_採購單控制表轉財務金額_歸零 turns such NULLs into 0.
    ''' </summary>
    Friend Sub SQL_建築物料採購單一覽表_已核准1()


        ConnOpen()
        SQL1 = "SELECT     QQ.採購單號, QQ.供應商編號, QQ.需求日期, QQ.使用地點, QQ.核對員, QQ.核對日期, QQ.詢價員, QQ.尋價日期, QQ.核准, 
                           QQ.核准日期, QQ.簽名檔編號, QQ.驗證碼, QQ.請購單號, QQ.DISC, QQ.稅, QQ.PPN, QQ.一級核准簽名檔編號, 
                           QQ.一級核准核准日期, QQ.採購員, QQ.採購日期, QQ.手動號碼, QQ.公司名 AS [供應商], QQ.轉財務金額, 
                           QQ.轉財務金額, QQ.總金額, 
                           HX空白圖片.圖片 AS [Select All], HX空白圖片.圖片 AS [To DK], HX空白圖片.圖片 AS [Save], QQ.[轉財務], QQ.[已支付]
                FROM       HX空白圖片 RIGHT OUTER JOIN
                          (SELECT    採購單控制表.採購單號, 採購單控制表.供應商編號, 採購單控制表.需求日期, 
                                     採購單控制表.使用地點, 採購單控制表.核對員, 採購單控制表.核對日期, 採購單控制表.詢價員, 
                                     採購單控制表.尋價日期, 採購單控制表.核准, 採購單控制表.核准日期, 採購單控制表.簽名檔編號, 
                                     採購單控制表.驗證碼, 採購單控制表.請購單號, 採購單控制表.DISC, 採購單控制表.稅, 
                                     採購單控制表.PPN, 採購單控制表.一級核准簽名檔編號, 採購單控制表.一級核准核准日期, 
                                     採購單控制表.採購員, 採購單控制表.採購日期, 採購單控制表.手動號碼, 供應商資料表.公司名, 
                                     採購單控制表.轉財務金額, SUM(採購單明細表.數量 * 採購單明細表.單價) AS 總金額, 
                                     採購單控制表.已會計 AS [轉財務], 採購單控制表.已出納 AS [已支付]
                           FROM      採購單控制表 LEFT OUTER JOIN
                                     採購單明細表 ON 採購單控制表.採購單號 = 採購單明細表.採購單號 LEFT OUTER JOIN
                                     供應商資料表 ON 採購單控制表.供應商編號 = 供應商資料表.供應商編碼
                           WHERE    (採購單控制表.核准 NOT LIKE N'') AND (採購單控制表.核准 NOT LIKE N'作廢%') 
                           GROUP BY  採購單控制表.採購單號, 採購單控制表.供應商編號, 採購單控制表.需求日期, 採購單控制表.使用地點, 
                                     採購單控制表.核對員, 採購單控制表.核對日期, 採購單控制表.詢價員, 採購單控制表.尋價日期, 
                                     採購單控制表.核准, 採購單控制表.核准日期, 採購單控制表.簽名檔編號, 採購單控制表.驗證碼, 
                                     採購單控制表.請購單號, 採購單控制表.DISC, 採購單控制表.稅, 採購單控制表.PPN, 
                                     採購單控制表.一級核准簽名檔編號, 採購單控制表.一級核准核准日期, 採購單控制表.採購員, 
                                     採購單控制表.採購日期, 採購單控制表.手動號碼, 供應商資料表.公司名, 採購單控制表.轉財務金額, 
                                     採購單控制表.已會計, 採購單控制表.已出納
                           HAVING  ((SUM(採購單明細表.數量 * 採購單明細表.單價)) + (SUM(採購單明細表.數量 * 採購單明細表.單價) / 100 *  採購單控制表.PPN) - 
                                    (SUM(採購單明細表.數量 * 採購單明細表.單價) / 100 *  採購單控制表.DISC) - 採購單控制表.轉財務金額) > 0) AS QQ ON 
                           HX空白圖片.選擇 = QQ.供應商編號
                ORDER BY   QQ.公司名, SUBSTRING(QQ.採購單號, 7, 8) DESC"
        CmdSet_For_DGV()

    End Sub
    ''' <summary>
    ''' Lists distinct suppliers that have approved, non-void orders, plus SQL2.
    ''' </summary>
    Friend Sub SQL_採購歷史檔案_供應商清單()
        ConnOpen()
        SQL1 = "SELECT    DISTINCT 採購單控制表.供應商編號, 供應商資料表.公司名
                FROM      採購單控制表 INNER JOIN 供應商資料表 ON 採購單控制表.供應商編號 = 供應商資料表.供應商編碼
                WHERE    (採購單控制表.供應商編號 NOT LIKE N'') AND (採購單控制表.核准 NOT LIKE N'')  AND (採購單控制表.核准 NOT LIKE N'作廢%') " & SQL2 & "
                ORDER BY  供應商資料表.公司名 "
        CmdSet_For_DGV()

    End Sub
    ''' <summary>
    ''' Lists voided orders (核准 beginning with 作廢), newest numbers first. The level test below
    ''' decides whose orders are shown.
    ''' </summary>
    Friend Sub SQL_建築物料採購單一覽表_已作廢()
        ConnOpen()
        ' Val reads the leading number of 登入人級別. For example, "03" gives 3, which shows every
        ' voided order. "05" gives 5, which shows only orders whose 詢價員 is gUserName.
        If Val(登入人級別) <= 4 Then
            SQL1 = "SELECT 採購單號, 供應商編號, 需求日期, 使用地點, 核對員, 核對日期, 詢價員, 尋價日期, 核准, 核准日期, 簽名檔編號, 驗證碼, 請購單號, DISC, 稅, PPN, 
                           一級核准簽名檔編號
                    FROM 採購單控制表 WHERE (核准 LIKE N'作廢%') ORDER BY   採購單號 DESC"
        Else
            SQL1 = "SELECT 採購單號, 供應商編號, 需求日期, 使用地點, 核對員, 核對日期, 詢價員, 尋價日期, 核准, 核准日期, 簽名檔編號, 驗證碼, 請購單號, DISC, 稅, PPN, 
                           一級核准簽名檔編號
                    FROM 採購單控制表 WHERE (詢價員 LIKE N'" & gUserName & "') AND (核准 LIKE N'作廢%') ORDER BY   採購單號 DESC"
        End If
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Sets NULL 轉財務金額 to '0' on every order, so the HAVING arithmetic in SQL_建築物料採購單一覽表_已核准1 does
    ''' not become NULL.
    ''' </summary>
    Friend Sub SQL_採購單控制表轉財務金額_歸零()
        ConnOpen()
        SQL1 = "UPDATE 採購單控制表 SET  轉財務金額 = N'0' WHERE (轉財務金額 IS NULL)"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Records gUserName as 採購員 and Today as 採購日期 on the order in 採購單歷史檔案. Today becomes text
    ''' through VB's date-to-string conversion under the current culture.
    ''' </summary>
    Friend Sub SQL_物料採購單_首次列印()
        ConnOpen()
        SQL1 = "UPDATE 採購單控制表 SET  採購員 = N'" & gUserName & "', 採購日期 = N'" & Today & "' WHERE (採購單號 LIKE N'" & 採購單歷史檔案.採購單號_tb.Text & "')"
        CmdSet_For_dr()
    End Sub
    '----採購單來料驗收與指定入庫------------------
    Friend Sub SQL_建築物料來料驗收與指定入庫_已核准()
        ' Lists approved, non-void orders with at least one line whose 已收貨 is 0, joined to
        ' requisitions on 合約號. That join can match several requisitions, so grouping collapses
        ' repeats, but an order still appears once per distinct combination of requisition data.
        ' 已收貨 = 0 excludes NULL, so SQL_建築物料來料驗收與指定入庫_已收貨NULL修改 affects which orders appear.
        ConnOpen()
        SQL1 = "SELECT      採購單控制表.採購單號, 採購單控制表.供應商編號, 採購單控制表.需求日期, 採購單控制表.使用地點, 
                            採購單控制表.核對員, 採購單控制表.核對日期, 採購單控制表.詢價員, 採購單控制表.尋價日期, 採購單控制表.核准, 
                            採購單控制表.核准日期, 採購單控制表.簽名檔編號, 採購單控制表.驗證碼, 採購單控制表.請購單號, 
                            採購單控制表.DISC, 採購單控制表.稅, 採購單控制表.PPN, 請購單控制表.合約號, 請購單控制表.乙方, 
                            請購單控制表.甲方, 請購單控制表.立約日, 請購單控制表.序號, 採購單控制表.採購單號 AS [NO.]
                 FROM       採購單控制表 LEFT OUTER JOIN
                            採購單明細表 ON 採購單控制表.採購單號 = 採購單明細表.採購單號 LEFT OUTER JOIN
                            請購單控制表 ON 採購單明細表.合約號 = 請購單控制表.合約號
                 WHERE     (採購單控制表.核准 NOT LIKE N'') AND (採購單控制表.核准 NOT LIKE N'作廢%') AND (採購單明細表.已收貨 = 0)
                 GROUP BY   採購單控制表.採購單號, 採購單控制表.供應商編號, 採購單控制表.需求日期, 採購單控制表.使用地點, 
                            採購單控制表.核對員, 採購單控制表.核對日期, 採購單控制表.詢價員, 採購單控制表.尋價日期, 採購單控制表.核准, 
                            採購單控制表.核准日期, 採購單控制表.簽名檔編號, 採購單控制表.驗證碼, 採購單控制表.請購單號, 
                            採購單控制表.DISC, 採購單控制表.稅, 採購單控制表.PPN, 請購單控制表.合約號, 請購單控制表.乙方, 
                            請購單控制表.甲方, 請購單控制表.立約日, 請購單控制表.序號
                 ORDER BY   請購單控制表.合約號 DESC, 採購單控制表.採購單號 DESC"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Returns the lines of the order in 採購單驗收.採購單號_tb that are not yet received (已收貨 0 or NULL),
    ''' with 金額 = 數量 × 單價.
    ''' </summary>
    Friend Sub SQL_建築物料來料驗收與指定入庫_採購明細()
        ConnOpen()
        If 低網速模式 = False Then
            低網 = ", 物料圖庫.圖檔"
        Else : 低網 = ""
        End If
        SQL1 = "SELECT      採購單明細表.採購單號 AS 請購單號, 採購單明細表.項次, 採購單明細表.合約號,
                            物料編碼庫轉語言.品名, 物料規格表.A1 AS [規格], 
                            採購單明細表.備註, 採購單明細表.數量, 
                            採購單明細表.單位, 採購單明細表.單價, 
                            採購單明細表.數量 * 採購單明細表.單價 AS [金額], 
                            採購單明細表.已收貨, 採購單明細表.群組碼, 
                            採購單明細表.料號原則, 採購單明細表.料號, 物料規格表.圖檔編號, 採購單明細表.項次, 物料規格表.A2, 物料規格表.A3, 
                            物料規格表.A4, 物料規格表.A5, 物料規格表.A6, 物料規格表.A7, 物料規格表.A8, 
                            物料資訊控制表.規格庫編號, 物料資訊控制表.規格庫抬頭指定 " & 低網 & "
                FROM        採購單明細表 INNER JOIN
                            物料圖庫 ON 採購單明細表.群組碼 = 物料圖庫.群組碼 AND 
                            採購單明細表.料號原則 = 物料圖庫.料號原則 INNER JOIN
                            物料編碼庫 ON 採購單明細表.群組碼 = 物料編碼庫.群組碼 AND 
                            採購單明細表.料號原則 = 物料編碼庫.料號原則 LEFT OUTER JOIN
                            物料資訊控制表 ON 採購單明細表.料號原則 = 物料資訊控制表.料號原則 LEFT OUTER JOIN
                            物料規格表 ON 採購單明細表.料號 = 物料規格表.料號 INNER JOIN
                            物料編碼庫轉語言 ON 物料編碼庫.料號原則 = 物料編碼庫轉語言.料號原則 AND 
                            物料編碼庫.群組碼 = 物料編碼庫轉語言.群組碼
                 WHERE     (採購單明細表.採購單號 LIKE N'" & 採購單驗收.採購單號_tb.Text & "') AND (物料編碼庫轉語言.語言 LIKE N'" & 系統語言 & "') AND 
                           (採購單明細表.已收貨 = 0 OR 採購單明細表.已收貨 IS NULL)
                 ORDER BY   採購單明細表.項次"
        CmdSet_For_DGV()

    End Sub
    ''' <summary>
    ''' Lists received lines (已收貨 = 1) not yet requested for warehouse entry (已申請入庫 = 0). PA14 is
    ''' appended as a raw extra clause, so it must be empty or begin with AND. 地點編號 is the first
    ''' three characters of 使用地點; for example, "ABCxyz" gives "ABC".
    ''' </summary>
    Friend Sub SQL_建築物料來料驗收與指定入庫_未入庫()
        ConnOpen()
        If 低網速模式 = False Then
            低網 = ", 物料圖庫.圖檔"
        Else : 低網 = ""
        End If
        SQL1 = "SELECT      HX選擇按鈕.選擇, 採購單明細表.採購單號, 採購單明細表.合約號,
                            物料編碼庫轉語言.品名, 
                            物料規格表.A1 AS [規格], 採購單明細表.備註, 採購單明細表.數量, 
                            採購單明細表.單位, 採購單明細表.料號, 物料規格表.群組碼, 採購單明細表.料號原則, 物料規格表.圖檔編號, 
                            LEFT(採購單控制表.使用地點, 3) AS [地點編號], 採購單控制表.使用地點 AS [地點名稱], 採購單明細表.項次 ,
                            採購單明細表.請購單號, 物料規格表.A2, 物料規格表.A3, 
                            物料規格表.A4, 物料規格表.A5, 物料規格表.A6, 物料規格表.A7, 物料規格表.A8, 
                            物料資訊控制表.規格庫編號, 物料資訊控制表.規格庫抬頭指定, 請購單控制表.乙方, 請購單控制表.甲方, 
                            請購單控制表.立約日, 請購單控制表.序號, 採購單明細表.單價 " & 低網 & "
                FROM        採購單明細表 INNER JOIN
                            物料圖庫 ON 採購單明細表.群組碼 = 物料圖庫.群組碼 AND 
                            採購單明細表.料號原則 = 物料圖庫.料號原則 INNER JOIN
                            採購單控制表 ON 採購單明細表.採購單號 = 採購單控制表.採購單號 INNER JOIN
                            物料編碼庫 ON 採購單明細表.群組碼 = 物料編碼庫.群組碼 AND 
                            採購單明細表.料號原則 = 物料編碼庫.料號原則 LEFT OUTER JOIN
                            物料規格表 ON 採購單明細表.料號 = 物料規格表.料號 LEFT OUTER JOIN
                            HX選擇按鈕 ON 採購單明細表.採購單號 = HX選擇按鈕.對應 LEFT OUTER JOIN
                            物料資訊控制表 ON 採購單明細表.料號原則 = 物料資訊控制表.料號原則 INNER JOIN
                            物料編碼庫轉語言 ON 物料編碼庫.料號原則 = 物料編碼庫轉語言.料號原則 AND 
                            物料編碼庫.群組碼 = 物料編碼庫轉語言.群組碼 LEFT OUTER JOIN
                            請購單控制表 ON 採購單明細表.請購單號 = 請購單控制表.請購單號
                WHERE      (採購單明細表.已收貨 = 1) AND (採購單明細表.已申請入庫 = 0) AND (物料編碼庫轉語言.語言 LIKE N'" & 系統語言 & "') " & PA14 & "
                ORDER BY    採購單明細表.採購單號, 採購單明細表.料號"
        CmdSet_For_DGV()
    End Sub

    ''' <summary>
    ''' Returns the warehouse rows of 執行單號 PA20. The nested RIGHT OUTER JOINs keep every 倉儲明細表 row
    ''' and attach its purchase line (by 料號 and 採購單號) and material data where they exist. The final
    ''' inner join to the translation table then drops rows without a name in 系統語言.
    ''' </summary>
    Friend Sub SQL_建築物料來料驗收與指定入庫_入庫明細()
        ConnOpen()
        If 低網速模式 = False Then
            低網 = ", 物料圖庫.圖檔"
        Else : 低網 = ""
        End If

        SQL1 = "SELECT      倉儲明細表.資料流水號 AS [No],採購單明細表.合約號, 物料編碼庫轉語言.品名, 
                            物料規格表.A1 AS [規格], 倉儲明細表.入庫, 倉儲明細表.出庫, 
                            物料編碼庫.單位, 倉儲明細表.備註, 物料規格表.群組碼, 物料規格表.料號原則, 
                            物料規格表.圖檔編號, 物料規格表.群組碼 AS 群組碼1, 物料規格表.A2, 物料規格表.A3, 物料規格表.A4, 物料規格表.A5, 物料規格表.A6, 
                            物料規格表.A7, 物料規格表.A8, 物料資訊控制表.規格庫編號, 物料資訊控制表.規格庫抬頭指定 " & 低網 & "
                 FROM       物料圖庫 INNER JOIN
                            物料規格表 ON 物料圖庫.群組碼 = 物料規格表.群組碼 AND 
                            物料圖庫.料號原則 = 物料規格表.料號原則 INNER JOIN
                            物料編碼庫 ON 物料規格表.群組碼 = 物料編碼庫.群組碼 AND 
                            物料規格表.料號原則 = 物料編碼庫.料號原則 INNER JOIN
                            物料資訊控制表 ON 物料規格表.群組碼 = 物料資訊控制表.群組碼 AND 
                            物料規格表.料號原則 = 物料資訊控制表.料號原則 RIGHT OUTER JOIN
                            採購單明細表 RIGHT OUTER JOIN
                            倉儲明細表 ON 採購單明細表.料號 = 倉儲明細表.料號 AND 採購單明細表.採購單號 = 倉儲明細表.採購單號 ON 
                            物料規格表.料號 = 倉儲明細表.料號 INNER JOIN
                            物料編碼庫轉語言 ON 物料編碼庫.料號原則 = 物料編碼庫轉語言.料號原則 AND 
                            物料編碼庫.群組碼 = 物料編碼庫轉語言.群組碼
                 WHERE     (倉儲明細表.執行單號 LIKE N'" & PA20 & "') AND (物料編碼庫轉語言.語言 LIKE N'" & 系統語言 & "')
                 ORDER BY   倉儲明細表.資料流水號"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Returns one row per 執行單號 and warehouse name, for rows in status 指定入庫 that have an empty 倉庫作業
    ''' and a purchase number. Rows written by SQL_建築物料來料驗收與指定入庫_倉儲明細表_新增1 carry a 倉庫作業 and stay out
    ''' of this list.
    ''' </summary>
    Friend Sub SQL_建築物料來料驗收與指定入庫_入庫申請()
        ConnOpen()
        SQL1 = "SELECT 倉儲明細表.執行單號, 倉儲分區控制表.倉名
                FROM 倉儲明細表 LEFT OUTER JOIN 倉儲分區控制表 ON 倉儲明細表.倉級 = 倉儲分區控制表.倉級 AND 倉儲明細表.倉名編號 = 倉儲分區控制表.倉名編號
                WHERE (倉儲明細表.狀態 LIKE N'指定入庫') AND (倉儲明細表.倉庫作業 LIKE N'') AND (倉儲明細表.採購單號 NOT LIKE N'')
                GROUP BY 倉儲明細表.執行單號, 倉儲分區控制表.倉名"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Returns warehouse rows whose part cannot be traced to a 物料編碼庫 row through 物料規格表 and 物料圖庫.
    ''' The right joins keep those rows, and 原則說明 IS NULL picks them out.
    ''' </summary>
    Friend Sub SQL_入庫申請無料號()
        ConnOpen()
        SQL1 = "SELECT     倉儲明細表.資料流水號, 物料編碼庫.原則說明 AS 品名, 採購單明細表.規格, 倉儲明細表.入庫, 倉儲明細表.出庫, 
                           採購單明細表.單位, 倉儲明細表.備註, 物料規格表.群組碼, 物料規格表.料號原則, 物料規格表.圖檔編號, 
                           倉儲明細表.料號
                FROM       物料圖庫 INNER JOIN
                           物料規格表 ON 物料圖庫.群組碼 = 物料規格表.群組碼 AND 
                           物料圖庫.料號原則 = 物料規格表.料號原則 INNER JOIN
                           物料編碼庫 ON 物料規格表.料號原則 = 物料編碼庫.料號原則 RIGHT OUTER JOIN
                           採購單明細表 RIGHT OUTER JOIN
                           倉儲明細表 ON 採購單明細表.料號 = 倉儲明細表.料號 AND 採購單明細表.採購單號 = 倉儲明細表.採購單號 ON 
                           物料規格表.料號 = 倉儲明細表.料號
                WHERE     (物料編碼庫.原則說明 IS NULL)
                ORDER BY   倉儲明細表.資料流水號"
        CmdSet_For_DGV()
    End Sub

    ''' <summary>
    ''' Only sets SQL1. It lists items whose 群組碼 starts with PA1, returning 料號原則 and 原則說明 under the
    ''' aliases PN_Bagian and Pernyataan_Prinsip, which the ORDER BY uses.
    ''' </summary>
    Friend Sub SQL_物料清單一()
        SQL1 = "SELECT 物料編碼庫.群組碼 AS No, 物料編碼庫.料號原則 AS PN_Bagian, 物料編碼庫.原則說明 AS Pernyataan_Prinsip, 物料編碼庫.群組碼, 物料編碼庫.料號原則, 
                       物料編碼庫.單位
                FROM   物料編碼庫 INNER JOIN 物料圖庫 ON 物料編碼庫.群組碼 = 物料圖庫.群組碼 AND 物料編碼庫.料號原則 = 物料圖庫.料號原則
                WHERE  (物料編碼庫.群組碼 LIKE N'" & PA1 & "%')
                ORDER BY   Pernyataan_Prinsip, PN_Bagian"
    End Sub
    ''' <summary>
    ''' Changes only 備註 on the line keyed by order PA5, requisition PA4 and item PA10.
    ''' </summary>
    Friend Sub SQL_採購單明細表_修改備註()
        ConnOpen()
        SQL1 = "UPDATE 採購單明細表 SET  備註 = N'" & PA6 & "' 
                WHERE (採購單號 LIKE N'" & PA5 & "') AND (請購單號 LIKE N'" & PA4 & "') AND (項次 LIKE N'" & PA10 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Sets NULL 已申請入庫 to '0' on every line, so the not-yet-requested list, which tests for = 0,
    ''' can see those lines.
    ''' </summary>
    Friend Sub SQL_建築物料來料驗收與指定入庫_已申請入庫NULL修改()
        ConnOpen()
        SQL1 = "UPDATE 採購單明細表 SET 已申請入庫 = N'0' WHERE (已申請入庫 IS NULL)"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Sets NULL 已收貨 to '0' on every line, for the queries that test 已收貨 = 0.
    ''' </summary>
    Friend Sub SQL_建築物料來料驗收與指定入庫_已收貨NULL修改()
        ConnOpen()
        SQL1 = "UPDATE 採購單明細表 SET  已收貨 = N'0' WHERE (已收貨 IS NULL)"
        CmdSet_For_dr()
    End Sub

    ''' <summary>
    ''' Returns 執行單號 PA1 if it is already registered; an empty result means it is not.
    ''' </summary>
    Friend Sub SQL_倉儲明細執行單號_執行單號驗證()
        ConnOpen()
        SQL1 = "SELECT 執行單號 FROM 倉儲明細執行單號 WHERE (執行單號 LIKE N'" & PA1 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Registers 執行單號 PA1 in 倉儲明細執行單號.
    ''' </summary>
    Friend Sub SQL_倉儲明細執行單號_新增()
        ConnOpen()
        SQL1 = "INSERT INTO 倉儲明細執行單號 (執行單號) VALUES (N'" & PA1 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Replaces 備註 of warehouse row 資料流水號 PA11 with PA10.
    ''' </summary>
    Friend Sub SQL_倉儲明細表_備註修改()
        ConnOpen()
        SQL1 = "UPDATE 倉儲明細表 SET 備註 = N'" & PA10 & "' WHERE (資料流水號 LIKE N'" & PA11 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Returns a row when part PA2 is already on 執行單號 PA1.
    ''' </summary>
    Friend Sub SQL_倉儲明細表_確認單據是否申請()
        ConnOpen()
        SQL1 = "SELECT 料號 FROM 倉儲明細表 WHERE 執行單號 LIKE N'" & PA1 & "' AND 料號 LIKE N'" & PA2 & "'"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Returns the highest 資料流水號. The two insert routines take their 資料流水號 from PA3, which the
    ''' caller supplies.
    ''' </summary>
    Friend Sub SQL_倉儲明細表_最後一筆資料()
        ConnOpen()
        SQL1 = "SELECT TOP (1) 資料流水號 FROM 倉儲明細表 ORDER BY 資料流水號 DESC"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Writes a warehouse-entry request: 資料流水號 PA3, 執行單號 PA4, 倉級 PA5, 倉名編號 PA6, 料號 PA2, 入庫 PA7, 出庫
    ''' 0, 備註 PA9, 狀態 指定入庫, 採購單號 PA8, applicant gUserName on DTP, contract fields from PA10–PA14,
    ''' and 單價 PA15. The empty 倉庫作業 keeps the row in the 入庫申請 list.
    ''' </summary>
    Friend Sub SQL_建築物料來料驗收與指定入庫_倉儲明細表_新增()
        ConnOpen()
        SQL1 = "INSERT INTO 倉儲明細表 (資料流水號, 執行單號, 倉級, 倉名編號, 料號, 入庫, 出庫, 備註, 狀態, 採購單號, 申請人, 申請日期, 審核人, 審核日期, 倉庫作業, 作業日期, 使用位置, 
                                        合約編號, 乙方, 甲方, 序號, 尾號, 單價) 
                VALUES (N'" & PA3 & "',N'" & PA4 & "',N'" & PA5 & "',N'" & PA6 & "',N'" & PA2 & "',N'" & PA7 & "', N'0', N'" & PA9 & "', N'指定入庫', N'" & PA8 & "', N'" & gUserName & "', 
                        N'" & DTP & "', N'', N'', N'', N'', N'', N'" & PA10 & "', N'" & PA11 & "', N'" & PA12 & "', N'" & PA13 & "', N'" & PA14 & "', N'" & PA15 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Writes the same row, except that 倉庫作業 and 作業日期 are filled with gUserName and DTP straight
    ''' away.
    ''' </summary>
    Friend Sub SQL_建築物料來料驗收與指定入庫_倉儲明細表_新增1()
        ConnOpen()
        SQL1 = "INSERT INTO 倉儲明細表 (資料流水號, 執行單號, 倉級, 倉名編號, 料號, 入庫, 出庫, 備註, 狀態, 採購單號, 申請人, 申請日期, 審核人, 審核日期, 倉庫作業, 作業日期, 使用位置, 
                                        合約編號, 乙方, 甲方, 序號, 尾號, 單價) 
                VALUES (N'" & PA3 & "',N'" & PA4 & "',N'" & PA5 & "',N'" & PA6 & "',N'" & PA2 & "',N'" & PA7 & "', N'0', N'" & PA9 & "', N'指定入庫', N'" & PA8 & "', N'" & gUserName & "', 
                        N'" & DTP & "', N'', N'', N'" & gUserName & "', N'" & DTP & "', N'', N'" & PA10 & "', N'" & PA11 & "', N'" & PA12 & "', N'" & PA13 & "', N'" & PA14 & "', 
                        N'" & PA15 & "')"
        CmdSet_For_dr()
    End Sub
    '-採購單明細已申請入庫
    Friend Sub SQL_採購單明細表_已申請入庫修改()
        ' Marks as requested every line of order PA8 with part PA2, using the same PA8 and PA2
        ' written into the warehouse row. This takes those lines off the not-yet-requested list.
        ConnOpen()
        SQL1 = "UPDATE 採購單明細表 SET 已申請入庫 = N'1' WHERE (採購單號 LIKE N'" & PA8 & "' AND 料號 LIKE N'" & PA2 & "')"
        CmdSet_For_dr()
    End Sub

    '-採購單明細已收貨--------------------------------------

    Friend Sub SQL_採購單明細表_已收貨修改()
        ' Sets 已收貨 of line PA2 of order PA1 to BL1.
        ConnOpen()
        SQL1 = "UPDATE 採購單明細表 SET  已收貨 = N'" & BL1 & "' WHERE (採購單號 LIKE N'" & PA1 & "') AND (項次 LIKE N'" & PA2 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Sets 已收貨 to BL2 on every requisition whose 採購單號 is PA3.
    ''' </summary>
    Friend Sub SQL_請購單控制表_已收貨修改()
        ConnOpen()
        SQL1 = "UPDATE 請購單控制表 SET  已收貨 = N'" & BL2 & "' WHERE (採購單號 LIKE N'" & PA3 & "')"
        CmdSet_For_dr()
    End Sub
    ''' <summary>
    ''' Returns the latest 12 distinct six-character values taken from position 12 of 採購單號, compared
    ''' as text in descending order. This is the same expression the pivot and chart queries use as
    ''' 採購日.
    ''' </summary>
    Friend Sub SQL_採購日清單()
        ConnOpen()
        SQL1 = "SELECT TOP (12) SUBSTRING(採購單號, 12, 6) AS 採購日 " &
                " FROM  採購單明細表 " &
                " GROUP BY  SUBSTRING(採購單號, 12, 6) " &
                " ORDER BY 採購日 DESC"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Lists items in 系統語言 whose group starts with PA2, with their spec values, spec header key and
    ''' 料號.
    ''' </summary>
    Friend Sub SQL_品名清單()
        ConnOpen()
        SQL1 = "SELECT  物料編碼庫轉語言.品名, 物料規格表.A1, 物料規格表.A2, 物料規格表.A3, 物料規格表.A4, 物料規格表.A5, 
                        物料規格表.A6, 物料規格表.A7, 物料規格表.A8, 物料資訊控制表.規格庫抬頭指定, 物料資訊控制表.規格庫編號, 
                        物料規格表.料號
                FROM    物料編碼庫轉語言 INNER JOIN 物料規格表 ON 物料編碼庫轉語言.群組碼 = 物料規格表.群組碼 AND 
                        物料編碼庫轉語言.料號原則 = 物料規格表.料號原則 INNER JOIN 物料資訊控制表 ON 物料編碼庫轉語言.群組碼 = 物料資訊控制表.群組碼 AND 
                        物料編碼庫轉語言.料號原則 = 物料資訊控制表.料號原則
                WHERE  (物料編碼庫轉語言.語言 LIKE '" & 系統語言 & "') AND (物料規格表.群組碼 LIKE '" & PA2 & "%')"

        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' Pivot of quantity per part per 採購日, the six characters from position 12 of 採購單號. It covers
    ''' 採購日 values from PA10 to PA11 inclusive, compared as text, for names containing PA20 in
    ''' groups starting with PA2. 清單列表 must list the 採購日 values as bracketed column names, such as
    ''' [abcdef],[ghijkl], and one output column appears per entry.
    ''' </summary>
    Friend Sub SQL_採購數量清單()
        ConnOpen()
        ' PIVOT groups by the other columns of X (料號, 品名, 規格 and 總採購量), so a part with two
        ' different 數字格式 values appears on two rows. The language test in the WHERE clause turns
        ' the left join into a required match.
        SQL1 = "SELECT  *  FROM  (SELECT   採購單明細表.料號, 物料編碼庫轉語言.品名, 採購單明細表.料號 AS 規格, 採購單明細表.數字格式 AS 總採購量, 
                                           SUBSTRING(採購單明細表.採購單號, 12, 6) AS 採購日, SUM(採購單明細表.數量) AS 採購數量
                                  FROM     採購單明細表 LEFT OUTER JOIN 物料編碼庫轉語言 ON 採購單明細表.群組碼 = 物料編碼庫轉語言.群組碼 AND 
                                           採購單明細表.料號原則 = 物料編碼庫轉語言.料號原則
                                  WHERE   (物料編碼庫轉語言.語言 LIKE '" & 系統語言 & "') AND (物料編碼庫轉語言.品名 LIKE '%" & PA20 & "%') AND (採購單明細表.數量 > 0) AND 
                                          (物料編碼庫轉語言.群組碼 LIKE '" & PA2 & "%') AND (SUBSTRING(採購單明細表.採購單號, 12, 6) BETWEEN '" & PA10 & "' AND '" & PA11 & "')
                                  GROUP BY SUBSTRING(採購單明細表.採購單號, 12, 6), 採購單明細表.料號, 採購單明細表.數字格式, 物料編碼庫轉語言.品名
                                  HAVING   SUM(採購單明細表.數量) > 0) AS X 
                PIVOT (SUM(採購數量) FOR 採購日 IN (" & 清單列表 & ")) AS PVT"
        CmdSet_For_DGV()
    End Sub
    ''' <summary>
    ''' The same pivot, but with the weighted average price per part and 採購日. For example, 4 at 10
    ''' plus 6 at 15 gives (40 + 90) / 10 = 13. 數量 &gt; 0 in the WHERE clause keeps the divisor
    ''' positive, and the HAVING keeps only positive averages.
    ''' </summary>
    Friend Sub SQL_採購平均單價清單()
        ConnOpen()
        SQL1 = "SELECT  *  FROM  (SELECT    採購單明細表.料號, 物料編碼庫轉語言.品名, 採購單明細表.料號 AS 規格, 採購單明細表.數字格式 AS 總採購量, 
                                            SUBSTRING(採購單明細表.採購單號, 12, 6) AS 採購日, SUM(採購單明細表.單價 * 採購單明細表.數量) / SUM(採購單明細表.數量) AS 平均單價
                                  FROM      採購單明細表 INNER JOIN 物料編碼庫轉語言 ON 採購單明細表.群組碼 = 物料編碼庫轉語言.群組碼 AND 
                                            採購單明細表.料號原則 = 物料編碼庫轉語言.料號原則
                                  WHERE    (物料編碼庫轉語言.語言 LIKE '" & 系統語言 & "') AND (物料編碼庫轉語言.品名 LIKE '%" & PA20 & "%') AND (採購單明細表.數量 > 0) AND 
                                           (物料編碼庫轉語言.群組碼 LIKE '" & PA2 & "%') AND (SUBSTRING(採購單明細表.採購單號, 12, 6) BETWEEN '" & PA10 & "' AND '" & PA11 & "')
                                  GROUP BY  SUBSTRING(採購單明細表.採購單號, 12, 6), 採購單明細表.料號, 採購單明細表.數字格式, 物料編碼庫轉語言.品名 
                                  HAVING   (SUM(採購單明細表.單價 * 採購單明細表.數量) / SUM(採購單明細表.數量) > 0)) AS X 
                PIVOT (SUM(平均單價) FOR 採購日 IN (" & 清單列表 & ")) AS PVT"
        CmdSet_For_DGV()
    End Sub

    ''' <summary>
    ''' Chart data for part PA1 over the latest 12 purchase days. QQ supplies the days, and WW
    ''' supplies the quantity and weighted average price per day. The left join keeps days with no
    ''' purchase of the part, with NULL values, so every day from QQ appears at least once.
    ''' </summary>
    Friend Sub SQL_繪圖清單1()
        ConnOpen()
        SQL1 = "SELECT    QQ.採購日, WW.採購數量, WW.料號, WW.平均單價
                FROM     (SELECT     TOP (12) SUBSTRING(採購單號, 12, 6) AS 採購日 FROM 採購單明細表 GROUP BY SUBSTRING(採購單號, 12, 6) ORDER BY 採購日 DESC) AS QQ LEFT OUTER JOIN
                         (SELECT     SUBSTRING(採購單明細表_1.採購單號, 12, 6) AS 採購日, SUM(採購單明細表_1.數量) AS 採購數量, 
                                     物料規格表.料號, SUM(採購單明細表_1.單價 * 採購單明細表_1.數量) / SUM(採購單明細表_1.數量) AS 平均單價
                          FROM       採購單明細表 AS 採購單明細表_1 INNER JOIN 物料規格表 ON 採購單明細表_1.料號 = 物料規格表.料號 INNER JOIN 物料編碼庫轉語言 ON 物料規格表.群組碼 = 
                                     物料編碼庫轉語言.群組碼 AND 物料規格表.料號原則 = 物料編碼庫轉語言.料號原則 INNER JOIN 物料編碼庫 ON 物料規格表.群組碼 = 物料編碼庫.群組碼 AND 
                                     物料規格表.料號原則 = 物料編碼庫.料號原則
                          WHERE    (物料編碼庫轉語言.語言 LIKE '" & 系統語言 & "') AND (物料規格表.料號 LIKE '" & PA1 & "')
                          GROUP BY  SUBSTRING(採購單明細表_1.採購單號, 12, 6), 物料編碼庫轉語言.品名, 物料編碼庫.單位, 物料規格表.料號) AS WW ON QQ.採購日 = WW.採購日
                ORDER BY  QQ.採購日 DESC"
        CmdSet_For_DGV()
    End Sub

#End Region
End Module

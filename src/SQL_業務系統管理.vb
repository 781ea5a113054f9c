''' <summary>
''' Builds SQL text for quotation contracts, engineering BOM groups, BOM headers and lines, and
''' material specifications, and runs it. Nearly every routine follows one order: open a connection
''' with ConnOpen or ConnOpen_工程SQL, put the statement into the shared SQL1, then pass it to
''' CmdSet_For_DGV for grid-bound result sets or CmdSet_For_dr for reads and writes. Inputs mostly
''' come from shared fields such as PA, PA1–PA46, 系統語言, SQL6 and AAA1–AAA8 rather than from
''' parameters, so callers must set them before calling. Text values go through 引號 and are wrapped
''' in N'...' literals. The two material-list routines only assemble SQL1, and one of them also
''' SQL2.
''' </summary>
Module SQL_業務系統管理

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' literal: O'Neil becomes
    ''' O''Neil, which SQL Server reads back as O'Neil. Only quotes change, so % and _ keep their
    ''' wildcard meaning wherever the result is used with LIKE.
    ''' </summary>
    Friend Function 引號(文字 As String) As String
        Return Replace(文字, "'", "''")
    End Function

    '工程項目 
    Friend Sub SQL_BOM表控制(群組碼 As String)
        SQL_Module.ConnOpen_工程SQL()
        ' 群組碼 is appended without quoting right after the table name, so it must be empty (all
        ' rows) or a complete clause such as a WHERE condition.
        SQL1 = "SELECT 流水號, 項目 " &
                "FROM 工程項目BOM表控制 " & 群組碼 &
                " ORDER BY 項目"
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_合約清單_報價用()



        ConnOpen()

        ' An empty PA switches to a filter on the party field alone: PA46 is matched as a
        ' substring, so an empty PA46 becomes '%%' and matches every non-null 約號甲方. SQL6 is
        ' spliced in raw after the condition in both branches, so it must be empty or a clause
        ' that continues the WHERE, such as one starting with AND.
        If PA = "" Then
            SQL1 = "SELECT  合約編號, 客戶名稱, 負責人A, 工程地點, 客戶地址, 工程名稱_中 AS 專案名稱, 工程名稱_英, 我司公司, 負責人B, 我司地址, 
                            工程總價, 第一期比例, 第二期比例, 第三期比例, 第四期比例, 第五期比例, 工期, 逾期_中, 最高扣罰_中, 逾期_英, 
                            最高扣罰_英, 減價, 工程廠區, 頁數, 立約日期, 合約種類, 約號排序, 約號尾序, 約號甲方, 報價說明, 合約停止 AS 停止, 
                            簽回檔圖庫, 報價簽回 AS 簽回, 報價放行 AS 審核通過, 幣別, 折讓比例, 稅前歸零, 稅後歸零, 歸零位數
                FROM        合約控制表
                WHERE       約號甲方 LIKE N'%" & 引號(PA46) & "%' " & SQL6 & "
                ORDER BY    約號排序  DESC, 約號尾序, 約號甲方, 合約期數"

        Else
            ' PA is searched as a substring in seven columns. The OR group is parenthesised so
            ' that an AND in SQL6 narrows the whole search, not only the last column. Rows are
            ' ordered by 約號排序 descending, then ascending by the tail, the party and 合約期數.
            SQL1 = "SELECT  合約編號, 客戶名稱, 負責人A, 工程地點, 客戶地址, 工程名稱_中 AS 專案名稱, 工程名稱_英, 我司公司, 負責人B, 我司地址, 
                            工程總價, 第一期比例, 第二期比例, 第三期比例, 第四期比例, 第五期比例, 工期, 逾期_中, 最高扣罰_中, 逾期_英, 
                            最高扣罰_英, 減價, 工程廠區, 頁數, 立約日期, 合約種類, 約號排序, 約號尾序, 約號甲方, 報價說明, 合約停止 AS 停止, 
                            簽回檔圖庫, 報價簽回 AS 簽回, 報價放行 AS 審核通過, 幣別, 折讓比例, 稅前歸零, 稅後歸零, 歸零位數
                FROM        合約控制表
                WHERE       (合約編號 LIKE N'%" & 引號(PA) & "%' OR 客戶名稱 LIKE N'%" & 引號(PA) & "%' OR 負責人A LIKE N'%" & 引號(PA) & "%' OR 
                            工程地點 LIKE N'%" & 引號(PA) & "%' OR 客戶地址 LIKE N'%" & 引號(PA) & "%' OR 工程名稱_中 LIKE N'%" & 引號(PA) & "%' OR 
                            工程名稱_英 LIKE N'%" & 引號(PA) & "%') " & SQL6 & "
                ORDER BY    約號排序  DESC, 約號尾序, 約號甲方, 合約期數"


        End If

        CmdSet_For_DGV()

    End Sub


    Friend Sub SQL_合約報價明細表()

        ConnOpen()
        ' Returns the quote lines of contract PA. LIKE with no wildcards acts as equality unless
        ' PA itself contains % or _. The subquery QQQ joins the material, spec and header tables
        ' for the current 系統語言 only. The RIGHT OUTER JOIN keeps every quote line, even one whose
        ' 料號 has no material match, and its QQQ columns are then NULL. Some source columns appear
        ' under several aliases; for example 材料成本單價 is also returned as 材料成本後價, 材料報價後價 and 利潤, so
        ' those columns start with equal values. HX空白圖片.圖片 is returned three times, as Add, Save
        ' and Dele.
        SQL1 = "SELECT    合約報價明細表.排序, 合約報價明細表.項目 AS ITEM, 合約報價明細表.內容 AS DESCRIPTION, 
                          合約報價明細表.單位 AS UNIT, 合約報價明細表.報價數量 AS QTY, 合約報價明細表.單價, 
                          合約報價明細表.總價, 合約報價明細表.備註 AS REMARKS, 合約報價明細表.實際數量, 
                          合約報價明細表.工資成本單價, 合約報價明細表.工資成本單價 AS 工資成本後價, 合約報價明細表.工資報價單價, 
                          合約報價明細表.工資成本單價 AS 工資報價後價, 合約報價明細表.材料成本單價, 
                          合約報價明細表.材料成本單價 AS 材料成本後價, 合約報價明細表.材料報價單價, 
                          合約報價明細表.材料成本單價 AS 材料報價後價, 合約報價明細表.材料成本單價 AS 利潤, 合約報價明細表.流水號, 
                          QQQ.A1, QQQ.A2, QQQ.A3, QQQ.A4, QQQ.A5, QQQ.A6, QQQ.A7, QQQ.A8, QQQ.規格庫抬頭指定, QQQ.規格庫編號, 
                          QQQ.品名, 合約報價明細表.料號, QQQ.料號原則, 合約報價明細表.材料係數, 合約報價明細表.不計算 AS 不計, 
                          QQQ.S1, QQQ.S2, QQQ.S3, QQQ.S4, QQQ.S5, QQQ.S6, QQQ.S7, QQQ.S8, 合約報價明細表.預設, 合約報價明細表.D1, 
                          合約報價明細表.D2, 合約報價明細表.D3, 合約報價明細表.D4, 合約報價明細表.D5, 合約報價明細表.D6, 
                          合約報價明細表.D7, 合約報價明細表.D8, QQQ.AA1, QQQ.AA2, QQQ.AA3, QQQ.AA4, QQQ.AA5, QQQ.AA6, QQQ.AA7, 
                          QQQ.AA8, 合約報價明細表.不計算, HX空白圖片.圖片 AS [Add], HX空白圖片.圖片 AS [Save], 
                          HX空白圖片.圖片 AS [Dele], 合約報價明細表.不計算 AS 存檔, 合約報價明細表.地點_中, 合約報價明細表.地點_印, 
                          合約報價明細表.主項_中, 合約報價明細表.主項_印, 合約報價明細表.主名_中, 合約報價明細表.主名_印, 合約報價明細表.項名_中, 
                          合約報價明細表.項名_印, 合約報價明細表.描述_中,合約報價明細表. 描述_印, 合約報價明細表.其他_中, 合約報價明細表.其他_印, 
                          合約報價明細表.層級, 合約報價明細表.工資係數, 合約報價明細表.工資單價
                FROM     (SELECT    物料規格表.A1, 物料規格表.A2, 物料規格表.A3, 物料規格表.A4, 物料規格表.A5, 物料規格表.A6, 
                                    物料規格表.A7, 物料規格表.A8, 物料資訊控制表.規格庫編號, 物料資訊控制表.規格庫抬頭指定, 
                                    物料編碼庫轉語言.品名, 物料規格表.料號, 物料資訊控制表.料號原則, 物料規格表.S1, 物料規格表.S2, 
                                    物料規格表.S3, 物料規格表.S4, 物料規格表.S5, 物料規格表.S6, 物料規格表.S7, 物料規格表.S8, 
                                    規格庫抬頭.A1 AS AA1, 規格庫抬頭.A2 AS AA2, 規格庫抬頭.A3 AS AA3, 規格庫抬頭.A4 AS AA4, 
                                    規格庫抬頭.A5 AS AA5, 規格庫抬頭.A6 AS AA6, 規格庫抬頭.A7 AS AA7, 規格庫抬頭.A8 AS AA8
                           FROM     物料規格表 INNER JOIN
                                    物料資訊控制表 ON 物料規格表.群組碼 = 物料資訊控制表.群組碼 AND 
                                    物料規格表.料號原則 = 物料資訊控制表.料號原則 INNER JOIN
                                    物料編碼庫轉語言 ON 物料規格表.群組碼 = 物料編碼庫轉語言.群組碼 AND 
                                    物料規格表.料號原則 = 物料編碼庫轉語言.料號原則 INNER JOIN
                                    規格庫抬頭 ON 物料資訊控制表.規格庫抬頭指定 = 規格庫抬頭.規格庫抬頭指定 AND 
                                    物料編碼庫轉語言.語言 = 規格庫抬頭.語言
                           WHERE   (物料編碼庫轉語言.語言 LIKE N'" & 引號(系統語言) & "')) AS QQQ LEFT OUTER JOIN
                           HX空白圖片 ON QQQ.A1 = HX空白圖片.選擇 RIGHT OUTER JOIN
                           合約報價明細表 ON QQQ.料號 = 合約報價明細表.料號
                WHERE     (合約報價明細表.合約號碼 LIKE N'" & 引號(PA) & "')
                ORDER BY   合約報價明細表.排序"
        CmdSet_For_DGV()

    End Sub

    Friend Sub SQL_工程項目BOM_群組碼()
        ConnOpen_工程SQL()
        ' Lists all BOM groups by Chinese name through the reader path; the grid variant below
        ' returns the same columns.
        SQL1 = "SELECT 群組碼,中文名稱,印尼文名稱 FROM 工程項目BOM表群組碼 " &
                " ORDER BY 中文名稱"
        CmdSet_For_dr()
    End Sub


    Friend Sub SQL_工程項目BOM表_群組設定_清單()
        ConnOpen_工程SQL()
        ' 印尼文名稱 is aliased [Group Id.], so grid code must look up that column name, not 印尼文名稱.
        SQL1 = "SELECT 群組碼,中文名稱 ,印尼文名稱 AS  [Group Id.] FROM 工程項目BOM表群組碼 " &
                " ORDER BY 中文名稱"
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_工程項目BOM表_群組設定_讀取最後一筆資料()
        ConnOpen_工程SQL()
        ' The descending order puts the largest 群組碼 in the first row. The comparison is textual,
        ' so '9' sorts above '10' unless codes have a fixed width.
        SQL1 = "SELECT 群組碼 FROM  工程項目BOM表群組碼 ORDER BY 群組碼 DESC"
        CmdSet_For_dr()
    End Sub


    Friend Sub SQL_工程項目BOM表_群組設定_新增(群組碼 As String, 中文名稱 As String, 印尼文名稱 As String)
        ConnOpen_工程SQL()
        ' 英文名稱 is always written as an empty N'' string. The insert goes through the reader path
        ' even though it returns no rows.
        SQL1 = "INSERT INTO 工程項目BOM表群組碼 (群組碼 , 中文名稱, 英文名稱, 印尼文名稱) " &
                "VALUES (N'" & 引號(群組碼) & "',N'" & 引號(中文名稱) & "',N'',N'" & 引號(印尼文名稱) & "')"
        CmdSet_For_dr()
    End Sub


    Friend Sub SQL_工程項目BOM表_群組設定_刪除(群組碼 As String)
        ConnOpen_工程SQL()
        ' Matching with LIKE and no added wildcards deletes only the exact code, unless the code
        ' itself contains % or _.
        SQL1 = "DELETE FROM 工程項目BOM表群組碼  " &
                "WHERE 群組碼 LIKE N'" & 引號(群組碼) & "'"

        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_工程項目BOM表_群組設定_存檔(群組碼 As String, 中文名稱 As String, 印尼文名稱 As String)
        ConnOpen_工程SQL()
        ' Changes only the two names. 群組碼 is the match key and cannot be changed here.
        SQL1 = "UPDATE  工程項目BOM表群組碼 SET 中文名稱=N'" & 引號(中文名稱) & "',印尼文名稱=N'" & 引號(印尼文名稱) & "' " &
                " WHERE 群組碼 LIKE N'" & 引號(群組碼) & "'"

        CmdSet_For_dr()
    End Sub



    Friend Sub SQL_BOM表明細()
        ConnOpen_工程SQL()
        ' Lists the lines of BOM header PA. The material subquery reads tables from another
        ' database through three-part names and is filtered to 系統語言. The LEFT OUTER JOIN keeps
        ' lines whose 料號 has no material, with NULL spec columns. The WHERE literal has no N
        ' prefix, unlike most others here. Ordering by 項1–項6 follows the line hierarchy, not 排序.
        SQL1 = "SELECT    工程項目BOM表明細.排序, 工程項目BOM表明細.項1, 工程項目BOM表明細.項2, 工程項目BOM表明細.項3, 工程項目BOM表明細.項4, 工程項目BOM表明細.項5, 工程項目BOM表明細.項6, 
                          工程項目BOM表明細.料號, 工程項目BOM表明細.項目, 工程項目BOM表明細.數量, 工程項目BOM表明細.單位,  
                          工程項目BOM表明細.明細流水, QQQ.A1, QQQ.A2, QQQ.A3, QQQ.A4, QQQ.A5, QQQ.A6, QQQ.A7, QQQ.A8, QQQ.規格庫編號, QQQ.規格庫抬頭指定, QQQ.品名, QQQ.料號原則, QQQ.S1, QQQ.S2, 
                          QQQ.S3, QQQ.S4, QQQ.S5, QQQ.S6, QQQ.S7, QQQ.S8, QQQ.AA1, QQQ.AA2, QQQ.AA3, QQQ.AA4, QQQ.AA5, QQQ.AA6, QQQ.AA7, QQQ.AA8, QQQ.單位 AS 物料單位
                FROM      工程項目BOM表明細 LEFT OUTER JOIN
                         (SELECT  [FENRADEX-ERP-SYS].dbo.物料規格表.A1, [FENRADEX-ERP-SYS].dbo.物料規格表.A2, [FENRADEX-ERP-SYS].dbo.物料規格表.A3, [FENRADEX-ERP-SYS].dbo.物料規格表.A4, 
                                  [FENRADEX-ERP-SYS].dbo.物料規格表.A5, [FENRADEX-ERP-SYS].dbo.物料規格表.A6, [FENRADEX-ERP-SYS].dbo.物料規格表.A7, [FENRADEX-ERP-SYS].dbo.物料規格表.A8, 
                                  [FENRADEX-ERP-SYS].dbo.物料資訊控制表.規格庫編號, [FENRADEX-ERP-SYS].dbo.物料資訊控制表.規格庫抬頭指定, 
                                  [FENRADEX-ERP-SYS].dbo.物料編碼庫轉語言.品名, [FENRADEX-ERP-SYS].dbo.物料規格表.料號, [FENRADEX-ERP-SYS].dbo.物料資訊控制表.料號原則, [FENRADEX-ERP-SYS].dbo.物料規格表.S1, 
                                  [FENRADEX-ERP-SYS].dbo.物料規格表.S2, [FENRADEX-ERP-SYS].dbo.物料規格表.S3, [FENRADEX-ERP-SYS].dbo.物料規格表.S4, [FENRADEX-ERP-SYS].dbo.物料規格表.S5, 
                                  [FENRADEX-ERP-SYS].dbo.物料規格表.S6, [FENRADEX-ERP-SYS].dbo.物料規格表.S7, [FENRADEX-ERP-SYS].dbo.物料規格表.S8, [FENRADEX-ERP-SYS].dbo.規格庫抬頭.A1 AS AA1, 
                                  [FENRADEX-ERP-SYS].dbo.規格庫抬頭.A2 AS AA2, [FENRADEX-ERP-SYS].dbo.規格庫抬頭.A3 AS AA3, [FENRADEX-ERP-SYS].dbo.規格庫抬頭.A4 AS AA4, [FENRADEX-ERP-SYS].dbo.規格庫抬頭.A5 AS AA5, 
                                  [FENRADEX-ERP-SYS].dbo.規格庫抬頭.A6 AS AA6, [FENRADEX-ERP-SYS].dbo.規格庫抬頭.A7 AS AA7, [FENRADEX-ERP-SYS].dbo.規格庫抬頭.A8 AS AA8, [FENRADEX-ERP-SYS].dbo.物料編碼庫.單位
                          FROM    [FENRADEX-ERP-SYS].dbo.物料規格表 INNER JOIN [FENRADEX-ERP-SYS].dbo.物料資訊控制表 ON [FENRADEX-ERP-SYS].dbo.物料規格表.群組碼 = [FENRADEX-ERP-SYS].dbo.物料資訊控制表.群組碼 AND 
                                  [FENRADEX-ERP-SYS].dbo.物料規格表.料號原則 = [FENRADEX-ERP-SYS].dbo.物料資訊控制表.料號原則 INNER JOIN [FENRADEX-ERP-SYS].dbo.物料編碼庫轉語言 ON 
                                  [FENRADEX-ERP-SYS].dbo.物料規格表.群組碼 = [FENRADEX-ERP-SYS].dbo.物料編碼庫轉語言.群組碼 AND 
                                  [FENRADEX-ERP-SYS].dbo.物料規格表.料號原則 = [FENRADEX-ERP-SYS].dbo.物料編碼庫轉語言.料號原則 INNER JOIN
                                  [FENRADEX-ERP-SYS].dbo.規格庫抬頭 ON [FENRADEX-ERP-SYS].dbo.物料資訊控制表.規格庫抬頭指定 = [FENRADEX-ERP-SYS].dbo.規格庫抬頭.規格庫抬頭指定 AND
                                  [FENRADEX-ERP-SYS].dbo.物料編碼庫轉語言.語言 = [FENRADEX-ERP-SYS].dbo.規格庫抬頭.語言 INNER JOIN [FENRADEX-ERP-SYS].dbo.物料編碼庫 ON 
                                  [FENRADEX-ERP-SYS].dbo.物料規格表.群組碼 = [FENRADEX-ERP-SYS].dbo.物料編碼庫.群組碼 AND [FENRADEX-ERP-SYS].dbo.物料規格表.料號原則 = [FENRADEX-ERP-SYS].dbo.物料編碼庫.料號原則
                          WHERE   ([FENRADEX-ERP-SYS].dbo.物料編碼庫轉語言.語言 LIKE N'" & 引號(系統語言) & "')) AS QQQ ON 工程項目BOM表明細.料號 = QQQ.料號
                WHERE     工程項目BOM表明細.流水號 LIKE '" & 引號(PA) & "'
                ORDER BY  工程項目BOM表明細.項1, 工程項目BOM表明細.項2, 工程項目BOM表明細.項3, 工程項目BOM表明細.項4, 工程項目BOM表明細.項5, 工程項目BOM表明細.項6"
        CmdSet_For_DGV()

    End Sub


    Friend Sub SQL合約條件讀取()
        ConnOpen()
        ' GROUP BY yields each party once. NOT LIKE 'GCM' has no wildcards, so it excludes only
        ' the exact value GCM.
        SQL1 = "SELECT 約號甲方 FROM 合約控制表 WHERE 約號甲方 NOT LIKE 'GCM' GROUP BY 約號甲方 ORDER BY 約號甲方"
        CmdSet_For_dr()
    End Sub

    '建築物料請購單申請
    Friend Sub SQL_建築物料請購單申請_物料規格讀取()
        ConnOpen()

        ' Reads the description and spec-library settings for one 料號原則 given in PA.
        SQL1 = "SELECT  物料編碼庫.原則說明 AS 品名, 物料資訊控制表.群組碼, 物料資訊控制表.料號原則, 物料資訊控制表.規格庫編號, 物料資訊控制表.規格庫抬頭指定
                FROM    物料資訊控制表 INNER JOIN 物料編碼庫 ON 物料資訊控制表.群組碼 = 物料編碼庫.群組碼 AND 物料資訊控制表.料號原則 = 物料編碼庫.料號原則
                WHERE  (物料資訊控制表.料號原則 LIKE N'" & 引號(PA) & "')"

        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_物料規格_SQLB03()
        ConnOpen()
        ' In the SQLB family, the number n means spec columns A1 to An are renamed with the
        ' headers AAA1 to AAAn, and the remaining A columns keep their raw names. Here n is 3, so
        ' A4–A8 stay unrenamed. 料號 is returned twice, as No and Nomor_Bagian, and 最低庫存量 fills the
        ' request-quantity column. Rows are limited to rule PA and group PA4.
        SQL1 = "SELECT 物料規格表.群組碼, 物料規格表.料號原則, 物料規格表.料號 AS No, 物料規格表.圖檔編號, 物料規格表.A1 AS [" & AAA1 & "], 物料規格表.A2 AS [" & AAA2 & "], 
                               物料規格表.A3 AS [" & AAA3 & "], 物料規格表.A4, 物料規格表.A5, 物料規格表.A6, 物料規格表.A7, 物料規格表.A8, HX選擇按鈕.選擇 AS Pilih, 
                               物料編碼庫.原則說明, 物料規格表.最低庫存量 AS [申請數 Terapkan], 物料規格表.料號 AS Nomor_Bagian
                FROM 物料規格表 LEFT OUTER JOIN 物料編碼庫 ON 物料規格表.群組碼 = 物料編碼庫.群組碼 AND 物料規格表.料號原則 = 物料編碼庫.料號原則 LEFT OUTER JOIN
                             HX選擇按鈕 ON 物料規格表.群組碼 = HX選擇按鈕.對應
                WHERE (物料規格表.料號原則 LIKE N'" & 引號(PA) & "') AND (物料規格表.群組碼 LIKE N'" & 引號(PA4) & "')
                ORDER BY 物料規格表.排序, 物料規格表.料號"
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_物料規格_SQLB04()
        ConnOpen()
        ' Same query with n = 4: A1–A4 take the AAA1–AAA4 headers.
        SQL1 = "SELECT 物料規格表.群組碼, 物料規格表.料號原則, 物料規格表.料號 AS No, 物料規格表.圖檔編號, 物料規格表.A1 AS [" & AAA1 & "], 物料規格表.A2 AS [" & AAA2 & "], 
                               物料規格表.A3 AS [" & AAA3 & "], 物料規格表.A4 AS [" & AAA4 & "], 物料規格表.A5, 物料規格表.A6, 物料規格表.A7, 物料規格表.A8, HX選擇按鈕.選擇 AS Pilih, 
                               物料編碼庫.原則說明, 物料規格表.最低庫存量 AS [申請數 Terapkan], 物料規格表.料號 AS Nomor_Bagian
                FROM 物料規格表 LEFT OUTER JOIN 物料編碼庫 ON 物料規格表.群組碼 = 物料編碼庫.群組碼 AND 物料規格表.料號原則 = 物料編碼庫.料號原則 LEFT OUTER JOIN
                             HX選擇按鈕 ON 物料規格表.群組碼 = HX選擇按鈕.對應
                WHERE (物料規格表.料號原則 LIKE N'" & 引號(PA) & "') AND (物料規格表.群組碼 LIKE N'" & 引號(PA4) & "')
                ORDER BY 物料規格表.排序, 物料規格表.料號"
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_物料規格_SQLB05()
        ConnOpen()
        ' Same query with n = 5: A1–A5 take headers.
        SQL1 = "SELECT 物料規格表.群組碼, 物料規格表.料號原則, 物料規格表.料號 AS No, 物料規格表.圖檔編號, 物料規格表.A1 AS [" & AAA1 & "], 物料規格表.A2 AS [" & AAA2 & "], 
                               物料規格表.A3 AS [" & AAA3 & "], 物料規格表.A4 AS [" & AAA4 & "], 物料規格表.A5 AS [" & AAA5 & "], 物料規格表.A6, 物料規格表.A7, 物料規格表.A8, 
                               HX選擇按鈕.選擇 AS Pilih, 物料編碼庫.原則說明, 物料規格表.最低庫存量 AS [申請數 Terapkan], 物料規格表.料號 AS Nomor_Bagian
                        FROM 物料規格表 LEFT OUTER JOIN 物料編碼庫 ON 物料規格表.群組碼 = 物料編碼庫.群組碼 AND 物料規格表.料號原則 = 物料編碼庫.料號原則 LEFT OUTER JOIN
                             HX選擇按鈕 ON 物料規格表.群組碼 = HX選擇按鈕.對應
                        WHERE (物料規格表.料號原則 LIKE N'" & 引號(PA) & "') AND (物料規格表.群組碼 LIKE N'" & 引號(PA4) & "') 
                ORDER BY 物料規格表.排序, 物料規格表.料號"
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_物料規格_SQLB06()
        ConnOpen()
        ' Same query with n = 6: A1–A6 take headers.
        SQL1 = "SELECT 物料規格表.群組碼, 物料規格表.料號原則, 物料規格表.料號 AS No, 物料規格表.圖檔編號, 物料規格表.A1 AS [" & AAA1 & "], 物料規格表.A2 AS [" & AAA2 & "], 
                               物料規格表.A3 AS [" & AAA3 & "], 物料規格表.A4 AS [" & AAA4 & "], 物料規格表.A5 AS [" & AAA5 & "], 物料規格表.A6 AS [" & AAA6 & "], 物料規格表.A7, 物料規格表.A8, 
                               HX選擇按鈕.選擇 AS Pilih, 物料編碼庫.原則說明, 物料規格表.最低庫存量 AS [申請數 Terapkan], 物料規格表.料號 AS Nomor_Bagian
                        FROM 物料規格表 LEFT OUTER JOIN 物料編碼庫 ON 物料規格表.群組碼 = 物料編碼庫.群組碼 AND 物料規格表.料號原則 = 物料編碼庫.料號原則 LEFT OUTER JOIN
                             HX選擇按鈕 ON 物料規格表.群組碼 = HX選擇按鈕.對應
                        WHERE (物料規格表.料號原則 LIKE N'" & 引號(PA) & "') AND (物料規格表.群組碼 LIKE N'" & 引號(PA4) & "') 
                ORDER BY 物料規格表.排序, 物料規格表.料號"
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_物料規格_SQLB07()
        ConnOpen()
        ' Same query with n = 7: A1–A7 take headers.
        SQL1 = "SELECT 物料規格表.群組碼, 物料規格表.料號原則, 物料規格表.料號 AS No, 物料規格表.圖檔編號, 物料規格表.A1 AS [" & AAA1 & "], 物料規格表.A2 AS [" & AAA2 & "], 
                               物料規格表.A3 AS [" & AAA3 & "], 物料規格表.A4 AS [" & AAA4 & "], 物料規格表.A5 AS [" & AAA5 & "], 物料規格表.A6 AS [" & AAA6 & "], 物料規格表.A7 AS [" & AAA7 & "], 
                               物料規格表.A8, HX選擇按鈕.選擇 AS Pilih, 物料編碼庫.原則說明, 物料規格表.最低庫存量 AS [申請數 Terapkan], 物料規格表.料號 AS Nomor_Bagian
                        FROM 物料規格表 LEFT OUTER JOIN 物料編碼庫 ON 物料規格表.群組碼 = 物料編碼庫.群組碼 AND 物料規格表.料號原則 = 物料編碼庫.料號原則 LEFT OUTER JOIN
                             HX選擇按鈕 ON 物料規格表.群組碼 = HX選擇按鈕.對應
                        WHERE (物料規格表.料號原則 LIKE N'" & 引號(PA) & "') AND (物料規格表.群組碼 LIKE N'" & 引號(PA4) & "') 
                ORDER BY 物料規格表.排序, 物料規格表.料號"
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_物料規格_SQLB08()
        ConnOpen()
        ' Same query with n = 8: every spec column takes a header from AAA1–AAA8.
        SQL1 = "SELECT 物料規格表.群組碼, 物料規格表.料號原則, 物料規格表.料號 AS No, 物料規格表.圖檔編號, 物料規格表.A1 AS [" & AAA1 & "], 物料規格表.A2 AS [" & AAA2 & "], 
                               物料規格表.A3 AS [" & AAA3 & "], 物料規格表.A4 AS [" & AAA4 & "], 物料規格表.A5 AS [" & AAA5 & "], 物料規格表.A6 AS [" & AAA6 & "], 物料規格表.A7 AS [" & AAA7 & "], 
                               物料規格表.A8 AS [" & AAA8 & "], HX選擇按鈕.選擇 AS Pilih, 物料編碼庫.原則說明, 物料規格表.最低庫存量 AS [申請數 Terapkan], 物料規格表.料號 AS Nomor_Bagian
                        FROM 物料規格表 LEFT OUTER JOIN 物料編碼庫 ON 物料規格表.群組碼 = 物料編碼庫.群組碼 AND 物料規格表.料號原則 = 物料編碼庫.料號原則 LEFT OUTER JOIN
                             HX選擇按鈕 ON 物料規格表.群組碼 = HX選擇按鈕.對應
                        WHERE (物料規格表.料號原則 LIKE N'" & 引號(PA) & "') AND (物料規格表.群組碼 LIKE N'" & 引號(PA4) & "') 
                ORDER BY 物料規格表.排序, 物料規格表.料號"
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_物料圖庫_圖檔讀取一()
        ConnOpen()
        ' Reads the picture stored for the 料號原則 given in PA2.
        SQL1 = "SELECT 圖檔 FROM 物料圖庫 WHERE 料號原則 LIKE N'" & 引號(PA2) & "'"
        CmdSet_For_dr()
    End Sub


    Friend Sub SQL_合約試算分表_物料清單一()

        ' Outside low-speed mode the image column is added to the select list. In low-speed mode
        ' 低網 is empty, so no image bytes are fetched.
        If 低網速模式 = False Then
            低網 = ", 物料圖庫.圖檔"

        Else
            低網 = ""

        End If

        ' Group codes are matched as a prefix: PA1 = "A1" matches A1, A10, A1X and so on. The
        ' INNER JOIN to 物料圖庫 drops materials that have no image row. This routine assigns SQL1
        ' without opening a connection or running it.
        SQL1 = "SELECT 物料編碼庫.群組碼 AS No, 物料編碼庫.料號原則, 物料編碼庫轉語言.品名, 物料編碼庫.群組碼, 物料編碼庫.單位 " & 低網 & "
                FROM   物料編碼庫 INNER JOIN 物料圖庫 ON 物料編碼庫.群組碼 = 物料圖庫.群組碼 AND 物料編碼庫.料號原則 = 物料圖庫.料號原則 INNER JOIN
                           物料編碼庫轉語言 ON 物料編碼庫.料號原則 = 物料編碼庫轉語言.料號原則 AND 物料編碼庫.群組碼 = 物料編碼庫轉語言.群組碼
                WHERE  (物料編碼庫.群組碼 LIKE N'" & 引號(PA1) & "%') AND (物料編碼庫轉語言.語言 LIKE N'" & 引號(系統語言) & "')
                ORDER BY   品名, 料號原則"

    End Sub

    '建築物料請購單申請
    Friend Sub SQL_建築物料請購單申請_物料清單三()

        If 低網速模式 = False Then
            低網 = ", 物料圖庫.圖檔"

        Else
            低網 = ""

        End If

        ' Without 精準, PA1 is searched as a substring in the description and A1–A8, and as a prefix
        ' of 料號原則. With 精準, only the prefix test applies. For example, PA1 = "AB" finds a spec
        ' whose A3 is "xABy" only when 精準 is False.
        If 精準 = False Then
            SQL2 = "WHERE    (物料編碼庫.原則說明 LIKE N'%" & 引號(PA1) & "%') OR (物料規格表.A1 LIKE N'%" & 引號(PA1) & "%') OR (物料規格表.A2 LIKE N'%" & 引號(PA1) & "%') OR
                             (物料規格表.A3 LIKE N'%" & 引號(PA1) & "%') OR (物料規格表.A4 LIKE N'%" & 引號(PA1) & "%') OR (物料規格表.A5 LIKE N'%" & 引號(PA1) & "%') OR
                             (物料規格表.A6 LIKE N'%" & 引號(PA1) & "%') OR (物料規格表.A7 LIKE N'%" & 引號(PA1) & "%') OR (物料規格表.A8 LIKE N'%" & 引號(PA1) & "%') OR 
                             (物料編碼庫.料號原則 LIKE N'" & 引號(PA1) & "%')"
        Else
            SQL2 = "WHERE    (物料編碼庫.料號原則 LIKE N'" & 引號(PA1) & "%')"
        End If

        ' SQL2 supplies the WHERE clause inside the subquery. The LEFT JOIN to 物料規格表 yields one
        ' row per spec, and the GROUP BY collapses those rows back to one per material rule. The
        ' outer RIGHT OUTER JOIN keeps materials with no image. Like the routine above, this one
        ' only assigns SQL1 and SQL2.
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

    End Sub

    Friend Sub SQL_BOM表控制_項目查詢()
        ConnOpen_工程SQL()
        ' Looks up BOM headers whose 項目 exactly equals PA1, for example to check for an existing
        ' name.
        SQL1 = "SELECT 流水號, 項目 " &
                    "FROM 工程項目BOM表控制 " &
                    "WHERE 項目 LIKE N'" & 引號(PA1) & "'"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_BOM表控制流水號查詢()
        ConnOpen_工程SQL()
        ' The descending order puts the largest 流水號, compared as text, in the first row.
        SQL1 = "SELECT 流水號 " &
                    "FROM 工程項目BOM表控制 " &
                    "ORDER BY 流水號 DESC"
        CmdSet_For_dr()
    End Sub


    Friend Sub SQL_BOM表控制_新增()

        ConnOpen_工程SQL()
        ' Field mapping: PA goes to 流水號, PA1 to 項目 and PA40 to 群組碼.
        SQL1 = "INSERT INTO 工程項目BOM表控制 (流水號, 項目,群組碼) VALUES (N'" & 引號(PA) & "', N'" & 引號(PA1) & "', N'" & 引號(PA40) & "')"
        CmdSet_For_dr()
    End Sub


    Friend Sub SQL_BOM表控制_存檔()

        ConnOpen_工程SQL()
        ' Uses the same mapping as the insert. 流水號 in PA is the key and is not changed.
        SQL1 = "UPDATE 工程項目BOM表控制 SET 項目 = N'" & 引號(PA1) & "', 群組碼 = N'" & 引號(PA40) & "' " &
        " WHERE 流水號 LIKE N'" & 引號(PA) & "'"
        CmdSet_For_dr()
    End Sub


    Friend Sub SQL_BOM表控制_刪除()

        ConnOpen_工程SQL()
        ' Removes only the header row; its lines in 工程項目BOM表明細 are removed separately by
        ' SQL_BOM表明細_刪除_全部.
        SQL1 = "DELETE 工程項目BOM表控制 " &
                "WHERE 流水號 LIKE N'" & 引號(PA) & "'"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_BOM表明細流水號查詢1()
        ConnOpen_工程SQL()
        ' Takes the largest 明細流水 across every BOM, not only one header.
        SQL1 = "SELECT 明細流水 " &
                    "FROM 工程項目BOM表明細 " &
                    "ORDER BY 明細流水 DESC"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_BOM表明細流水號查詢()
        ConnOpen_工程SQL()
        ' Takes the largest 排序 within the single BOM header PA.
        SQL1 = "SELECT 排序 " &
                    "FROM 工程項目BOM表明細 " &
                    "WHERE 流水號 LIKE N'" & 引號(PA) & "' " &
                    "ORDER BY 排序 DESC"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_BOM表明細_新增()

        ConnOpen_工程SQL()
        ' Field mapping: PA goes to 流水號, PA6 to 排序, PA2 to 項目, PA3 to 料號, PA4 to 數量 as text, PA5
        ' to 單位, PA7 to 明細流水, and PA8–PA13 to 項1–項6. Note that 排序 comes from PA6 here but from PA1
        ' in SQL_BOM表明細_存檔.
        SQL1 = "INSERT INTO 工程項目BOM表明細 (流水號, 排序, 項目, 料號, 數量, 單位, 明細流水, 項1, 項2, 項3, 項4, 項5, 項6) " &
                "VALUES (N'" & 引號(PA) & "', N'" & 引號(PA6) & "', N'" & 引號(PA2) & "', N'" & 引號(PA3) & "', N'" & 引號(PA4) & "', N'" & 引號(PA5) & "', N'" & 引號(PA7) & "', 
                        N'" & 引號(PA8) & "', N'" & 引號(PA9) & "', N'" & 引號(PA10) & "', N'" & 引號(PA11) & "', N'" & 引號(PA12) & "', N'" & 引號(PA13) & "')"
        CmdSet_For_dr()
    End Sub


    Friend Sub SQL_BOM表明細_刪除_全部()
        ConnOpen_工程SQL()
        ' Deletes every line belonging to header PA.
        SQL1 = "DELETE 工程項目BOM表明細 " &
                    "WHERE 流水號 LIKE '" & 引號(PA) & "'"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_BOM表明細_刪除()
        ConnOpen_工程SQL()
        ' Deletes the single line whose 明細流水 is PA7.
        SQL1 = "DELETE 工程項目BOM表明細 " &
                    "WHERE 明細流水 LIKE '" & 引號(PA7) & "'"
        CmdSet_For_dr()
    End Sub


    Friend Sub SQL_工程項目BOM_群組碼_查詢()
        ConnOpen_工程SQL()
        ' Finds the group code for the Chinese name PA40 with an exact LIKE match. If names
        ' repeat, more than one row can return, ordered by code.
        SQL1 = "SELECT 群組碼 " &
                    "FROM 工程項目BOM表群組碼 " &
                    "WHERE 中文名稱 LIKE '" & 引號(PA40) & "' " &
                    " ORDER BY 群組碼"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_BOM表明細_存檔()

        ConnOpen_工程SQL()

        ' Rewrites every editable field of the line identified by PA7. 排序 is taken from PA1, and
        ' 流水號 and 明細流水 stay unchanged.
        SQL1 = "UPDATE 工程項目BOM表明細 SET 排序 = N'" & 引號(PA1) & "', 項目 = N'" & 引號(PA2) & "', 料號 = N'" & 引號(PA3) & "', 數量 = N'" & 引號(PA4) & "', 單位 = N'" & 引號(PA5) & "' , 
                                             項1 = N'" & 引號(PA8) & "', 項2 = N'" & 引號(PA9) & "', 項3 = N'" & 引號(PA10) & "', 項4 = N'" & 引號(PA11) & "', 項5 = N'" & 引號(PA12) & "', 項6 = N'" & 引號(PA13) & "'
                WHERE 明細流水 LIKE N'" & 引號(PA7) & "'"

        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_BOM表明細_存檔_料號()

        ConnOpen_工程SQL()

        ' Changes only the 料號 of line PA7 and leaves its name, quantity and unit untouched.
        SQL1 = "UPDATE 工程項目BOM表明細 SET 料號 = N'" & 引號(PA3) & "' WHERE 明細流水 LIKE N'" & 引號(PA7) & "'"

        CmdSet_For_dr()
    End Sub

End Module

Module SQL_倉儲系統管理
    ''' <summary>
    ''' Makes text match itself literally inside a LIKE pattern: after 引號, each of [, % and _ is
    ''' wrapped in brackets. "[" has to be replaced first, because otherwise the brackets added for
    ''' % and _ would be escaped again. Example: "A_1%" becomes "A[_]1[%]", and "x[y" becomes
    ''' "x[[]y".
    ''' </summary>
    Private Function SQL字面(ByVal 文字 As String) As String
        Return 引號(文字).Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]")
    End Function
#Region "新物料群組"
    Friend Sub SQL_新物料群組()
        ConnOpen()
        ' The LEFT JOIN keeps groups that no code row points to, and COUNT of 物料編碼庫.新群組碼 ignores
        ' the NULLs such rows produce, so an unused group shows 資料數 = 0 rather than disappearing.
        SQL1 = "SELECT     物料新群組.編號, 物料新群組.語言, 物料新群組.第一層, 物料新群組.第二層, 物料新群組.第三層, 物料新群組.第四層, 
                           物料新群組.第五層, COUNT(物料編碼庫.新群組碼) AS 資料數
                FROM       物料新群組 LEFT OUTER JOIN
                           物料編碼庫 ON 物料新群組.編號 = 物料編碼庫.新群組碼
                WHERE     (物料新群組.語言 LIKE N'" & 系統語言 & "')
                GROUP BY   物料新群組.編號, 物料新群組.語言, 物料新群組.第一層, 物料新群組.第二層, 物料新群組.第三層, 物料新群組.第四層, 
                           物料新群組.第五層
                ORDER BY   物料新群組.第一層, 物料新群組.第二層, 物料新群組.第三層, 物料新群組.第四層, 物料新群組.第五層"
        CmdSet_For_DGV()
    End Sub
#End Region

#Region "物料資料庫"

    Friend Sub SQL_物料資料庫_物料資訊控制表_新群組()
        ConnOpen()
        ' SQL3 is spliced into the select list, so setting 低網速模式 leaves out the image binary
        ' column and returns only the image serial.
        If 低網速模式 = False Then SQL3 = ", 物料圖庫.圖檔 AS Image" Else SQL3 = ""

        ' SQL2 is not assigned here, so whatever the caller last left in it lands between the
        ' joins and ORDER BY; it must be a valid WHERE clause or empty. The translation table is
        ' joined on 料號原則 alone, so a rule with several language rows appears once per language
        ' unless SQL2 filters 語言. The INNER JOINs drop any rule that lacks a control, code, image
        ' or translation row.
        SQL1 = "SELECT      物料資訊控制表.群組碼, 物料資訊控制表.料號原則, 物料編碼庫轉語言.品名, 
                            物料編碼庫.新群組碼 AS Keyword, 物料資訊控制表.規格庫抬頭指定, 物料編碼庫.單位, 
                            物料圖庫.圖片流水號 AS [Image No]" & SQL3 & "
                FROM        物料資訊控制表 INNER JOIN 物料編碼庫 ON 物料資訊控制表.群組碼 = 物料編碼庫.群組碼 AND 物料資訊控制表.料號原則 = 物料編碼庫.料號原則 INNER JOIN
                            物料圖庫 ON 物料資訊控制表.群組碼 = 物料圖庫.群組碼 AND 物料資訊控制表.料號原則 = 物料圖庫.料號原則 INNER JOIN
                            物料編碼庫轉語言 ON 物料編碼庫.料號原則 = 物料編碼庫轉語言.料號原則 " & SQL2 & "
                ORDER BY    物料資訊控制表.群組碼, 物料編碼庫轉語言.品名"
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_物料群組_倉儲()
        ConnOpen()
        ' 主項 LIKE '%%' matches any non-NULL 主項, so groups whose 主項 is NULL are left out even
        ' though no real filter is applied.
        SQL1 = "SELECT     物料群組轉語言.群組碼, 物料群組轉語言.群組
                FROM       物料群組轉語言 INNER JOIN 物料群組 ON 物料群組轉語言.群組碼 = 物料群組.群組碼
                WHERE     (物料群組轉語言.主項 LIKE '%%') AND (物料群組轉語言.語言 LIKE '" & 系統語言 & "')
                ORDER BY   物料群組轉語言.群組碼"
        CmdSet_For_DGV()
    End Sub
    Friend Sub SQL_物料資料庫_群組碼清單1()
        ConnOpen()
        ' A group code can have one translation row per language, so GROUP BY folds those matches
        ' back into one code. PA49 is matched as a substring of 主項.
        SQL1 = "SELECT    物料群組.群組碼
                FROM      物料群組 INNER JOIN 物料群組轉語言 ON 物料群組.群組碼 = 物料群組轉語言.群組碼
                WHERE    (物料群組轉語言.主項 LIKE N'%" & PA49 & "%')
                GROUP BY  物料群組.群組碼  ORDER BY  物料群組.群組碼"
        CmdSet_For_DGV()
    End Sub
    Friend Sub SQL_物料資料庫_群組碼清單_含語言1()
        ConnOpen()
        ' Unlike the list above, this one is restricted to the current 系統語言, so it returns one row
        ' per group and that language's display name 群組.
        SQL1 = "SELECT  群組碼, 群組, 主項 FROM 物料群組轉語言 WHERE 語言 LIKE N'" & 系統語言 & "' AND 主項 LIKE N'%" & PA49 & "%' ORDER BY 群組碼"
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_物料資料庫_舊群組()
        ConnOpen()
        ' PA20 is compared with LIKE and has no wildcards added, so it matches exactly unless it
        ' carries % or _ itself.
        SQL1 = "SELECT  項目  FROM  物料舊分類  WHERE  (編碼 LIKE N'" & PA20 & "')"
        CmdSet_For_dr()
    End Sub

#Region "比對"
    Friend Sub SQL_比對1() '比對圖片庫與編碼庫 'OK
        ConnOpen()
        ' The inner FULL JOIN pairs image rows and code rows by 料號原則. Its WHERE tests a 物料圖庫
        ' column, and NOT LIKE on a NULL is not true, so rows that exist only in 物料編碼庫, and images
        ' with an empty rule, are removed before the outer filter. The outer filter keeps rows
        ' where either side's group is NULL. A row that comes only from HX空白圖片 has every QQQ
        ' column NULL and also passes it.
        SQL1 = "SELECT          QQQ.圖片流水號, QQQ.圖片群組, QQQ.圖片料號, QQQ.編碼群組, QQQ.編碼料號
                FROM            HX空白圖片 FULL OUTER JOIN
                                (SELECT          物料圖庫.圖片流水號, 物料圖庫.群組碼 AS 圖片群組, 物料圖庫.料號原則 AS 圖片料號, 
                                                 物料編碼庫.群組碼 AS 編碼群組, 物料編碼庫.料號原則 AS 編碼料號
                                  FROM           物料編碼庫 FULL OUTER JOIN 物料圖庫 ON 物料編碼庫.料號原則 = 物料圖庫.料號原則
                                  WHERE           (物料圖庫.料號原則 NOT LIKE N'')) AS QQQ ON HX空白圖片.選擇 = QQQ.圖片流水號
                WHERE          (QQQ.圖片群組 IS NULL) OR (QQQ.編碼群組 IS NULL)"
        CmdSet_For_DGV()
    End Sub
    Friend Sub SQL_比對2() '比對編碼庫與資訊表 'OK
        ConnOpen()
        ' Reports rules present in one table but not the other, and rules present in both whose
        ' names differ. The <> comparison is true only when both names are non-NULL, so a row
        ' missing on one side is caught by the IS NULL tests instead.
        SQL1 = "SELECT          QQQ.編碼群組, QQQ.編碼料號, QQQ.編碼品名, QQQ.資訊群組, QQQ.資訊料號, QQQ.資訊品名
                FROM            HX空白圖片 FULL OUTER JOIN
                                (SELECT          物料編碼庫.群組碼 AS 編碼群組, 物料編碼庫.料號原則 AS 編碼料號, 
                                                 物料編碼庫.原則說明 AS 編碼品名, 物料資訊控制表.群組碼 AS 資訊群組, 
                                                 物料資訊控制表.料號原則 AS 資訊料號, 物料資訊控制表.品名 AS 資訊品名
                                  FROM           物料編碼庫 FULL OUTER JOIN 物料資訊控制表 ON 物料編碼庫.料號原則 = 物料資訊控制表.料號原則) AS QQQ ON 
                                HX空白圖片.選擇 = QQQ.編碼群組
                WHERE          (QQQ.資訊群組 IS NULL) OR (QQQ.編碼群組 IS NULL) OR (QQQ.編碼品名 <> QQQ.資訊品名)"
        CmdSet_For_DGV()
    End Sub
    Friend Sub SQL_比對3() '比對編碼庫/編碼語轉/規格表 --OK
        ConnOpen()
        ' Group code and rule are concatenated into one key per table, and ISNULL turns a missing
        ' side into an empty string so that it compares unequal to a present one. Example: a code
        ' row with group G1 and rule R1 gives "G1R1"; if it has no spec row, that side gives "",
        ' the second HAVING test differs, and the row is reported. GROUP BY collapses the many
        ' spec rows a rule can have.
        SQL1 = "SELECT     物料編碼庫.群組碼, 物料編碼庫.料號原則, 物料編碼庫.原則說明, 
                           物料編碼庫轉語言.群組碼 AS 語轉群組碼, 物料編碼庫轉語言.料號原則 AS 語轉料號原則, 
                           物料編碼庫轉語言.語言, 物料編碼庫轉語言.品名, 物料規格表.群組碼 AS 規格群組碼, 
                           物料規格表.料號原則 AS 規格料號原則
                FROM       物料規格表 FULL OUTER JOIN
                           物料編碼庫轉語言 ON 物料規格表.料號原則 = 物料編碼庫轉語言.料號原則 FULL OUTER JOIN
                           物料編碼庫 ON 物料編碼庫轉語言.料號原則 = 物料編碼庫.料號原則
                GROUP BY   物料編碼庫.群組碼, 物料編碼庫.料號原則, 物料編碼庫.原則說明, 物料編碼庫轉語言.群組碼, 
                           物料編碼庫轉語言.料號原則, 物料編碼庫轉語言.語言, 物料編碼庫轉語言.品名, 物料規格表.群組碼, 
                           物料規格表.料號原則
                HAVING     (ISNULL(物料編碼庫.群組碼 + 物料編碼庫.料號原則, N'') <> ISNULL(物料編碼庫轉語言.群組碼 + 物料編碼庫轉語言.料號原則, N'')) OR
                           (ISNULL(物料編碼庫.群組碼 + 物料編碼庫.料號原則, N'') <> ISNULL(物料規格表.群組碼 + 物料規格表.料號原則, N'')) OR
                           (ISNULL(物料編碼庫轉語言.群組碼 + 物料編碼庫轉語言.料號原則, N'') <> ISNULL(物料規格表.群組碼 + 物料規格表.料號原則, N''))"
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_比對4() '比對合約內使有未規劃的料號 -- OK
        ConnOpen()
        ' The LEFT JOIN with the IS NULL test keeps contract-estimate lines whose 料號 has no row in
        ' 物料規格表.
        SQL1 = "SELECT  合約試算明細表.合約編號, 合約試算明細表.料號, 物料規格表.料號 AS 物料庫料號
                FROM    合約試算明細表 LEFT OUTER JOIN 物料規格表 ON 合約試算明細表.料號 = 物料規格表.料號
                WHERE  (物料規格表.料號 IS NULL)"
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_比對5() '比對編碼庫與語轉庫 -- OK
        ConnOpen()
        SQL1 = "SELECT      物料編碼庫轉語言.群組碼 AS 語轉群組, 物料編碼庫轉語言.料號原則 AS 語轉編碼, 物料編碼庫轉語言.語言, 
                            物料編碼庫轉語言.品名, 物料編碼庫.原則說明, 物料編碼庫.料號原則, 物料編碼庫.群組碼
                FROM        物料編碼庫轉語言 FULL OUTER JOIN
                            物料編碼庫 ON 物料編碼庫轉語言.料號原則 = 物料編碼庫.料號原則 AND 
                            物料編碼庫轉語言.群組碼 = 物料編碼庫.群組碼
                WHERE      (物料編碼庫.原則說明 IS NULL) OR
                           (物料編碼庫轉語言.料號原則 IS NULL)"
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_比對6() '請購使用的料號，但在物料資料庫中遺失 -- OK
        ConnOpen()

        ' QQ reduces 物料規格表 to distinct part numbers, and the FULL JOIN with GROUP BY gives one row
        ' per used or defined part number. The final filter keeps numbers used by requisition
        ' lines but absent from the spec table. Example: requisition part P1 with no spec row
        ' yields KK (P1, NULL) and is listed. The RIGHT JOIN keeps every KK row whether or not
        ' HX空白圖片 matches.
        SQL1 = "SELECT  KK.請購使用到的料號 AS 請購表中遺失的料號
                FROM    HX空白圖片 RIGHT OUTER JOIN
                       (SELECT  請購單明細表.料號 AS 請購使用到的料號, QQ.料號 AS 規格料號
                        FROM    請購單明細表 FULL OUTER JOIN
                               (SELECT  料號   FROM  物料規格表  GROUP BY  料號) AS QQ ON 請購單明細表.料號 = QQ.料號
                        GROUP BY    請購單明細表.料號, QQ.料號) AS KK ON HX空白圖片.選擇 = KK.規格料號
                WHERE  (KK.請購使用到的料號 IS NOT NULL) AND (KK.規格料號 IS NULL)"

        CmdSet_For_DGV()

    End Sub


    Friend Sub SQL_比對7() '採購使用的料號，但在物料資料庫中遺失 -- OK
        ConnOpen()

        ' Same shape as the requisition check above, applied to 採購單明細表.
        SQL1 = "SELECT  KK.採購使用到的料號 AS 採購表中遺失的料號
                FROM    HX空白圖片 RIGHT OUTER JOIN
                       (SELECT  採購單明細表.料號 AS 採購使用到的料號, QQ.料號 AS 規格料號
                        FROM    採購單明細表 FULL OUTER JOIN
                               (SELECT  料號  FROM  物料規格表  GROUP BY  料號) AS QQ ON 採購單明細表.料號 = QQ.料號
                        GROUP BY    採購單明細表.料號, QQ.料號) AS KK ON HX空白圖片.選擇 = KK.規格料號
                WHERE  (KK.規格料號 IS NULL) AND (KK.採購使用到的料號 IS NOT NULL)"


        CmdSet_For_DGV()

    End Sub
    Friend Sub SQL_比對8() '倉儲使用到的料號，但在物料資料庫中遺失 -- OK
        ConnOpen()

        ' Same shape again, applied to 倉儲明細表.
        SQL1 = "SELECT  KK.倉儲使用到的料號 AS 倉儲表中遺失的料號
                FROM    HX空白圖片 RIGHT OUTER JOIN
                       (SELECT  倉儲明細表.料號 AS 倉儲使用到的料號, QQ.料號 AS 規格料號
                        FROM    倉儲明細表 FULL OUTER JOIN
                               (SELECT  料號  FROM  物料規格表  GROUP BY  料號) AS QQ ON 倉儲明細表.料號 = QQ.料號
                        GROUP BY    倉儲明細表.料號, QQ.料號) AS KK ON HX空白圖片.選擇 = KK.規格料號
                WHERE  (KK.倉儲使用到的料號 IS NOT NULL) AND (KK.規格料號 IS NULL)"


        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_比對9() '合約使用到的料號，但在物料資料庫中遺失 -- OK
        ConnOpen()

        ' The extra inner WHERE tests a 合約報價明細表 column, so it drops lines with an empty part
        ' number and also the rows that exist only on the spec side of the FULL JOIN.
        SQL1 = "SELECT  KK.合約使用到的料號 AS 合約表中遺失的料號
                FROM    HX空白圖片 RIGHT OUTER JOIN
                       (SELECT  合約報價明細表.料號 AS 合約使用到的料號, QQ.料號 AS 規格料號
                        FROM    合約報價明細表 FULL OUTER JOIN
                               (SELECT  料號  FROM  物料規格表  GROUP BY  料號) AS QQ ON 合約報價明細表.料號 = QQ.料號
                                WHERE  (合約報價明細表.料號 NOT LIKE '')
                        GROUP BY    合約報價明細表.料號, QQ.料號) AS KK ON HX空白圖片.選擇 = KK.規格料號
                WHERE  (KK.合約使用到的料號 IS NOT NULL) AND (KK.規格料號 IS NULL)"

        CmdSet_For_DGV()
    End Sub
    '--------------------------------------------------
    ' 料號使用
    '--------------------------------------------------
    Friend Sub SQL_料號使用()
        ConnOpen()
        ' Each derived table repeats the pattern of the four checks above without the "missing
        ' from spec" test, so it yields the distinct part numbers one source uses. Each is LEFT
        ' JOINed to 物料規格表. For every spec row, a source column therefore holds the part number
        ' when that source uses it and NULL otherwise. Example: P1 used by requisitions and
        ' warehouse rows only gives 請購 and 倉儲 = P1, with 採購 and 合約 NULL. 已使用料號 simply repeats
        ' 物料規格表.料號.
        SQL1 = "SELECT          物料規格表.料號, 請購.請購使用到的料號, 採購.採購使用到的料號, 倉儲.倉儲使用到的料號, 
                            合約.合約使用到的料號, 物料規格表.料號 AS 已使用料號
                FROM              物料規格表 LEFT OUTER JOIN
                                (SELECT          KK.合約使用到的料號
                                  FROM               HX空白圖片 RIGHT OUTER JOIN
                                                                  (SELECT          合約報價明細表.料號 AS 合約使用到的料號, QQ.料號 AS 規格料號
                                                                    FROM               合約報價明細表 FULL OUTER JOIN
                                                                                                    (SELECT          料號
                                                                                                      FROM               物料規格表 AS 物料規格表_4
                                                                                                      GROUP BY    料號) AS QQ ON 合約報價明細表.料號 = QQ.料號
                                                                    WHERE           (合約報價明細表.料號 NOT LIKE '')
                                                                    GROUP BY    合約報價明細表.料號, QQ.料號) AS KK ON 
                                                              HX空白圖片.選擇 = KK.規格料號
                                  WHERE           (KK.合約使用到的料號 IS NOT NULL)) AS 合約 ON 
                            物料規格表.料號 = 合約.合約使用到的料號 LEFT OUTER JOIN
                                (SELECT          KK_3.倉儲使用到的料號
                                  FROM               HX空白圖片 AS HX空白圖片_3 RIGHT OUTER JOIN
                                                                  (SELECT          倉儲明細表.料號 AS 倉儲使用到的料號, QQ_3.料號 AS 規格料號
                                                                    FROM               倉儲明細表 FULL OUTER JOIN
                                                                                                    (SELECT          料號
                                                                                                      FROM               物料規格表 AS 物料規格表_3
                                                                                                      GROUP BY    料號) AS QQ_3 ON 倉儲明細表.料號 = QQ_3.料號
                                                                    GROUP BY    倉儲明細表.料號, QQ_3.料號) AS KK_3 ON 
                                                              HX空白圖片_3.選擇 = KK_3.規格料號
                                  WHERE           (KK_3.倉儲使用到的料號 IS NOT NULL)) AS 倉儲 ON 
                            物料規格表.料號 = 倉儲.倉儲使用到的料號 LEFT OUTER JOIN
                                (SELECT          KK_2.採購使用到的料號
                                  FROM               HX空白圖片 AS HX空白圖片_2 RIGHT OUTER JOIN
                                                                  (SELECT          採購單明細表.料號 AS 採購使用到的料號, QQ_2.料號 AS 規格料號
                                                                    FROM               採購單明細表 FULL OUTER JOIN
                                                                                                    (SELECT          料號
                                                                                                      FROM               物料規格表 AS 物料規格表_2
                                                                                                      GROUP BY    料號) AS QQ_2 ON 採購單明細表.料號 = QQ_2.料號
                                                                    GROUP BY    採購單明細表.料號, QQ_2.料號) AS KK_2 ON 
                                                              HX空白圖片_2.選擇 = KK_2.規格料號
                                  WHERE           (KK_2.採購使用到的料號 IS NOT NULL)) AS 採購 ON 
                            物料規格表.料號 = 採購.採購使用到的料號 LEFT OUTER JOIN
                                (SELECT          KK_1.請購使用到的料號
                                  FROM               HX空白圖片 AS HX空白圖片_1 RIGHT OUTER JOIN
                                                                  (SELECT          請購單明細表.料號 AS 請購使用到的料號, QQ_1.料號 AS 規格料號
                                                                    FROM               請購單明細表 FULL OUTER JOIN
                                                                                                    (SELECT          料號
                                                                                                      FROM               物料規格表 AS 物料規格表_1
                                                                                                      GROUP BY    料號) AS QQ_1 ON 請購單明細表.料號 = QQ_1.料號
                                                                    GROUP BY    請購單明細表.料號, QQ_1.料號) AS KK_1 ON 
                                                              HX空白圖片_1.選擇 = KK_1.規格料號
                                  WHERE           (KK_1.請購使用到的料號 IS NOT NULL)) AS 請購 ON 
                            物料規格表.料號 = 請購.請購使用到的料號
                ORDER BY   物料規格表.料號"
        CmdSet_For_DGV()
    End Sub
#End Region






    Friend Sub SQL_物料資料庫_物料編碼庫() '顯示物料資料庫DGV
        ConnOpen()
        ' Three searches are chosen by flags. With BL1 False: 精準 False and an empty PA1 lists one
        ' group by PA; 精準 False with PA1 set searches descriptions, spec values and rule prefix;
        ' 精準 True searches by rule prefix. With BL1 True the list is unfiltered.
        If BL1 = False Then
            If 精準 = False Then '寬鬆
                If PA1 = "" Then
                    ' PA is the group code, matched with LIKE and no added wildcards, so it
                    ' matches exactly unless it carries % or _.
                    SQL2 = "WHERE  (物料編碼庫.群組碼 LIKE N'" & PA & "')"

                    ' HX選擇按鈕 joined on 群組碼 = 對應 supplies the value 選擇, which is returned twice: as
                    ' 選擇 and again as 存檔.
                    SQL1 = "SELECT    物料編碼庫.群組碼 AS 項次, 物料編碼庫.料號原則, 物料編碼庫.原則說明 AS 物料品名, 物料編碼庫.單位, HX選擇按鈕.選擇, 
                              物料圖庫.圖片流水號 AS [Image No], 物料編碼庫.群組碼, HX選擇按鈕.選擇 AS 存檔,
                              物料資訊控制表.規格庫編號, 物料資訊控制表.規格庫抬頭指定
                    FROM      物料編碼庫 LEFT OUTER JOIN
                              物料資訊控制表 ON 物料編碼庫.群組碼 = 物料資訊控制表.群組碼 AND 
                              物料編碼庫.料號原則 = 物料資訊控制表.料號原則 LEFT OUTER JOIN
                              HX選擇按鈕 ON 物料編碼庫.群組碼 = HX選擇按鈕.對應 LEFT OUTER JOIN
                              物料圖庫 ON 物料編碼庫.群組碼 = 物料圖庫.群組碼 AND 物料編碼庫.料號原則 = 物料圖庫.料號原則 " & SQL2 & "
                    ORDER BY 物料編碼庫.料號原則"
                Else '寬鬆+料號查詢
                    ' PA1 is matched anywhere inside the description and the spec columns A1 to
                    ' A8, but only as a prefix of 料號原則. Example: PA1 = "AB" finds rule "AB-01" but
                    ' not "XAB".
                    SQL2 = "WHERE    (物料編碼庫.原則說明 LIKE N'%" & PA1 & "%') OR (物料規格表.A1 LIKE N'%" & PA1 & "%') OR (物料規格表.A2 LIKE N'%" & PA1 & "%') OR
                                 (物料規格表.A3 LIKE N'%" & PA1 & "%') OR (物料規格表.A4 LIKE N'%" & PA1 & "%') OR (物料規格表.A5 LIKE N'%" & PA1 & "%') OR
                                 (物料規格表.A6 LIKE N'%" & PA1 & "%') OR (物料規格表.A7 LIKE N'%" & PA1 & "%') OR (物料規格表.A8 LIKE N'%" & PA1 & "%') OR 
                                 (物料編碼庫.料號原則 LIKE N'" & PA1 & "%')"

                    ' Joining 物料規格表 repeats a rule once per part number it has, so the inner GROUP
                    ' BY collapses the result back to one row per rule. 物料圖庫 is joined after the
                    ' grouping to add the image serial without affecting it.
                    SQL1 = "SELECT    QQ.項次, QQ.料號原則, QQ.原則說明 AS 物料品名, QQ.單位, QQ.選擇, 物料圖庫.圖片流水號 AS [Image No], 
                                  QQ.群組碼, QQ.存檔, QQ.規格庫編號, QQ.規格庫抬頭指定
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
            Else '精準搜索
                ' The precise search drops the description and spec matching and keeps only the
                ' rule-prefix test, using the same grouped query as the broad search.
                SQL2 = "WHERE    (物料編碼庫.料號原則 LIKE N'" & PA1 & "%')"
                SQL1 = "SELECT    QQ.項次, QQ.料號原則, QQ.原則說明 AS 物料品名, QQ.單位, QQ.選擇, 物料圖庫.圖片流水號 AS [Image No], 
                                  QQ.群組碼, QQ.存檔, QQ.規格庫編號, QQ.規格庫抬頭指定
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
        Else '修改品名，群組都一致時
            ' The WHERE accepts any non-NULL serial through LIKE '%%' and also NULL serials, so
            ' every code row is listed, including those without an image.
            SQL1 = "SELECT    物料編碼庫.群組碼 AS 項次, 物料編碼庫.料號原則, 物料編碼庫.原則說明 AS 物料品名, 物料編碼庫.單位, HX選擇按鈕.選擇, 
                              物料圖庫.圖片流水號 AS [Image No], 物料編碼庫.群組碼, HX選擇按鈕.選擇 AS 存檔, 
                              物料資訊控制表.規格庫編號, 物料資訊控制表.規格庫抬頭指定
                    FROM      物料編碼庫 LEFT OUTER JOIN
                              物料資訊控制表 ON 物料編碼庫.群組碼 = 物料資訊控制表.群組碼 AND 
                              物料編碼庫.料號原則 = 物料資訊控制表.料號原則 LEFT OUTER JOIN
                              HX選擇按鈕 ON 物料編碼庫.群組碼 = HX選擇按鈕.對應 LEFT OUTER JOIN
                              物料圖庫 ON 物料編碼庫.群組碼 = 物料圖庫.群組碼 AND 物料編碼庫.料號原則 = 物料圖庫.料號原則
                    WHERE    (物料圖庫.圖片流水號 LIKE N'%%') OR
                             (物料圖庫.圖片流水號 IS NULL)
                    ORDER BY  物料編碼庫.料號原則"
        End If
        ' PA1 is cleared once the statement is built, so a later call with BL1 and 精準 False falls
        ' back to the single-group listing unless the caller sets PA1 again.
        PA1 = ""

        CmdSet_For_DGV()

    End Sub

    Friend Sub SQL_物料資料庫_物料編碼庫_語轉()
        ConnOpen()
        ' Lists every language row of one group, selected by PA with LIKE, ordered by rule.
        SQL1 = "SELECT 群組碼, 料號原則, 語言, 品名 FROM 物料編碼庫轉語言 WHERE  (群組碼 LIKE N'" & PA & "') ORDER BY 料號原則"
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_規格庫抬頭讀取三()
        ConnOpen()
        ' The language filter normally leaves one language, so ordering by 語言 DESC only matters if
        ' 系統語言 contains wildcards. LG is the 語言 column under a short alias.
        SQL1 = "SELECT 規格庫抬頭指定, A1, A2, A3, A4, A5, A6, A7, A8, 語言 AS LG FROM  規格庫抬頭 WHERE 語言 LIKE N'" & 系統語言 & "' ORDER BY 規格庫抬頭指定, 語言 DESC"
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_物料資料庫_物料資訊控制表()
        ' BL1 False filters by the header designation in PA, and BL1 True filters by the group
        ' code in PA1. Both also restrict translations to 系統語言, which keeps one row per rule for
        ' the language-less join below. SQL2 is then spliced in before ORDER BY.
        If BL1 = False Then SQL2 = " WHERE       物料資訊控制表.規格庫抬頭指定 LIKE N'" & PA & "'  AND (物料編碼庫轉語言.語言 LIKE N'" & 系統語言 & "') " Else If BL1 = True Then SQL2 = " WHERE       物料資訊控制表.群組碼 LIKE N'" & PA1 & "'  AND (物料編碼庫轉語言.語言 LIKE N'" & 系統語言 & "') "
        ConnOpen()
        ' Unlike the 新群組 variant, this one always returns the image binary, whatever 低網速模式 is set
        ' to.
        SQL1 = "SELECT      物料資訊控制表.群組碼 , 物料資訊控制表.料號原則, 物料編碼庫轉語言.品名, 
                            物料資訊控制表.規格庫編號 AS Keyword, 物料資訊控制表.規格庫抬頭指定, 物料編碼庫.單位, 
                            物料圖庫.圖片流水號 AS [Image No], 物料圖庫.圖檔 AS Image
                FROM        物料資訊控制表 INNER JOIN 物料編碼庫 ON 物料資訊控制表.群組碼 = 物料編碼庫.群組碼 AND 物料資訊控制表.料號原則 = 物料編碼庫.料號原則 INNER JOIN
                            物料圖庫 ON 物料資訊控制表.群組碼 = 物料圖庫.群組碼 AND 物料資訊控制表.料號原則 = 物料圖庫.料號原則 INNER JOIN
                            物料編碼庫轉語言 ON 物料編碼庫.料號原則 = 物料編碼庫轉語言.料號原則 " & SQL2 & "
                ORDER BY    物料資訊控制表.料號原則"
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_物料資料庫_物料資訊控制表未新增()
        ConnOpen()
        ' The FULL JOIN on group plus rule, with HAVING on NULL control columns, lists code rows
        ' that have no 物料資訊控制表 row. Control rows without a code row have non-NULL control columns,
        ' so they are not reported.
        SQL1 = "SELECT     物料編碼庫.群組碼, 物料編碼庫.料號原則 , 物料編碼庫.原則說明, 
                           物料資訊控制表.群組碼, 物料資訊控制表.料號原則
                FROM       物料編碼庫 FULL OUTER JOIN 物料資訊控制表 ON 物料編碼庫.群組碼 = 物料資訊控制表.群組碼 AND 物料編碼庫.料號原則 = 
                           物料資訊控制表.料號原則
                GROUP BY   物料編碼庫.群組碼, 物料編碼庫.料號原則, 物料編碼庫.原則說明, 物料資訊控制表.群組碼, 物料資訊控制表.料號原則
                HAVING    (物料資訊控制表.群組碼 IS NULL) OR (物料資訊控制表.料號原則 IS NULL)"
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_物料資訊控制表_規格庫抬頭指定()
        ConnOpen()
        ' GROUP BY gives each designation once, even though one designation has a row per
        ' language.
        SQL1 = "SELECT 規格庫抬頭指定 FROM 規格庫抬頭 GROUP BY 規格庫抬頭指定 ORDER BY 規格庫抬頭指定"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_群組碼_下拉清單()
        ConnOpen()
        ' Unfiltered group codes for a drop-down.
        SQL1 = "SELECT  群組碼 FROM 物料群組 ORDER BY 群組碼"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_群組碼_語轉_下拉清單1()
        ConnOpen()
        ' Display names in the current language for groups whose 主項 matches PA49 exactly (no
        ' wildcards are added), ordered by code rather than by name.
        SQL1 = "SELECT  群組 FROM 物料群組轉語言 WHERE 語言 LIKE N'" & 系統語言 & "' AND (主項 LIKE N'" & PA49 & "') ORDER BY 群組碼"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_群組碼_語轉_下拉清單()
        ConnOpen()
        ' Same as the list above but with no 主項 filter.
        SQL1 = "SELECT  群組 FROM 物料群組轉語言 WHERE 語言 LIKE N'" & 系統語言 & "' ORDER BY 群組碼"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_新物料群組下拉1()
        ConnOpen()
        ' First of five cascading lists: the distinct 第一層 values for language PA30. Each following
        ' level also filters on every level chosen above it, through PA31 to PA34, so the levels
        ' must be filled in order.
        SQL1 = "SELECT  第一層  FROM  物料新群組  WHERE  (語言 LIKE '" & PA30 & "')  GROUP BY   第一層  ORDER BY   第一層"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_新物料群組下拉2()
        ConnOpen()
        ' Example: with PA30 = "English" and PA31 set to a chosen 第一層 value, this returns the
        ' distinct 第二層 values beneath that value.
        SQL1 = "SELECT  第二層  FROM  物料新群組  WHERE  (語言 LIKE '" & PA30 & "') AND (第一層 LIKE N'" & PA31 & "')  GROUP BY   第二層  ORDER BY   第二層"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_新物料群組下拉3()
        ConnOpen()
        ' Adds PA32 (the chosen 第二層) to the filter.
        SQL1 = "SELECT  第三層  FROM  物料新群組  WHERE  (語言 LIKE '" & PA30 & "') AND (第一層 LIKE N'" & PA31 & "') AND (第二層 LIKE N'" & PA32 & "')  GROUP BY   第三層  ORDER BY   第三層"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_新物料群組下拉4()
        ConnOpen()
        ' Adds PA33 (the chosen 第三層) to the filter.
        SQL1 = "SELECT  第四層  FROM  物料新群組  
                WHERE  (語言 LIKE '" & PA30 & "') AND (第一層 LIKE N'" & PA31 & "') AND (第二層 LIKE N'" & PA32 & "') AND (第三層 LIKE N'" & PA33 & "')  GROUP BY   第四層  ORDER BY   第四層"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_新物料群組下拉5()
        ConnOpen()
        ' Adds PA34 (the chosen 第四層); this is the deepest level the table has.
        SQL1 = "SELECT     第五層  FROM  物料新群組  
                WHERE     (語言 LIKE '" & PA30 & "') AND (第一層 LIKE N'" & PA31 & "') AND (第二層 LIKE N'" & PA32 & "') AND (第三層 LIKE N'" & PA33 & "') AND (第四層 LIKE N'" & PA34 & "')  
                GROUP BY   第五層  ORDER BY   第五層"
        CmdSet_For_dr()
    End Sub





    Friend Sub SQL_物料資料庫_修正1() '將最高庫存量為0的改成999
        ConnOpen()
        ' Rows with NULL 最高庫存量 are not touched, since NULL = 0 is not true.
        SQL1 = "UPDATE 物料規格表 SET 最高庫存量 = 999 WHERE (最高庫存量 = 0)"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_物料資訊控制表_原則查詢() '在料號原則欄位尋料號原則
        ConnOpen()
        ' Looks up one rule by PA2 through LIKE, returning its control row with name, group and
        ' header designation.
        SQL1 = "SELECT 品名, 群組碼, 料號原則, 規格庫編號, 規格庫抬頭指定 FROM 物料資訊控制表 WHERE 料號原則 LIKE N'" & PA2 & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_規格庫抬頭讀取()
        ConnOpen()
        ' Reads the A1 to A8 header captions for designation PA3 in the current language.
        SQL1 = "SELECT 規格庫抬頭指定, A1, A2, A3, A4, A5, A6, A7, A8 FROM 規格庫抬頭 WHERE 規格庫抬頭指定 LIKE N'" & PA3 & "' AND 語言 LIKE N'" & 系統語言 & "'"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_物料規格表_物料清單()
        ConnOpen()
        ' PA chooses how many A columns get header captions as aliases. SQLB03 renames A1 to A3
        ' with PA4 to PA6, and each later code renames one more, up to SQLB08, which renames A1 to
        ' A8 with PA4 to PA11. Example: SQLB05 renames A1 to A5 with PA4 to PA8 and leaves A6 to
        ' A8 under their own names. Any other PA leaves SQL1 as it was, and that is still
        ' executed.
        If PA = "SQLB03" Then
            ' 料號 is returned a second time as 原始料號 and 群組碼 as No, so the grid keeps the original
            ' key next to the possibly edited one.
            SQL1 = "SELECT 群組碼, 料號原則, 料號, 圖檔編號, A1 AS [" & PA4 & "], A2 AS [" & PA5 & "], A3 AS [" & PA6 & "], 
                           A4, A5, A6, A7, A8, 最低庫存量, 料號 AS 原始料號, 最高庫存量, 群組碼 AS No, S1, S2, S3, S4, 
                           S5, S6, S7, S8
                    FROM 物料規格表 
                    WHERE (料號原則 LIKE N'" & PA2 & "') AND (群組碼 LIKE N'" & PA1 & "') ORDER BY 料號"
        ElseIf PA = "SQLB04" Then
            SQL1 = "SELECT 群組碼, 料號原則, 料號, 圖檔編號, A1 AS [" & PA4 & "], A2 AS [" & PA5 & "], A3 AS [" & PA6 & "], 
                           A4 AS [" & PA7 & "], A5, A6, A7, A8, 最低庫存量, 料號 AS 原始料號, 最高庫存量, 
                           群組碼 AS No, S1, S2, S3, S4, S5, S6, S7, S8
                    FROM 物料規格表 
                    WHERE (料號原則 LIKE N'" & PA2 & "') AND (群組碼 LIKE N'" & PA1 & "') ORDER BY 料號"
        ElseIf PA = "SQLB05" Then
            SQL1 = "SELECT 群組碼, 料號原則, 料號, 圖檔編號, A1 AS [" & PA4 & "], A2 AS [" & PA5 & "], A3 AS [" & PA6 & "], 
                           A4 AS [" & PA7 & "], A5 AS [" & PA8 & "], A6, A7, A8, 最低庫存量, 料號 AS 原始料號, 最高庫存量, 
                           群組碼 AS No, S1, S2, S3, S4, S5, S6, S7, S8
                    FROM 物料規格表 
                    WHERE (料號原則 LIKE N'" & PA2 & "') AND (群組碼 LIKE N'" & PA1 & "') ORDER BY 料號"
        ElseIf PA = "SQLB06" Then
            SQL1 = "SELECT 群組碼, 料號原則, 料號, 圖檔編號, A1 AS [" & PA4 & "], A2 AS [" & PA5 & "], A3 AS [" & PA6 & "], 
                           A4 AS [" & PA7 & "], A5 AS [" & PA8 & "], A6 AS [" & PA9 & "], A7, A8, 最低庫存量, 料號 AS 原始料號, 
                           最高庫存量, 群組碼 AS No, S1, S2, S3, S4, S5, S6, S7, S8
                    FROM 物料規格表 
                    WHERE (料號原則 LIKE N'" & PA2 & "') AND (群組碼 LIKE N'" & PA1 & "') ORDER BY 料號"
        ElseIf PA = "SQLB07" Then
            SQL1 = "SELECT 群組碼, 料號原則, 料號, 圖檔編號, A1 AS [" & PA4 & "], A2 AS [" & PA5 & "], A3 AS [" & PA6 & "], 
                           A4 AS [" & PA7 & "], A5 AS [" & PA8 & "], A6 AS [" & PA9 & "], A7 AS [" & PA10 & "], 
                           A8, 最低庫存量, 料號 AS 原始料號, 最高庫存量, 群組碼 AS No, S1, S2, S3, S4, S5, S6, S7, S8
                    FROM 物料規格表 
                    WHERE (料號原則 LIKE N'" & PA2 & "') AND (群組碼 LIKE N'" & PA1 & "') ORDER BY 料號"
        ElseIf PA = "SQLB08" Then
            SQL1 = "SELECT 群組碼, 料號原則, 料號, 圖檔編號, A1 AS [" & PA4 & "], A2 AS [" & PA5 & "], A3 AS [" & PA6 & "], 
                           A4 AS [" & PA7 & "], A5 AS [" & PA8 & "], A6 AS [" & PA9 & "], A7 AS [" & PA10 & "], 
                           A8 AS [" & PA11 & "], 最低庫存量, 料號 AS 原始料號, 最高庫存量, 群組碼 AS No, S1, S2, S3, S4, S5, S6, S7, S8
                    FROM 物料規格表 
                    WHERE (料號原則 LIKE N'" & PA2 & "') AND (群組碼 LIKE N'" & PA1 & "') ORDER BY 料號"
        End If
        CmdSet_For_DGV()

    End Sub

    Friend Sub SQL_新物料群組_讀取_中()
        ConnOpen()
        ' Reads the traditional-Chinese row of new-group entry PA48; the two procedures below
        ' differ only in the language literal.
        SQL1 = "SELECT  編號, 語言, 第一層, 第二層, 第三層, 第四層, 第五層  FROM  物料新群組 WHERE  (語言 LIKE '繁體中文') AND (編號 LIKE '" & PA48 & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_新物料群組_讀取_英()
        ConnOpen()
        ' English row of the same entry.
        SQL1 = "SELECT  編號, 語言, 第一層, 第二層, 第三層, 第四層, 第五層  FROM  物料新群組 WHERE  (語言 LIKE 'English') AND (編號 LIKE '" & PA48 & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_新物料群組_讀取_印()
        ConnOpen()
        ' Indonesian row of the same entry.
        SQL1 = "SELECT  編號, 語言, 第一層, 第二層, 第三層, 第四層, 第五層  FROM  物料新群組 WHERE  (語言 LIKE 'Indonesian') AND (編號 LIKE '" & PA48 & "')"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_物料圖庫_圖檔讀取() '依群組和料號選取內容
        ConnOpen()
        ' Image binary for one group (PA1) and rule (PA2), matched with LIKE.
        SQL1 = "SELECT 圖檔 FROM 物料圖庫 WHERE 群組碼 LIKE N'" & PA1 & "' AND 料號原則  LIKE N'" & PA2 & "'"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_物料資料庫語言選定()
        ConnOpen()
        ' Every language name of the group typed in 群組碼_tb. The text passes through 引號 before it
        ' is concatenated.
        SQL1 = "SELECT 語言, 群組 FROM 物料群組轉語言 WHERE 群組碼 LIKE N'" & 引號(物料資料庫.群組碼_tb.Text) & "' ORDER BY 語言"
        CmdSet_For_dr()
    End Sub

#Region "新增群組碼"
    Friend Sub SQL_物料資料庫_新增群組碼_語轉1()
        ' Only assigns SQL1; the caller opens and executes it. The textboxes map 類別1 to 繁體中文, 類別3
        ' to Indonesian and 類別2 to English, and the same mapping is used by the duplicate checks
        ' and renames below.
        SQL1 = "INSERT INTO 物料群組轉語言 (群組碼, 語言, 群組, 主項) VALUES (N'" & 物料資料庫.群組碼_tb.Text & "', '繁體中文', N'" & 引號(物料資料庫.類別1_tb.Text) & "', N'" & PA49 & "')"
    End Sub
    Friend Sub SQL_物料資料庫_新增群組碼_語轉2()
        ' Indonesian row, named from 類別3_tb.
        SQL1 = "INSERT INTO 物料群組轉語言 (群組碼, 語言, 群組, 主項) VALUES (N'" & 物料資料庫.群組碼_tb.Text & "', 'Indonesian', N'" & 引號(物料資料庫.類別3_tb.Text) & "', N'" & PA49 & "')"
    End Sub
    Friend Sub SQL_物料資料庫_新增群組碼_語轉3()
        ' English row, named from 類別2_tb.
        SQL1 = "INSERT INTO 物料群組轉語言 (群組碼, 語言, 群組, 主項) VALUES (N'" & 物料資料庫.群組碼_tb.Text & "', 'English', N'" & 引號(物料資料庫.類別2_tb.Text) & "', N'" & PA49 & "')"
    End Sub
    Friend Sub SQL_物料資料庫_新增群組碼_語轉11()
        ' Variant driven by PA20 alone: the same value is written as both group code and display
        ' name.
        SQL1 = "INSERT INTO 物料群組轉語言 (群組碼, 語言, 群組, 主項) VALUES (N'" & PA20 & "', '繁體中文', N'" & PA20 & "', N'" & PA49 & "')"
    End Sub
    Friend Sub SQL_物料資料庫_新增群組碼_語轉21()
        ' Indonesian row of the PA20 variant.
        SQL1 = "INSERT INTO 物料群組轉語言 (群組碼, 語言, 群組, 主項) VALUES (N'" & PA20 & "', 'Indonesian', N'" & PA20 & "', N'" & PA49 & "')"
    End Sub
    Friend Sub SQL_物料資料庫_新增群組碼_語轉31()
        ' English row of the PA20 variant.
        SQL1 = "INSERT INTO 物料群組轉語言 (群組碼, 語言, 群組, 主項) VALUES (N'" & PA20 & "', 'English', N'" & PA20 & "', N'" & PA49 & "')"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼刪除_語轉()
        ' Exact-match delete (=) of every language row for the code in 群組碼_tb; only assigns SQL1.
        SQL1 = "DELETE FROM 物料群組轉語言 WHERE (群組碼 = N'" & 引號(物料資料庫.群組碼_tb.Text) & "')"
    End Sub

    Friend Sub SQL_物料圖庫_群組圖檔()
        ConnOpen()
        ' Group image of group PA49.
        SQL1 = "SELECT  圖片  FROM  物料群組  WHERE  (群組碼 LIKE '" & PA49 & "')"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_群組碼_語轉_選擇()
        ConnOpen()
        ' Reverse lookup from a display name to its code. 群組 is compared with = so the name must
        ' match exactly in the current language.
        SQL1 = "SELECT  群組碼 FROM 物料群組轉語言 WHERE 語言 LIKE N'" & 系統語言 & "' AND 群組 = N'" & PA & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_群組碼重複查詢()
        ' Existence check for a group code before inserting; the caller runs it and tests whether
        ' a row came back.
        SQL1 = "SELECT 群組碼 FROM 物料群組 WHERE 群組碼 LIKE N'" & 物料資料庫.群組碼_tb.Text & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼重複查詢1()
        ' Same existence check for a code given in PA20.
        SQL1 = "SELECT 群組碼 FROM 物料群組 WHERE 群組碼 LIKE N'" & PA20 & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼重複查詢_語轉1()
        ' Checks whether this code already has this traditional-Chinese name.
        SQL1 = "SELECT 群組 FROM 物料群組轉語言 WHERE 群組碼 LIKE N'" & 物料資料庫.群組碼_tb.Text & "' AND 語言 LIKE N'繁體中文' AND 群組 = N'" & 引號(物料資料庫.類別1_tb.Text) & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼重複查詢_語轉2()
        ' Same check for the Indonesian name.
        SQL1 = "SELECT 群組 FROM 物料群組轉語言 WHERE 群組碼 LIKE N'" & 物料資料庫.群組碼_tb.Text & "' AND 語言 LIKE N'Indonesian' AND 群組 = N'" & 引號(物料資料庫.類別3_tb.Text) & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼重複查詢_語轉3()
        ' Same check for the English name.
        SQL1 = "SELECT 群組 FROM 物料群組轉語言 WHERE 群組碼 LIKE N'" & 物料資料庫.群組碼_tb.Text & "' AND 語言 LIKE N'English' AND 群組 = N'" & 引號(物料資料庫.類別2_tb.Text) & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼重複查詢_語轉1_1()
        ' PA20 variant: the code and the name are the same value.
        SQL1 = "SELECT 群組 FROM 物料群組轉語言 WHERE 群組碼 LIKE N'" & PA20 & "' AND 語言 LIKE N'繁體中文' AND 群組 = N'" & PA20 & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼重複查詢_語轉2_1()
        ' Indonesian row of the PA20 variant.
        SQL1 = "SELECT 群組 FROM 物料群組轉語言 WHERE 群組碼 LIKE N'" & PA20 & "' AND 語言 LIKE N'Indonesian' AND 群組 = N'" & PA20 & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼重複查詢_語轉3_1()
        ' English row of the PA20 variant.
        SQL1 = "SELECT 群組 FROM 物料群組轉語言 WHERE 群組碼 LIKE N'" & PA20 & "' AND 語言 LIKE N'English' AND 群組 = N'" & PA20 & "'"
    End Sub
    Friend Sub SQL_物料資料庫_新增群組碼()
        ' Creates the master group row; its language rows are inserted separately by the 語轉
        ' procedures above.
        SQL1 = "INSERT INTO 物料群組 (群組碼) VALUES (N'" & 物料資料庫.群組碼_tb.Text & "')"
    End Sub
    Friend Sub SQL_物料資料庫_新增群組碼1()
        ' Creates the master group row for the code in PA20.
        SQL1 = "INSERT INTO 物料群組 (群組碼) VALUES (N'" & PA20 & "')"
    End Sub

    Friend Sub SQL_物料資料庫_群組碼重複查詢_語轉反1()
        ' The 反 checks use NOT LIKE on the code to find the same name already taken by a different
        ' group in the same language. Example: if group G2 is already named X in 繁體中文, renaming G1
        ' to X returns G2's row.
        SQL1 = "SELECT 群組 FROM 物料群組轉語言 WHERE 群組碼 NOT LIKE N'" & 物料資料庫.群組碼_tb.Text & "' AND 語言 LIKE N'繁體中文' AND 群組 = N'" & 引號(物料資料庫.類別1_tb.Text) & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼重複查詢_語轉反2()
        ' Indonesian version of the check.
        SQL1 = "SELECT 群組 FROM 物料群組轉語言 WHERE 群組碼 NOT LIKE N'" & 物料資料庫.群組碼_tb.Text & "' AND 語言 LIKE N'Indonesian' AND 群組 = N'" & 引號(物料資料庫.類別3_tb.Text) & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼重複查詢_語轉反3()
        ' English version of the check.
        SQL1 = "SELECT 群組 FROM 物料群組轉語言 WHERE 群組碼 NOT LIKE N'" & 物料資料庫.群組碼_tb.Text & "' AND 語言 LIKE N'English' AND 群組 = N'" & 引號(物料資料庫.類別2_tb.Text) & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼重複查詢_語轉反11()
        ' PA20 version of the check, where the code and the name are the same value.
        SQL1 = "SELECT 群組 FROM 物料群組轉語言 WHERE 群組碼 NOT LIKE N'" & PA20 & "' AND 語言 LIKE N'繁體中文' AND 群組 = N'" & PA20 & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼重複查詢_語轉反21()
        ' Indonesian row of the PA20 version.
        SQL1 = "SELECT 群組 FROM 物料群組轉語言 WHERE 群組碼 NOT LIKE N'" & PA20 & "' AND 語言 LIKE N'Indonesian' AND 群組 = N'" & PA20 & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼重複查詢_語轉反31()
        ' English row of the PA20 version.
        SQL1 = "SELECT 群組 FROM 物料群組轉語言 WHERE 群組碼 NOT LIKE N'" & PA20 & "' AND 語言 LIKE N'English' AND 群組 = N'" & PA20 & "'"
    End Sub

#End Region

    Friend Sub SQL_物料資料庫_群組碼修改0_1()
        ' Rewrites the traditional-Chinese row of the group in 群組碼_tb: the code becomes PA, the
        ' name 類別1_tb and 主項 PA49. The two procedures below do the same for Indonesian and
        ' English, and the other tables are renamed by the 群組碼修改 procedures.
        SQL1 = "UPDATE 物料群組轉語言 SET 群組碼 = N'" & PA & "', 群組 = N'" & 引號(物料資料庫.類別1_tb.Text) & "', 主項 = N'" & PA49 & "'
                WHERE 群組碼 LIKE N'" & 引號(物料資料庫.群組碼_tb.Text) & "' AND 語言 LIKE N'繁體中文'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼修改0_2()
        ' Indonesian row, named from 類別3_tb.
        SQL1 = "UPDATE 物料群組轉語言 SET 群組碼 = N'" & PA & "', 群組 = N'" & 引號(物料資料庫.類別3_tb.Text) & "', 主項 = N'" & PA49 & "'
                WHERE 群組碼 LIKE N'" & 物料資料庫.群組碼_tb.Text & "' AND 語言 LIKE N'Indonesian'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼修改0_3()
        ' English row, named from 類別2_tb.
        SQL1 = "UPDATE 物料群組轉語言 SET 群組碼 = N'" & PA & "', 群組 = N'" & 引號(物料資料庫.類別2_tb.Text) & "', 主項 = N'" & PA49 & "'
                WHERE 群組碼 LIKE N'" & 物料資料庫.群組碼_tb.Text & "' AND 語言 LIKE N'English'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼修改0_11()
        ' Variant keyed on the old code in PA3, which writes PA as both the new code and the
        ' display name.
        SQL1 = "UPDATE 物料群組轉語言 SET 群組碼 = N'" & PA & "', 群組 = N'" & PA & "', 主項 = N'" & PA49 & "'
                WHERE 群組碼 LIKE N'" & PA3 & "' AND 語言 LIKE N'繁體中文'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼修改0_21()
        ' Indonesian row of the PA3 variant.
        SQL1 = "UPDATE 物料群組轉語言 SET 群組碼 = N'" & PA & "', 群組 = N'" & PA & "', 主項 = N'" & PA49 & "'
                WHERE 群組碼 LIKE N'" & PA3 & "' AND 語言 LIKE N'Indonesian'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼修改0_31()
        ' English row of the PA3 variant.
        SQL1 = "UPDATE 物料群組轉語言 SET 群組碼 = N'" & PA & "', 群組 = N'" & PA & "', 主項 = N'" & PA49 & "'
                WHERE 群組碼 LIKE N'" & PA3 & "' AND 語言 LIKE N'English'"
    End Sub

    Friend Sub SQL_物料資料庫_群組碼修改1()
        ' The procedures 修改1 to 修改8 each move one table from the code in 群組碼_tb to PA. Many
        ' queries here join these tables on 群組碼, so a rename is complete only when every one of
        ' them has been executed; they only assign SQL1.
        SQL1 = "UPDATE 物料群組 SET 群組碼 = N'" & PA & "' WHERE 群組碼 LIKE N'" & 物料資料庫.群組碼_tb.Text & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼修改2()
        ' Requisition lines.
        SQL1 = "UPDATE 請購單明細表 SET 群組碼 = N'" & PA & "' WHERE 群組碼 LIKE N'" & 物料資料庫.群組碼_tb.Text & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼修改3()
        ' Code library rows.
        SQL1 = "UPDATE 物料編碼庫 SET 群組碼 = N'" & PA & "' WHERE 群組碼 LIKE N'" & 物料資料庫.群組碼_tb.Text & "'"
    End Sub

    Friend Sub SQL_物料資料庫_自動修正單位()
        ConnOpen()
        ' Fills the unit PCS into rows whose unit is empty or NULL; both cases need their own
        ' test, because LIKE N'' is not true for NULL.
        SQL1 = "UPDATE 物料編碼庫 SET 單位 = N'PCS' WHERE 單位 LIKE N'' OR 單位 IS NULL"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_物料資料庫_群組碼修改4()
        ' Image library rows.
        SQL1 = "UPDATE 物料圖庫 SET 群組碼 = N'" & PA & "' WHERE 群組碼 LIKE N'" & 物料資料庫.群組碼_tb.Text & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼修改5()
        ' Information control rows.
        SQL1 = "UPDATE 物料資訊控制表 SET 群組碼 = N'" & PA & "' WHERE 群組碼 LIKE N'" & 物料資料庫.群組碼_tb.Text & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼修改6()
        ' Spec rows.
        SQL1 = "UPDATE 物料規格表 SET 群組碼 = N'" & PA & "' WHERE 群組碼 LIKE N'" & 物料資料庫.群組碼_tb.Text & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼修改7()
        ' Purchase-order lines.
        SQL1 = "UPDATE 採購單明細表 SET 群組碼 = N'" & PA & "' WHERE 群組碼 LIKE N'" & 物料資料庫.群組碼_tb.Text & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼修改8()
        ' Translated code-library rows.
        SQL1 = "UPDATE  物料編碼庫轉語言  SET  群組碼 = N'" & PA & "'  WHERE  群組碼 LIKE N'" & 物料資料庫.群組碼_tb.Text & "'"
    End Sub

    Friend Sub SQL_物料資料庫_群組碼修改11()
        ' The procedures 修改11 to 修改81 repeat 修改1 to 修改8 with the old code taken from PA3 instead
        ' of the form textbox.
        SQL1 = "UPDATE 物料群組 SET 群組碼 = N'" & PA & "' WHERE 群組碼 LIKE N'" & PA3 & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼修改21()
        ' Requisition lines, old code from PA3.
        SQL1 = "UPDATE 請購單明細表 SET 群組碼 = N'" & PA & "' WHERE 群組碼 LIKE N'" & PA3 & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼修改31()
        ' Code library rows, old code from PA3.
        SQL1 = "UPDATE 物料編碼庫 SET 群組碼 = N'" & PA & "' WHERE 群組碼 LIKE N'" & PA3 & "'"
    End Sub

    Friend Sub SQL_物料資料庫_群組碼修改41()
        ' Image library rows, old code from PA3.
        SQL1 = "UPDATE 物料圖庫 SET 群組碼 = N'" & PA & "' WHERE 群組碼 LIKE N'" & PA3 & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼修改51()
        ' Information control rows, old code from PA3.
        SQL1 = "UPDATE 物料資訊控制表 SET 群組碼 = N'" & PA & "' WHERE 群組碼 LIKE N'" & PA3 & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼修改61()
        ' Spec rows, old code from PA3.
        SQL1 = "UPDATE 物料規格表 SET 群組碼 = N'" & PA & "' WHERE 群組碼 LIKE N'" & PA3 & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼修改71()
        ' Purchase-order lines, old code from PA3.
        SQL1 = "UPDATE 採購單明細表 SET 群組碼 = N'" & PA & "' WHERE 群組碼 LIKE N'" & PA3 & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼修改81()
        ' Translated code-library rows, old code from PA3.
        SQL1 = "UPDATE  物料編碼庫轉語言  SET  群組碼 = N'" & PA & "'  WHERE  群組碼 LIKE N'" & PA3 & "'"
    End Sub
    Friend Sub SQL_物料資料庫_群組碼刪除()
        ' Exact-match delete of the master group row; its language rows are deleted by 群組碼刪除_語轉.
        SQL1 = "DELETE FROM 物料群組 WHERE (群組碼 = N'" & 引號(物料資料庫.群組碼_tb.Text) & "')"
    End Sub

    Friend Sub SQL_物料圖庫_圖檔讀取三() '依圖片流水號選取圖檔
        ConnOpen()
        ' Image binary by image serial PA3, executed through CmdSet_For_DGV rather than
        ' CmdSet_For_dr.
        SQL1 = "SELECT 圖檔 FROM 物料圖庫 WHERE 圖片流水號 LIKE N'" & PA3 & "'"
        CmdSet_For_DGV()
    End Sub
    Friend Sub SQL_物料圖庫_圖檔讀取四() '依群組選取圖片
        ConnOpen()
        ' Group image for group PA3, through CmdSet_For_DGV.
        SQL1 = "SELECT 圖片 FROM 物料群組 WHERE 群組碼 LIKE N'" & PA3 & "'"
        CmdSet_For_DGV()
    End Sub
    Friend Sub SQL_物料資料庫_群組碼批量修改1()
        ConnOpen()
        ' 批量修改1 to 批量修改6 and _語轉1 move one rule (PA3) from group PA2 to group PA1, one table per
        ' procedure, each opening and executing on its own.
        SQL1 = "UPDATE 物料編碼庫 SET 群組碼 = N'" & PA1 & "' WHERE 群組碼 LIKE N'" & PA2 & "' AND 料號原則 LIKE N'" & PA3 & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_群組碼批量修改2()
        ConnOpen()
        ' Information control rows.
        SQL1 = "UPDATE 物料資訊控制表 SET 群組碼 = N'" & PA1 & "' WHERE 群組碼 LIKE N'" & PA2 & "' AND 料號原則 LIKE N'" & PA3 & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_群組碼批量修改3()
        ConnOpen()
        ' Image library rows.
        SQL1 = "UPDATE 物料圖庫 SET 群組碼 = N'" & PA1 & "' WHERE 群組碼 LIKE N'" & PA2 & "' AND 料號原則 LIKE N'" & PA3 & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_群組碼批量修改4()
        ConnOpen()
        ' Spec rows.
        SQL1 = "UPDATE 物料規格表 SET 群組碼 = N'" & PA1 & "' WHERE 群組碼 LIKE N'" & PA2 & "' AND 料號原則 LIKE N'" & PA3 & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_群組碼批量修改5()
        ConnOpen()
        ' Purchase-order lines.
        SQL1 = "UPDATE 採購單明細表 SET 群組碼 = N'" & PA1 & "' WHERE 群組碼 LIKE N'" & PA2 & "' AND 料號原則 LIKE N'" & PA3 & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_群組碼批量修改6()
        ConnOpen()
        ' In 請購單明細表 the rule is held in the 群組原則 column, so this statement filters on that column
        ' instead of 料號原則.
        SQL1 = "UPDATE 請購單明細表 SET 群組碼 = N'" & PA1 & "' WHERE 群組碼 LIKE N'" & PA2 & "' AND 群組原則 LIKE N'" & PA3 & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_群組碼批量修改_語轉1()
        ConnOpen()
        ' Translated code-library rows.
        SQL1 = "UPDATE 物料編碼庫轉語言 SET 群組碼 = N'" & PA1 & "' WHERE 群組碼 LIKE N'" & PA2 & "' AND 料號原則 LIKE N'" & PA3 & "'"
        CmdSet_For_dr()
    End Sub
#Region "物料編碼庫"
    Friend Sub SQL_物料資料庫_物料編碼庫重複確認()
        ConnOpen()
        ' Looks the rule up across every group, so a rule already used under another group also
        ' counts as a duplicate.
        SQL1 = "SELECT 群組碼, 料號原則, 原則說明 FROM 物料編碼庫 WHERE 料號原則 LIKE N'" & PA & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_物料編碼庫新增()
        ConnOpen()
        ' PA1 to PA4 become group, rule, description and unit, in that order.
        SQL1 = "INSERT INTO 物料編碼庫 (群組碼, 料號原則, 原則說明, 單位) VALUES (N'" & PA1 & "', N'" & PA2 & "', N'" & PA3 & "', N'" & PA4 & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_物料編碼庫語轉重複確認()
        ConnOpen()
        ' Checks whether any translation row already exists for rule PA, in any language.
        SQL1 = "SELECT 群組碼 FROM 物料編碼庫轉語言 WHERE 料號原則 LIKE N'" & PA & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_物料編碼庫新增_語轉1()
        ConnOpen()
        ' Traditional-Chinese name of the rule, taken from 品名1_tb.
        SQL1 = "INSERT INTO 物料編碼庫轉語言 (群組碼, 料號原則, 語言, 品名) VALUES (N'" & PA1 & "', N'" & PA2 & "', N'繁體中文', N'" & 物料資料庫.品名1_tb.Text & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_物料編碼庫新增_語轉2()
        ConnOpen()
        ' English name of the rule, taken from 品名2_tb.
        SQL1 = "INSERT INTO 物料編碼庫轉語言 (群組碼, 料號原則, 語言, 品名) VALUES (N'" & PA1 & "', N'" & PA2 & "', N'English', N'" & 物料資料庫.品名2_tb.Text & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_物料編碼庫新增_語轉3()
        ConnOpen()
        ' Indonesian name of the rule, taken from 品名3_tb.
        SQL1 = "INSERT INTO 物料編碼庫轉語言 (群組碼, 料號原則, 語言, 品名) VALUES (N'" & PA1 & "', N'" & PA2 & "', N'Indonesian', N'" & 物料資料庫.品名3_tb.Text & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_物料編碼庫新增_語轉4()
        ConnOpen()
        ' Generic form: the language comes from PA11 and the name from PA5.
        SQL1 = "INSERT INTO 物料編碼庫轉語言 (群組碼, 料號原則, 語言, 品名) VALUES (N'" & PA1 & "', N'" & PA2 & "', N'" & PA11 & "', N'" & PA5 & "')"
        CmdSet_For_dr()
    End Sub

#End Region

#Region "物料品名修改儲存"
    Friend Sub SQL_物料資料庫_修改品名後存檔1()
        ConnOpen()
        ' The 修改品名後存檔 set renames rule PA4 of group PA3 to PA1 in each table. This first one also
        ' writes the description PA2.
        SQL1 = "UPDATE 物料編碼庫 SET 料號原則 = N'" & PA1 & "',原則說明 = N'" & PA2 & "' WHERE 群組碼 LIKE N'" & PA3 & "' AND 料號原則 LIKE N'" & PA4 & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_修改品名後存檔2()
        ConnOpen()
        ' Control row: new rule and name.
        SQL1 = "UPDATE 物料資訊控制表 SET 料號原則 = N'" & PA1 & "',品名 = N'" & PA2 & "' WHERE 群組碼 LIKE N'" & PA3 & "' AND 料號原則 LIKE N'" & PA4 & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_修改品名後存檔3()
        ConnOpen()
        ' Image rows: rule only.
        SQL1 = "UPDATE 物料圖庫 SET 料號原則 = N'" & PA1 & "' WHERE 群組碼 LIKE N'" & PA3 & "' AND 料號原則 LIKE N'" & PA4 & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_修改品名後存檔4()
        ConnOpen()
        ' Spec rows: rule only.
        SQL1 = "UPDATE 物料規格表 SET 料號原則 = N'" & PA1 & "' WHERE 群組碼 LIKE N'" & PA3 & "' AND 料號原則 LIKE N'" & PA4 & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_修改品名後存檔5()
        ConnOpen()
        ' Purchase-order lines: rule only.
        SQL1 = "UPDATE 採購單明細表 SET 料號原則 = N'" & PA1 & "' WHERE 群組碼 LIKE N'" & PA3 & "' AND 料號原則 LIKE N'" & PA4 & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_修改品名後存檔6()
        ConnOpen()
        ' Requisition lines keep the rule in 群組原則, so that column is both updated and matched.
        SQL1 = "UPDATE 請購單明細表 SET 群組原則 = N'" & PA1 & "' WHERE 群組碼 LIKE N'" & PA3 & "' AND 群組原則 LIKE N'" & PA4 & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_修改品名後存檔_語轉1()
        ConnOpen()
        ' Traditional-Chinese translation row; the name comes from 品名1_tb and the row is matched
        ' by old rule PA4, group PA3 and language.
        SQL1 = "UPDATE 物料編碼庫轉語言 SET 料號原則 = N'" & PA2 & "',品名 = N'" & 物料資料庫.品名1_tb.Text & "' 
                WHERE 群組碼 LIKE N'" & PA3 & "' AND 料號原則 LIKE N'" & PA4 & "' AND 語言 LIKE N'繁體中文'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_修改品名後存檔_語轉2()
        ConnOpen()
        ' English translation row; the name comes from 品名2_tb.
        SQL1 = "UPDATE 物料編碼庫轉語言 SET 料號原則 = N'" & PA2 & "',品名 = N'" & 物料資料庫.品名2_tb.Text & "' 
                WHERE 群組碼 LIKE N'" & PA3 & "' AND 料號原則 LIKE N'" & PA4 & "' AND 語言 LIKE N'English'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_修改品名後存檔_語轉3()
        ConnOpen()
        ' Indonesian translation row; the name comes from 品名3_tb.
        SQL1 = "UPDATE 物料編碼庫轉語言 SET 料號原則 = N'" & PA2 & "',品名 = N'" & 物料資料庫.品名3_tb.Text & "' 
                WHERE 群組碼 LIKE N'" & PA3 & "' AND 料號原則 LIKE N'" & PA4 & "' AND 語言 LIKE N'Indonesian'"
        CmdSet_For_dr()
    End Sub

#End Region

    Friend Sub SQL_物料編碼庫_品名修改() '批量更新物料編碼庫中的品名
        ConnOpen()
        ' Changes only the description, matched by group PA3 and rule PA4.
        SQL1 = "UPDATE 物料編碼庫 SET 原則說明 = N'" & PA2 & "' WHERE 群組碼 LIKE N'" & PA3 & "' AND 料號原則 LIKE N'" & PA4 & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資訊控制表_品名修改() '批量更新資訊控制表中的品名
        ConnOpen()
        ' The same name change in the control table.
        SQL1 = "UPDATE 物料資訊控制表 SET 品名 = N'" & PA2 & "' WHERE 群組碼 LIKE N'" & PA3 & "' AND 料號原則 LIKE N'" & PA4 & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料編碼庫_單位修改()
        ConnOpen()
        ' Here the argument order differs from the name updates: unit PA1, group PA2, rule PA3.
        SQL1 = "UPDATE 物料編碼庫 SET  單位 = N'" & PA1 & "' WHERE (群組碼  LIKE N'" & PA2 & "' AND 料號原則 LIKE N'" & PA3 & "')"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_物料資料庫_物料編碼庫刪除()
        ConnOpen()
        ' The deletes that follow each remove one table's rows for group PA1 and rule PA2; the
        ' caller runs the ones it needs for a full removal.
        SQL1 = "DELETE FROM 物料編碼庫 WHERE 群組碼 LIKE N'" & PA1 & "' AND 料號原則 LIKE N'" & PA2 & "'"
        CmdSet_For_dr()
    End Sub
#Region "物料資訊控制表"

#End Region
    Friend Sub SQL_物料資料庫_物料資訊控制表刪除3()
        ConnOpen()
        ' Information control rows.
        SQL1 = "DELETE FROM 物料資訊控制表 WHERE 群組碼 LIKE N'" & PA1 & "' AND 料號原則 LIKE N'" & PA2 & "'"
        CmdSet_For_dr()
    End Sub
#Region "物料規格表"

#End Region

    Friend Sub SQL_物料資料庫_物料規格表刪除()
        ConnOpen()
        ' Spec rows.
        SQL1 = "DELETE FROM 物料規格表 WHERE 群組碼 LIKE N'" & PA1 & "' AND 料號原則 LIKE N'" & PA2 & "'"
        CmdSet_For_dr()
    End Sub

#Region "物料圖庫"

    Friend Sub SQL_物料資料庫_物料圖庫刪除()
        ConnOpen()
        ' Image rows.
        SQL1 = "DELETE FROM 物料圖庫 WHERE 群組碼 LIKE N'" & PA1 & "' AND 料號原則 LIKE N'" & PA2 & "'"
        CmdSet_For_dr()
    End Sub

#End Region

    Friend Sub SQL_物料資料庫_物料規格表刪除_語轉()
        ConnOpen()
        ' Despite the name, this deletes translation rows from 物料編碼庫轉語言, in every language.
        SQL1 = "DELETE FROM 物料編碼庫轉語言 WHERE 群組碼 LIKE N'" & PA1 & "' AND 料號原則 LIKE N'" & PA2 & "'"
        CmdSet_For_dr()
    End Sub

#Region "圖片庫"
    Friend Sub SQL_物料資料庫_物料圖片流水號最後一筆() '顯示最後的圖檔流水號
        ConnOpen()
        ' TOP (1) with descending order returns the highest existing image serial.
        SQL1 = "SELECT TOP (1) 圖片流水號 FROM 物料圖庫 ORDER BY 圖片流水號 DESC"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_圖檔入系統()

        ConnOpen()
        ' INSERT … SELECT with literal values plus the @binary_file placeholder; CmdSet_For_dr_pic
        ' is the executor used for every statement here that carries it. New images start at
        ' version V01.
        SQL1 = "INSERT INTO 物料圖庫 (圖片流水號, 群組碼, 料號原則, 版本, 圖檔) SELECT '" & 引號(物料資料庫.圖檔編號_tb.Text) & "', '" & 引號(物料資料庫.群組碼1_tb.Text) & "', 
                '" & 引號(物料資料庫.物料原則_tb.Text) & "', 'V01', @binary_file"
        CmdSet_For_dr_pic()
    End Sub
    Friend Sub SQL_物料資料庫_圖檔入系統1()

        ConnOpen()
        ' The same insert with serial, group and rule taken from PA20, PA21 and PA22.
        SQL1 = "INSERT INTO 物料圖庫 (圖片流水號, 群組碼, 料號原則, 版本, 圖檔) SELECT '" & PA20 & "', '" & PA21 & "', '" & PA22 & "', 'V01', @binary_file"
        CmdSet_For_dr_pic()
    End Sub
    Friend Sub SQL_物料圖庫_圖片版本()
        ConnOpen()
        ' Current version of the image whose serial is in 圖檔編號_tb.
        SQL1 = "SELECT 版本 FROM  物料圖庫 WHERE (圖片流水號 = '" & 物料資料庫.圖檔編號_tb.Text & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料圖庫_圖片修改()

        ConnOpen()
        ' Replaces the binary and sets the version to PA48 in one statement.
        SQL1 = "UPDATE 物料圖庫 SET 版本 = '" & PA48 & "', 圖檔 = @binary_file WHERE (圖片流水號 = '" & 物料資料庫.圖檔編號_tb.Text & "')"
        CmdSet_For_dr_pic()
    End Sub
    Friend Sub SQL_物料圖庫_群組圖片版本()
        ConnOpen()
        ' Version of the group image for the code in 群組碼_tb.
        SQL1 = "SELECT 版本 FROM 物料群組 WHERE (群組碼 = '" & 物料資料庫.群組碼_tb.Text & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料圖庫_群組圖片版本1()
        ConnOpen()
        ' Version and code of group PA20, matched with LIKE.
        SQL1 = "SELECT 版本, 群組碼 FROM 物料群組 WHERE (群組碼 LIKE '" & PA20 & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料圖庫_群組圖片修改()
        ConnOpen()
        ' Replaces the group image and its version.
        SQL1 = "UPDATE 物料群組 SET 版本 = '" & PA48 & "', 圖片 = @binary_file WHERE (群組碼 = '" & 物料資料庫.群組碼_tb.Text & "')"
        CmdSet_For_dr_pic()
    End Sub
    Friend Sub SQL_物料圖庫_群組圖片修改1()
        ConnOpen()
        ' The same replacement for group PA20.
        SQL1 = "UPDATE 物料群組 SET 版本 = '" & PA48 & "', 圖片 = @binary_file WHERE (群組碼 = '" & PA20 & "')"
        CmdSet_For_dr_pic()
    End Sub

    Friend Sub SQL_物料資料庫_物料圖庫()
        ConnOpen()
        ' Exact-match delete of one image by serial.
        SQL1 = "DELETE FROM 物料圖庫 WHERE (圖片流水號 = N'" & 引號(物料資料庫.圖檔編號_tb.Text) & "')"
        CmdSet_For_dr()
    End Sub
#End Region

#Region "規格庫抬頭指定"
    Friend Sub SQL_物料資料庫_規格庫抬頭指定重複查詢() '如無重複才可新增
        ConnOpen()
        ' The caller adds the designation only if this returns nothing; no language filter is
        ' applied, so a row in any language counts.
        SQL1 = "SELECT 規格庫抬頭指定, A1, A2, A3, A4, A5, A6, A7, A8 FROM 規格庫抬頭 WHERE 規格庫抬頭指定 LIKE N'" & 物料資料庫.規格庫抬頭指定_tb.Text & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_規格庫抬頭指定修改()
        ConnOpen()
        ' Updates the captions of one designation for the language selected in 系統語言_cb; the other
        ' language rows are untouched.
        SQL1 = "UPDATE 規格庫抬頭 SET A1 = N'" & 引號(物料資料庫.A1_tb.Text) & "', A2 = N'" & 引號(物料資料庫.A2_tb.Text) & "', A3 = N'" & 引號(物料資料庫.A3_tb.Text) & "', A4 = N'" & 引號(物料資料庫.A4_tb.Text) & "', A5 = N'" & 引號(物料資料庫.A5_tb.Text) & "', A6 = N'" & 引號(物料資料庫.A6_tb.Text) & "', A7 = N'" & 引號(物料資料庫.A7_tb.Text) & "', A8 = N'" & 引號(物料資料庫.A8_tb.Text) & "' 
               WHERE 規格庫抬頭指定 LIKE N'" & 引號(物料資料庫.規格庫抬頭指定_tb.Text) & "' AND 語言 LIKE N'" & 引號(物料資料庫.系統語言_cb.Text) & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_規格庫抬頭指定刪除()
        ConnOpen()
        ' SQL字面 makes % or _ in the designation match literally, so the delete cannot spread to
        ' other designations. There is no language filter, so every language row of that
        ' designation is removed.
        SQL1 = "DELETE FROM 規格庫抬頭 WHERE 規格庫抬頭指定 LIKE N'" & SQL字面(物料資料庫.規格庫抬頭指定_tb.Text) & "'"
        CmdSet_For_dr()
    End Sub
#End Region

#Region "物料資訊控制表"
    Friend Sub SQL_物料資料庫_物料資訊控制表重複查詢() '如無重複才可新增
        ' Only assigns SQL1; the caller runs it and adds the control row only if nothing comes
        ' back.
        SQL1 = "SELECT 群組碼 FROM 物料資訊控制表 
                WHERE 群組碼 LIKE N'" & 物料資料庫.群組碼2_tb.Text & "' AND 料號原則 LIKE N'" & 物料資料庫.物料原則2_tb.Text & "'"
    End Sub
    Friend Sub SQL_物料資料庫_物料資訊控制表新增()
        ' PA6 to PA10 become name, group, rule, spec number and header designation.
        SQL1 = "INSERT INTO 物料資訊控制表 (品名, 群組碼, 料號原則, 規格庫編號, 規格庫抬頭指定) VALUES (N'" & PA6 & "', N'" & PA7 & "', N'" & PA8 & "', N'" & PA9 & "', N'" & PA10 & "')"
    End Sub
    Friend Sub SQL_物料資訊控制表_資訊修改()
        ConnOpen()
        ' First statement: stores the selected spec number and header designation for this group
        ' and rule.
        SQL1 = "UPDATE 物料資訊控制表 SET 規格庫編號 = N'" & 物料資料庫.規格庫編號1_cb.Text & "', 規格庫抬頭指定 = N'" & 物料資料庫.規格庫抬頭指定1_cb.Text & "' 
                WHERE 群組碼 LIKE N'" & 物料資料庫.群組碼2_tb.Text & "' AND 料號原則 LIKE N'" & 物料資料庫.物料原則2_tb.Text & "'"
        CmdSet_For_dr()
        ' ConnOpen runs again before the second statement, which reuses SQL1.
        ConnOpen()

        ' Resets S1 to S8 to 1 for every spec row of the rule. The match is on 料號原則 only, so spec
        ' rows of that rule under any group are reset.
        SQL1 = "UPDATE 物料規格表 SET S1 = 1, S2 = 1, S3 = 1, S4 = 1, S5 = 1, S6 = 1, S7 = 1, S8 = 1 WHERE ( 料號原則 LIKE N'" & 物料資料庫.物料原則2_tb.Text & "')"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_物料資料庫_物料資訊控制表刪除()
        ' The name must match as well, so a row whose name differs from 原則說明_tb is kept.
        SQL1 = "DELETE FROM 物料資訊控制表 WHERE 群組碼 LIKE N'" & 物料資料庫.群組碼2_tb.Text & "' AND 料號原則 LIKE N'" & 物料資料庫.物料原則2_tb.Text & "' AND 品名  LIKE N'" & 物料資料庫.原則說明_tb.Text & "'"
    End Sub

#End Region

    Friend Sub SQL_物料規格表_修改()
        ConnOpen()
        ' PA11 selects the part number; PA1 to PA8 become A1 to A8, PA9 and PA10 the minimum and
        ' maximum stock, and PA12 the sort value.
        SQL1 = "UPDATE 物料規格表 SET A1 = N'" & PA1 & "', A2 = N'" & PA2 & "', A3 = N'" & PA3 & "', A4 = N'" & PA4 & "', A5 = N'" & PA5 & "', A6 = N'" & PA6 & "', A7 = N'" & PA7 & "', 
                                          A8 = N'" & PA8 & "', 最低庫存量 = N'" & PA9 & "' , 最高庫存量 = N'" & PA10 & "', 排序 = N'" & PA12 & "'
                WHERE (料號  LIKE N'" & PA11 & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料規格表_後四碼()
        ConnOpen()
        ' Returns the last four characters of the highest part number under rule PA, ordered as
        ' text. Example: highest "AB-0012" returns "0012".
        SQL1 = "SELECT TOP (1) RIGHT(料號, 4) AS 後四碼 FROM 物料規格表 WHERE (料號原則 LIKE N'" & PA & "') ORDER BY 料號 DESC"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料規格表_後兩碼()
        ConnOpen()
        ' Two-character version of the above: "AB-12" returns "12".
        SQL1 = "SELECT TOP (1) RIGHT(料號, 2) AS 後兩碼 FROM 物料規格表 WHERE (料號原則 LIKE N'" & PA & "') ORDER BY 料號 DESC"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料規格表_料號查詢() '如無重複才可新增
        ConnOpen()
        ' Builds the candidate part number as PA1, a hyphen, then PA2. Example: "AB" and "0013"
        ' check for "AB-0013".
        SQL1 = "SELECT 料號 FROM 物料規格表 WHERE (料號 LIKE N'" & PA1 & "-" & PA2 & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料規格表_料號查詢1() '如無重複才可新增
        ConnOpen()
        ' The same duplicate check against a ready-made part number in PA2.
        SQL1 = "SELECT 料號 FROM 物料規格表 WHERE (料號 LIKE N'" & PA2 & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料規格表_新增()
        ConnOpen()
        ' New spec rows start with an empty 圖檔編號, minimum and maximum stock of 0 and S1 to S8 set
        ' to 1. PA3, PA4 and PA50 give group, rule and part number, and PA5 to PA12 give A1 to A8.
        SQL1 = "INSERT INTO 物料規格表 (群組碼, 料號原則, 料號, 圖檔編號, A1, A2, A3, A4, A5, A6, A7, A8, 最低庫存量, 最高庫存量, S1, S2, S3, S4, S5, S6, S7, S8) 
                VALUES (N'" & PA3 & "', N'" & PA4 & "', N'" & PA50 & "', N'', N'" & PA5 & "', N'" & PA6 & "', N'" & PA7 & "', N'" & PA8 & "', N'" & PA9 & "', N'" & PA10 & "', 
                        N'" & PA11 & "', N'" & PA12 & "', N'0', N'0', N'1', N'1', N'1', N'1', N'1', N'1', N'1', N'1')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料規格表_刪除()
        ConnOpen()
        ' Deletes spec rows by part number PA1.
        SQL1 = "DELETE FROM 物料規格表 WHERE (料號 LIKE N'" & PA1 & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_倉儲明細表_料號修改()
        ConnOpen()
        ' The 料號修改 set renames part number PA11 to PA10 in one table per procedure; this is
        ' warehouse rows.
        SQL1 = "UPDATE 倉儲明細表 SET 料號 = N'" & PA10 & "' WHERE (料號  LIKE N'" & PA11 & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_請購單明細表_料號修改()
        ConnOpen()
        ' Requisition lines.
        SQL1 = "UPDATE 請購單明細表 SET 料號 = N'" & PA10 & "' WHERE (料號  LIKE N'" & PA11 & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_採購單明細表_料號修改()
        ConnOpen()
        ' Purchase-order lines.
        SQL1 = "UPDATE 採購單明細表 SET 料號 = N'" & PA10 & "' WHERE (料號  LIKE N'" & PA11 & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_合約試算明細表_料號修改()
        ConnOpen()
        ' Contract-estimate lines.
        SQL1 = "UPDATE 合約試算明細表 SET 料號 = N'" & PA10 & "' WHERE (料號  LIKE N'" & PA11 & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料規格表_料號修改()
        ConnOpen()
        ' Spec rows.
        SQL1 = "UPDATE 物料規格表 SET 料號 = N'" & PA10 & "' WHERE (料號  LIKE N'" & PA11 & "')"
        CmdSet_For_dr()
    End Sub

#Region "物料資料庫複製"
    Friend Sub SQL_物料資料庫_物料資訊控制表刪除1() 'OK
        ConnOpen()
        ' Despite the name, this deletes from 物料規格表 by part number PA.
        SQL1 = "DELETE FROM 物料規格表 WHERE 料號 LIKE N'" & PA & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_複製圖檔() 'OK
        ConnOpen()
        ' Copies the binary and group from the image with serial PA4 into a new row with serial
        ' PA5 and rule PA2. 版本 is not set by this insert.
        SQL1 = "INSERT INTO 物料圖庫 (圖片流水號, 圖檔, 群組碼, 料號原則) SELECT '" & PA5 & "' AS 圖片流水號, 圖檔, 群組碼, '" & PA2 & "' AS 料號原則
                FROM        物料圖庫 AS 物料圖庫_1
                WHERE      (圖片流水號 LIKE N'" & PA4 & "')"
        CmdSet_For_dr()
    End Sub


#End Region

    Friend Sub SQL_物料規格表_修改1()
        ConnOpen()
        ' Writes the S1 to S8 flags from PA1 to PA8 for part number PA11.
        SQL1 = "UPDATE 物料規格表 SET S1 = N'" & PA1 & "', S2 = N'" & PA2 & "', S3 = N'" & PA3 & "', S4 = N'" & PA4 & "', S5 = N'" & PA5 & "', S6 = N'" & PA6 & "', S7 = N'" & PA7 & "', 
                                          S8 = N'" & PA8 & "' WHERE (料號  LIKE N'" & PA11 & "')"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_物料資訊控制表_規格庫抬頭指定1()
        ConnOpen()
        ' Designations that start with "HE" followed by PA25.
        SQL1 = "SELECT 規格庫抬頭指定 FROM 規格庫抬頭 WHERE 規格庫抬頭指定 LIKE 'HE" & PA25 & "%' GROUP BY 規格庫抬頭指定 ORDER BY 規格庫抬頭指定"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_新物料群組_刪除() 'OK
        ConnOpen()
        ' No language filter, so every language row of new-group entry PA10 is deleted.
        SQL1 = "DELETE 物料新群組 WHERE  (編號 LIKE '" & PA10 & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_新物料群組_修改_中() 'OK
        ConnOpen()
        ' Sets all five levels of the traditional-Chinese row of entry PA10 from PA20 to PA24.
        SQL1 = "UPDATE  物料新群組  SET  第一層 = N'" & PA20 & "', 第二層 = N'" & PA21 & "', 第三層 = N'" & PA22 & "', 第四層 = N'" & PA23 & "', 第五層 = N'" & PA24 & "'
                WHERE  (語言 LIKE '繁體中文') AND (編號 LIKE '" & PA10 & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_新物料群組_修改_英()
        ConnOpen()
        ' English row of the same entry.
        SQL1 = "UPDATE  物料新群組  SET  第一層 = N'" & PA20 & "', 第二層 = N'" & PA21 & "', 第三層 = N'" & PA22 & "', 第四層 = N'" & PA23 & "', 第五層 = N'" & PA24 & "'
                WHERE  (語言 LIKE 'English') AND (編號 LIKE '" & PA10 & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_新物料群組_修改_印()
        ConnOpen()
        ' Indonesian row of the same entry.
        SQL1 = "UPDATE  物料新群組  SET  第一層 = N'" & PA20 & "', 第二層 = N'" & PA21 & "', 第三層 = N'" & PA22 & "', 第四層 = N'" & PA23 & "', 第五層 = N'" & PA24 & "'
                WHERE  (語言 LIKE 'Indonesian') AND (編號 LIKE '" & PA10 & "')"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_新物料群組_新增() 'OK
        ConnOpen()
        ' Entry id PA10, language PA11, levels PA20 to PA24.
        SQL1 = "INSERT INTO 物料新群組 (編號, 語言, 第一層, 第二層, 第三層, 第四層, 第五層) 
                VALUES (N'" & PA10 & "',N'" & PA11 & "',N'" & PA20 & "',N'" & PA21 & "',N'" & PA22 & "',N'" & PA23 & "',N'" & PA24 & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_新物料群組_流水號() 'OK
        ConnOpen()
        ' Lists every id in descending order, so the first row read holds the highest id.
        SQL1 = "SELECT  編號  FROM  物料新群組 ORDER BY 編號 DESC"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_新物料群組_指定修改() 'OK
        ConnOpen()
        ' Assigns new group PA20 to every code row of rule PA10, in any group.
        SQL1 = "UPDATE  物料編碼庫  SET  新群組碼 = N'" & PA20 & "' WHERE  (料號原則 LIKE N'" & PA10 & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_物料資料庫_規格庫抬頭指定新增()
        ConnOpen()
        ' Adds one caption row; its language comes from PA, which is written as a plain quoted
        ' literal.
        SQL1 = "INSERT INTO 規格庫抬頭 (規格庫抬頭指定, A1, A2, A3, A4, A5, A6, A7, A8, 語言) VALUES (N'" & 引號(物料資料庫.規格庫抬頭指定_tb.Text) & "', N'" & 引號(物料資料庫.A1_tb.Text) & "', N'" & 引號(物料資料庫.A2_tb.Text) & "', N'" & 引號(物料資料庫.A3_tb.Text) & "', N'" & 引號(物料資料庫.A4_tb.Text) & "', N'" & 引號(物料資料庫.A5_tb.Text) & "', N'" & 引號(物料資料庫.A6_tb.Text) & "', N'" & 引號(物料資料庫.A7_tb.Text) & "', N'" & 引號(物料資料庫.A8_tb.Text) & "' , '" & PA & "')"
        CmdSet_For_dr()
    End Sub

#End Region

#Region "倉儲分區控制表"
    Friend Sub SQL_倉名_下拉清單()
        ConnOpen()
        ' CXL = '0' leaves out cancelled warehouses, and the list is ordered by level, then
        ' number.
        SQL1 = "SELECT 倉名 FROM 倉儲分區控制表 WHERE CXL = '0' ORDER BY 倉級, 倉名編號"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_料號原則前二_下拉清單()
        ConnOpen()
        ' The distinct first two characters of the rules, feeding the middle-part list below
        ' through PA9.
        SQL1 = "SELECT LEFT(料號原則, 2) AS 原則前二 FROM 物料編碼庫 GROUP BY LEFT(料號原則, 2)"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_料號原則中段_下拉清單()
        ConnOpen()
        ' Drops the first three characters, reverses, drops five characters from the end, then
        ' reverses back. Example: "AB-XYZ-0001" gives "XYZ-0001", reversed "1000-ZYX", cut to
        ' "ZYX", reversed to "XYZ". The length 50 caps each piece.
        SQL1 = "SELECT REVERSE(SUBSTRING(REVERSE(SUBSTRING(料號原則, 4, 50)), 6, 50)) AS 原則中段
                FROM 物料編碼庫
                WHERE (LEFT(料號原則, 2) LIKE N'" & PA9 & "')
                GROUP BY   REVERSE(SUBSTRING(REVERSE(SUBSTRING(料號原則, 4, 50)), 6, 50))
                ORDER BY   原則中段"
        CmdSet_For_dr()
    End Sub


    Friend Sub SQL_倉儲分區控制表_清單()
        ConnOpen()
        ' The full zone list, cancelled ones included, for the grid.
        SQL1 = "SELECT 倉級, 倉名編號, 倉名, CXL FROM 倉儲分區控制表 ORDER BY 倉級, 倉名編號"
        CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_倉儲分區控制表_最後一筆()
        ConnOpen()
        ' Highest existing warehouse number.
        SQL1 = "SELECT TOP(1) 倉名編號 FROM 倉儲分區控制表 ORDER BY 倉名編號 DESC"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_倉儲分區控制表_倉名查詢() '如無重複才可新增
        ConnOpen()
        ' Checked is a Boolean, so concatenating it writes the text True or False into the
        ' comparison with CXL.
        SQL1 = "SELECT 倉名編號 FROM 倉儲分區控制表 WHERE 倉名 LIKE N'" & 引號(倉儲分區控制表.倉名_tb.Text) & "' AND CXL =  N'" & 倉儲分區控制表.CXL_ch.Checked & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_倉儲分區控制表_不重複查詢() '如無重複才可新增
        ConnOpen()
        ' A row matching level, number, name and CXL already exists when this returns anything.
        SQL1 = "SELECT 倉名編號 FROM 倉儲分區控制表 
                WHERE 倉級 LIKE N'" & 引號(倉儲分區控制表.倉級_tb.Text) & "' AND 倉名編號 LIKE N'" & 引號(倉儲分區控制表.倉名編號_tb.Text) & "' AND 
                      倉名 LIKE N'" & 引號(倉儲分區控制表.倉名_tb.Text) & "' AND CXL =  N'" & 倉儲分區控制表.CXL_ch.Checked & "'"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_倉儲分區控制表_新增()
        ConnOpen()
        ' New zones are written with CXL '0', the value the warehouse drop-down filters on.
        SQL1 = "INSERT INTO 倉儲分區控制表 (倉級, 倉名編號, 倉名, CXL) 
                VALUES (N'" & 引號(倉儲分區控制表.倉級_tb.Text) & "',N'" & 引號(倉儲分區控制表.倉名編號_tb.Text) & "',N'" & 引號(倉儲分區控制表.倉名_tb.Text) & "', '0')"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_倉儲分區控制表_修改()
        ConnOpen()
        ' Level and number identify the row; the name and CXL (as True or False text) are
        ' rewritten.
        SQL1 = "UPDATE 倉儲分區控制表 SET 倉名 = N'" & 引號(倉儲分區控制表.倉名_tb.Text) & "', CXL =  N'" & 倉儲分區控制表.CXL_ch.Checked & "'
                WHERE (倉級 LIKE N'" & 引號(倉儲分區控制表.倉級_tb.Text) & "' AND 倉名編號 LIKE N'" & 引號(倉儲分區控制表.倉名編號_tb.Text) & "')"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_倉儲分區控制表_刪除()
        ConnOpen()
        ' SQL字面 makes all three LIKE comparisons literal, so wildcard characters in the textboxes
        ' cannot widen the delete.
        SQL1 = "DELETE FROM 倉儲分區控制表 
                WHERE 倉級 LIKE N'" & SQL字面(倉儲分區控制表.倉級_tb.Text) & "' AND 倉名編號 LIKE N'" & SQL字面(倉儲分區控制表.倉名編號_tb.Text) & "' AND 倉名 LIKE N'" & SQL字面(倉儲分區控制表.倉名_tb.Text) & "'"
        CmdSet_For_dr()
    End Sub

#End Region

#Region "入庫修正"
    Friend Sub SQL_入庫申請無指定()
        ConnOpen()
        ' Warehouse rows with an empty 倉庫作業 whose level and number pair has no match in 倉儲分區控制表,
        ' grouped to one row per job number.
        SQL1 = "SELECT     倉儲明細表.執行單號, 倉儲分區控制表.倉名, 倉儲明細表.倉級, 倉儲分區控制表.倉級 AS 倉級_1, 倉儲明細表.倉名編號, 倉儲分區控制表.倉名編號 AS 倉名編號_1
                FROM       倉儲明細表 LEFT OUTER JOIN 倉儲分區控制表 ON 倉儲明細表.倉級 = 倉儲分區控制表.倉級 AND 倉儲明細表.倉名編號 = 倉儲分區控制表.倉名編號
                WHERE     (倉儲明細表.倉庫作業 LIKE N'') AND (倉儲分區控制表.倉名編號 IS NULL)
                GROUP BY   倉儲明細表.執行單號, 倉儲分區控制表.倉名, 倉儲明細表.倉級, 倉儲分區控制表.倉級, 倉儲明細表.倉名編號, 倉儲分區控制表.倉名編號"
        CmdSet_For_DGV()
    End Sub
    Friend Sub SQL_倉儲明細表修正入庫資料()
        ConnOpen()
        ' Moves every row of job PA1 to level PA2 and number PA3.
        SQL1 = "UPDATE 倉儲明細表 SET 倉級 = N'" & PA2 & "', 倉名編號 = N'" & PA3 & "' WHERE (執行單號 LIKE N'" & PA1 & "')"
        CmdSet_For_dr()
    End Sub
#End Region

    Friend Sub SQL_物料群組_舊1()
        ConnOpen()
        ' Top level of the old classification; the lower levels are fetched by code prefix below.
        SQL1 = "SELECT  編碼, 項目  FROM  物料舊分類  WHERE  (層級 LIKE '1')  ORDER BY  編碼"
        CmdSet_For_DGV()
    End Sub
    Friend Sub SQL_物料群組_舊2()
        ConnOpen()
        ' Level 2 codes that start with the parent code in PA10.
        SQL1 = "SELECT  編碼, 項目  FROM  物料舊分類  WHERE  (層級 LIKE '2') AND (編碼 LIKE '" & PA10 & "%')  ORDER BY  編碼"
        CmdSet_For_DGV()
    End Sub
    Friend Sub SQL_物料群組_舊3()
        ConnOpen()
        ' Level 3 under prefix PA10.
        SQL1 = "SELECT  編碼, 項目  FROM  物料舊分類  WHERE  (層級 LIKE '3') AND (編碼 LIKE '" & PA10 & "%')  ORDER BY  編碼"
        CmdSet_For_DGV()
    End Sub
    Friend Sub SQL_物料群組_舊4()
        ConnOpen()
        ' Level 4 under prefix PA10.
        SQL1 = "SELECT  編碼, 項目  FROM  物料舊分類  WHERE  (層級 LIKE '4') AND (編碼 LIKE '" & PA10 & "%')  ORDER BY  編碼"
        CmdSet_For_DGV()
    End Sub


    Friend Sub SQL_查詢群組_舊1()
        ConnOpen()
        ' Highest level-1 code, compared as text.
        SQL1 = "SELECT  TOP(1) 編碼  FROM  物料舊分類  WHERE  (層級 LIKE '1')  ORDER BY  編碼 DESC"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_查詢群組_舊2()
        ConnOpen()
        ' Highest level-2 code under prefix PA10.
        SQL1 = "SELECT  TOP(1) 編碼  FROM  物料舊分類  WHERE  (層級 LIKE '2') AND (編碼 LIKE '" & PA10 & "%')  ORDER BY  編碼 DESC"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_查詢群組_舊3()
        ConnOpen()
        ' Highest level-3 code under prefix PA10.
        SQL1 = "SELECT  TOP(1) 編碼  FROM  物料舊分類  WHERE  (層級 LIKE '3') AND (編碼 LIKE '" & PA10 & "%')  ORDER BY  編碼 DESC"
        CmdSet_For_dr()
    End Sub
    Friend Sub SQL_查詢群組_舊4()
        ConnOpen()
        ' Highest level-4 code under prefix PA10.
        SQL1 = "SELECT  TOP(1) 編碼  FROM  物料舊分類  WHERE  (層級 LIKE '4') AND (編碼 LIKE '" & PA10 & "%')  ORDER BY  編碼 DESC"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_舊群組_新增()
        ConnOpen()
        ' PA12 is the code, PA11 the item text and PA13 the level.
        SQL1 = "INSERT INTO 物料舊分類 (編碼, 項目, 層級) VALUES (N'" & PA12 & "',N'" & PA11 & "',N'" & PA13 & "')"
        CmdSet_For_dr()
    End Sub

    Friend Sub SQL_舊群組_修改()
        ConnOpen()
        ' Renames the item of code PA12; the code and level stay unchanged.
        SQL1 = "UPDATE 物料舊分類 SET 項目 = N'" & PA11 & "' WHERE 編碼 LIKE N'" & PA12 & "'"
        CmdSet_For_dr()
    End Sub

End Module

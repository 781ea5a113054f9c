' Maintains material groups and material numbering rules on this form: adding, changing and
' deleting group codes, downloading stored pictures to .jpg files, moving checked materials from
' an old group to a new one, and adding a new numbering rule with a generated picture serial.
' Every database step follows the same pattern. A SQL_ method prepares the statement from shared
' form fields such as PA, PA1–PA3 and PA49. Then CmdSet_For_dr or a SET_ helper runs it on the
' shared conn, cmd and dr. 式共用2 or 式共用3 reconnects before each step. After each change, 式共用1
' reloads the group, list, control-table and dropdown views.
Imports System.Net.Sockets
Partial Public Class 物料資料庫
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs SQL1 on conn as a non-query. The Finally block closes conn and dr even when the execute
    ''' throws; the exception still propagates, so the save message appears only on success. It is
    ''' the last insert of 群組新增_bt_Click.
    ''' </summary>
    Private Sub SET_新增按鈕程式共用2()

        cmd.Connection = conn '使用conn為連接資料
        cmd.CommandText = SQL1
        Try
            cmd.ExecuteNonQuery()  '執行
            MsgBox("存檔完成!!")
        Finally
            conn.Close() '關閉
            dr.Close()  '關閉
        End Try

    End Sub
    ''' <summary>
    ''' Only replaces CommandText, so it relies on cmd already having its connection from earlier
    ''' code. Unlike the helper above, it has no Finally, so conn is closed only when the execute
    ''' succeeds.
    ''' </summary>
    Private Sub SET_修改按鈕程式共用1()

        cmd.CommandText = SQL1
        cmd.ExecuteNonQuery()  '執行
        MsgBox("存檔完成!!")
        conn.Close() '關閉

    End Sub
    ''' <summary>
    ''' Only the exact uppercase text YES continues; any other input, including an empty string from
    ''' Cancel, skips the delete. The caller must prepare the delete statement first, and conn is
    ''' closed in both branches.
    ''' </summary>
    Private Sub SET_刪除按鈕程式共用1()

        訊息回應 = InputBox("確定要刪除該筆資料?、請輸入大寫 [YES] 來繼續後續動作!!")
        If 訊息回應 = "YES" Then
            ConnOpen() '開啟連線
            CmdSet_For_dr() 'cmd執行動作是將讀取 dr 的資料 
            MsgBox("刪除完成!!")
        End If
        conn.Close() '關閉


    End Sub
    ''' <summary>
    ''' Same confirmation as the helper above, then refreshes the views through 式共用1. 群組刪除_bt_Click
    ''' calls both helpers, so the user is asked twice and only the statements confirmed with YES
    ''' run.
    ''' </summary>
    Private Sub SET_刪除按鈕程式共用2()

        訊息回應 = InputBox("確定要刪除該筆資料?、請輸入大寫 [YES] 來繼續後續動作!!")
        If 訊息回應 = "YES" Then
            ConnOpen() '開啟連線
            CmdSet_For_dr() 'cmd執行動作是將讀取 dr 的資料
            MsgBox("刪除完成!!")
        End If
        conn.Close() '關閉
        式共用1()

    End Sub
    ''' <summary>
    ''' Reloads every view that depends on group data. Set_清單1 first runs with 精準 False. At the end,
    ''' the list is loaded again normally when 物料品名_tb differs from 原則說明異動, or through the 語轉
    ''' variant when they match.
    ''' </summary>
    Private Sub 式共用1()

        Set_物料群組_語轉()
        Set_物料群組()

        精準 = False
        Set_清單1()
        Set_物料規格庫()
        物料資訊控制表1()
        物料資訊控制表2()
        物料資訊控制表3()
        Set_物料資訊控制表未新增()
        群組碼_cb_語轉_下拉表單資料載入()
        群組碼_cb_下拉表單資料載入()
        If 物料品名_tb.Text <> 原則說明異動 Then
            精準 = False
            Set_清單1()
        Else
            Set_清單1_語轉()
        End If

    End Sub
    ''' <summary>
    ''' Closes both conn and dr before reconnecting. The duplicate checks leave dr open when they
    ''' find no row, so each insert starts without that reader still attached.
    ''' </summary>
    Private Sub 式共用2()
        conn.Close()
        dr.Close()
        ConnOpen()
    End Sub
    ''' <summary>
    ''' Reconnects without closing first; used before each duplicate check and each update.
    ''' </summary>
    Private Sub 式共用3()
        ConnOpen()
    End Sub

    ''' <summary>
    ''' Four duplicate checks run in turn (the base one and three 語轉 ones), and the first hit stops
    ''' with a message. The four inserts run only when all four checks find nothing. 式共用1 and
    ''' Set_群組清單 then run whatever the outcome, except after the early exit for an empty 主項目_cb.
    ''' </summary>
    Private Sub 群組新增_bt_Click(sender As Object, e As EventArgs) Handles 群組新增_bt.Click
        If 主項目_cb.Text = "" Then
            MsgBox("主項目沒有選擇!!")
            Exit Sub
        End If
        ' Any one empty field among the group code and three categories blocks the whole add.
        If 群組碼_tb.Text = "" Or 類別1_tb.Text = "" Or 類別2_tb.Text = "" Or 類別3_tb.Text = "" Then
            MsgBox("資料有缺或有誤，請重新檢查!!")
        Else
            式共用3()
            SQL_物料資料庫_群組碼重複查詢()
            CmdSet_For_dr()
            If dr.Read Then
                MsgBox("資料重複，請從新輸入或檢查?")
                conn.Close()
                dr.Close()
            Else
                式共用3()
                SQL_物料資料庫_群組碼重複查詢_語轉1()
                CmdSet_For_dr()
                If dr.Read Then
                    MsgBox("資料重複，請從新輸入或檢查?")
                    conn.Close()
                    dr.Close()
                Else
                    式共用3()
                    SQL_物料資料庫_群組碼重複查詢_語轉2()
                    CmdSet_For_dr()
                    If dr.Read Then
                        MsgBox("資料重複，請從新輸入或檢查?")
                        conn.Close()
                        dr.Close()
                    Else
                        式共用3()
                        SQL_物料資料庫_群組碼重複查詢_語轉3()
                        CmdSet_For_dr()
                        If dr.Read Then
                            MsgBox("資料重複，請從新輸入或檢查?")
                            conn.Close()
                            dr.Close()
                        Else
                            ' Index 0 gives an empty PA49, and index n from 1 to 10 gives
                            ' 物料主項(n-1); for example, index 3 picks 物料主項(2). Any other index
                            ' leaves PA49 holding its previous value.
                            If 主項目_cb.SelectedIndex = 0 Then
                                PA49 = ""
                            ElseIf 主項目_cb.SelectedIndex = 1 Then
                                PA49 = 物料主項(0)
                            ElseIf 主項目_cb.SelectedIndex = 2 Then
                                PA49 = 物料主項(1)
                            ElseIf 主項目_cb.SelectedIndex = 3 Then
                                PA49 = 物料主項(2)
                            ElseIf 主項目_cb.SelectedIndex = 4 Then
                                PA49 = 物料主項(3)
                            ElseIf 主項目_cb.SelectedIndex = 5 Then
                                PA49 = 物料主項(4)
                            ElseIf 主項目_cb.SelectedIndex = 6 Then
                                PA49 = 物料主項(5)
                            ElseIf 主項目_cb.SelectedIndex = 7 Then
                                PA49 = 物料主項(6)
                            ElseIf 主項目_cb.SelectedIndex = 8 Then
                                PA49 = 物料主項(7)
                            ElseIf 主項目_cb.SelectedIndex = 9 Then
                                PA49 = 物料主項(8)
                            ElseIf 主項目_cb.SelectedIndex = 10 Then
                                PA49 = 物料主項(9)
                            End If

                            式共用2()
                            ' Inserts run base first, then 語轉1 to 語轉3, each after 式共用2. Only the
                            ' last one goes through SET_新增按鈕程式共用2, which shows the save message.
                            SQL_物料資料庫_新增群組碼()
                            SET_新增按鈕程式共用3()
                            式共用2()
                            SQL_物料資料庫_新增群組碼_語轉1()
                            SET_新增按鈕程式共用3()
                            式共用2()
                            SQL_物料資料庫_新增群組碼_語轉2()
                            SET_新增按鈕程式共用3()
                            式共用2()
                            SQL_物料資料庫_新增群組碼_語轉3()
                            SET_新增按鈕程式共用2()
                            新增群組_ts.Checked = True
                        End If
                    End If
                End If
            End If
        End If
        式共用1()
        Set_群組清單()

    End Sub

    ''' <summary>
    ''' Runs three reverse duplicate checks (語轉反1–3) instead of the four used for adding. It then
    ''' takes the new code into PA and runs eleven update statements, each after 式共用3. conn is
    ''' closed once at the end, and the views are refreshed whatever the outcome.
    ''' </summary>
    Private Sub 群組修改_bt_Click(sender As Object, e As EventArgs) Handles 群組修改_bt.Click
        If 主項目_cb.Text = "" Then
            MsgBox("主項目沒有選擇!!")
            Exit Sub
        End If
        If 群組碼_tb.Text = "" Or 類別1_tb.Text = "" Or 類別2_tb.Text = "" Or 類別3_tb.Text = "" Then
            MsgBox("資料有缺或有誤，請重新檢查!!")
        Else
            式共用3()
            SQL_物料資料庫_群組碼重複查詢_語轉反1()
            CmdSet_For_dr()
            If dr.Read Then
                MsgBox("資料重複，請從新輸入或檢查?")
                conn.Close()
                dr.Close()
            Else
                式共用3()
                SQL_物料資料庫_群組碼重複查詢_語轉反2()
                CmdSet_For_dr()
                If dr.Read Then
                    MsgBox("資料重複，請從新輸入或檢查?")
                    conn.Close()
                    dr.Close()
                Else
                    式共用3()
                    SQL_物料資料庫_群組碼重複查詢_語轉反3()
                    CmdSet_For_dr()
                    If dr.Read Then
                        MsgBox("資料重複，請從新輸入或檢查?")
                        conn.Close()
                        dr.Close()
                    Else

                        ' When 修改群組_ts is checked, the user may edit the code in a prompt;
                        ' InputBox returns an empty string on Cancel, which the check below treats
                        ' as no input.
                        If 修改群組_ts.Checked Then
                            PA = InputBox("請輸入要修改的內容!!", "修改資料", 群組碼_tb.Text)
                        Else
                            PA = 群組碼_tb.Text
                        End If
                        If PA = "" Then
                            MsgBox("沒有輸入修改內容!!")
                        Else
                            If 主項目_cb.SelectedIndex = 0 Then
                                PA49 = ""
                            ElseIf 主項目_cb.SelectedIndex = 1 Then
                                PA49 = 物料主項(0)
                            ElseIf 主項目_cb.SelectedIndex = 2 Then
                                PA49 = 物料主項(1)
                            ElseIf 主項目_cb.SelectedIndex = 3 Then
                                PA49 = 物料主項(2)
                            ElseIf 主項目_cb.SelectedIndex = 4 Then
                                PA49 = 物料主項(3)
                            ElseIf 主項目_cb.SelectedIndex = 5 Then
                                PA49 = 物料主項(4)
                            ElseIf 主項目_cb.SelectedIndex = 6 Then
                                PA49 = 物料主項(5)
                            ElseIf 主項目_cb.SelectedIndex = 7 Then
                                PA49 = 物料主項(6)
                            ElseIf 主項目_cb.SelectedIndex = 8 Then
                                PA49 = 物料主項(7)
                            ElseIf 主項目_cb.SelectedIndex = 9 Then
                                PA49 = 物料主項(8)
                            ElseIf 主項目_cb.SelectedIndex = 10 Then
                                PA49 = 物料主項(9)
                            End If

                            式共用3()
                            ' Updates run in fixed order: 0_1 to 0_3, then 1 to 8. All use the
                            ' same PA and PA49 values set above.
                            SQL_物料資料庫_群組碼修改0_1()
                            CmdSet_For_dr()
                            式共用3()
                            SQL_物料資料庫_群組碼修改0_2()
                            CmdSet_For_dr()
                            式共用3()
                            SQL_物料資料庫_群組碼修改0_3()
                            CmdSet_For_dr()
                            式共用3()
                            SQL_物料資料庫_群組碼修改1()
                            CmdSet_For_dr()
                            式共用3()
                            SQL_物料資料庫_群組碼修改2()
                            CmdSet_For_dr()
                            式共用3()
                            SQL_物料資料庫_群組碼修改3()
                            CmdSet_For_dr()
                            式共用3()
                            SQL_物料資料庫_群組碼修改4()
                            CmdSet_For_dr()
                            式共用3()
                            SQL_物料資料庫_群組碼修改5()
                            CmdSet_For_dr()
                            式共用3()
                            SQL_物料資料庫_群組碼修改6()
                            CmdSet_For_dr()
                            式共用3()
                            SQL_物料資料庫_群組碼修改7()
                            CmdSet_For_dr()
                            式共用3()
                            SQL_物料資料庫_群組碼修改8()
                            CmdSet_For_dr()
                            conn.Close()
                            MsgBox("存檔完成!!")
                        End If
                    End If
                End If
            End If
        End If
        式共用1()
        Set_群組清單()

    End Sub

    ''' <summary>
    ''' The modal password dialog runs first. The shared PA value is then compared with
    ''' My.Settings.管理密碼, and any mismatch refuses the delete. The base group delete runs before the
    ''' 語轉 delete.
    ''' </summary>
    Private Sub 群組刪除_bt_Click(sender As Object, e As EventArgs) Handles 群組刪除_bt.Click

        輸入密碼.ShowDialog()
        If PA = My.Settings.管理密碼 Then
            SQL_物料資料庫_群組碼刪除()
            SET_刪除按鈕程式共用2()
            SQL_物料資料庫_群組碼刪除_語轉()
            SET_刪除按鈕程式共用1()
            式共用1()
            Set_群組清單()
        Else
            MsgBox("你沒有權限刪除群組!!")
        End If

    End Sub

    ''' <summary>
    ''' Requires a picture number, and Cancel in the save dialog exits before any database access.
    ''' The suggested file name is 品名2_tb, a dash, today's date as yyyyMMdd, and .jpg. The picture
    ''' number is passed through PA3 to the query that fills da.
    ''' </summary>
    Private Sub 下載圖片_bt_Click(sender As Object, e As EventArgs) Handles 下載圖片_bt.Click
        If 圖檔編號_tb.Text = "" Then
            MsgBox("選擇要下載的圖片!!")
            Exit Sub
        Else
            Dim ds As DataSet

            Me.SaveFileDialog1.Filter = "所有文件(*.jpg)|*.jpg"
            SaveFileDialog1.FileName = 品名2_tb.Text & "-" & Format(Today(), "yyyyMMdd") & ".jpg"
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            檔案路徑_tb.Text = SaveFileDialog1.FileName
            ds = New DataSet
            ds.Clear()
            PA3 = 圖檔編號_tb.Text
            SQL_物料圖庫_圖檔讀取三()
            da.Fill(ds)

            If ds.Tables(0).Rows.Count > 0 Then
                ' Only the first returned row is used, and its 圖檔 column is cast straight to a
                ' byte array. When no row comes back, nothing is written but the completion
                ' message still shows.
                Dim bytView As Byte() = CType(ds.Tables(0).Rows(0)("圖檔"), Byte())
                ' File.Create overwrites any existing file at the chosen path, and the buffer size
                ' is set to the picture length.
                Dim File1 As System.IO.FileStream = System.IO.File.Create(檔案路徑_tb.Text, bytView.Length)
                File1.Write(bytView, 0, bytView.Length)
                File1.Close()
            End If
            conn.Close()
            MsgBox("下載完成!!")

        End If

    End Sub
    ''' <summary>
    ''' Same download flow, but gated by the 群組圖片 flag. It is keyed on 群組碼_tb through PA3, reads the
    ''' 圖片 column, and names the file after 類別2_tb.
    ''' </summary>
    Private Sub 下載圖片1_bt_Click(sender As Object, e As EventArgs) Handles 下載圖片1_bt.Click
        If 群組圖片 = False Then
            MsgBox("選擇要下載的圖片!!")
            Exit Sub
        Else
            Dim ds As DataSet

            Me.SaveFileDialog1.Filter = "所有文件(*.jpg)|*.jpg"
            SaveFileDialog1.FileName = 類別2_tb.Text & "-" & Format(Today(), "yyyyMMdd") & ".jpg"
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            檔案路徑_tb.Text = SaveFileDialog1.FileName
            ds = New DataSet
            ds.Clear()
            PA3 = 群組碼_tb.Text
            SQL_物料圖庫_圖檔讀取四()
            da.Fill(ds)

            If ds.Tables(0).Rows.Count > 0 Then
                Dim bytView As Byte() = CType(ds.Tables(0).Rows(0)("圖片"), Byte())
                Dim File1 As System.IO.FileStream = System.IO.File.Create(檔案路徑_tb.Text, bytView.Length)
                File1.Write(bytView, 0, bytView.Length)
                File1.Close()
            End If
            conn.Close()
            MsgBox("下載完成!!")

        End If

    End Sub
    ''' <summary>
    ''' A first pass only checks whether any row has 選擇 ticked. The second pass calls MyMod.進度條 for
    ''' every row, checked or not, with 資料數 set to the row count. For each checked row, it sets PA1
    ''' to the new group, PA2 to the old group and PA3 to column 1, then runs the seven batch
    ''' statements.
    ''' </summary>
    Private Sub 群組轉換_bt_Click(sender As Object, e As EventArgs) Handles 群組轉換_bt.Click
        Dim CK = False
        For A = 0 To 物料編碼_dgv.Rows.Count - 1
            If 物料編碼_dgv.Item("選擇", A).Value = True Then
                CK = True
            End If
        Next
        If CK Then
            If 新群組_cb.Text = "" Or 舊群組_cb.Text = "" Then
                MsgBox("新舊群組都要選擇!!")
                Exit Sub
            End If
            資料數 = 物料編碼_dgv.Rows.Count
            For D = 0 To 物料編碼_dgv.Rows.Count - 1

                Call MyMod.進度條()
                If 物料編碼_dgv.Item("選擇", D).Value = True Then
                    conn.Close()
                    dr.Close()
                    PA1 = 新群組_cb.Text
                    PA2 = 舊群組_cb.Text
                    PA3 = 物料編碼_dgv.Item(1, D).Value.ToString
                    SQL_物料資料庫_群組碼批量修改1()
                    SQL_物料資料庫_群組碼批量修改2()
                    SQL_物料資料庫_群組碼批量修改3()
                    SQL_物料資料庫_群組碼批量修改4()
                    SQL_物料資料庫_群組碼批量修改5()
                    SQL_物料資料庫_群組碼批量修改6()
                    SQL_物料資料庫_群組碼批量修改_語轉1()
                End If
            Next
            ' Resets the progress bar and 最終數. It reloads the list with 精準 True for this one call,
            ' then sets 精準 back to False.
            FH_ERP_SYS.ToolStripProgressBar1.Value = 0
            最終數 = 0
            精準 = True
            Set_清單1()
            MsgBox("存檔完成!!")
            精準 = False
        Else
            MsgBox("清單中沒有勾選要轉換群組的物料!!")
        End If


    End Sub

    ''' <summary>
    ''' Works only while 批量選擇_ts is checked and addresses the checkbox by column index 4. The two
    ''' detail grids below use the named 選擇 column and have no such toggle.
    ''' </summary>
    Private Sub 全部選擇_bt_Click(sender As Object, e As EventArgs) Handles 全部選擇_bt.Click
        If 批量選擇_ts.Checked Then
            For G = 0 To 物料編碼_dgv.Rows.Count - 1
                物料編碼_dgv.Rows(G).Cells(4).Value = True
            Next
        End If
    End Sub

    Private Sub 全部取消_bt_Click(sender As Object, e As EventArgs) Handles 全部取消_bt.Click
        If 批量選擇_ts.Checked Then
            For G = 0 To 物料編碼_dgv.Rows.Count - 1
                物料編碼_dgv.Rows(G).Cells(4).Value = False
            Next
        End If
    End Sub
    Private Sub 全部選擇1_bt_Click(sender As Object, e As EventArgs) Handles 全部選擇1_bt.Click
        For G = 0 To 物料明細2_dgv.Rows.Count - 1
            物料明細2_dgv.Rows(G).Cells("選擇").Value = True
        Next
    End Sub

    Private Sub 全部取消1_bt_Click(sender As Object, e As EventArgs) Handles 全部取消1_bt.Click
        For G = 0 To 物料明細2_dgv.Rows.Count - 1
            物料明細2_dgv.Rows(G).Cells("選擇").Value = False
        Next
    End Sub

    Private Sub 全部選擇2_bt_Click(sender As Object, e As EventArgs) Handles 全部選擇2_bt.Click
        For G = 0 To 物料明細3_dgv.Rows.Count - 1
            物料明細3_dgv.Rows(G).Cells("選擇").Value = True
        Next
    End Sub

    Private Sub 全部取消2_bt_Click(sender As Object, e As EventArgs) Handles 全部取消2_bt.Click
        For G = 0 To 物料明細3_dgv.Rows.Count - 1
            物料明細3_dgv.Rows(G).Cells("選擇").Value = False
        Next
    End Sub

    ''' <summary>
    ''' Sets BL1 and 精準 for one Set_清單1 call. Only 精準 is reset afterwards; BL1 stays True.
    ''' </summary>
    Private Sub 讀取無圖片資料_bt_Click(sender As Object, e As EventArgs) Handles 讀取無圖片資料_bt.Click
        BL1 = True
        精準 = True
        Set_清單1()
        精準 = False
    End Sub
    ''' <summary>
    ''' Adds a numbering rule. If the base duplicate check finds a row, it stops. Otherwise it
    ''' inserts the base record with the unit fixed as PCS and runs a second check on the 語轉 tables.
    ''' When that second check finds a row, the 語轉 inserts and the picture are skipped, but the
    ''' completion message still shows.
    ''' </summary>
    Private Sub 物料原則新增_tb_Click(sender As Object, e As EventArgs) Handles 物料原則新增_tb.Click
        If 群組碼1_tb.Text = "" Or 物料原則_tb.Text = "" Or 品名1_tb.Text = "" Or 品名2_tb.Text = "" Or 品名3_tb.Text = "" Then
            MsgBox("資料有缺或有誤，請重新檢查!!")
        Else
            PA = 物料原則_tb.Text
            SQL_物料資料庫_物料編碼庫重複確認()
            ' dr is whatever reader the preceding SQL_ call left, so the check depends on that
            ' call running the query.
            If dr.Read Then
                MsgBox("資料重複，請從新輸入或檢查?")
                conn.Close()
                dr.Close()
            Else
                conn.Close()
                dr.Close()
                PA1 = 群組碼1_tb.Text
                PA2 = 物料原則_tb.Text
                PA3 = 物料品名_tb.Text
                PA4 = "PCS"
                SQL_物料資料庫_物料編碼庫新增()
                PA = 物料原則_tb.Text
                SQL_物料資料庫_物料編碼庫語轉重複確認()
                If dr.Read Then
                Else
                    SQL_物料資料庫_物料編碼庫新增_語轉1()
                    SQL_物料資料庫_物料編碼庫新增_語轉2()
                    SQL_物料資料庫_物料編碼庫新增_語轉3()
                    SQL_物料資料庫_物料圖片流水號最後一筆()
                    If dr.Read Then
                        ' Takes the last 8 characters of the latest serial and parses them; for
                        ' example, PG00000042 gives 42. With no previous row, EDR starts from 0.
                        EDR = CInt(Double.Parse(Microsoft.VisualBasic.Right(dr("圖片流水號").ToString, 8)))
                    Else
                        EDR = 0
                    End If
                    conn.Close()
                    ' Pads the next number to 8 digits after the PG prefix; for example, 42
                    ' becomes 43 and then PG00000043, and 0 becomes PG00000001. Values above
                    ' 99999999 get no padding.
                    EDR += 1
                    If EDR < 10 Then
                        ESTR = "PG0000000" & EDR
                    ElseIf EDR > 9 And EDR < 100 Then
                        ESTR = "PG000000" & EDR
                    ElseIf EDR > 99 And EDR < 1000 Then
                        ESTR = "PG00000" & EDR
                    ElseIf EDR > 999 And EDR < 10000 Then
                        ESTR = "PG0000" & EDR
                    ElseIf EDR > 9999 And EDR < 100000 Then
                        ESTR = "PG000" & EDR
                    ElseIf EDR > 99999 And EDR < 1000000 Then
                        ESTR = "PG00" & EDR
                    ElseIf EDR > 999999 And EDR < 10000000 Then
                        ESTR = "PG0" & EDR
                    ElseIf EDR > 9999999 Then
                        ESTR = "PG" & EDR
                    End If
                    圖檔編號_tb.Text = ESTR
                    ' The new serial goes into 圖檔編號_tb and PA49 holds Str followed by \LOGG.jpg;
                    ' both are set before SQL_物料資料庫_圖檔入系統 runs.
                    PA49 = Str & "\" & "LOGG.jpg"
                    SQL_物料資料庫_圖檔入系統()
                    conn.Close()
                End If
                ' After the message, the header setup button's click handler runs, and 改料號原則_ts is
                ' then unchecked.
                MsgBox("新增完成!!")
                規格表頭設定_bt.PerformClick()
            End If
            改料號原則_ts.Checked = False
        End If
        ' Runs whether or not the required fields were filled.
        Set_物料資訊控制表未新增()
    End Sub
End Class

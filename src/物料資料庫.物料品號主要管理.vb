' Event handlers on this form add, change and delete spec-library headers, material-rule records
' and part numbers. Values reach the SQL routines through shared fields such as PA, PA1 to PA12
' and PA50 rather than through parameters, so each handler fills those fields just before the call
' that uses them. Lookups are followed by a dr.Read test and then conn.Close. New part numbers
' join a rule code to a zero-padded sequence one above the highest stored suffix, in two-digit or
' four-digit form set by two checkboxes. Deletions and renumbering are gated by 登入人級別 or a
' password dialog, and the affected grids and drop-downs are reloaded afterwards.
Partial Public Class 物料資料庫
    Inherits System.Windows.Forms.Form


#Region "物料品號主要管理"


#Region "規格庫指定"

    Private Sub 規格表頭修改_tb_Click(sender As Object, e As EventArgs) Handles 規格表頭修改_tb.Click
        ' Any one of the four fields left blank blocks the save; Or evaluates every test, which is
        ' harmless here because each is a plain text comparison.
        If 規格庫抬頭指定_tb.Text = "" Or A1_tb.Text = "" Or A2_tb.Text = "" Or A3_tb.Text = "" Then
            MsgBox("資料有缺或有誤，請重新檢查!!")
        Else
            Call SQL_物料資料庫_規格庫抬頭指定修改()
            conn.Close()
            MsgBox("存檔完成!!")
        End If
        ' The header list and drop-down are reloaded on both branches, so a rejected edit also
        ' restores the displayed values.
        Call Set_物料規格庫()
        Call 規格庫抬頭指定_cb_下拉表單資料載入()
    End Sub

    Private Sub 規格表頭刪除_tb_Click(sender As Object, e As EventArgs) Handles 規格表頭刪除_tb.Click
        輸入密碼.ShowDialog()
        If PA = "ADMIN_PASSWORD_PLACEHOLDER" Then
            ' A header cannot be deleted while 物料編碼_dgv shows any row, even after the password
            ' check passes.
            If 物料編碼_dgv.Rows.Count <> 0 Then
                MsgBox("料號修改對於整個物料系統是很重要的決定，為確保系統運作不崩潰，請聯繫老闆或是系統開發人員!!")
                Exit Sub
            Else
                訊息回應 = InputBox("確定要刪除該筆資料?、請輸入大寫 [YES] 來繼續後續動作!!")
                If 訊息回應 = "YES" Then
                    Call SQL_物料資料庫_規格庫抬頭指定刪除()
                    MsgBox("刪除完成!!")
                End If
                ' The connection is closed and the lists reloaded whether or not YES was typed.
                conn.Close()
                Call Set_物料規格庫()
                Call 規格庫抬頭指定_cb_下拉表單資料載入()
            End If
        Else
            MsgBox("你沒有權限刪除規格表頭!!")
            Exit Sub
        End If

    End Sub

#End Region

#Region "物料資訊控制表"
    Private Sub 新增物料資訊_bt_Click(sender As Object, e As EventArgs) Handles 新增物料資訊_bt.Click
        If 群組碼2_tb.Text = "" Or 物料原則2_tb.Text = "" Or 原則說明_tb.Text = "" Or 規格庫編號1_cb.Text = "" Or 規格庫抬頭指定1_cb.Text = "" Then
            MsgBox("資料有缺或有誤，請重新檢查!!")
        Else
            ' The duplicate lookup runs before the insert routines, so an existing record stops
            ' the add before any PA field is filled.
            Call 式共用3()
            Call SQL_物料資料庫_物料資訊控制表重複查詢()
            Call CmdSet_For_dr()
            If dr.Read Then
                MsgBox("資料重複，請從新輸入或檢查!!")
                conn.Close()
                dr.Close()
            Else
                Call 式共用2()
                '------------------------------------------------------------------
                PA6 = 原則說明_tb.Text
                PA7 = 群組碼2_tb.Text
                PA8 = 物料原則2_tb.Text
                PA9 = 規格庫編號1_cb.Text
                PA10 = 規格庫抬頭指定1_cb.Text
                '-------------------------------------------------
                Call SQL_物料資料庫_物料資訊控制表新增()
                Call SET_新增按鈕程式共用2()
            End If
        End If
        ' 精準 is True only around these reload calls: PA1 takes 物料原則_tb and Cancel1_bt is clicked
        ' in code, then the flag is reset.
        Call Set_物料資訊控制表未新增()
        精準 = True
        PA1 = 物料原則_tb.Text
        Call Set_清單1()
        Cancel1_bt.PerformClick()
        精準 = False


    End Sub

    Private Sub 修改物料資訊_bt_Click(sender As Object, e As EventArgs) Handles 修改物料資訊_bt.Click
        ' Unlike the add handler, this also requires 規格庫抬頭指定_cb and 規格庫編號_cb.
        If 群組碼2_tb.Text = "" Or 物料原則2_tb.Text = "" Or 原則說明_tb.Text = "" Or 規格庫編號1_cb.Text = "" Or 規格庫抬頭指定_cb.Text = "" Or 規格庫編號_cb.Text = "" Or 規格庫抬頭指定1_cb.Text = "" Then
            MsgBox("資料有缺或有誤，請重新檢查!!")
            Exit Sub
        Else
            訊息回應 = InputBox("確定要修改這筆資料?、請輸入大寫 [YES] 來繼續後續動作!!")
            If 訊息回應 = "YES" Then
                Call SQL_物料資訊控制表_資訊修改()
                conn.Close()
                MsgBox("存檔完成!!")
            End If
            ' 式共用1 runs whether the change was confirmed or not.
            Call 式共用1()
        End If
    End Sub

    Private Sub 刪除物料資訊_bt_Click(sender As Object, e As EventArgs) Handles 刪除物料資訊_bt.Click

        ' Only level 0 may delete here, where other handlers also accept level 1; the delete runs
        ' with no YES prompt.
        If Val(登入人級別) = 0 Then
            Call SQL_物料資料庫_物料資訊控制表刪除()
            Call SET_刪除按鈕程式共用1()
        Else
            MsgBox("請聯繫系統開發商!!")
            Exit Sub
        End If

    End Sub

#End Region

#Region "規格庫"

    Private Sub 修改物料規格_存量存檔_bt_Click(sender As Object, e As EventArgs) Handles 修改物料規格_存量存檔_bt.Click

        ' Every grid row is written back, one update per row, closing the connection after each.
        For i = 0 To 物料明細1_dgv.Rows.Count - 1

            資料數 = 物料明細1_dgv.Rows.Count
            ' 資料數 is set to the row count before each progress call.
            Call MyMod.進度條()
            PA1 = 物料明細1_dgv.Item(4, i).Value.ToString
            PA2 = 物料明細1_dgv.Item(5, i).Value.ToString
            PA3 = 物料明細1_dgv.Item(6, i).Value.ToString
            PA4 = 物料明細1_dgv.Item(7, i).Value.ToString
            PA5 = 物料明細1_dgv.Item(8, i).Value.ToString
            PA6 = 物料明細1_dgv.Item(9, i).Value.ToString
            PA7 = 物料明細1_dgv.Item(10, i).Value.ToString
            PA8 = 物料明細1_dgv.Item(11, i).Value.ToString
            ' Columns 4–11 are read by position, and the stock levels, part number and No by
            ' column name. An empty cell in columns 4–11 holds DBNull, which ToString reads as "".
            PA9 = 物料明細1_dgv.Rows(i).Cells("最低庫存量").Value
            PA10 = 物料明細1_dgv.Rows(i).Cells("最高庫存量").Value
            PA11 = 物料明細1_dgv.Rows(i).Cells("料號").Value
            PA12 = 物料明細1_dgv.Rows(i).Cells("No").Value
            Call SQL_物料規格表_修改()
            conn.Close()
        Next
        MsgBox("存檔完成!!")
        ' The progress bar and 最終數 are reset only after the whole loop.
        FH_ERP_SYS.ToolStripProgressBar1.Value = 0
        最終數 = 0

    End Sub

#End Region

#Region "料號管理"

    Private Sub 新增物料料號_bt_Click(sender As Object, e As EventArgs) Handles 新增物料料號_bt.Click

        If 料號原則2_tb.Text = "" Then
            MsgBox("請先選擇物料，確定物料原則之後才能自動生成編號!!")
            Exit Sub
        End If
        ' Two-digit numbering applies only when 兩碼_ch is ticked and 四碼_ch is not; both ticked or
        ' neither ticked falls through to four digits.
        If 兩碼_ch.Checked = True And 四碼_ch.Checked = False Then

            PA = 料號原則2_tb.Text
            Call SQL_物料規格表_後兩碼()
            If dr.Read Then
                ' The next number is the stored 後兩碼 plus one, padded to two digits: "06" gives 7
                ' and so "07", while "41" gives "42".
                Dim 編號 As Integer = Val(dr("後兩碼")) + 1
                If 編號 < 10 Then
                    原始料號_tb.Text = "0" & CStr(編號)
                ElseIf 編號 > 9 And 編號 < 100 Then
                    原始料號_tb.Text = CStr(編號)
                End If

            Else
                原始料號_tb.Text = "00"
            End If
            conn.Close()

        Else

            PA = 料號原則2_tb.Text
            Call SQL_物料規格表_後四碼()
            If dr.Read Then
                ' Padding to four digits: 7 becomes "0007", 42 becomes "0042", 123 becomes "0123",
                ' and 1000 or more is used as is.
                Dim 編號 As Integer = Val(dr("後四碼")) + 1
                If 編號 < 10 Then
                    原始料號_tb.Text = "000" & CStr(編號)
                ElseIf 編號 > 9 And 編號 < 100 Then
                    原始料號_tb.Text = "00" & CStr(編號)
                ElseIf 編號 > 99 And 編號 < 1000 Then
                    原始料號_tb.Text = "0" & CStr(編號)
                ElseIf 編號 > 999 Then
                    原始料號_tb.Text = CStr(編號)
                End If


            Else
                原始料號_tb.Text = "0001"
            End If
            conn.Close()

        End If

        PA1 = 料號原則2_tb.Text
        PA2 = 原始料號_tb.Text
        PA3 = 群組碼4_tb.Text
        PA4 = 料號原則2_tb.Text
        PA5 = AA1_tb.Text
        PA6 = AA2_tb.Text
        PA7 = AA3_tb.Text
        PA8 = AA4_tb.Text
        PA9 = AA5_tb.Text
        PA10 = AA6_tb.Text
        PA11 = AA7_tb.Text
        PA12 = AA8_tb.Text


        If 兩碼_ch.Checked = True And 四碼_ch.Checked = False Then
            ' PA50 is the full part number checked for duplicates: with rule "AB" and number "07"
            ' the two-digit form is "AB-07", the four-digit form "AB0007".
            PA50 = PA1 + "-" + PA2
        Else
            PA50 = PA1 + PA2
        End If


        ' If the lookup finds PA50 already stored, nothing is written and only a warning is shown.
        Call SQL_物料規格表_料號查詢()

        If dr.Read Then
            conn.Close()
            MsgBox("請注意，料號重複，無法存檔!!")
        Else
            Call SQL_物料規格表_新增()
            conn.Close()
            MsgBox("存檔完成!!")

            '--------------------------------------------------------------------------------

            PA2 = 料號原則2_tb.Text
            PA3 = 規格庫抬頭指定2_cb.Text

            ' PA2 and PA3 were reassigned to the rule and header just above, because the two
            ' reload routines use them in place of the part-number values.
            Call 讀取料號規格_01()
            Call 讀取料號規格_02()
        End If

        ' The eight spec inputs are cleared on both branches, including when the save was refused
        ' as a duplicate.
        AA1_tb.Text = ""
        AA2_tb.Text = ""
        AA3_tb.Text = ""
        AA4_tb.Text = ""
        AA5_tb.Text = ""
        AA6_tb.Text = ""
        AA7_tb.Text = ""
        AA8_tb.Text = ""

    End Sub


    Private Sub 刪除料號_bt_Click(sender As Object, e As EventArgs) Handles 刪除料號_bt.Click

        If Val(登入人級別) = 1 Or Val(登入人級別) = 0 Then
            Dim 料號 As String = 料號tb.Text
            ' Deletion is refused if any row of 料號使用_dgv has this part number in column 5; rows
            ' whose cell is Nothing are skipped.
            For Each row As DataGridViewRow In 料號使用_dgv.Rows
                If row.Cells(5).Value IsNot Nothing AndAlso row.Cells(5).Value.ToString() = 料號 Then
                    MsgBox("該料號已被使用，無法刪除!!")
                    Exit Sub
                End If
            Next

            PA1 = 料號tb.Text
            Call SQL_物料規格表_刪除()
            conn.Close()
            MsgBox("刪除完成!!")
            PA2 = 料號原則2_tb.Text
            PA3 = 規格庫抬頭指定2_cb.Text
            Call 讀取料號規格_01()
            Call 讀取料號規格_02()
        Else
            MsgBox("料號修改對於整個物料系統是很重要的決定，為確保系統運作不崩潰，請聯繫老闆或是系統開發人員!!")
        End If

    End Sub

    Private Sub 料號修改_bt_Click(sender As Object, e As EventArgs) Handles 料號修改_bt.Click
        ' EDR is seeded from 編碼_tb before the level check; each row gets the next value, so 編碼 5
        ' gives rows "0006", "0007" and onward.
        EDR = Val(編碼_tb.Text)
        If Val(登入人級別) = 1 Or Val(登入人級別) = 0 Then
            For i = 0 To 物料明細1_dgv.Rows.Count - 1
                EDR += 1
                If EDR < 10 Then
                    ESTR = "000" & CStr(EDR)
                ElseIf EDR > 9 And EDR < 100 Then
                    ESTR = "00" & CStr(EDR)
                ElseIf EDR > 99 And EDR < 1000 Then
                    ESTR = "0" & CStr(EDR)
                ElseIf EDR > 999 Then
                    ESTR = CStr(EDR)
                End If

                物料明細1_dgv.Rows(i).Cells("料號").Value = 料號原則2_tb.Text + "-" + ESTR

            Next
        Else
            ' Renumbering only changes the grid; 料號修改存檔_bt writes it to the tables.
            MsgBox("料號修改對於整個物料系統是很重要的決定，為確保系統運作不崩潰，請聯繫老闆或是系統開發人員!!")
        End If
    End Sub

    Private Sub 料號修改存檔_bt_Click(sender As Object, e As EventArgs) Handles 料號修改存檔_bt.Click
        If Val(登入人級別) = 1 Or Val(登入人級別) = 0 Then
            資料數 = 物料明細1_dgv.Rows.Count
            For i = 0 To 物料明細1_dgv.Rows.Count - 1

                Call MyMod.進度條()

                ' Each row passes its 料號 cell and its 原始料號 cell through PA10 and PA11 to five
                ' routines named for different tables, so the grid's pairing of old and new
                ' numbers is what they receive.
                PA10 = 物料明細1_dgv.Rows(i).Cells("料號").Value
                PA11 = 物料明細1_dgv.Rows(i).Cells("原始料號").Value

                Call SQL_合約試算明細表_料號修改()
                Call SQL_物料規格表_料號修改()
                Call SQL_倉儲明細表_料號修改()
                Call SQL_請購單明細表_料號修改()
                Call SQL_採購單明細表_料號修改()

                conn.Close()

            Next

            MsgBox("存檔完成!!")
            FH_ERP_SYS.ToolStripProgressBar1.Value = 0
            最終數 = 0
        Else
            MsgBox("料號修改對於整個物料系統是很重要的決定，為確保系統運作不崩潰，請聯繫老闆或是系統開發人員!!")
        End If
    End Sub

    Private Sub 資料複製_bt_Click(sender As Object, e As EventArgs) Handles 資料複製_bt.Click

        If 料號原則3_tb.Text = "" Then
            MsgBox("請先選擇物料，確定物料原則之後才能自動生成編號!!")
            Exit Sub
        End If

        PA = 料號原則3_tb.Text
        PA1 = 料號原則3_tb.Text
        PA3 = 群組碼5_tb.Text
        PA4 = 料號原則3_tb.Text
        Dim 編號 As Integer

        ' Only ticked rows are copied; PA, PA1, PA3 and PA4 hold the target rule and group for all
        ' of them.
        For i = 0 To 物料明細2_dgv.Rows.Count - 1

            資料數 = 物料明細2_dgv.Rows.Count
            Call MyMod.進度條()

            ' The 選擇 checkbox column; only ticked rows are copied.
            If 物料明細2_dgv.Item("選擇", i).Value = True Then


                ' The highest suffix is queried again for each ticked row, after the previous
                ' row's insert, so copies take consecutive numbers.
                Call SQL_物料規格表_後四碼()

                If dr.Read Then

                    編號 = Val(dr("後四碼")) + 1
                    If 編號 < 10 Then
                        原始料號1_tb.Text = "000" & CStr(編號)
                    ElseIf 編號 > 9 And 編號 < 100 Then
                        原始料號1_tb.Text = "00" & CStr(編號)
                    ElseIf 編號 > 99 And 編號 < 1000 Then
                        原始料號1_tb.Text = "0" & CStr(編號)
                    ElseIf 編號 > 999 Then
                        原始料號1_tb.Text = CStr(編號)
                    End If

                Else
                    原始料號1_tb.Text = "0001"
                End If

                conn.Close()

                PA2 = 原始料號1_tb.Text
                PA5 = 物料明細2_dgv.Item(4, i).Value.ToString
                PA6 = 物料明細2_dgv.Item(5, i).Value.ToString
                PA7 = 物料明細2_dgv.Item(6, i).Value.ToString
                PA8 = 物料明細2_dgv.Item(7, i).Value.ToString
                PA9 = 物料明細2_dgv.Item(8, i).Value.ToString
                PA10 = 物料明細2_dgv.Item(9, i).Value.ToString
                PA11 = 物料明細2_dgv.Item(10, i).Value.ToString
                PA12 = 物料明細2_dgv.Item(11, i).Value.ToString


                ' The two-digit join applies here too, though the number above is always padded to
                ' four digits.
                If 兩碼_ch.Checked = True And 四碼_ch.Checked = False Then
                    PA50 = PA1 + "-" + PA2
                Else
                    PA50 = PA1 + PA2
                End If

                Call SQL_物料規格表_料號查詢()

                ' A part number that already exists is skipped with no message and the loop
                ' continues.
                If dr.Read Then

                    conn.Close()

                Else

                    Call SQL_物料規格表_新增()
                    conn.Close()

                End If

            End If

        Next

        ' The progress state is reset once the loop is done, before the lists are reloaded.
        FH_ERP_SYS.ToolStripProgressBar1.Value = 0
        最終數 = 0


        PA2 = 料號原則3_tb.Text
        PA3 = 規格庫抬頭指定4_cb.Text

        Call 讀取料號規格_01()
        Call 讀取料號規格_03()

        MsgBox("存檔完成!!")
    End Sub

    Private Sub 批量刪除_bt_Click(sender As Object, e As EventArgs) Handles 批量刪除_bt.Click
        ' Only levels 0 and 1 may bulk delete; any other level stops here.
        If Val(登入人級別) <> 1 And Val(登入人級別) <> 0 Then
            MsgBox("料號修改對於整個物料系統是很重要的決定，為確保系統運作不崩潰，請聯繫老闆或是系統開發人員!!")
            Exit Sub
        End If
        If 料號原則3_tb.Text = "" Then
            MsgBox("沒有選擇物料!!")
            Exit Sub
        Else
            訊息回應 = InputBox("確定要刪除該筆資料?、請輸入大寫 [YES] 來繼續後續動作!!")
            If 訊息回應 = "YES" Then
                For i = 0 To 物料明細3_dgv.Rows.Count - 1
                    ' Each ticked row's 料號 is put in PA and deleted by its own call; the
                    ' connection is closed once after the loop, whether or not YES was entered.
                    If 物料明細3_dgv.Item("選擇", i).Value = True Then
                        PA = 物料明細3_dgv.Item("料號", i).Value.ToString
                        Call SQL_物料資料庫_物料資訊控制表刪除1()
                    End If
                Next

                MsgBox("刪除完成!!")
            End If
            conn.Close()

            PA2 = 料號原則3_tb.Text
            PA3 = 規格庫抬頭指定4_cb.Text

            Call 讀取料號規格_01()
            Call 讀取料號規格_03()
            MsgBox("存檔完成!!")
        End If
    End Sub

#End Region

#End Region

End Class

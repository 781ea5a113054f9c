' Event handlers for the material database form that edit material groups, their names in three
' languages and eight per-material flag columns. Almost every handler passes its inputs to the SQL
' routines through shared fields such as PA1–PA11, PA20–PA25 and PA49. Each of these fields must
' be set just before the routine that reads it, and set again before the next routine. Several
' query calls are followed by reading rows with dr.Read and then conn.Close(). Columns 16–23 of
' 物料明細5_dgv hold the eight flags that S1_ch–S8_ch write, and 新群組編號_tb carries the selected group
' number into add, edit and delete.
Imports System.Drawing.Text
Imports System.Reflection.Emit
Imports System.Runtime.InteropServices.ComTypes
Imports System.Security.AccessControl
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Partial Public Class 物料資料庫
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column 22 here and column 23 in the S8 handler each require the other to be True, so once
    ''' either checkbox clears its column on a row, the other checkbox no longer changes that row.
    ''' </summary>
    Private Sub S7_ch_CheckedChanged(sender As Object, e As EventArgs) Handles S7_ch.CheckedChanged
        For lop = 0 To 物料明細5_dgv.Rows.Count - 1
            ' Only rows whose other seven flags in columns 16-23 are all True are changed; a row with
            ' any False flag keeps its value.
            If 物料明細5_dgv(16, lop).Value = True And
               物料明細5_dgv(17, lop).Value = True And
               物料明細5_dgv(18, lop).Value = True And
            物料明細5_dgv(19, lop).Value = True And
            物料明細5_dgv(20, lop).Value = True And
            物料明細5_dgv(21, lop).Value = True And
            物料明細5_dgv(23, lop).Value = True Then
                物料明細5_dgv(22, lop).Value = S7_ch.Checked
            End If
        Next
    End Sub
    Private Sub S8_ch_CheckedChanged(sender As Object, e As EventArgs) Handles S8_ch.CheckedChanged
        For lop = 0 To 物料明細5_dgv.Rows.Count - 1
            ' Only rows whose other seven flags in columns 16-23 are all True are changed; a row with
            ' any False flag keeps its value.
            If 物料明細5_dgv(16, lop).Value = True And
               物料明細5_dgv(17, lop).Value = True And
               物料明細5_dgv(18, lop).Value = True And
            物料明細5_dgv(19, lop).Value = True And
            物料明細5_dgv(20, lop).Value = True And
            物料明細5_dgv(21, lop).Value = True And
            物料明細5_dgv(22, lop).Value = True Then
                物料明細5_dgv(23, lop).Value = S8_ch.Checked
            End If
        Next
    End Sub
    Private Sub SAVE_bt_Click(sender As Object, e As EventArgs) Handles SAVE_bt.Click
        資料數 = 物料明細5_dgv.Rows.Count
        ' Each row is saved with its own SQL call followed by conn.Close(), and MyMod.進度條 runs
        ' once per row. 資料數 is set to the row count before the loop.
        For lop = 0 To 物料明細5_dgv.Rows.Count - 1
            '程式標頭
            MyMod.進度條()
            '------------------------------------------------------------------------
            '存檔內容
            PA1 = 物料明細5_dgv(16, lop).Value.ToString
            ' Every flag cell in columns 16–23 must hold a value, because .Value.ToString is
            ' called on each one. Columns 16–23 map in order to PA1–PA8, and the part number goes
            ' to PA11.
            PA2 = 物料明細5_dgv(17, lop).Value.ToString
            PA3 = 物料明細5_dgv(18, lop).Value.ToString
            PA4 = 物料明細5_dgv(19, lop).Value.ToString
            PA5 = 物料明細5_dgv(20, lop).Value.ToString
            PA6 = 物料明細5_dgv(21, lop).Value.ToString
            PA7 = 物料明細5_dgv(22, lop).Value.ToString
            PA8 = 物料明細5_dgv(23, lop).Value.ToString
            PA11 = 物料明細5_dgv.Rows(lop).Cells("料號").Value
            SQL_物料規格表_修改1()
            '------------------------------------------------------------------------
            '程式標尾
            conn.Close()
        Next
        MsgBox("存檔完成!!")
        ' The progress bar and 最終數 are reset only after all rows are saved and the message is
        ' shown.
        FH_ERP_SYS.ToolStripProgressBar1.Value = 0
        最終數 = 0
    End Sub
    Private Sub 設定_bt_Click(sender As Object, e As EventArgs) Handles 設定_bt.Click
        ' Unlike the S7/S8 handlers, this copies all eight checkbox states to every row without
        ' any condition.
        For lop = 0 To 物料明細5_dgv.Rows.Count - 1
            物料明細5_dgv(16, lop).Value = S1_ch.Checked
            物料明細5_dgv(17, lop).Value = S2_ch.Checked
            物料明細5_dgv(18, lop).Value = S3_ch.Checked
            物料明細5_dgv(19, lop).Value = S4_ch.Checked
            物料明細5_dgv(20, lop).Value = S5_ch.Checked
            物料明細5_dgv(21, lop).Value = S6_ch.Checked
            物料明細5_dgv(22, lop).Value = S7_ch.Checked
            物料明細5_dgv(23, lop).Value = S8_ch.Checked
        Next
    End Sub
    Private Sub 新增群組_ts_ValueChanged(sender As Object, e As EventArgs) Handles 新增群組_ts.Click
        ' While 首次開啟 is True the click is ignored, so 群組碼_tb keeps whatever enabled state it
        ' already had.
        If 首次開啟 = True Then
        Else
            If 新增群組_ts.Checked = True Then
                群組碼_tb.Enabled = True
            Else
                群組碼_tb.Enabled = False
            End If
        End If
    End Sub
    Private Sub 修改群組_ts_CheckedChanged(sender As Object, e As EventArgs) Handles 修改群組_ts.Click
        If 首次開啟 = True Then
        Else
            If 修改群組_ts.Checked = True Then
                群組碼_tb.Enabled = True
            Else
                群組碼_tb.Enabled = False
            End If
        End If
    End Sub
    Private Sub 規格庫編號_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 規格庫編號_cb.SelectedIndexChanged
        ' Takes the last two characters of the combo text, so "規格庫03" gives "03". Any entry
        ' shorter than two characters is passed through whole.
        PA25 = Microsoft.VisualBasic.Right(規格庫編號_cb.Text, 2)
        SQL_物料資訊控制表_規格庫抬頭指定1()
        規格庫抬頭指定_cb.Items.Clear()
        ' The header list is rebuilt from scratch, so the entries from the previous selection are
        ' dropped before the new rows are added.
        Do While dr.Read()
            規格庫抬頭指定_cb.Items.Add(dr.Item("規格庫抬頭指定"))
        Loop
        conn.Close()
    End Sub
    Private Sub 規格庫編號1_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 規格庫編號1_cb.SelectedIndexChanged
        ' Same lookup as the handler above, but it fills the second header combo from the second
        ' number combo.
        PA25 = Microsoft.VisualBasic.Right(規格庫編號1_cb.Text, 2)
        SQL_物料資訊控制表_規格庫抬頭指定1()
        規格庫抬頭指定1_cb.Items.Clear()
        Do While dr.Read()
            規格庫抬頭指定1_cb.Items.Add(dr.Item("規格庫抬頭指定"))
        Loop
        conn.Close()
    End Sub
    Private Sub 賦歸_bt_Click(sender As Object, e As EventArgs) Handles 賦歸_bt.Click
        物料原則_tb.Text = ""
        物料品名_tb.Text = ""
        品名1_tb.Text = ""
        品名2_tb.Text = ""
        品名3_tb.Text = ""
    End Sub
    Private Sub 重讀_bt_Click(sender As Object, e As EventArgs) Handles 重讀_bt.Click
        ' Only the CA/CB/CC boxes and the group number are cleared; the DA/DB/DC boxes keep their
        ' text.
        CA_1.Text = ""
        CA_2.Text = ""
        CA_3.Text = ""
        CA_4.Text = ""
        CA_5.Text = ""
        CB_1.Text = ""
        CB_2.Text = ""
        CB_3.Text = ""
        CB_4.Text = ""
        CB_5.Text = ""
        CC_1.Text = ""
        CC_2.Text = ""
        CC_3.Text = ""
        CC_4.Text = ""
        CC_5.Text = ""
        新群組編號_tb.Text = ""
        Set_新群組清單()
    End Sub
    Private Sub 比對關鍵字_bt_Click(sender As Object, e As EventArgs) Handles 比對關鍵字_bt.Click
        ' When 重新計算 is True, both remembered match indices are set to -1 before the search runs,
        ' so the previous match position is dropped.
        If 重新計算 = True Then
            lastFoundRowIndex = -1
            lastFoundColIndex = -1
        End If
        SQL_Module.查詢DGV中的關鍵字_手動(規格表頭_dgv, 關鍵字_tb)
    End Sub
    Private Sub 一般模式_cb_Click(sender As Object, e As EventArgs) Handles 一般模式_cb.Click
        一般模式_cb.Checked = True
        編輯模式_cb.Checked = False
        ' The two mode checkboxes act as a pair. Normal mode reloads the material list only when a
        ' group is selected, while edit mode always reloads it.
        If 新群組編號_tb.Text <> "" Then
            Set_新群組清單_物料()
        End If
    End Sub
    Private Sub 編輯模式_cb_Click(sender As Object, e As EventArgs) Handles 編輯模式_cb.Click
        一般模式_cb.Checked = False
        編輯模式_cb.Checked = True
        Set_新群組清單_物料()
    End Sub
    Private Sub 刪除_bt_Click(sender As Object, e As EventArgs) Handles 刪除_bt.Click
        ' The guards run in this order: normal mode, no materials assigned to the group, a group
        ' selected, the password dialog, and finally a typed confirmation.
        If 一般模式_cb.Checked = False Then
            MsgBox("請將模式改回一般模式，才能進行編輯動作!!")
        Else
            If 新群組_物料_dgv.Rows.Count > 0 Then
                MsgBox("該資料已經有指定資料不可刪除!!")
            Else
                If 新群組編號_tb.Text = "" Then
                    MsgBox("沒有選擇必要資料，請重新確認!!")
                Else
                    輸入密碼.ShowDialog()
                    ' Deletion continues only when the value PA holds after the password dialog
                    ' equals this exact string.
                    If PA = "ADMIN_PASSWORD_PLACEHOLDER" Then
                        訊息回應 = InputBox("確定要刪除該筆資料?、請輸入大寫 [YES] 來繼續後續動作!!")
                        ' The comparison is case-sensitive, so "yes" cancels the deletion.
                        If 訊息回應 = "YES" Then
                            PA10 = 新群組編號_tb.Text
                            SQL_新物料群組_刪除()
                            MsgBox("刪除完成!!")
                            Set_新群組清單()
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub 修改_bt_Click(sender As Object, e As EventArgs) Handles 修改_bt.Click
        If 新群組編號_tb.Text = "" Then
            MsgBox("沒有選擇必要資料，請重新確認!!")
        Else
            訊息回應 = InputBox("請確認是否要進行資料修正，如果要執行請輸入 [YES]")
            If 訊息回應 = "YES" Then
                ' The three update calls share PA10 and PA20–PA24, so each language block
                ' reassigns all six fields before its call. DA feeds the Chinese update, DB the
                ' English update and DC the Indonesian update.
                PA10 = 新群組編號_tb.Text
                PA20 = DA_1.Text
                PA21 = DA_2.Text
                PA22 = DA_3.Text
                PA23 = DA_4.Text
                PA24 = DA_5.Text
                SQL_新物料群組_修改_中()
                PA10 = 新群組編號_tb.Text
                PA20 = DB_1.Text
                PA21 = DB_2.Text
                PA22 = DB_3.Text
                PA23 = DB_4.Text
                PA24 = DB_5.Text
                SQL_新物料群組_修改_英()
                PA10 = 新群組編號_tb.Text
                PA20 = DC_1.Text
                PA21 = DC_2.Text
                PA22 = DC_3.Text
                PA23 = DC_4.Text
                PA24 = DC_5.Text
                SQL_新物料群組_修改_印()
                MsgBox("修改完成!!")
                Set_新群組清單()
            End If
        End If
    End Sub
    Private Sub 新增_bt_Click(sender As Object, e As EventArgs) Handles 新增_bt.Click
        ' All fifteen CA/CB/CC boxes must be non-empty. The values actually inserted come from the
        ' DA/DB/DC boxes. 刷新_bt fills every box with "NA", which passes this check.
        If CA_1.Text = "" Or
           CA_2.Text = "" Or
           CA_3.Text = "" Or
           CA_4.Text = "" Or
           CA_5.Text = "" Or
           CB_1.Text = "" Or
           CB_2.Text = "" Or
           CB_3.Text = "" Or
           CB_4.Text = "" Or
           CB_5.Text = "" Or
           CC_1.Text = "" Or
           CC_2.Text = "" Or
           CC_3.Text = "" Or
           CC_4.Text = "" Or
           CC_5.Text = "" Then
            MsgBox("資料有遺漏，請注意補齊，如果有空白的層級請填入 [NA]!!")
        Else
            '-----------------------------------
            SQL_新物料群組_流水號()
            ' dr.Read returning a row supplies the last group number. With no row, "HP001" is used
            ' as the base, so the first group created becomes HP002.
            If dr.Read Then
                PA1 = dr.Item("編號")
            Else
                PA1 = "HP001"
            End If
            conn.Close()
            '-----------------------------------
            Dim PA1_LAT As Integer = CInt(CDbl(Microsoft.VisualBasic.Right(PA1, 3)) + 1)
            If PA1_LAT < 10 Then
                PA1 = "HP" & "00" & PA1_LAT
            ElseIf PA1_LAT > 9 And PA1_LAT < 100 Then
                PA1 = "HP" & "0" & PA1_LAT
            ElseIf PA1_LAT > 99 And PA1_LAT < 1000 Then
                PA1 = "HP" & PA1_LAT
            Else
                ' After "HP999" the next value would be 1000, so nothing is inserted and the
                ' handler stops here.
                MsgBox("群組編號已達上限，無法新增!!")
                Exit Sub
            End If
            新群組編號_tb.Text = PA1
            '-----------------------------------
            PA10 = 新群組編號_tb.Text
            PA20 = DA_1.Text
            PA21 = DA_2.Text
            PA22 = DA_3.Text
            PA23 = DA_4.Text
            PA24 = DA_5.Text
            PA11 = "繁體中文"
            ' One row is inserted per language, each with the same group number in PA10 and a
            ' language label in PA11. The three inserts run one after another with no check
            ' between them.
            SQL_新物料群組_新增() '繁體中文
            '-----------------------------------
            PA10 = 新群組編號_tb.Text
            PA20 = DB_1.Text
            PA21 = DB_2.Text
            PA22 = DB_3.Text
            PA23 = DB_4.Text
            PA24 = DB_5.Text
            PA11 = "English"
            SQL_新物料群組_新增() '英文
            '-----------------------------------
            PA10 = 新群組編號_tb.Text
            PA20 = DC_1.Text
            PA21 = DC_2.Text
            PA22 = DC_3.Text
            PA23 = DC_4.Text
            PA24 = DC_5.Text
            PA11 = "Indonesian"
            SQL_新物料群組_新增() '印尼文
            '-----------------------------------
            MsgBox("新增完成!!")
            Set_新群組清單()

        End If
    End Sub
    Private Sub 存檔_新群_bt_Click(sender As Object, e As EventArgs) Handles 存檔_新群_bt.Click
        資料數 = 新群組_物料_dgv.Rows.Count
        ' MyMod.進度條 runs once per row, but only rows with a non-empty Keyword are written. PA10
        ' takes the 料號原則 cell and PA20 takes the keyword.
        For lop = 0 To 新群組_物料_dgv.Rows.Count - 1
            '程式標頭
            MyMod.進度條()
            '-----------------------------------
            '檢驗內容
            If 新群組_物料_dgv.Item("Keyword", lop).Value.ToString = "" Then
            Else
                PA10 = 新群組_物料_dgv.Item("料號原則", lop).Value.ToString
                PA20 = 新群組_物料_dgv.Item("Keyword", lop).Value.ToString
                ' The Keyword cell must not be Nothing, since ToString is called on it before the
                ' empty check.
                SQL_新物料群組_指定修改()
            End If
            '-----------------------------------
            '程式標尾
        Next
        FH_ERP_SYS.ToolStripProgressBar1.Value = 0
        最終數 = 0
        MsgBox("修改完成!!")
        ' Reloads the material list so the grid shows what was saved.
        Set_新群組清單_物料()
    End Sub
    ''' <summary>
    ''' Typing in 品名1_tb overwrites the other three name boxes and the material name box.
    ''' </summary>
    Private Sub 品名1_tb_TextChanged(sender As Object, e As EventArgs) Handles 品名1_tb.TextChanged
        品名3_tb.Text = 品名1_tb.Text
        品名2_tb.Text = 品名1_tb.Text
        物料品名_tb.Text = 品名1_tb.Text
    End Sub
    Private Sub 類別1_tb_TextChanged(sender As Object, e As EventArgs) Handles 類別1_tb.TextChanged
        類別2_tb.Text = 類別1_tb.Text
        類別3_tb.Text = 類別1_tb.Text
    End Sub
    Private Sub 料號原則2_tb_TextChanged(sender As Object, e As EventArgs) Handles 料號原則2_tb.TextChanged
        ' A code of four characters or fewer selects 四碼, and anything longer selects 兩碼. For
        ' example, "AB12" gives 四碼 and "AB123" gives 兩碼.
        Dim LETS_DO = 料號原則2_tb.Text.Length
        If LETS_DO <= 4 Then
            兩碼_ch.Checked = False
            四碼_ch.Checked = True
        Else
            兩碼_ch.Checked = True
            四碼_ch.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Clicking either checkbox forces the pair into the same exclusive state that the length rule
    ''' sets.
    ''' </summary>
    Private Sub 兩碼_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 兩碼_ch.Click
        兩碼_ch.Checked = True
        四碼_ch.Checked = False
    End Sub
    Private Sub 規格表頭設定_bt_Click(sender As Object, e As EventArgs) Handles 規格表頭設定_bt.Click
        ' Opening the panel clears its three fields and centres it in Panel8. For example, an
        ' 800×600 Panel8 with a 400×300 panel places it at (200, 150).
        If 規格表頭_P.Visible = False Then
            群組碼2_tb.Text = ""
            物料原則2_tb.Text = ""
            原則說明_tb.Text = ""
            規格表頭_P.Visible = True
            規格表頭_P.BringToFront()
            規格表頭_P.Location = New Point((Panel8.Size.Width - 規格表頭_P.Size.Width) / 2, (Panel8.Size.Height - 規格表頭_P.Size.Height) / 2)
        Else
            規格表頭_P.Visible = False
        End If
    End Sub
    Private Sub Cancel1_bt_Click(sender As Object, e As EventArgs) Handles Cancel1_bt.Click
        ' This only toggles visibility; it neither clears the fields nor recentres the panel.
        If 規格表頭_P.Visible = False Then
            規格表頭_P.Visible = True
            規格表頭_P.BringToFront()
        Else
            規格表頭_P.Visible = False
        End If
    End Sub
    Private Sub 四碼_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 四碼_ch.Click
        兩碼_ch.Checked = False
        四碼_ch.Checked = True
    End Sub
    Private Sub 主項目1_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 主項目1_cb.SelectedIndexChanged
        ' Group data is loaded first, then the language-converted version, for the newly chosen
        ' main item.
        Set_物料群組()
        Set_物料群組_語轉()
    End Sub
    Private Sub 刷新_bt_Click(sender As Object, e As EventArgs) Handles 刷新_bt.Click
        ' Fills all thirty level boxes with "NA", which is the value the add handler asks the user
        ' to enter for empty levels.
        CA_1.Text = "NA"
        CA_2.Text = "NA"
        CA_3.Text = "NA"
        CA_4.Text = "NA"
        CA_5.Text = "NA"
        CB_1.Text = "NA"
        CB_2.Text = "NA"
        CB_3.Text = "NA"
        CB_4.Text = "NA"
        CB_5.Text = "NA"
        CC_1.Text = "NA"
        CC_2.Text = "NA"
        CC_3.Text = "NA"
        CC_4.Text = "NA"
        CC_5.Text = "NA"
        DA_1.Text = "NA"
        DA_2.Text = "NA"
        DA_3.Text = "NA"
        DA_4.Text = "NA"
        DA_5.Text = "NA"
        DB_1.Text = "NA"
        DB_2.Text = "NA"
        DB_3.Text = "NA"
        DB_4.Text = "NA"
        DB_5.Text = "NA"
        DC_1.Text = "NA"
        DC_2.Text = "NA"
        DC_3.Text = "NA"
        DC_4.Text = "NA"
        DC_5.Text = "NA"
    End Sub
    Private Sub 查詢_bt_Click(sender As Object, e As EventArgs) Handles 查詢_bt.Click
        SQL_Module.查詢DGV中的關鍵字_手動(物料明細1_dgv, 查詢_tb)
    End Sub
    Private Sub 市構件_bt_Click(sender As Object, e As EventArgs) Handles 市構件_bt.Click
        市構件分類.ShowDialog()
    End Sub
    Private Sub 市購新增_bt_Click(sender As Object, e As EventArgs) Handles 市購新增_bt.Click
        主項目1_cb.Text = 物料主項(4)
        Set_物料群組()
        Set_物料群組_語轉()
        群組碼_cb_語轉_下拉表單資料載入()
    End Sub
    Private Sub 物料原則_tb_TextChanged(sender As Object, e As EventArgs) Handles 物料原則_tb.TextChanged
        ' Lookups run only for a four-character code. Each prefix length 1–4 is looked up in turn,
        ' so "ABCD" queries "A", "AB", "ABC" and "ABCD" into B1–B4.
        If Microsoft.VisualBasic.Len(物料原則_tb.Text) = 4 Then
            PA20 = Microsoft.VisualBasic.Left(物料原則_tb.Text, 1)
            SQL_物料資料庫_舊群組()
            ' When a prefix has no row, its box keeps its previous text instead of being cleared.
            If dr.Read Then
                B1_tb.Text = dr.Item("項目").ToString
            End If

            PA20 = Microsoft.VisualBasic.Left(物料原則_tb.Text, 2)
            SQL_物料資料庫_舊群組()
            If dr.Read Then
                B2_tb.Text = dr.Item("項目").ToString
            End If

            PA20 = Microsoft.VisualBasic.Left(物料原則_tb.Text, 3)
            SQL_物料資料庫_舊群組()
            If dr.Read Then
                B3_tb.Text = dr.Item("項目").ToString
            End If

            PA20 = Microsoft.VisualBasic.Left(物料原則_tb.Text, 4)
            SQL_物料資料庫_舊群組()
            If dr.Read Then
                B4_tb.Text = dr.Item("項目").ToString
            End If
        Else
            ' Any length other than four clears all four result boxes.
            B1_tb.Text = ""
            B2_tb.Text = ""
            B3_tb.Text = ""
            B4_tb.Text = ""
        End If
    End Sub
    Private Sub 新增圖號群組A_bt_Click(sender As Object, e As EventArgs) Handles 新增圖號群組A_bt.Click
        '新增群組A
        Dim newNum = 0
        ' Groups A–D are each handled by the same block. A group whose duplicate query returns a
        ' row is skipped. Otherwise four inserts run: the base row and three language rows, each
        ' preceded by 式共用2 and followed by SET_新增按鈕程式共用3.
        PA20 = 群組碼A_tb.Text
        式共用3()
        SQL_物料資料庫_群組碼重複查詢1()
        CmdSet_For_dr()
        If dr.Read() Then
        Else
            ' PA49 takes the main item from the combo paired with this group: 主項目2 for A through
            ' 主項目5 for D.
            PA49 = 主項目2_cb.Text
            式共用2()
            SQL_物料資料庫_新增群組碼1() : SET_新增按鈕程式共用3()
            式共用2()
            SQL_物料資料庫_新增群組碼_語轉11() : SET_新增按鈕程式共用3()
            式共用2()
            SQL_物料資料庫_新增群組碼_語轉21() : SET_新增按鈕程式共用3()
            式共用2()
            SQL_物料資料庫_新增群組碼_語轉31() : SET_新增按鈕程式共用3()
            ' newNum counts only the groups actually inserted, from 0 to 4. For example, new A and
            ' C with existing B and D reports [2].
            newNum += 1
        End If
        '新增群組B
        PA20 = 群組碼B_tb.Text
        式共用3()
        SQL_物料資料庫_群組碼重複查詢1()
        CmdSet_For_dr()
        If dr.Read() Then
        Else
            PA49 = 主項目3_cb.Text
            式共用2()
            SQL_物料資料庫_新增群組碼1() : SET_新增按鈕程式共用3()
            式共用2()
            SQL_物料資料庫_新增群組碼_語轉11() : SET_新增按鈕程式共用3()
            式共用2()
            SQL_物料資料庫_新增群組碼_語轉21() : SET_新增按鈕程式共用3()
            式共用2()
            SQL_物料資料庫_新增群組碼_語轉31() : SET_新增按鈕程式共用3()
            newNum += 1
        End If
        '新增群組C
        PA20 = 群組碼C_tb.Text
        式共用3()
        SQL_物料資料庫_群組碼重複查詢1()
        CmdSet_For_dr()
        If dr.Read() Then
        Else
            PA49 = 主項目4_cb.Text
            式共用2()
            SQL_物料資料庫_新增群組碼1() : SET_新增按鈕程式共用3()
            式共用2()
            SQL_物料資料庫_新增群組碼_語轉11() : SET_新增按鈕程式共用3()
            式共用2()
            SQL_物料資料庫_新增群組碼_語轉21() : SET_新增按鈕程式共用3()
            式共用2()
            SQL_物料資料庫_新增群組碼_語轉31() : SET_新增按鈕程式共用3()
            newNum += 1
        End If
        '新增群組D
        PA20 = 群組碼D_tb.Text
        式共用3()
        SQL_物料資料庫_群組碼重複查詢1()
        CmdSet_For_dr()
        If dr.Read() Then
        Else
            PA49 = 主項目5_cb.Text
            式共用2()
            SQL_物料資料庫_新增群組碼1() : SET_新增按鈕程式共用3()
            式共用2()
            SQL_物料資料庫_新增群組碼_語轉11() : SET_新增按鈕程式共用3()
            式共用2()
            SQL_物料資料庫_新增群組碼_語轉21() : SET_新增按鈕程式共用3()
            式共用2()
            SQL_物料資料庫_新增群組碼_語轉31() : SET_新增按鈕程式共用3()
            newNum += 1
        End If
        ' Reports the count even when it is zero.
        MsgBox("新增程式執行完畢，共新增 [" & newNum & "] 筆群組資料!!")
    End Sub
    '======================================================================================
    Private Sub 物料群組1_Panel_MouseDown(sender As Object, e As MouseEventArgs) Handles 物料群組1_P.MouseDown
        ' Records where inside the panel the left button was pressed. Later moves shift the panel
        ' by the cursor's offset from that point.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            OldX = e.X
            OldY = e.Y
            drag = True
        End If
    End Sub
    Private Sub 物料群組1_Panel_MouseMove(sender As Object, e As MouseEventArgs) Handles 物料群組1_P.MouseMove
        ' drag, OldX and OldY are shared with the 規格表頭 panel, so only one panel can be dragged at
        ' a time.
        If Me.drag Then
            物料群組1_P.Left = 物料群組1_P.Left + e.X - OldX
            物料群組1_P.Top = 物料群組1_P.Top + e.Y - OldY
        End If
    End Sub
    Private Sub 物料群組1_Panel_MouseUp(sender As Object, e As MouseEventArgs) Handles 物料群組1_P.MouseUp
        ' Releasing any mouse button stops the drag.
        drag = False
    End Sub
    '=========================================================
    Private Sub 規格表頭_Panel_MouseDown(sender As Object, e As MouseEventArgs) Handles 規格表頭_P.MouseDown
        ' Same drag logic as the group panel, using the same shared fields.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            OldX = e.X
            OldY = e.Y
            drag = True
        End If
    End Sub
    Private Sub 規格表頭_Panel_MouseMove(sender As Object, e As MouseEventArgs) Handles 規格表頭_P.MouseMove
        ' Moving adds the cursor's change since the press to the panel's position. For example,
        ' pressing at X=10 and moving to X=25 shifts the panel right by 15.
        If Me.drag Then
            規格表頭_P.Left = 規格表頭_P.Left + e.X - OldX
            規格表頭_P.Top = 規格表頭_P.Top + e.Y - OldY
        End If
    End Sub
    Private Sub 規格表頭_Panel_MouseUp(sender As Object, e As MouseEventArgs) Handles 規格表頭_P.MouseUp
        ' Clears the shared flag, which also stops any drag of the other panel.
        drag = False
    End Sub
End Class

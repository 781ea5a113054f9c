' Handles the buttons, option buttons and check boxes of the purchase requisition form. It opens a
' new order under the next free CR serial number, then adds lines to it from the selected material
' row, from checked bill-of-materials rows or by copying another order's lines. It can also delete
' a whole order or one line, renumbering the lines that remain, and submit an order, which is
' approved at once for low-level applicants. Every SQL_ routine takes its inputs from the shared
' PA, PA1…, NU1 variables and returns rows through the shared reader dr. Each result is therefore
' read from dr and conn is closed before the next query runs. Lines can only be added once 請購單號_tb
' holds an order number, so the add handlers click 開立建築物料請購單_bt themselves when it is empty.
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting
Imports DotNetBarcode
Partial Public Class 請購單申請
    Inherits Form

    ''' <summary>
    ''' Submits the order shown: it checks the warehouse and need date, reads the applicant's level,
    ''' saves, then approves or leaves the order for review. Afterwards it sends the LINE notice,
    ''' clears the form and reloads whichever list is selected.
    ''' </summary>
    Private Sub 送出_bt_Click(sender As Object, e As EventArgs) Handles 送出_bt.Click

        If 指定倉庫_cb.Text = "" Then

            MsgBox("請選擇使用地點!!")

            Exit Sub

        End If


        If 需求日期_dtp.Text = "" Or 需求日期_dtp.Text = " " Then

            MsgBox("沒有選擇需求日期!!")

            Exit Sub

        End If


        Timer1.Enabled = False
        未核准1_dgv.Enabled = True
        作廢清單1_dgv.Enabled = True


        PA47 = 申請人_tb.Text
        ' Cleared before the lookup so a level left over from an earlier call cannot decide this
        ' order's approval.
        PA46 = ""

        SQL_系統組織結_級別讀取()

        If dr.Read Then

            PA46 = dr.Item("級別")

        End If


        存檔()


        ' Levels 5 and below are approved at once. An applicant without a level row waits for
        ' review.
        If PA46 <> "" And Val(PA46) <= 5 Then

            PA = 請購單號_tb.Text
            PA1 = gUserName
            ' 存檔 left DTP holding the need date; the approval is dated now.
            Set_日期格式轉換()

            SQL_建築物料請購單核准_請購單核准()

            conn.Close()

            MsgBox("您的權限大於5級，所以單據 [" & 請購單號_tb.Text & "] 已自動核准完成。")


        Else

            MsgBox("申請完成，請通知主管審核!!")

        End If


        ' Sent on both paths, with PA4 as it stands after the save and approval calls above.
        SQL_LINE.LIN訊息通知("CC208", "FENRADEX-系統通知(通用)", PA4, "二日內")


        請購單號_tb.Text = ""
        申請人_tb.Text = ""
        項次_tb.Text = ""

        請購明細_dgv.DataSource = Nothing

        ' Only the list matching the checked option button is reloaded; if none is checked, no
        ' list is refreshed.
        If 未審核1_rb.Checked = True Then

            Set_清單2()

        ElseIf 已作廢1_rb.Checked = True Then

            Set_清單3()

        ElseIf 已審核1_rb.Checked = True Then

            Set_清單4()

        End If


        Exit Sub


    End Sub

    ''' <summary>
    ''' Adds the selected material row to the order. When there is no order number yet, it first
    ''' opens one.
    ''' </summary>
    Private Sub 新增1_bt_Click(sender As Object, e As EventArgs) Handles 新增1_bt.Click


        If 已作廢1_rb.Checked = True Or 已審核1_rb.Checked = True Then

            MsgBox("選擇的單據無法在編輯!!")

            Exit Sub


        End If

        If 指定倉庫_cb.Text = "" Then

            MsgBox("請選擇使用地點!!")

            Exit Sub

        End If


        If 需求日期_dtp.Text = "" Or 需求日期_dtp.Text = " " Then

            MsgBox("沒有選擇需求日期!!")

            Exit Sub

        End If

        If 料號1_tb.Text = "" Then

            MsgBox("沒有選擇資料!!")

            Exit Sub

        End If


        If 請購單號_tb.Text = "" Then


            開立建築物料請購單_bt.PerformClick()

            請購明細_dgv.DataSource = Nothing

            ' 開立 can return without a number, for example after its own checks fail, so lines are
            ' added only if a number was produced.
            If 請購單號_tb.Text <> "" Then

                Set_新增選取的資料到請購單()

            End If


        Else


            Set_新增選取的資料到請購單()

        End If


        Exit Sub

    End Sub


    ''' <summary>
    ''' Inserts one line for the material row at index NUM2 of 物料規格1_dgv, with the quantity from
    ''' 申請數1_nud and the next free two-digit item number.
    ''' </summary>
    Private Sub Set_新增選取的資料到請購單()

        If 已作廢1_rb.Checked = True Then

            MsgBox("請注意選擇的單據可能是已作廢的狀態!!")

            Exit Sub

        End If


        If 申請數1_nud.Value = 0 Then

            MsgBox("沒有填寫申請數量!!")

            Exit Sub

        End If

        存檔()

        PA1 = 請購單號_tb.Text
        PA2 = 料號1_tb.Text

        ' Checks whether this order already holds the part in PA2; a returned row sends the method
        ' to the message branch and nothing is inserted.
        SQL_建築物料請購單申請_增選取資料驗證()

        If dr.Read Then

            conn.Close()

            MsgBox("沒有填寫申請數量!!")

        Else

            ' Finds the order's current last item number; with no lines yet, the count starts from
            ' "00".
            SQL_請購單明細表_項次最後一筆()

            If dr.Read Then

                新項次 = dr.Item("項次")


            Else

                新項次 = "00"

            End If


            conn.Close()


            ' Double.Parse throws if the stored item number is not numeric.
            NUM1 = Double.Parse(新項次) + 1

            ' Pads to two digits: last "07" gives 8 → "08", last "09" gives 10 → "10", no lines
            ' gives "01". At 100 or more, neither branch runs and 新項次 keeps the value just read.
            If NUM1 < 10 Then

                新項次 = "0" & NUM1

            ElseIf NUM1 > 9 And NUM1 < 100 Then

                新項次 = NUM1

            End If

            物料規格 = KKK2


            PA = 請購單號_tb.Text
            PA2 = 物料規格
            PA3 = ""
            PA4 = ""
            PA5 = 倉庫編號_tb.Text
            PA5 = 倉庫編號_tb.Text
            PA6 = 新項次
            ' Description, part number, group code and rule are all taken from the same grid row
            ' NUM2.
            PA1 = 物料規格1_dgv.Rows(NUM2).Cells("原則說明").Value
            NU1 = 申請數1_nud.Value
            PA9 = 物料規格1_dgv.Rows(NUM2).Cells("Nomor_Bagian").Value
            PA7 = 物料規格1_dgv.Rows(NUM2).Cells("群組碼").Value
            PA8 = 物料規格1_dgv.Rows(NUM2).Cells("料號原則").Value

            SQL_請購單明細表_新增()

        End If

        ' Closes the connection on both branches, including the duplicate path, which closed it
        ' already.
        conn.Close()

        MsgBox("新增完成，資料已在請購單上!!")

        Set_請購單清單()

        申請數1_nud.Value = 0
        申請數1_nud.Value = 0


        Exit Sub

    End Sub

    ''' <summary>
    ''' Copies the lines of the order currently shown into a newly opened order, after the user
    ''' confirms.
    ''' </summary>
    Private Sub 複製_bt_Click(sender As Object, e As EventArgs) Handles 複製_bt.Click

        If 合約號_tb.Text = "" Then

            MsgBox("沒有合約號!!")

            Exit Sub

        End If

        If 指定倉庫_cb.Text = "" Then

            MsgBox("請選擇使用地點!!")

            Exit Sub

        End If


        Dim result As DialogResult = MessageBox.Show("你確定要用這張請購單作為複製新請購單的依據嗎?", "請選擇", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If result = DialogResult.Yes Then

            ' Puts the form into the editing state of an unapproved order, as Set_開立建築物料請購單 does,
            ' before the new order is opened.
            Timer1.Enabled = True

            申請完成_bt.Enabled = True
            送出_bt.Enabled = True
            刪除請購單上點選資料_bt.Enabled = True
            刪除_bt.Enabled = True
            作廢清單1_dgv.Visible = False
            未核准1_dgv.Visible = True
            已核准1_dgv.Visible = False
            未審核1_rb.Checked = True
            已作廢1_rb.Checked = False
            已審核1_rb.Checked = False

            ' 開立 empties 請購明細_dgv, so the lines to copy are put back after it
            Dim 複製來源 As Object = 請購明細_dgv.DataSource
            開立建築物料請購單_bt.PerformClick()
            請購明細_dgv.DataSource = 複製來源


            資料數 = 請購明細_dgv.Rows.Count

            ' The last item number is queried again on each pass, so the copied rows get
            ' consecutive numbers after any lines the new order already has: 01, 02, 03… when it
            ' starts empty.
            For fff As Integer = 0 To 請購明細_dgv.Rows.Count - 1

                MyMod.進度條()

                ' Must be reset on every pass because the insert below overwrites PA1 with the
                ' item name.
                PA1 = 請購單號_tb.Text

                SQL_請購單明細表_項次最後一筆()

                If dr.Read Then

                    新項次 = dr.Item("項次")


                Else

                    新項次 = "00"

                End If

                conn.Close()


                NUM1 = Double.Parse(新項次) + 1

                If NUM1 < 10 Then

                    新項次 = "0" & NUM1

                ElseIf NUM1 > 9 And NUM1 < 100 Then

                    新項次 = NUM1

                End If


                PA = 請購單號_tb.Text
                PA1 = 請購明細_dgv.Rows(fff).Cells("品名").Value
                PA2 = 請購明細_dgv.Rows(fff).Cells("規格").Value
                PA3 = 請購明細_dgv.Rows(fff).Cells("備註").Value
                NU1 = 請購明細_dgv.Rows(fff).Cells("數量").Value
                PA4 = 請購明細_dgv.Rows(fff).Cells("單位").Value
                PA5 = 倉庫編號_tb.Text
                PA6 = 新項次
                PA7 = 請購明細_dgv.Rows(fff).Cells("群組碼").Value
                PA8 = 請購明細_dgv.Rows(fff).Cells("群組原則").Value
                PA9 = 請購明細_dgv.Rows(fff).Cells("料號").Value


                SQL_請購單明細表_新增()


            Next

            conn.Close()


            ' Clears the progress bar and its counter after the loop has driven them row by row.
            FH_ERP_SYS.ToolStripProgressBar1.Value = 0

            最終數 = 0

            Set_請購單清單()

            MsgBox("單據複製完成，請在單據修改後點擊存檔按鈕!!")

        End If

        Exit Sub

    End Sub


    ''' <summary>
    ''' Wired to Click. It clears the selected order, shows the unapproved grid, enables deletion
    ''' and reloads that list; the other two handlers do the same for their own grid.
    ''' </summary>
    Private Sub 未審核1_rb_CheckedChanged(sender As Object, e As EventArgs) Handles 未審核1_rb.Click

        If 未審核1_rb.Checked = True Then

            請購明細_dgv.DataSource = Nothing
            請購單號_tb.Text = ""
            申請人_tb.Text = ""
            項次_tb.Text = ""

            刪除_bt.Enabled = True
            作廢清單1_dgv.Visible = False
            未核准1_dgv.Visible = True
            已核准1_dgv.Visible = False
            未審核1_rb.Checked = True
            已作廢1_rb.Checked = False
            已審核1_rb.Checked = False

            Set_清單2()

        End If


        Exit Sub

    End Sub

    Private Sub 已作廢1_rb_CheckedChanged(sender As Object, e As EventArgs) Handles 已作廢1_rb.Click

        If 已作廢1_rb.Checked = True Then

            請購明細_dgv.DataSource = Nothing
            請購單號_tb.Text = ""
            申請人_tb.Text = ""
            項次_tb.Text = ""

            刪除_bt.Enabled = False
            作廢清單1_dgv.Visible = True
            未核准1_dgv.Visible = False
            已核准1_dgv.Visible = False
            未審核1_rb.Checked = False
            已作廢1_rb.Checked = True
            已審核1_rb.Checked = False


            Set_清單3()


        End If

        Exit Sub

    End Sub


    Private Sub 已審核1_rb_CheckedChanged(sender As Object, e As EventArgs) Handles 已審核1_rb.Click

        If 已審核1_rb.Checked = True Then

            請購明細_dgv.DataSource = Nothing
            請購單號_tb.Text = ""
            申請人_tb.Text = ""
            項次_tb.Text = ""

            刪除_bt.Enabled = False
            作廢清單1_dgv.Visible = False
            未核准1_dgv.Visible = False
            已核准1_dgv.Visible = True
            未審核1_rb.Checked = False
            已作廢1_rb.Checked = False
            已審核1_rb.Checked = True


            Set_清單4()


        End If

        Exit Sub

    End Sub


    ''' <summary>
    ''' Read-only button state: only opening a new order stays enabled.
    ''' </summary>
    Private Sub 格式設定1()

        開立建築物料請購單_bt.Enabled = True
        新增1_bt.Enabled = False
        刪除請購單上點選資料_bt.Enabled = False
        刪除_bt.Enabled = False
        申請完成_bt.Enabled = False
        送出_bt.Enabled = False
        刪除請購單上點選資料_bt.Enabled = False


        Exit Sub

    End Sub


    ''' <summary>
    ''' Keeps the buttons in step with the order number, so any handler that clears the number also
    ''' locks editing.
    ''' </summary>
    Private Sub 請購單號_tb_TextChanged(sender As Object, e As EventArgs) Handles 請購單號_tb.TextChanged


        ' Editing buttons are enabled only when an order number exists and the list is not solely
        ' approved or solely voided.
        If 請購單號_tb.Text = "" Then


            格式設定1()


        ElseIf 已審核1_rb.Checked = True And 已作廢1_rb.Checked = False And 未審核1_rb.Checked = False Then

            格式設定1()

        ElseIf 已審核1_rb.Checked = False And 已作廢1_rb.Checked = True And 未審核1_rb.Checked = False Then

            格式設定1()

        Else

            開立建築物料請購單_bt.Enabled = False
            新增1_bt.Enabled = True
            刪除_bt.Enabled = True
            申請完成_bt.Enabled = True
            送出_bt.Enabled = True
            刪除請購單上點選資料_bt.Enabled = True

        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' The three spacing boxes behave as one exclusive group: clicking one unchecks the others,
    ''' then the grid is reloaded with the new check state in place.
    ''' </summary>
    Private Sub 小間距_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 小間距_ch.Click

        小間距_ch.Checked = True
        中間距_ch.Checked = False
        大間距_ch.Checked = False

        Set_合約報價明細表()

        Exit Sub

    End Sub

    Private Sub 中間距_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 中間距_ch.Click

        小間距_ch.Checked = False
        中間距_ch.Checked = True
        大間距_ch.Checked = False

        Set_合約報價明細表()

        Exit Sub

    End Sub


    Private Sub 大間距_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 大間距_ch.Click

        小間距_ch.Checked = False
        中間距_ch.Checked = False
        大間距_ch.Checked = True

        Set_合約報價明細表()

        Exit Sub

    End Sub

    Private Sub 小間距1_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 小間距1_ch.Click

        小間距1_ch.Checked = True
        中間距1_ch.Checked = False
        大間距1_ch.Checked = False

        Set_請購單清單()

        Exit Sub

    End Sub

    Private Sub 中間距1_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 中間距1_ch.Click

        小間距1_ch.Checked = False
        中間距1_ch.Checked = True
        大間距1_ch.Checked = False

        Set_請購單清單()

        Exit Sub

    End Sub

    Private Sub 大間距1_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 大間距1_ch.Click

        小間距1_ch.Checked = False
        中間距1_ch.Checked = False
        大間距1_ch.Checked = True

        Set_請購單清單()

        Exit Sub

    End Sub

    Private Sub 主項目_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 主項目_cb.SelectedIndexChanged

        群組碼_cb_語轉_下拉表單資料載入()

        Exit Sub

    End Sub

    ''' <summary>
    ''' Finds the first free serial number for today's date, writes the control row for it and
    ''' reloads the selected list.
    ''' </summary>
    Private Sub Set_開立建築物料請購單()

        ' The timer stays on and the unapproved grid stays disabled until 送出 or 刪除 turns them
        ' back.
        Timer1.Enabled = True

        申請完成_bt.Enabled = True
        送出_bt.Enabled = True
        刪除請購單上點選資料_bt.Enabled = True

        已作廢1_rb.Checked = False
        作廢清單1_dgv.Visible = False
        未核准1_dgv.Enabled = False
        已核准1_dgv.Visible = False
        已審核1_rb.Checked = False

        ' Fills DTP1, which becomes the date part of the order number.
        Set_日期格式轉換()

        Dim NUM4 As Integer

        ' Tries candidates CR-<DTP1>-001 up to 999. If 001 and 002 are found in the control table,
        ' the loop stops at 003 and leaves it in 請購單號_tb.
        For NUM3 As Integer = 0 + 1 To 999

            NUM4 = 0 + NUM3

            If NUM4 < 10 Then

                請購單號_tb.Text = "CR-" & DTP1 & "-" & "00" & NUM4


            ElseIf NUM4 > 9 And NUM4 < 100 Then

                請購單號_tb.Text = "CR-" & DTP1 & "-" & "0" & NUM4

            ElseIf NUM4 > 99 Then

                請購單號_tb.Text = "CR-" & DTP1 & "-" & NUM4


            End If


            PA = 請購單號_tb.Text

            SQL_請採購系統管理.SQL_請購單控制表_流水號查詢()

            ' A returned row means the candidate is already taken, so the loop moves to the next
            ' number.
            If dr.Read Then

                '這是對的

            Else

                ' Setting the loop variable to 999 makes Next step past the upper bound, ending
                ' the search on the current candidate. If all 999 are taken, the box keeps the 999
                ' candidate.
                NUM3 = 999
                conn.Close()


            End If

            conn.Close()


        Next


        ' PA still holds the chosen order number from the loop; the approval-related fields start
        ' empty.
        PA1 = 合約號_tb.Text.ToUpper
        PA43 = 備註_tb.Text
        PA44 = ""
        PA45 = ""
        PA46 = ""
        PA47 = ""

        SQL_請採購系統管理.SQL_請購單控制表_新增()

        申請人_tb.Text = gUserName

        conn.Close()

        If 未審核1_rb.Checked = True Then

            Set_清單2()

        ElseIf 已作廢1_rb.Checked = True Then

            Set_清單3()

        ElseIf 已審核1_rb.Checked = True Then

            Set_清單4()

        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Sets the contract number to "NA" and then validates. When the contract number is empty, it
    ''' asks for a one-time authorization code, and a valid code becomes the contract number.
    ''' </summary>
    Private Sub 開立建築物料請購單_bt_Click(sender As Object, e As EventArgs) Handles 開立建築物料請購單_bt.Click

        合約號_tb.Text = "NA"

        If 指定倉庫_cb.Text = "" Then

            MsgBox("請選擇使用地點!!")

            Exit Sub

        End If


        If 需求日期_dtp.Text = "" Or 需求日期_dtp.Text = " " Then

            MsgBox("沒有選擇需求日期!!")

            Exit Sub

        End If


        If 合約號_tb.Text = "" Then

            Dim result As DialogResult = MessageBox.Show("合約號為空白，是否要繼續開單流程!!", "請選擇", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If result = DialogResult.Yes Then

                '輸入授權碼

                PA20 = InputBox("請輸入授權碼!!")

                SQL_請採購系統管理.SQL_請購功能單次授權碼使用驗證()

                If dr.Read Then

                    MsgBox("建立的請購單是沒有合約號!!")

                    合約號_tb.Text = PA20

                    Set_開立建築物料請購單()

                    請購明細_dgv.DataSource = Nothing

                    ' Called only after the order has been created with the accepted code.
                    SQL_請採購系統管理.SQL_授權使用()

                Else

                    MsgBox("授權碼無效，無法建立單據!!!!")

                End If

            End If

        Else

            Set_開立建築物料請購單()

            請購明細_dgv.DataSource = Nothing

        End If


    End Sub


    ''' <summary>
    ''' Deletes the whole order, both its control row and all of its lines, after the user types
    ''' YES.
    ''' </summary>
    Private Sub 刪除_bt_Click(sender As Object, e As EventArgs) Handles 刪除_bt.Click

        If 已作廢1_rb.Checked = True Or 已審核1_rb.Checked = True Then

            MsgBox("選擇的單據無法在編輯!!")

            Exit Sub


        End If


        訊息回應 = InputBox("確定要刪除該筆資料? 請輸入大寫 [YES] 繼續執行下面的動作!!")

        ' Any other text, including an empty reply from a cancelled box, leaves the order
        ' untouched.
        If 訊息回應 = "YES" Then

            PA = 請購單號_tb.Text

            SQL_請採購系統管理.SQL_請購單控制表_刪除()
            SQL_請採購系統管理.SQL_請購單明細表_刪除()
            conn.Close()

            請購單號_tb.Text = ""
            申請人_tb.Text = ""
            項次_tb.Text = ""

            請購明細_dgv.DataSource = Nothing

            If 未審核1_rb.Checked = True Then

                Set_清單2()

            ElseIf 已作廢1_rb.Checked = True Then

                Set_清單3()

            ElseIf 已審核1_rb.Checked = True Then

                Set_清單4()

            End If

            ' Undoes the editing state set when the order was opened.
            Timer1.Enabled = False
            未核准1_dgv.Enabled = True
            作廢清單1_dgv.Enabled = True


        End If


    End Sub

    ''' <summary>
    ''' Deletes the selected line, then renumbers the remaining lines from 01 in grid order.
    ''' </summary>
    Private Sub 刪除請購單上點選資料_bt_Click(sender As Object, e As EventArgs) Handles 刪除請購單上點選資料_bt.Click


        If 已作廢1_rb.Checked = True Or 已審核1_rb.Checked = True Then

            MsgBox("選擇的單據無法在編輯!!")

            Exit Sub


        End If


        If 請購單號_tb.Text = "" Then

            MsgBox("沒有選擇資料!!")

            Exit Sub


        End If


        If 已作廢1_rb.Checked = True Then

            MsgBox("請注意選擇的單據可能是已作廢的狀態!!")

            Exit Sub

        End If


        If 項次_tb.Text = "" Then

            MsgBox("未選擇需要刪除的資料。!!")

            Exit Sub

        End If


        Dim result As DialogResult = MessageBox.Show("確定要刪除該筆資料?", "請選擇", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If result = DialogResult.Yes Then

            存檔()

            PA1 = 請購單號_tb.Text
            PA2 = 項次_tb.Text

            SQL_請採購系統管理.SQL_請購單明細表_指定刪除()
            conn.Close()

            ' Reloaded first so the grid holds only the lines that remain.
            Set_請購單清單()

            Dim 項次數 As Integer = 0

            For fff As Integer = 0 To 請購明細_dgv.Rows.Count - 1

                項次數 = 項次數 + 1

                If 項次數 < 10 Then

                    新項次 = "0" & 項次數

                ElseIf 項次數 > 9 And 項次數 < 100 Then

                    新項次 = 項次數

                End If


                PA = 新項次
                PA1 = 請購單號_tb.Text
                ' The old item number from the grid identifies the row; PA carries its new number.
                PA2 = 請購明細_dgv.Rows(fff).Cells("項次").Value

                SQL_請採購系統管理.SQL_請購單明細表_項次修改()
                conn.Close()

            Next

            ' Reloads again so the grid shows the new numbers.
            Set_請購單清單()


        End If


        Exit Sub

    End Sub


    Private Sub 重新整理_bt_Click(sender As Object, e As EventArgs) Handles 重新整理_bt.Click

        If 未審核1_rb.Checked = True Then

            Set_清單2()

        ElseIf 已作廢1_rb.Checked = True Then

            Set_清單3()

        ElseIf 已審核1_rb.Checked = True Then

            Set_清單4()

        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Same guards and order-opening step as 新增1_bt_Click, but the lines come from the
    ''' bill-of-materials grid.
    ''' </summary>
    Private Sub 新增資料1_bt_Click(sender As Object, e As EventArgs) Handles 新增資料1_bt.Click


        If 已作廢1_rb.Checked = True Or 已審核1_rb.Checked = True Then

            MsgBox("選擇的單據無法在編輯!!")

            Exit Sub


        End If

        If 指定倉庫_cb.Text = "" Then

            MsgBox("請選擇使用地點!!")

            Exit Sub

        End If


        If 需求日期_dtp.Text = "" Or 需求日期_dtp.Text = " " Then

            MsgBox("沒有選擇需求日期!!")

            Exit Sub

        End If

        If 請購單號_tb.Text = "" Then


            開立建築物料請購單_bt.PerformClick()

            請購明細_dgv.DataSource = Nothing

            If 請購單號_tb.Text <> "" Then

                BOM表新增到請購資料()

            End If


        Else


            BOM表新增到請購資料()

        End If

        Exit Sub

    End Sub


    Private Sub 市構件_bt_Click(sender As Object, e As EventArgs) Handles 市構件_bt.Click

        市構件分類.ShowDialog()

        Exit Sub


    End Sub

    ''' <summary>
    ''' Runs the search only when PA1 is not empty. 物料查詢 is true only for the duration of the
    ''' Set_清單1_1 call.
    ''' </summary>
    Private Sub 關鍵字_bt_Click(sender As Object, e As EventArgs) Handles 關鍵字_bt.Click


        If PA1 = "" Then

        Else

            物料查詢 = True

            Set_清單1_1()

            物料查詢 = False
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Shows the quantity dialog, then inserts one line for each checked BOM row that has a part
    ''' number. Each line gets the next item number and the name, group code and rule looked up by
    ''' part.
    ''' </summary>
    Private Sub BOM表新增到請購資料()


        If 項目流水1_tb.Text = "" Then

            Exit Sub

        End If


        存檔()

        BOM表請購數量.ShowDialog()


        For fff As Integer = 0 To BOM表明細1_dgv.Rows.Count - 1

            ' Rows with the box unchecked, or with an empty part number, are skipped without a
            ' message.
            If BOM表明細1_dgv.Rows(fff).Cells("選擇").Value = True Then

                If BOM表明細1_dgv.Rows(fff).Cells("料號").Value.ToString = "" Then

                Else


                    PA1 = 請購單號_tb.Text
                    PA2 = BOM表明細1_dgv.Rows(fff).Cells("料號").Value.ToString

                    SQL_請採購系統管理.SQL_請購單明細表_項次最後一筆()

                    If dr.Read Then

                        新項次 = dr.Item("項次")


                    Else

                        新項次 = "00"

                    End If


                    conn.Close()

                    NUM1 = Double.Parse(新項次) + 1

                    If NUM1 < 10 Then

                        新項次 = "0" & NUM1

                    ElseIf NUM1 > 9 And NUM1 < 100 Then

                        新項次 = NUM1

                    End If

                    SQL_請採購系統管理.SQL_請購單新增查詢1()

                    ' If the lookup returns no row, PA1, PA7 and PA8 keep the values they held
                    ' before: PA1 is still the order number.
                    If dr.Read Then


                        PA1 = dr.Item("品名").ToString
                        PA7 = dr.Item("群組碼").ToString
                        PA8 = dr.Item("料號原則").ToString


                    End If


                    PA = 請購單號_tb.Text
                    PA3 = ""
                    PA4 = BOM表明細1_dgv.Rows(fff).Cells("單位").Value.ToString
                    PA5 = 倉庫編號_tb.Text
                    PA5 = 倉庫編號_tb.Text
                    PA6 = 新項次
                    NU1 = BOM表明細1_dgv.Rows(fff).Cells("數量").Value.ToString
                    PA9 = BOM表明細1_dgv.Rows(fff).Cells("料號").Value.ToString

                    ' The row quantity is multiplied by NU5; for example, a BOM quantity of 4 with
                    ' NU5 = 3 requests 12.
                    NU1 = NU1 * NU5

                    PA2 = ""

                    SQL_請採購系統管理.SQL_請購單明細表_新增()

                    conn.Close()


                End If


            End If

        Next


        MsgBox("新增完成，資料已在請購單上!!")

        Set_請購單清單()

        申請數1_nud.Value = 0
        申請數1_nud.Value = 0


        Exit Sub


    End Sub

    Private Sub 物料圖_pb_Click(sender As Object, e As EventArgs)


        If Not IsNothing(物料圖1_pb.Image) Then

            圖片傳遞 = 物料圖1_pb.Image
            圖片放大視窗.ShowDialog()

        Else

            Exit Sub

        End If


        Exit Sub

    End Sub

    ''' <summary>
    ''' Opens the picture in the modal zoom window by way of the shared 圖片傳遞 variable; with no
    ''' picture loaded, the click does nothing.
    ''' </summary>
    Private Sub 物料圖1_pb_Click(sender As Object, e As EventArgs) Handles 物料圖1_pb.Click

        If Not IsNothing(物料圖1_pb.Image) Then

            圖片傳遞 = 物料圖1_pb.Image
            圖片放大視窗.ShowDialog()

        Else

            Exit Sub

        End If


        Exit Sub

    End Sub


End Class

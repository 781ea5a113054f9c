' Handles the button, grid and checkbox events of a form that edits BOM headers and their detail
' lines. Values go to helper routines through shared fields (PA, PA1–PA13, PA20, PA40) set just
' before each call, and query results come back through the shared reader dr and connection conn.
' Clicking a header row sets PA to its serial and loads its lines into BOM表明細_dgv. The add actions
' follow the same order each time: save the grid with 明細表存檔, insert through SQL_BOM表明細_新增 after
' 明細流水 has set PA7, reload the grid, renumber 排序 by row position, then save again.
Imports System.Data.SqlClient
Imports System.IO
Partial Public Class 專案項目BOM表
    Inherits System.Windows.Forms.Form

    Private Sub BOM表控制_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles BOM表控制_dgv.CellClick
        ' RowIndex is -1 for the column header row, and Rows(-1) would throw.
        If e.RowIndex = -1 Then Exit Sub
        主項目_tb.Text = BOM表控制_dgv.Rows(e.RowIndex).Cells("項目").Value.ToString
        項目流水_tb.Text = BOM表控制_dgv.Rows(e.RowIndex).Cells("流水號").Value.ToString

        ' PA carries this header's serial into Set_BOM表明細, which reloads the detail grid for it.
        PA = 項目流水_tb.Text
        ' After the reload, 明細流水_tb is emptied so no single line is selected, and the line-edit
        ' and line-delete buttons refuse to act. 項1–項6 go back to 1,0,0,0,0,0, the values that
        ' newly added lines take.
        Set_BOM表明細()
        明細流水_tb.Text = ""


        項1_tb.Text = "1"
        項2_tb.Text = "0"
        項3_tb.Text = "0"
        項4_tb.Text = "0"
        項5_tb.Text = "0"
        項6_tb.Text = "0"
    End Sub

    Private Sub BOM表明細_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles BOM表明細_dgv.CellClick
        ' Header row clicks are ignored for the same reason as in the grid above.
        If e.RowIndex = -1 Then Exit Sub
        項目_tb.Text = BOM表明細_dgv.Rows(e.RowIndex).Cells("項目").Value.ToString
        料號_tb.Text = BOM表明細_dgv.Rows(e.RowIndex).Cells("料號").Value.ToString
        申請數_nud.Value = BOM表明細_dgv.Rows(e.RowIndex).Cells("數量").Value.ToString

        選擇項1_tb.Text = e.RowIndex
        選擇項2_tb.Text = BOM表明細_dgv.Rows(e.RowIndex).Cells("排序").Value.ToString
        明細流水_tb.Text = BOM表明細_dgv.Rows(e.RowIndex).Cells("明細流水").Value.ToString

        項1_tb.Text = BOM表明細_dgv.Rows(e.RowIndex).Cells("項1").Value.ToString
        項2_tb.Text = BOM表明細_dgv.Rows(e.RowIndex).Cells("項2").Value.ToString
        項3_tb.Text = BOM表明細_dgv.Rows(e.RowIndex).Cells("項3").Value.ToString
        項4_tb.Text = BOM表明細_dgv.Rows(e.RowIndex).Cells("項4").Value.ToString
        項5_tb.Text = BOM表明細_dgv.Rows(e.RowIndex).Cells("項5").Value.ToString
        項6_tb.Text = BOM表明細_dgv.Rows(e.RowIndex).Cells("項6").Value.ToString

        物料圖1_pb.Image = Nothing
        ' The picture box is already cleared, so a line with no 料號原則 shows no picture rather than
        ' the previous line's picture.
        If BOM表明細_dgv.Rows(e.RowIndex).Cells("料號原則").Value.ToString = "" Then Exit Sub
        Dim c() As Byte = New Byte() {}
        ' PA2 carries the 料號原則 key into the image query, whose rows are read from dr.
        PA2 = BOM表明細_dgv.Rows(e.RowIndex).Cells("料號原則").Value.ToString
        SQL_物料圖庫_圖檔讀取一()
        ' When several rows match, each one replaces the image, so the last row read is shown.
        ' When none match, the box stays empty.
        Do While dr.Read
            c = dr.Item("圖檔")
            ' The stream is left open because Image.FromStream needs its stream for as long as the
            ' image is used.
            Dim ms As New System.IO.MemoryStream(c)
            物料圖1_pb.Image = Image.FromStream(ms)
        Loop
        ' conn is closed only after dr has been read to the end.
        conn.Close()
        物料圖1_pb.SizeMode = PictureBoxSizeMode.Zoom

    End Sub

    Private Sub 群組碼中1_cb_Click(sender As Object, e As EventArgs) Handles 群組碼中1_cb.Click
        ' The three combo boxes are aligned by SelectedIndex, so their lists must stay in the same
        ' order. Selecting in one moves the other two to the same entry before the list is
        ' reloaded.
        Call CB選擇清單(群組碼中1_cb, 群組碼中1_cb.Text)
        群組碼印1_cb.SelectedIndex = 群組碼中1_cb.SelectedIndex
        群組碼1_cb.SelectedIndex = 群組碼中1_cb.SelectedIndex
        Set_BOM表控制1()
    End Sub

    Private Sub 新群組1_cb_Click(sender As Object, e As EventArgs) Handles 新群組1_cb.Click
        ' PA holds the chosen text for the lookup query. When a row is found, its 群組碼 is written
        ' into 群組編碼_cb.
        Call CB選擇清單(新群組1_cb, "")
        PA = 新群組1_cb.Text
        Call SQL_群組碼_語轉_選擇()
        ' Setting 群組編碼_cb.Text can select a matching item, which raises the SelectedIndexChanged
        ' handler below.
        If dr.Read Then
            群組編碼_cb.Text = dr.Item("群組碼").ToString
        End If
        ' PA is emptied so later routines that read PA do not pick up this group text.
        PA = ""
    End Sub
    Private Sub 群組編碼_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 群組編碼_cb.SelectedIndexChanged
        群組碼_tb.Text = 群組編碼_cb.Text
        ' The chosen code is copied to 群組碼_tb before Set_清單1 reloads the list.
        Set_清單1()
    End Sub

    Private Sub 搜尋_bt_Click(sender As Object, e As EventArgs) Handles 搜尋_bt.Click
        ' Cancelling the InputBox or entering nothing returns "" and stops here. Otherwise PA1
        ' keeps the keyword so 關鍵字_bt can run the search again.
        PA1 = InputBox("請輸入關鍵字")
        If PA1 = "" Then
            Exit Sub
        End If
        查詢_tb.Text = PA1
        ' The material list load is wrapped in the grid's before-load and after-load settings.
        ' 料號1_tb is cleared because the previous choice may no longer be in the list.
        Set_DGV1載入前設定()
        SQL_建築物料請購單申請_物料清單三()
        Set_DG1載入後設定()
        料號1_tb.Text = ""
        精準 = False
    End Sub


    ''' <summary>
    ''' The three spacing boxes act as one radio group. They are handled on Click, so setting
    ''' Checked in code does not run these handlers again.
    ''' </summary>
    Private Sub 小間距_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 小間距_ch.Click
        小間距_ch.Checked = True
        中間距_ch.Checked = False
        大間距_ch.Checked = False
    End Sub

    Private Sub 中間距_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 中間距_ch.Click
        小間距_ch.Checked = False
        中間距_ch.Checked = True
        大間距_ch.Checked = False
    End Sub

    Private Sub 大間距_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 大間距_ch.Click
        小間距_ch.Checked = False
        中間距_ch.Checked = False
        大間距_ch.Checked = True
    End Sub

    ''' <summary>
    ''' 放大 records the current state. Each call either widens the grid by 400 px and shows 專案名稱, or
    ''' narrows it by 400 px and hides that column.
    ''' </summary>
    Private Sub 縮放2_bt_Click(sender As Object, e As EventArgs)
        Dim W As Integer = BOM表控制1_dgv.Size.Width
        Dim H As Integer = BOM表控制1_dgv.Size.Height
        If 放大 Then
            BOM表控制1_dgv.Size = New Point(W - 400, H)
            放大 = False
            BOM表控制1_dgv.Columns("專案名稱").Visible = False
        Else
            BOM表控制1_dgv.Size = New Point(W + 400, H)
            放大 = True
            BOM表控制1_dgv.Columns("專案名稱").Visible = True
        End If
    End Sub

    Private Sub 排序2_bt_Click(sender As Object, e As EventArgs) Handles 排序2_bt.Click
        ' Column 0 is toggled only when the grid has rows.
        If BOM表明細_dgv.Rows.Count > 0 Then
            If BOM表明細_dgv.Columns(0).Visible = False Then
                BOM表明細_dgv.Columns(0).Visible = True
            Else
                BOM表明細_dgv.Columns(0).Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the next detail serial from the latest existing one and leaves it in PA7. For
    ''' example, "BOW00000041" gives 41+1 and becomes "BOW00000042". With no rows, EDR is 0 and the
    ''' result is "BOW00000001".
    ''' </summary>
    Private Sub 明細流水()
        SQL_BOM表明細流水號查詢1()
        If dr.Read = True Then
            ' Only the last eight characters are parsed, so they must be digits, or Double.Parse
            ' throws.
            EDR = Double.Parse(Microsoft.VisualBasic.Right(dr.Item("明細流水").ToString, 8))
        Else
            EDR = 0
        End If
        conn.Close()
        ' The padding branches keep eight digits after "BOW" up to 99999999. Numbers of nine or
        ' more digits are appended without padding.
        EDR += 1
        If EDR < 10 Then
            ESTR = "BOW0000000" & EDR
        ElseIf EDR > 9 And EDR < 100 Then
            ESTR = "BOW000000" & EDR
        ElseIf EDR > 99 And EDR < 1000 Then
            ESTR = "BOW00000" & EDR
        ElseIf EDR > 999 And EDR < 10000 Then
            ESTR = "BOW0000" & EDR
        ElseIf EDR > 9999 And EDR < 100000 Then
            ESTR = "BOW000" & EDR
        ElseIf EDR > 99999 And EDR < 1000000 Then
            ESTR = "BOW00" & EDR
        ElseIf EDR > 999999 And EDR < 10000000 Then
            ESTR = "BOW0" & EDR
        ElseIf EDR > 9999999 Then
            ESTR = "BOW" & EDR
        End If
        PA7 = ESTR
    End Sub

    ''' <summary>
    ''' In manual mode the new header is created by name and the header grid is reloaded. In import
    ''' mode the import panel is toggled instead, centred in Panel2: a width of 800 and a panel of
    ''' 400 place it at x 200.
    ''' </summary>
    Private Sub 新建_bt_Click(sender As Object, e As EventArgs) Handles 新建_bt.Click
        If 手工建立_ch.Checked = True Then
            PA1 = InputBox("請輸入BOM表主項目名稱")
            主項目_tb.Text = PA1
            新建主項()
            Call Set_BOM表控制()
            項1_tb.Text = "1"
            項2_tb.Text = "0"
            項3_tb.Text = "0"
            項4_tb.Text = "0"
            項5_tb.Text = "0"
            項6_tb.Text = "0"
        Else
            If 物料群組1_P.Visible = False Then
                物料群組1_P.Visible = True
                物料群組1_P.BringToFront()
                物料群組1_P.Location = New Point((SplitContainer1.Panel2.Size.Width - 物料群組1_P.Size.Width) / 2, (SplitContainer1.Panel2.Size.Height - 物料群組1_P.Size.Height) / 2)
                說明_tb.Text = 說明_tb.Text & vbCrLf & "系統已啟動，等待人員指定BOM表檔案......"
            Else
                物料群組1_P.Visible = False
            End If
        End If
    End Sub

    Private Sub 全部選擇_bt_Click(sender As Object, e As EventArgs) Handles 全部選擇_bt.Click
        ' Ticks the 選擇 checkbox on every row of the import detail grid.
        For I = 0 To BOM表明細1_dgv.Rows.Count - 1
            BOM表明細1_dgv.Rows(I).Cells("選擇").Value = True
        Next
    End Sub

    Private Sub 全部取消_bt_Click(sender As Object, e As EventArgs) Handles 全部取消_bt.Click
        ' Clears the 選擇 checkbox on every row of the import detail grid.
        For I = 0 To BOM表明細1_dgv.Rows.Count - 1
            BOM表明細1_dgv.Rows(I).Cells("選擇").Value = False
        Next
    End Sub

    Private Sub 新增資料1_bt_Click(sender As Object, e As EventArgs) Handles 新增資料1_bt.Click
        ' The grid is saved before the insert, because the reload afterwards would replace any
        ' unsaved edits.
        If 項目流水_tb.Text = "" Then MsgBox("沒有選擇項目!!") : Exit Sub

        明細表存檔()

        For I = 0 To BOM表明細1_dgv.Rows.Count - 1
            ' Each ticked row is inserted with its own new serial from 明細流水. B99 is a temporary 排序
            ' value that the renumbering below replaces.
            If BOM表明細1_dgv.Rows(I).Cells("選擇").Value = True Then

                PA = 項目流水_tb.Text
                PA2 = BOM表明細1_dgv.Rows(I).Cells("項目").Value.ToString
                PA3 = BOM表明細1_dgv.Rows(I).Cells("料號").Value.ToString
                PA4 = BOM表明細1_dgv.Rows(I).Cells("數量").Value.ToString
                PA5 = BOM表明細1_dgv.Rows(I).Cells("單位").Value.ToString
                PA6 = "B99"
                Call 明細流水()
                PA8 = 項1_tb.Text
                PA9 = 項2_tb.Text
                PA10 = 項3_tb.Text
                PA11 = 項4_tb.Text
                PA12 = 項5_tb.Text
                PA13 = 項6_tb.Text

                SQL_BOM表明細_新增()

            End If
        Next
        PA = 項目流水_tb.Text
        Set_BOM表明細()

        ' Renumbering by grid position gives row 0 B00 and row 12 B12. Rows from 100 onward keep
        ' their value, and the 明細表存檔 that follows writes the numbers back.
        For I = 0 To BOM表明細_dgv.Rows.Count - 1
            If I < 10 Then
                BOM表明細_dgv.Rows(I).Cells("排序").Value = "B0" & I
            ElseIf I > 9 And I < 100 Then
                BOM表明細_dgv.Rows(I).Cells("排序").Value = "B" & I
            End If
        Next
        明細表存檔()
        MsgBox("資料插入完成!!")
    End Sub

    Private Sub 關鍵字_bt_Click(sender As Object, e As EventArgs) Handles 關鍵字_bt.Click
        ' The search runs with whatever PA1 holds. 搜尋_bt sets it to the keyword, but 明細表存檔 and
        ' 存檔_bt also write PA1.
        If PA1 = "" Then
            Exit Sub
        End If

        Set_DGV1載入前設定()
        SQL_建築物料請購單申請_物料清單三()
        Set_DG1載入後設定()
        料號1_tb.Text = ""
    End Sub

    Private Sub 查詢_bt_Click(sender As Object, e As EventArgs) Handles 查詢_bt.Click
        ' Searches 物料規格_dgv for the text in 查詢_tb.
        Call 查詢DGV中的關鍵字_手動(物料規格_dgv, 查詢_tb)
    End Sub

    ''' <summary>
    ''' This box and 檔案導入_ch act as a radio pair and are handled on Click, like the spacing boxes.
    ''' </summary>
    Private Sub 手工建立_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 手工建立_ch.Click
        手工建立_ch.Checked = True
        檔案導入_ch.Checked = False
    End Sub

    Private Sub 檔案導入_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 檔案導入_ch.Click
        手工建立_ch.Checked = False
        檔案導入_ch.Checked = True
    End Sub

    Private Sub 市構件_bt_Click(sender As Object, e As EventArgs) Handles 市構件_bt.Click
        市構件分類.ShowDialog()
    End Sub

    Private Sub 刪除專案_bt_Click(sender As Object, e As EventArgs) Handles 刪除專案_bt.Click
        If 項目流水_tb.Text <> "" Then
            ' Deleting needs two confirmations: Yes in the dialog, then typing YES exactly, in
            ' upper case.
            Dim result As DialogResult = MessageBox.Show("否要刪除這筆資料?", "請選擇", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If (result = DialogResult.Yes) Then
                PA = InputBox("確定刪除資料請輸入 [YES] !!")
                If PA = "YES" Then
                    PA = 項目流水_tb.Text
                    ' The header and then all of its lines are deleted by the serial in PA.
                    SQL_BOM表控制_刪除()
                    SQL_BOM表明細_刪除_全部()
                    主項目_tb.Text = ""
                    項目流水_tb.Text = ""
                    ' The detail grid is unbound so the deleted lines no longer appear.
                    BOM表明細_dgv.DataSource = Nothing
                    Call Set_BOM表控制()
                End If
            End If
        Else
            MsgBox("請先選擇要刪除的專案!!")
        End If
    End Sub

    Private Sub 總表選擇刪除1_bt_Click(sender As Object, e As EventArgs) Handles 總表選擇刪除1_bt.Click
        ' 明細流水_tb is filled only by clicking a detail row, so exactly that one line is deleted
        ' before the grid reloads.
        If 明細流水_tb.Text <> "" Then
            Dim result As DialogResult = MessageBox.Show("否要刪除這筆資料?", "請選擇", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If (result = DialogResult.Yes) Then
                PA7 = 明細流水_tb.Text
                SQL_BOM表明細_刪除()
                PA = 項目流水_tb.Text
                Set_BOM表明細()
            End If
        Else
            MsgBox("請先選擇要刪除的物料/資料!!")
        End If
    End Sub


    Private Sub 存檔_bt_Click(sender As Object, e As EventArgs) Handles 存檔_bt.Click
        If 主項目_tb.Text <> "" And 項目流水_tb.Text <> "" Then
            ' PA40 starts as the displayed group text. It is replaced by the group code only when
            ' the lookup finds a row.
            PA40 = 群組碼中_cb.Text
            SQL_工程項目BOM_群組碼_查詢()
            If dr.Read Then
                PA40 = dr.Item("群組碼").ToString
            End If
            PA1 = 主項目_tb.Text
            PA = 項目流水_tb.Text
            ' The header is saved first, then every detail line, and then both grids are reloaded.
            SQL_BOM表控制_存檔()
            明細表存檔()
            MsgBox("存檔完成!!")
            Set_BOM表控制()
            Set_BOM表明細()
        End If
    End Sub

    Private Sub 主項目_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 主項目_cb.SelectedIndexChanged
        群組碼_cb_語轉_下拉表單資料載入()
    End Sub
    ''' <summary>
    ''' Writes each row of BOM表明細_dgv back under the header serial in PA, with PA7 identifying the
    ''' row. An empty grid writes nothing.
    ''' </summary>
    Private Sub 明細表存檔()
        PA = 項目流水_tb.Text
        For i = 0 To BOM表明細_dgv.Rows.Count - 1
            PA1 = BOM表明細_dgv.Rows(i).Cells("排序").Value.ToString
            PA2 = BOM表明細_dgv.Rows(i).Cells("項目").Value.ToString
            PA3 = BOM表明細_dgv.Rows(i).Cells("料號").Value.ToString
            PA4 = BOM表明細_dgv.Rows(i).Cells("數量").Value.ToString
            PA5 = BOM表明細_dgv.Rows(i).Cells("單位").Value.ToString

            PA7 = BOM表明細_dgv.Rows(i).Cells("明細流水").Value.ToString
            PA8 = BOM表明細_dgv.Rows(i).Cells("項1").Value.ToString
            PA9 = BOM表明細_dgv.Rows(i).Cells("項2").Value.ToString
            PA10 = BOM表明細_dgv.Rows(i).Cells("項3").Value.ToString
            PA11 = BOM表明細_dgv.Rows(i).Cells("項4").Value.ToString
            PA12 = BOM表明細_dgv.Rows(i).Cells("項5").Value.ToString
            PA13 = BOM表明細_dgv.Rows(i).Cells("項6").Value.ToString

            SQL_BOM表明細_存檔()
        Next
    End Sub

    Private Sub 群組設定_bt_Click(sender As Object, e As EventArgs) Handles 群組設定_bt.Click
        專案項目BOM表_群組設定.ShowDialog()
        專案項目BOM表_群組設定.BringToFront()
        ' Group codes are reloaded after the settings dialog closes, so changes made there appear
        ' here.
        Call 載入群組碼()
    End Sub

    Private Sub 群組碼中_cb_Click(sender As Object, e As EventArgs) Handles 群組碼中_cb.Click
        ' Works the same way as 群組碼中1_cb, but for the main header grid.
        Call CB選擇清單(群組碼中_cb, 群組碼中_cb.Text)
        群組碼印_cb.SelectedIndex = 群組碼中_cb.SelectedIndex
        群組碼_cb.SelectedIndex = 群組碼中_cb.SelectedIndex
        Set_BOM表控制()
    End Sub

    Private Sub 新增資料2_bt_Click(sender As Object, e As EventArgs) Handles 新增資料2_bt.Click
        If 項目流水_tb.Text = "" Then MsgBox("沒有選擇項目!!") : Exit Sub

        明細表存檔()

        PA20 = InputBox("請輸入要新增幾行空白欄未!! (請輸入數字)?")
        ' IsNumeric also accepts decimals, which Integer conversion rounds: "2.5" becomes 2. Zero
        ' or a negative count adds no lines.
        If Not IsNumeric(PA20) Then MsgBox("你輸入的不是數字!!") : Exit Sub

        Dim I As Integer = PA20

        For A = 1 To I
            PA = 項目流水_tb.Text
            PA2 = ""
            PA3 = ""
            PA4 = "0"
            PA5 = ""
            Call 明細流水()
            ' With no detail row selected, 排序 is the last one plus 1, so "B07" gives "B08".
            ' Otherwise the new line takes the selected row's 排序 plus "-1", such as "B03-1", until
            ' the renumbering below.
            If 選擇項1_tb.Text = "" Then
                SQL_BOM表明細流水號查詢()
                If dr.Read = True Then
                    EDR = Double.Parse(Microsoft.VisualBasic.Right(dr.Item("排序").ToString, 2))
                Else
                    EDR = 0
                End If
                conn.Close()
                EDR += 1
                If EDR < 10 Then
                    ESTR = "B0" & EDR
                ElseIf EDR > 9 And EDR < 100 Then
                    ESTR = "B" & EDR
                End If
                PA6 = ESTR
            Else
                PA6 = 選擇項2_tb.Text & "-1"
            End If
            PA8 = 項1_tb.Text
            PA9 = 項2_tb.Text
            PA10 = 項3_tb.Text
            PA11 = 項4_tb.Text
            PA12 = 項5_tb.Text
            PA13 = 項6_tb.Text
            SQL_BOM表明細_新增()
        Next
        PA = 項目流水_tb.Text
        Set_BOM表明細()

        For I = 0 To BOM表明細_dgv.Rows.Count - 1
            If I < 10 Then
                BOM表明細_dgv.Rows(I).Cells("排序").Value = "B0" & I
            ElseIf I > 9 And I < 100 Then
                BOM表明細_dgv.Rows(I).Cells("排序").Value = "B" & I
            End If
        Next
        明細表存檔()
    End Sub

    Private Sub 選擇材料新增到明細表_bt_Click(sender As Object, e As EventArgs) Handles 選擇材料新增到明細表_bt.Click
        ' One material, from 料號1_tb, is inserted as a blank line with quantity 0.
        If 項目流水_tb.Text = "" Then MsgBox("沒有選擇合約!!") : Exit Sub
        If 料號1_tb.Text = "" Then MsgBox("沒有選擇物料!!") : Exit Sub

        明細表存檔()

        PA = 項目流水_tb.Text
        PA2 = ""
        PA3 = 料號1_tb.Text
        PA4 = "0"
        PA5 = ""
        Call 明細流水()
        If 選擇項1_tb.Text = "" Then
            SQL_BOM表明細流水號查詢()
            If dr.Read = True Then
                EDR = Double.Parse(Microsoft.VisualBasic.Right(dr.Item("排序").ToString, 2))
            Else
                EDR = 0
            End If
            conn.Close()
            EDR += 1
            If EDR < 10 Then
                ESTR = "B0" & EDR
            ElseIf EDR > 9 And EDR < 100 Then
                ESTR = "B" & EDR
            End If
            PA6 = ESTR
        Else
            PA6 = 選擇項2_tb.Text & "-1"
        End If
        PA8 = 項1_tb.Text
        PA9 = 項2_tb.Text
        PA10 = 項3_tb.Text
        PA11 = 項4_tb.Text
        PA12 = 項5_tb.Text
        PA13 = 項6_tb.Text
        SQL_BOM表明細_新增()
        PA = 項目流水_tb.Text
        Set_BOM表明細()

        For I = 0 To BOM表明細_dgv.Rows.Count - 1
            If I < 10 Then
                BOM表明細_dgv.Rows(I).Cells("排序").Value = "B0" & I
            ElseIf I > 9 And I < 100 Then
                BOM表明細_dgv.Rows(I).Cells("排序").Value = "B" & I
            End If
        Next
        明細表存檔()
    End Sub

    Private Sub 修改明細表上的材料指定_bt_Click(sender As Object, e As EventArgs) Handles 修改明細表上的材料指定_bt.Click
        ' Both serials are needed: 明細流水_tb picks the line to change, and 項目流水_tb is used by the
        ' save and reload.
        If 項目流水_tb.Text = "" Or 明細流水_tb.Text = "" Then MsgBox("請先選擇要修改的資料是哪一筆!!") : Exit Sub
        If 料號1_tb.Text = "" Then MsgBox("沒有選擇物料!!") : Exit Sub

        明細表存檔()

        PA7 = 明細流水_tb.Text
        PA3 = 料號1_tb.Text

        ' Only the part number of line PA7 is changed. The reload uses the PA that 明細表存檔 just set.
        SQL_BOM表明細_存檔_料號()
        Set_BOM表明細()
    End Sub

    Private Sub 詳細資料2_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 詳細資料2_ch.Click
        ' The detail grid is reloaded each time this box is clicked.
        PA = 項目流水_tb.Text
        Set_BOM表明細()
    End Sub

    Private Sub Cancel_bt_Click(sender As Object, e As EventArgs) Handles Cancel_bt.Click
        ' Shows or hides the import panel, bringing it to the front when shown.
        If 物料群組1_P.Visible = False Then
            物料群組1_P.Visible = True
            物料群組1_P.BringToFront()
        Else
            物料群組1_P.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' File import: the picked file makes a new BOM named in 主項目2_tb through 新建主項, as the manual
    ''' 新建 does; each of its lines becomes a BOM line whose 項1-項6 come from ParseDataToTextBoxes, added
    ''' like 新增資料1_bt does (B99, then renumbered and saved). 說明_tb gets a line per step. With
    ''' 不存入系統_ch ticked the file's lines are only listed in 說明_tb.
    ''' </summary>
    Private Sub 選路徑1_bt_Click(sender As Object, e As EventArgs) Handles 選路徑1_bt.Click
        ' Cancelling the file dialog stops before anything is read.
        If 開啟檔案.ShowDialog() <> DialogResult.OK Then Exit Sub
        路徑1_tb.Text = 開啟檔案.FileName
        ' The whole file is read at once, and every line, including blank ones, later becomes one
        ' BOM line.
        Dim 檔案行() As String = File.ReadAllLines(路徑1_tb.Text)
        說明_tb.Text = 說明_tb.Text & vbCrLf & "已讀取檔案 " & 路徑1_tb.Text & "，共 " & 檔案行.Length & " 行"
        If 不存入系統_ch.Checked = True Then
            For Each 行 As String In 檔案行
                說明_tb.Text = 說明_tb.Text & vbCrLf & 行
            Next
            說明_tb.Text = 說明_tb.Text & vbCrLf & "不存入系統，沒有建立BOM表"
            Exit Sub
        End If
        If 主項目2_tb.Text = "" Then 說明_tb.Text = 說明_tb.Text & vbCrLf & "沒有輸入項目名稱，停止建立!!" : Exit Sub

        PA1 = 主項目2_tb.Text
        主項目_tb.Text = PA1
        新建主項()
        ' 不再動作1 is read right after 新建主項 to stop on a duplicate name.
        If 不再動作1 = True Then 說明_tb.Text = 說明_tb.Text & vbCrLf & "主項目名稱重複，停止建立!!" : Exit Sub
        ' 新建主項 shows the new serial (PA) in 項目流水_tb only when a group was picked.
        If 項目流水_tb.Text <> PA Then 說明_tb.Text = 說明_tb.Text & vbCrLf & "沒有選擇群組，停止建立!!" : Exit Sub
        Call Set_BOM表控制()
        說明_tb.Text = 說明_tb.Text & vbCrLf & "已建立BOM表 " & 項目流水_tb.Text & " " & 主項目_tb.Text

        For Each 行 As String In 檔案行
            ' ParseDataToTextBoxes fills 項1_tb–項6_tb, which are then copied into PA8–PA13. Part
            ' number and quantity stay blank and 0.
            ParseDataToTextBoxes(行)
            PA = 項目流水_tb.Text
            PA2 = ""
            PA3 = ""
            PA4 = "0"
            PA5 = ""
            PA6 = "B99"
            Call 明細流水()
            PA8 = 項1_tb.Text
            PA9 = 項2_tb.Text
            PA10 = 項3_tb.Text
            PA11 = 項4_tb.Text
            PA12 = 項5_tb.Text
            PA13 = 項6_tb.Text
            SQL_BOM表明細_新增()
        Next
        PA = 項目流水_tb.Text
        Set_BOM表明細()

        ' The same positional renumbering as in the add handlers puts the imported lines in file
        ' order as B00, B01 and so on.
        For I = 0 To BOM表明細_dgv.Rows.Count - 1
            If I < 10 Then
                BOM表明細_dgv.Rows(I).Cells("排序").Value = "B0" & I
            ElseIf I > 9 And I < 100 Then
                BOM表明細_dgv.Rows(I).Cells("排序").Value = "B" & I
            End If
        Next
        明細表存檔()
        說明_tb.Text = 說明_tb.Text & vbCrLf & "已加入明細 " & 檔案行.Length & " 筆"
    End Sub

End Class

' Edits purchase orders. Picking a requisition in 請購單_dgv starts a new order, and picking an order
' in 採購單_dgv loads it for changes; 採購選擇 ("A" or "B") records which, so the save button either
' inserts or updates. Data moves through shared fields: PA*, QQQ*, NU1 and BL1 are set just before
' each SQL_ helper call, the results are read through dr or filled through da, and conn is closed
' afterwards. 總金額計算 recomputes line amounts, discount, tax and total, and 價格 colours each line by
' how far 單價 moved from OUP. Start-up is staggered: Load sets defaults, Shown starts 計算分流01, and
' its single tick fills the lists and clears 首次開啟.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Data.Odbc
Imports System.IO

Partial Public Class 採購單編輯
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets each line's 金額 to 單價 × 數量 and totals every line, ticked or not, into 金額A. Discount is
    ''' 折扣比 percent of 金額A, and tax is 稅金比 percent of the amount after discount. Example: lines
    ''' summing 10000 with 折扣比 5 and 稅金比 10 give discount 500, tax (10000 − 500) × 10 / 100 = 950
    ''' and total 10000 − 500 + 950 = 9450, shown as "9,450".
    ''' </summary>
    Private Sub 總金額計算()
        Dim 金額A As Long = 0
        總金額_tb.Text = "0"
        For i = 0 To 明細_dgv.Rows.Count - 1
            明細_dgv.Rows(i).Cells("金額").Value = 明細_dgv.Rows(i).Cells("單價").Value * 明細_dgv.Rows(i).Cells("數量").Value

            ' A zero amount unticks 選擇 and any other amount ticks it; that flag then picks the
            ' green or white shading below.
            If 明細_dgv.Rows(i).Cells("金額").Value = "0" Then
                明細_dgv.Rows(i).Cells("選擇").Value = False
            Else
                明細_dgv.Rows(i).Cells("選擇").Value = True
            End If

            金額A += 明細_dgv.Rows(i).Cells("金額").Value

            If 明細_dgv("選擇", i).Value = True Then
                明細_dgv.Rows(i).DefaultCellStyle.BackColor = Color.LightGreen
            Else
                明細_dgv.Rows(i).DefaultCellStyle.BackColor = Color.White
            End If
        Next

        ' Writing "0" into the box raises 折扣比_tb_TextChanged, which runs this method once more
        ' before this run goes on; CLng would throw on the empty text.
        If 折扣比_tb.Text = "" Then
            折扣比_tb.Text = "0"
        End If

        折扣金額_tb.Text = (CLng(折扣比_tb.Text) * 金額A) / 100

        ' With the box unchecked or no rate entered, tax is 0.
        If 稅金計算_ch.Checked = True AndAlso 稅金比_tb.Text <> "" Then
            ' 折扣金額_tb still holds the unformatted discount here, so it can be subtracted directly;
            ' the thousands formatting is applied only at the end.
            If 折扣比_tb.Text = "0" Then
                稅金金額_tb.Text = (金額A * CLng(稅金比_tb.Text)) / 100
            Else
                稅金金額_tb.Text = ((金額A - 折扣金額_tb.Text) * CLng(稅金比_tb.Text)) / 100
            End If
        Else
            稅金金額_tb.Text = "0"
        End If

        總金額_tb.Text = 金額A - CLng(折扣金額_tb.Text) + CLng(稅金金額_tb.Text)

        折扣金額_tb.Text = Format(CLng(折扣金額_tb.Text), "#,##0")
        稅金金額_tb.Text = Format(CLng(稅金金額_tb.Text), "#,##0")
        總金額_tb.Text = Format(CLng(總金額_tb.Text), "#,##0")
    End Sub
    ''' <summary>
    ''' Fills 價錢_dgv with the weighted-average price when 單價_rb is chosen, or with the latest-date
    ''' price when 日期_rb is chosen. If neither combination holds, no query runs and da is filled as
    ''' it already stands.
    ''' </summary>
    Private Sub Set_單價()
        Dim ds As DataSet
        ds = New DataSet

        價錢_dgv.DataSource = Nothing
        ds.Clear()

        價錢_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.[EnableResizing]
        價錢_dgv.ColumnHeadersHeight = 25
        價錢_dgv.AllowUserToAddRows = False

        If 日期_rb.Checked = False And 單價_rb.Checked = True Then
            Call SQL_請採購系統管理.SQL_加權平均()
        ElseIf 日期_rb.Checked = True And 單價_rb.Checked = False Then
            Call SQL_請採購系統管理.SQL_最近日期()
        End If

        ' ds is new on each call, so Tables(0) holds only this query's result.
        da.Fill(ds)
        價錢_dgv.DataSource = ds.Tables(0)
        conn.Close()
    End Sub
    ''' <summary>
    ''' Loads the price history of the part shown in 料號1_tb into 料號_dgv, which 繪圖 then plots. 排序 is
    ''' hidden because it is used only by the descending sort in 明細_dgv_CellClick, and column 3 is
    ''' shown with two decimals.
    ''' </summary>
    Private Sub Set_料號比價()
        Dim ds As DataSet
        ds = New DataSet

        料號_dgv.DataSource = Nothing
        ds.Clear()

        料號_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.[EnableResizing]
        料號_dgv.ColumnHeadersHeight = 25
        料號_dgv.AllowUserToAddRows = False

        ' The part number goes to the query helper through PA.
        PA = 料號1_tb.Text

        Call SQL_請採購系統管理.SQL_料號比對價格()

        da.Fill(ds)
        料號_dgv.DataSource = ds.Tables(0)
        conn.Close()
        料號_dgv.Columns("排序").Visible = False
        料號_dgv.Columns(3).DefaultCellStyle.Format = "#,##0.00"
        料號_dgv.Columns(3).FillWeight = 50
    End Sub
    ''' <summary>
    ''' Each of the four MouseEnter handlers sets its button's tooltip text on hover.
    ''' </summary>
    Private Sub 清空供應商_bt_MouseEnter(sender As Object, e As EventArgs) Handles 清空供應商_bt.MouseEnter
        ToolTip1.SetToolTip(清空供應商_bt, "清空供應商")
    End Sub
    Private Sub 生成採購單_bt_MouseEnter(sender As Object, e As EventArgs) Handles 生成採購單_bt.MouseEnter
        ToolTip1.SetToolTip(生成採購單_bt, "單據存檔")
    End Sub
    Private Sub 列印成詢價單_bt_MouseEnter(sender As Object, e As EventArgs) Handles 列印成詢價單_bt.MouseEnter
        ToolTip1.SetToolTip(列印成詢價單_bt, "列印成詢價單")
    End Sub
    Private Sub 料號_bt_MouseEnter(sender As Object, e As EventArgs) Handles 分析工具_bt.MouseEnter
        ToolTip1.SetToolTip(分析工具_bt, "價格分析")
    End Sub
    ''' <summary>
    ''' Rebuilds the category list from dr, starting with an empty item so the box can show no
    ''' category.
    ''' </summary>
    Private Sub 類別管理_cb_下拉表單資料載入()
        Call SQL_請採購系統管理.SQL_供應商類別_下拉清單()
        類別管理_cb.Items.Clear()
        類別管理_cb.Items.Add("")
        While dr.Read
            類別管理_cb.Items.Add(dr("類別"))
        End While

        conn.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the supplier name list from dr, with an empty first item, and clears SQL2 before
    ''' and after the query.
    ''' </summary>
    Private Sub 廠商_cb_下拉表單資料載入()
        SQL2 = ""

        Call SQL_請採購系統管理.SQL_供應商資料表_公司名_下拉用()
        廠商_cb.Items.Clear()
        廠商_cb.Items.Add("")
        While dr.Read
            廠商_cb.Items.Add(dr("公司名"))
        End While
        conn.Close()
        SQL2 = ""
    End Sub
    ''' <summary>
    ''' A change of company category reloads the supplier names.
    ''' </summary>
    Private Sub 公司類別_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 公司類別_cb.SelectedIndexChanged
        Call 廠商_cb_下拉表單資料載入()
    End Sub
    ''' <summary>
    ''' Clears the supplier contact fields and reloads both drop-down lists.
    ''' </summary>
    Private Sub 廠商清空()
        供應商編碼_tb.Text = ""
        地址_tb.Text = ""
        電話_tb.Text = ""
        郵件_tb.Text = ""
        傳真_tb.Text = ""

        Call 類別管理_cb_下拉表單資料載入()
        Call 廠商_cb_下拉表單資料載入()
    End Sub
    ''' <summary>
    ''' Opens as a maximized child window of FH_ERP_SYS. Row fonts follow the main form's 字體_NUD
    ''' value.
    ''' </summary>
    Private Sub 採購單編輯_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.MdiParent = FH_ERP_SYS

        Me.WindowState = FormWindowState.Maximized

        AutoScroll = True

        單價_rb.Checked = True
        ' Panel3 is sent to the back so it does not cover the other controls.
        Panel3.SendToBack()

        小間距_ch.Checked = False
        中間距_ch.Checked = True
        大間距_ch.Checked = False

        ToolTip1.ToolTipTitle = "系統說明"
        ' The legend quotes the same thresholds 比例1–比例3 that 價格 uses to pick its colours.
        Label4.Text = "森林綠代表漲幅大於" & 比例1 & "小於" & 比例2 & "。淡藍色代表漲幅大於" & 比例2 & "小於" & 比例3 & "。紅色代表漲幅大於" & 比例3

        採購單_dgv.RowsDefaultCellStyle.Font = New System.Drawing.Font("微軟正黑體", CType(FH_ERP_SYS.字體_NUD.Value, Single))
        明細_dgv.RowsDefaultCellStyle.Font = New System.Drawing.Font("微軟正黑體", CType(FH_ERP_SYS.字體_NUD.Value, Single))
        料號_dgv.RowsDefaultCellStyle.Font = New System.Drawing.Font("微軟正黑體", CType(FH_ERP_SYS.字體_NUD.Value, Single))
    End Sub

    ''' <summary>
    ''' The list loading is left to the timer so the form can appear first.
    ''' </summary>
    Private Sub 採購單編輯_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        '先計算 用戶讀取設定後, 波及之後內容. 按照時間次序, 錯開處理時間
        計算分流01.Enabled = True
    End Sub
    ''' <summary>
    ''' The timer disables itself first, so this runs once. Setting 公司類別_cb's index raises its
    ''' handler, which loads the supplier names. 首次開啟 is cleared last, and 單價_rb_CheckedChanged
    ''' skips reloading the lines while it is still True.
    ''' </summary>
    Private Sub 計算分流01_Tick(sender As Object, e As EventArgs) Handles 計算分流01.Tick
        計算分流01.Enabled = False
        公司類別_cb.SelectedIndex = 0
        類別管理_cb_下拉表單資料載入()

        Call Set_清單1()
        Call Set_清單2()
        首次開啟 = False
    End Sub

    ''' <summary>
    ''' Mouse movement over the form resets the idle counter, and switching Timer1 off and on
    ''' restarts its interval.
    ''' </summary>
    Private Sub 登入閒置控制_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        全域變數.timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' A key press resets the idle timer in the same way as mouse movement.
    ''' </summary>
    Private Sub 登入閒置控制_KeyPress(sender As Object, e As EventArgs) Handles Me.KeyPress
        全域變數.timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub
    '地方 價格讀出
    Private Sub 價格()
        ' For each line, the change is (單價 − OUP) / 單價 × 100, so it is measured against the new
        ' price. Example: 單價 80 and OUP 100 give FD −20 and FE −25, shown as "-25 % ↘"; the
        ' magnitude 25 then picks the colour band. Lines where both values are 0, or 單價 is 0, turn
        ' lavender with "0 % →". Lines with OUP 0 and 單價 non-zero match no branch and keep their
        ' colour and text.
        Dim FD As Double
        Dim FE As Double
        For i = 0 To 明細_dgv.Rows.Count - 1
            If 明細_dgv.Rows(i).Cells("OUP").Value = 0 And 明細_dgv.Rows(i).Cells("單價").Value = 0 Then
                明細_dgv.Rows(i).DefaultCellStyle.BackColor = Color.Lavender
                明細_dgv.Rows(i).Cells("SP%").Value = "0 % →"
            ElseIf 明細_dgv.Rows(i).Cells("單價").Value = 0 And 明細_dgv.Rows(i).Cells("OUP").Value <> 0 Then
                明細_dgv.Rows(i).DefaultCellStyle.BackColor = Color.Lavender
                明細_dgv.Rows(i).Cells("SP%").Value = "0 % →"
            ElseIf 明細_dgv.Rows(i).Cells("OUP").Value <> 0 And 明細_dgv.Rows(i).Cells("單價").Value <> 0 Then
                FD = 明細_dgv.Rows(i).Cells("單價").Value - 明細_dgv.Rows(i).Cells("OUP").Value
                FE = ((FD / 明細_dgv.Rows(i).Cells("單價").Value) * 100)
                If FE > 0 Then
                    明細_dgv.Rows(i).Cells("SP%").Value = CInt(FE) & " % ↗"
                    FE = FE * 1
                ElseIf FE < 0 Then
                    明細_dgv.Rows(i).Cells("SP%").Value = CInt(FE) & " % ↘"
                    ' The sign is dropped so a fall and a rise of the same size get the same
                    ' colour band.
                    FE = FE * (-1)
                ElseIf FE = 0 Then
                    明細_dgv.Rows(i).Cells("SP%").Value = CInt(FE) & " % →"
                End If

                ' Bands: below 比例1 white, 比例1 to 比例2 green, 比例2 to 比例3 blue, and 比例3 or more pink.
                If FE < 比例1 Then
                    明細_dgv.Rows(i).DefaultCellStyle.BackColor = Color.White
                ElseIf FE >= 比例1 And FE < 比例2 Then
                    明細_dgv.Rows(i).DefaultCellStyle.BackColor = Color.LightGreen
                ElseIf FE >= 比例2 And FE < 比例3 Then
                    明細_dgv.Rows(i).DefaultCellStyle.BackColor = Color.LightBlue
                ElseIf FE >= 比例3 Then
                    明細_dgv.Rows(i).DefaultCellStyle.BackColor = Color.LightPink
                End If
            End If
        Next
    End Sub
    '單價_rb  Checked
    '--------------------------------------------------------------------------------------------
    Private Sub 單價_rb_CheckedChanged(sender As Object, e As EventArgs) Handles 單價_rb.CheckedChanged
        ' Reloads only after the start-up tick. Moving between the two radio buttons raises both
        ' handlers, so after start-up the lines reload twice.
        If 首次開啟 = False Then
            Call Set_明細清單()
        End If
    End Sub

    Private Sub 日期_rb_CheckedChanged(sender As Object, e As EventArgs) Handles 日期_rb.CheckedChanged
        Call Set_明細清單()
    End Sub

    ''' <summary>
    ''' Shows the sum of the selected cells in column 9 on the main form's status label. The 已超出
    ''' flag latches once the first selected cell is outside column 9, and it clears only when a
    ''' single cell is selected. Until then, the total stays 0.
    ''' </summary>
    Private Sub 明細_dgv_MouseUp(sender As Object, e As MouseEventArgs) Handles 明細_dgv.MouseUp
        If 明細_dgv.SelectedCells.Count = 1 Then
            已超出 = False
        End If

        If 明細_dgv.SelectedCells.Count > 0 Then
            ' Only the first selected cell's column is checked; the other selected cells are
            ' summed whatever their column.
            If 明細_dgv.SelectedCells(0).ColumnIndex = 9 Then
                If 已超出 = False Then
                    Dim SUM合計 As Double = 0
                    Dim Sing0 As String
                    Dim Sing1 As String
                    Dim Text As Integer
                    For i = 0 To 明細_dgv.SelectedCells.Count - 1
                        Sing0 = ""
                        Sing1 = 明細_dgv.Rows(明細_dgv.SelectedCells(i).RowIndex).Cells(明細_dgv.SelectedCells(i).ColumnIndex).Value

                        Text = Len(Sing1)

                        ' Copies the text without its commas. For example, "1,234" becomes "1234",
                        ' which CLng then adds as 1234.
                        For s = 1 To Text
                            If s = 1 Then
                                Sing0 = Microsoft.VisualBasic.Left(Sing1, s)
                            Else
                                If Mid(Sing1, s, 1) <> "," Then
                                    Sing0 = Sing0 & Mid(Sing1, s, 1)
                                End If
                            End If
                        Next
                        SUM合計 = SUM合計 + CLng(Sing0)
                    Next
                    FH_ERP_SYS.合計_TSSL.Text = "Total : " & Format(SUM合計, "#,##0")
                Else
                    FH_ERP_SYS.合計_TSSL.Text = "Total : " & Format(0, "#,##0")
                End If
            Else
                已超出 = True
                FH_ERP_SYS.合計_TSSL.Text = "Total : " & Format(0, "#,##0")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clicking a header row (index −1) skips the loading and only recolours the lines. Clicking a
    ''' data row loads that part's picture by 料號原則, fills the part number and name, and refreshes
    ''' the history list, chart and sort when the history panel is open.
    ''' </summary>
    Private Sub 明細_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 明細_dgv.CellClick
        If e.RowIndex = -1 Then

        Else
            物料圖2_pb.Image = Nothing
            Dim obImage() As Byte
            物料圖1_pb.Image = Nothing
            Dim mstream As System.IO.MemoryStream

            PA2 = 明細_dgv.Rows(e.RowIndex).Cells("料號原則").Value

            Call SQL_業務系統管理.SQL_物料圖庫_圖檔讀取一()

            ' If several images are returned, each replaces the previous one, so the last is
            ' shown.
            While (dr.Read())
                obImage = New [Byte](-1) {}
                obImage = CType(dr("圖檔"), Byte())
                ' The stream is left open, as an image made by FromStream needs its stream for as
                ' long as the image is used.
                mstream = New System.IO.MemoryStream(obImage)
                物料圖1_pb.Image = System.Drawing.Bitmap.FromStream(mstream)
            End While

            conn.Close()

            物料圖1_pb.SizeMode = PictureBoxSizeMode.Zoom

            料號1_tb.Text = 明細_dgv.Item("料號", e.RowIndex).Value.ToString()
            品名_tb.Text = 明細_dgv.Item("品名", e.RowIndex).Value.ToString()
            If 歷史單價_P.Visible = True Then
                Call Set_料號比價()
                ' The chart is drawn before the sort, so its points follow the query's row order,
                ' not the descending 排序 order.
                Call 繪圖()
                料號_dgv.Sort(料號_dgv.Columns("排序"), System.ComponentModel.ListSortDirection.Descending)
            End If
        End If

        Call 價格()
    End Sub
    ''' <summary>
    ''' 價格 runs after 總金額計算, so its colours replace the green/white shading on the lines it handles.
    ''' </summary>
    Private Sub 明細_dgv_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles 明細_dgv.CellContentClick
        Call 總金額計算()
        Call 價格()
    End Sub

    ''' <summary>
    ''' Puts the form into new-order mode ("A"). QQQ1–QQQ3 are taken from columns 0, 3 and 4 for
    ''' 確定新增, and 使用地點 becomes "用途-倉名". The discount and tax fields are reset to 0 %, taxed at 10 %,
    ''' which raises the recalculation handlers. A header click still sets mode "A" and reloads the
    ''' lines.
    ''' </summary>
    Private Sub 請購單_dgv_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles 請購單_dgv.CellContentClick
        選擇公司_cb.Enabled = True
        採購選擇 = "A"
        If e.RowIndex = -1 Then

        Else
            QQQ1 = 請購單_dgv.Item(0, e.RowIndex).Value.ToString
            QQQ2 = 請購單_dgv.Item(3, e.RowIndex).Value.ToString
            QQQ3 = 請購單_dgv.Item(4, e.RowIndex).Value.ToString

            If 請購單_dgv.Rows(e.RowIndex).Cells("用途").Value.ToString = "" Then
                使用地點_tb.Text = ""
            Else
                使用地點_tb.Text = 請購單_dgv.Rows(e.RowIndex).Cells("用途").Value.ToString & "-" & _
                請購單_dgv.Rows(e.RowIndex).Cells("倉名").Value
            End If

            折扣比_tb.Text = "0"
            稅金計算_ch.Checked = True
            稅金比_tb.Text = "10"
            採購單號_tb.Text = ""
        End If

        Call Set_明細清單()
    End Sub
    ''' <summary>
    ''' Puts the form into edit mode ("B") and loads the order from fixed grid columns: 13–15 for
    ''' discount and tax, 4–7 for checker and inquiry fields, and 18 for the manual number. The
    ''' company follows the first 8 characters of the order number, which are the prefixes 生成新的採購訂單
    ''' writes. The supplier name is found by code, then the full contact details by name.
    ''' </summary>
    Private Sub 採購單_dgv_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles 採購單_dgv.CellClick
        ' PA, which 類別管理_cb_SelectedIndexChanged fills with the category code, is emptied before
        ' 廠商清空 reloads the lists.
        PA = ""

        Call 廠商清空()

        選擇公司_cb.Enabled = False
        採購選擇 = "B"

        If e.RowIndex = -1 Then

        Else
            採購單號_tb.Text = 採購單_dgv.Item(0, e.RowIndex).Value.ToString
            折扣比_tb.Text = 採購單_dgv.Item(13, e.RowIndex).Value.ToString
            稅金計算_ch.Checked = 採購單_dgv.Item(14, e.RowIndex).Value
            稅金比_tb.Text = 採購單_dgv.Item(15, e.RowIndex).Value.ToString
            核對員_tb.Text = 採購單_dgv.Item(4, e.RowIndex).Value.ToString
            核對日期_tb.Text = 採購單_dgv.Item(5, e.RowIndex).Value.ToString
            詢價員_tb.Text = 採購單_dgv.Item(6, e.RowIndex).Value.ToString
            尋價日期_tb.Text = 採購單_dgv.Item(7, e.RowIndex).Value.ToString
            手動號碼_tb.Text = 採購單_dgv.Item(18, e.RowIndex).Value.ToString

            If Microsoft.VisualBasic.Left(採購單號_tb.Text, 8) = "VELVANOR" Then
                選擇公司_cb.Text = "PT MIVENO INDUSTRIAL"
            ElseIf Microsoft.VisualBasic.Left(採購單號_tb.Text, 8) = "VALMELOR" Then
                選擇公司_cb.Text = "PT ZALRILOR"
            End If

            供應商編碼_tb.Text = 採購單_dgv.Item(1, e.RowIndex).Value.ToString

            conn.Close()
            PA1 = 供應商編碼_tb.Text

            Call SQL_請採購系統管理.SQL_建築物料採購單生成_供應商資料一()

            If dr.Read() = True Then
                廠商_cb.Text = dr("公司名")
                conn.Close()
            Else
                廠商_cb.Text = ""
            End If

            conn.Close()
            使用地點_tb.Text = 採購單_dgv.Item(3, e.RowIndex).Value.ToString
            需求日期_dtp.Value = 採購單_dgv.Item(2, e.RowIndex).Value

            Call Set_明細清單()

            歷史單價_P.Visible = False

            PA1 = 廠商_cb.Text

            Call SQL_請採購系統管理.SQL_建築物料採購單生成_供應商資料二()

            If dr.Read Then
                付款條件_tb.Text = dr("付款條件").ToString
                地址_tb.Text = dr("公司地址").ToString
                電話_tb.Text = dr("公司電話1").ToString
                郵件_tb.Text = dr("聯繫人1郵箱").ToString
                傳真_tb.Text = dr("公司傳真1").ToString
                供應商編碼_tb.Text = dr("供應商編碼").ToString
            End If
            conn.Close()
        End If
    End Sub

    ''' <summary>
    ''' A supplier picked by name fills its payment terms, contacts and code. The new code in turn
    ''' reloads list 3.
    ''' </summary>
    Private Sub 廠商_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 廠商_cb.SelectedIndexChanged
        PA1 = 廠商_cb.Text

        Call SQL_請採購系統管理.SQL_建築物料採購單生成_供應商資料二()

        If dr.Read Then
            付款條件_tb.Text = dr("付款條件").ToString
            地址_tb.Text = dr("公司地址").ToString
            電話_tb.Text = dr("公司電話1").ToString
            郵件_tb.Text = dr("聯繫人1郵箱").ToString
            傳真_tb.Text = dr("公司傳真1").ToString
            供應商編碼_tb.Text = dr("供應商編碼").ToString
        End If

        conn.Close()
    End Sub
    ''' <summary>
    ''' DTP is today as yyyy/MM/dd, DTP1 is today as yyyyMMdd for order numbers, and DTP2 is the
    ''' need date as yyyy/MM/dd.
    ''' </summary>
    Private Sub Set_日期格式轉換()
        DTP = Format(Today, "yyyy/MM/dd")
        DTP1 = Format(Today, "yyyyMMdd")
        DTP2 = Format(需求日期_dtp.Value, "yyyy/MM/dd")
    End Sub

    ''' <summary>
    ''' Looks up the picked category's code and shows it, or shows empty text when no row matches.
    ''' The code is passed on in PA, and the supplier list is then reloaded.
    ''' </summary>
    Private Sub 類別管理_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 類別管理_cb.SelectedIndexChanged
        PA20 = 類別管理_cb.Text

        Call SQL_請採購系統管理.SQL_供應商類別管理_查詢()

        If dr.Read() = True Then
            供應商簡稱_tb.Text = dr("編碼").ToString()
        Else
            供應商簡稱_tb.Text = ""
        End If

        PA = 供應商簡稱_tb.Text

        Call 廠商_cb_下拉表單資料載入()
    End Sub
    Private Sub 供應商編碼_tb_TextChanged(sender As Object, e As EventArgs) Handles 供應商編碼_tb.TextChanged
        Call Set_清單3()
    End Sub
    ''' <summary>
    ''' Needs an order number; without one, nothing is cleared. The supplier is first cleared on the
    ''' stored order, then on the form.
    ''' </summary>
    Private Sub 清空供應商_bt_Click(sender As Object, e As EventArgs) Handles 清空供應商_bt.Click
        If 採購單號_tb.Text = "" Then

            Exit Sub
        End If

        Call SQL_請採購系統管理.SQL_採購單供應商_清空()
        廠商_cb.Text = ""
        地址_tb.Text = ""
        電話_tb.Text = ""
        郵件_tb.Text = ""
        傳真_tb.Text = ""
        供應商編碼_tb.Text = ""

        MsgBox("清除完成!!")
    End Sub

    ''' <summary>
    ''' A discount, tax-flag or tax-rate change each triggers a full recalculation.
    ''' </summary>
    Private Sub 折扣比_tb_TextChanged(sender As Object, e As EventArgs) Handles 折扣比_tb.TextChanged
        Call 總金額計算()
    End Sub

    Private Sub 稅金計算_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 稅金計算_ch.CheckedChanged
        Call 總金額計算()
    End Sub

    Private Sub 稅金比_tb_TextChanged(sender As Object, e As EventArgs) Handles 稅金比_tb.TextChanged
        Call 總金額計算()
    End Sub

    ''' <summary>
    ''' 已採購 is the flag 確定新增 uses to choose which lines become order lines.
    ''' </summary>
    Private Sub 全部選擇_bt_Click(sender As Object, e As EventArgs) Handles 全部選擇_bt.Click
        For i = 0 To 明細_dgv.Rows.Count - 1
            明細_dgv.Rows(i).Cells("已採購").Value = True
        Next
    End Sub

    Private Sub 全部取消_bt_Click(sender As Object, e As EventArgs) Handles 全部取消_bt.Click
        For i = 0 To 明細_dgv.Rows.Count - 1
            明細_dgv.Rows(i).Cells("已採購").Value = False
        Next
    End Sub

    ''' <summary>
    ''' Saves a new or an edited order according to the mode set by the last grid pick. With no pick
    ''' yet, nothing is saved, but the order list is still reloaded.
    ''' </summary>
    Private Sub 生成採購單_bt_Click(sender As Object, e As EventArgs) Handles 生成採購單_bt.Click
        If 採購選擇 = "A" Then
            生成新的採購訂單()
        ElseIf 採購選擇 = "B" Then
            修改的採購單存檔()
        End If

        Call Set_清單2()
    End Sub

    ''' <summary>
    ''' Finds today's first free order number, "prefix-C-yyyyMMdd-NNN", for the chosen company.
    ''' Example: if 001 and 002 exist, 003 finds no row, and 數量 = 999 makes Next end the loop with
    ''' 003 left in the box. If all 999 numbers are taken, the one ending 999 stays and is saved.
    ''' Any other company choice does nothing.
    ''' </summary>
    Private Sub 生成新的採購訂單()
        If 選擇公司_cb.Text = "PT MIVENO INDUSTRIAL" Then
            Call Set_日期格式轉換()

            Dim 次數 As Integer
            Dim 數量 As Integer

            For 數量 = 1 To 999
                次數 = 0 + 數量

                ' Pads to three digits: 7 becomes "007", 42 becomes "042" and 123 stays "123".
                If 次數 < 10 Then
                    採購單號_tb.Text = "VELVANOR-C-" & DTP1 & "-" & "00" & 次數
                ElseIf 次數 > 9 And 次數 < 100 Then
                    採購單號_tb.Text = "VELVANOR-C-" & DTP1 & "-" & "0" & 次數
                ElseIf 次數 > 99 Then
                    採購單號_tb.Text = "VELVANOR-C-" & DTP1 & "-" & 次數
                End If

                PA1 = 採購單號_tb.Text

                Call SQL_請採購系統管理.SQL_採購單控制表_單號最後一筆()

                If dr.Read() Then
                Else
                    數量 = 999
                    conn.Close()
                End If

                conn.Close()
            Next

            Call 確定新增()

        ElseIf 選擇公司_cb.Text = "PT ZALRILOR" Then
            ' Same search with the second company's prefix.
            Call Set_日期格式轉換()

            Dim 次數 As Integer
            Dim 數量 As Integer

            For 數量 = 1 To 999
                次數 = 0 + 數量

                If 次數 < 10 Then
                    採購單號_tb.Text = "VALMELOR-C-" & DTP1 & "-" & "00" & 次數
                ElseIf 次數 > 9 And 次數 < 100 Then
                    採購單號_tb.Text = "VALMELOR-C-" & DTP1 & "-" & "0" & 次數
                ElseIf 次數 > 99 Then
                    採購單號_tb.Text = "VALMELOR-C-" & DTP1 & "-" & 次數
                End If

                PA1 = 採購單號_tb.Text

                Call SQL_請採購系統管理.SQL_採購單控制表_單號最後一筆()

                If dr.Read() Then
                Else
                    數量 = 999
                    conn.Close()
                End If

                conn.Close()
            Next

            Call 確定新增()

        End If
    End Sub

    ''' <summary>
    ''' Stores the new order under the number 生成新的採購訂單 just found: the header from the form (核對員
    ''' and 核對日期 = the picked requisition's approver and approval date, QQQ2/QQQ3), the requisition
    ''' marked as bought into this order, then each ticked (已採購) requisition line as an order line
    ''' with the same 請購單號 and 項次, that requisition line marked as bought.
    ''' </summary>
    Private Sub 確定新增()
        ' The header must be written before the loop, because PA2–PA8 are reused for each line.
        ' PA1, PA9 and PA15 keep one value for every line.
        PA1 = 採購單號_tb.Text
        PA2 = 供應商編碼_tb.Text
        PA3 = 使用地點_tb.Text
        PA4 = QQQ2
        PA5 = QQQ3
        PA6 = QQQ1
        PA7 = 折扣比_tb.Text
        BL1 = 稅金計算_ch.Checked
        PA8 = 稅金比_tb.Text
        Call SQL_請採購系統管理.SQL_採購單控制表_新增()
        conn.Close()
        Call SQL_請採購系統管理.SQL_請購單控制表_轉採修改()
        conn.Close()

        PA9 = "1"
        ' Reads 請購單_dgv's current row, which must still be the requisition picked in
        ' 請購單_dgv_CellContentClick.
        PA15 = 請購單_dgv.CurrentRow.Cells("申請人").Value.ToString
        For i = 0 To 明細_dgv.Rows.Count - 1
            If 明細_dgv.Rows(i).Cells("已採購").Value = True Then
                PA2 = 明細_dgv.Rows(i).Cells("KEY").Value.ToString
                PA3 = 明細_dgv.Rows(i).Cells("項次").Value.ToString
                PA4 = 明細_dgv.Rows(i).Cells("品名").Value.ToString
                PA5 = 明細_dgv.Rows(i).Cells("規格").Value.ToString
                PA6 = 明細_dgv.Rows(i).Cells("備註").Value.ToString
                NU1 = 明細_dgv.Rows(i).Cells("數量").Value
                PA8 = 明細_dgv.Rows(i).Cells("單位").Value.ToString
                PA10 = 明細_dgv.Rows(i).Cells("單價").Value.ToString
                PA11 = 明細_dgv.Rows(i).Cells("群組碼").Value.ToString
                PA12 = 明細_dgv.Rows(i).Cells("料號原則").Value.ToString
                PA13 = 明細_dgv.Rows(i).Cells("料號").Value.ToString
                PA14 = 明細_dgv.Rows(i).Cells("合約號").Value.ToString
                Call SQL_請採購系統管理.SQL_採購單明細表_新增()
                conn.Close()
                Call SQL_請採購系統管理.SQL_請購單明細表_轉採修改()
                conn.Close()
            End If
        Next
        MsgBox("存檔完成!!")
    End Sub

    ''' <summary>
    ''' Saves the edits of the picked order: the header (supplier, need date, place, discount, tax,
    ''' manual number), then 備註, 單價, 數量 and 單位 of every line, keyed by order number, 請購單號 (KEY)
    ''' and 項次.
    ''' </summary>
    Private Sub 修改的採購單存檔()
        ' DTP, DTP1 and DTP2 are refreshed before the header query. PA4 holds the tax rate for the
        ' header and is then reused for each line's KEY. PA5, the order number, stays set for
        ' every line.
        Call Set_日期格式轉換()
        PA1 = 供應商編碼_tb.Text
        PA2 = 使用地點_tb.Text
        PA3 = 折扣比_tb.Text
        BL1 = 稅金計算_ch.Checked
        PA4 = 稅金比_tb.Text
        PA5 = 採購單號_tb.Text
        PA39 = 手動號碼_tb.Text
        Call SQL_請採購系統管理.SQL_採購單控制表_編輯()
        conn.Close()

        ' Every line is written back, whether its 已採購 box is ticked or not.
        For i = 0 To 明細_dgv.Rows.Count - 1
            PA4 = 明細_dgv.Rows(i).Cells("KEY").Value.ToString
            PA6 = 明細_dgv.Rows(i).Cells("備註").Value.ToString
            PA7 = 明細_dgv.Rows(i).Cells("單價").Value.ToString
            PA8 = 明細_dgv.Rows(i).Cells("數量").Value.ToString
            PA9 = 明細_dgv.Rows(i).Cells("單位").Value.ToString
            PA10 = 明細_dgv.Rows(i).Cells("項次").Value.ToString
            Call SQL_請採購系統管理.SQL_採購單明細表_修改()
            conn.Close()
        Next
        MsgBox("存檔完成!!")
    End Sub

    ''' <summary>
    ''' Draws the picked part's past unit prices (料號_dgv, just filled by Set_料號比價) on this form's
    ''' Chart1, one point per order. The chart area is added on first use, not in the designer,
    ''' because Mono's Chart throws NotImplementedException there and the form would not open.
    ''' </summary>
    Private Sub 繪圖()
        ' The series is recreated on each call, so points from the previously picked part do not
        ' pile up. Each point uses the order number as its x label and 單價 as its value.
        If Chart1.ChartAreas.Count = 0 Then Chart1.ChartAreas.Add("ChartArea1")
        Chart1.Series.Clear()
        Chart1.Series.Add("單價")
        Chart1.Series("單價").ChartType = DataVisualization.Charting.SeriesChartType.Line
        For i As Integer = 0 To 料號_dgv.Rows.Count - 1
            Chart1.Series("單價").Points.AddXY(料號_dgv.Rows(i).Cells("採購單號").Value.ToString, 料號_dgv.Rows(i).Cells("單價").Value)
        Next
    End Sub

    ''' <summary>
    ''' 價格分析: shows or hides the price-history panel that 明細_dgv_CellClick fills while it is visible.
    ''' </summary>
    Private Sub 分析工具_bt_Click(sender As Object, e As EventArgs) Handles 分析工具_bt.Click
        歷史單價_P.Visible = Not 歷史單價_P.Visible
    End Sub

    ''' <summary>
    ''' The two boxes act as one choice for the order list: orders with or without a supplier.
    ''' </summary>
    Private Sub 已指定_ch_Click(sender As Object, e As EventArgs) Handles 已指定_ch.Click
        已指定_ch.Checked = True
        未指定_ch.Checked = False
        ' The clicked box ends up checked and the other unchecked, so exactly one is set after any
        ' click.
        Call Set_清單2()
    End Sub

    Private Sub 未指定_ch_Click(sender As Object, e As EventArgs) Handles 未指定_ch.Click
        已指定_ch.Checked = False
        未指定_ch.Checked = True
        Call Set_清單2()
    End Sub

    ''' <summary>
    ''' Reloads the lines so 規格 switches between "A=值" and plain values.
    ''' </summary>
    Private Sub 詳細資料2_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 詳細資料2_ch.Click
        ' Bound to Click, so setting Checked from code does not reload the lines.
        Call Set_明細清單()
    End Sub
End Class

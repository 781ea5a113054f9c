' A Windows form for reviewing purchase requisitions, with three grids: unapproved, approved and
' voided. After the form is shown, each grid is filled from its own query helper in SQL_請採購系統管理,
' using the shared da, dr and conn objects; every query is followed by conn.Close. Clicking a row
' in the unapproved or approved grid copies its request number, applicant and date into the shared
' PA, PA1 and PA2 and fills the header fields, and 作業選擇 then shows them and loads the detail
' lines. Set_請購單清單1 fills a detail grid and rewrites each row's 規格 cell as one joined
' specification string, using header labels looked up for each 規格庫抬頭指定 value. Mouse and key
' activity resets the idle timer held by FH_ERP_SYS.
Partial Public Class 請購單核准
    Inherits Form

    ''' <summary>
    ''' Rebuilds the detail grid from the query result, then walks every row, combining 規格 and A2 to
    ''' A8 into one text that is written back into that row's 規格 cell. The grid is rebound at the
    ''' top of each call, so the rewrite never runs twice on rows it has already rewritten.
    ''' </summary>
    Private Sub Set_請購單清單1()
        Dim ds As DataSet = New DataSet '建立一個DataSet實體
        請購明細1_dgv.DataSource = Nothing '設定DataGridView控制項的資料來源為nothing
        ds.Clear()   '清空DataSet內容

        請購明細1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        '可手動調整顯示欄位的列高
        請購明細1_dgv.ColumnHeadersHeight = 25  '欄標題列高

        請購明細1_dgv.AllowUserToAddRows = False '不要最後一行空白
        請購明細1_dgv.RowTemplate.Height = 35
        '******************************************************************
        Call SQL_請採購系統管理.SQL_建築物料請購單核准_請購單清單()


        ' Fill puts the query result into a new DataSet, and Tables(0) is the first result set,
        ' which becomes the grid's source.
        da.Fill(ds)
        請購明細1_dgv.DataSource = ds.Tables(0)

        ' The helper call leaves the connection open for the adapter, so it is closed here, once
        ' the data has been copied into the DataSet.
        conn.Close()

        ' In normal mode, column 20 is shown as a zoomed image column. In low-speed mode it is
        ' hidden only when the result has exactly 21 columns, so that a narrower result is not
        ' indexed at position 20.
        If 低網速模式 = False Then
            請購明細1_dgv.Columns(20).FillWeight = 80
            請購明細1_dgv.Columns(20).Visible = True
            ' The CType cast requires the 圖檔 column to be bound as a DataGridViewImageColumn.
            Dim img As DataGridViewImageColumn = CType(請購明細1_dgv.Columns("圖檔"), DataGridViewImageColumn)
            img.ImageLayout = DataGridViewImageCellLayout.Zoom
        Else
            If 請購明細1_dgv.Columns.Count = 21 Then
                請購明細1_dgv.Columns(20).Visible = False

            End If
        End If

        ' AAA1 to AAA8 hold the eight header labels for the current 規格庫抬頭指定 value. They are
        ' blanked first so that if the lookup for the first row finds nothing, the labels stay
        ' empty.
        AAA1 = ""
        AAA2 = ""
        AAA3 = ""
        AAA4 = ""
        AAA5 = ""
        AAA6 = ""
        AAA7 = ""
        AAA8 = ""
        Dim 規格一, 規格二, 規格三, 規格四, 規格五, 規格六, 規格七, 規格八 As String
        ' For each row, 規格 is read before it is overwritten with the joined result at the end of
        ' the loop body.
        For i = 0 To 請購明細1_dgv.Rows.Count - 1

            ' The first row always triggers a header lookup; PA3 and PA20 are set just before the
            ' lookup call.
            If i = 0 Then
                PA3 = 請購明細1_dgv.Rows(i).Cells("規格庫抬頭指定").Value

                PA20 = 系統語言_cb.Text
                Call SQL_請採購系統管理.SQL_規格庫抬頭讀取_列印用()

                ' If the lookup returns no row, the labels keep the blank values set above.
                If dr.Read = True Then
                    AAA1 = dr("A1")
                    AAA2 = dr("A2")
                    AAA3 = dr("A3")
                    AAA4 = dr("A4")
                    AAA5 = dr("A5")
                    AAA6 = dr("A6")
                    AAA7 = dr("A7")
                    AAA8 = dr("A8")

                End If
                conn.Close()
            Else
                ' Later rows repeat the lookup only when 規格庫抬頭指定 differs from the previous row. A
                ' run of equal values reuses one lookup, but a value that comes back after a
                ' different one is looked up again.
                If 請購明細1_dgv.Rows(i).Cells("規格庫抬頭指定").Value.ToString <> 請購明細1_dgv.Rows(i - 1).Cells("規格庫抬頭指定").Value.ToString Then
                    PA3 = 請購明細1_dgv.Rows(i).Cells("規格庫抬頭指定").Value

                    PA20 = 系統語言_cb.Text
                    Call SQL_請採購系統管理.SQL_規格庫抬頭讀取_列印用()

                    If dr.Read = True Then
                        AAA1 = dr("A1")
                        AAA2 = dr("A2")
                        AAA3 = dr("A3")
                        AAA4 = dr("A4")
                        AAA5 = dr("A5")
                        AAA6 = dr("A6")
                        AAA7 = dr("A7")
                        AAA8 = dr("A8")
                    Else
                        ' Unlike the first-row branch, this branch clears the labels explicitly
                        ' when nothing is found, because they would otherwise still hold the
                        ' previous group's labels.
                        AAA1 = "" : AAA2 = "" : AAA3 = "" : AAA4 = "" : AAA5 = "" : AAA6 = "" : AAA7 = "" : AAA8 = ""
                    End If
                    ' The reader comes from the helper call, and its connection is closed before
                    ' the next row.
                    conn.Close()
                End If
            End If
            物料規格 = ""
            ' With 詳細資料2_ch checked, each non-empty part is prefixed with its label and "=". For
            ' example, with AAA1 = "L", 規格 = "100", A2 empty, AAA3 = "W" and A3 = "5", the result
            ' is "L=100、W=5".
            If 詳細資料2_ch.Checked = True Then
                ' 規格 fills the first slot. Each test compares ToString with "", so a DBNull cell
                ' counts as empty and is skipped.
                If 請購明細1_dgv.Rows(i).Cells("規格").Value.ToString <> "" Then
                    規格一 = AAA1 & "=" & 請購明細1_dgv.Rows(i).Cells("規格").Value.ToString

                    物料規格 = 規格一
                End If
                If 請購明細1_dgv.Rows(i).Cells("A2").Value.ToString <> "" Then
                    規格二 = AAA2 & "=" & 請購明細1_dgv.Rows(i).Cells("A2").Value

                    ' The 、 separator is added only between parts, so the text never starts with
                    ' one.
                    If 物料規格 = "" Then
                        物料規格 = 規格二
                    Else
                        物料規格 = 物料規格 & "、" & 規格二
                    End If
                End If
                If 請購明細1_dgv.Rows(i).Cells("A3").Value.ToString <> "" Then
                    規格三 = AAA3 & "=" & 請購明細1_dgv.Rows(i).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = 規格三
                    Else
                        物料規格 = 物料規格 & "、" & 規格三
                    End If
                End If

                If 請購明細1_dgv.Rows(i).Cells("A4").Value.ToString <> "" Then
                    規格四 = AAA4 & "=" & 請購明細1_dgv.Rows(i).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = 規格四
                    Else
                        物料規格 = 物料規格 & "、" & 規格四
                    End If
                End If
                If 請購明細1_dgv.Rows(i).Cells("A5").Value.ToString <> "" Then
                    規格五 = AAA5 & "=" & 請購明細1_dgv.Rows(i).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = 規格五
                    Else
                        物料規格 = 物料規格 & "、" & 規格五
                    End If
                End If
                If 請購明細1_dgv.Rows(i).Cells("A6").Value.ToString <> "" Then
                    規格六 = AAA6 & "=" & 請購明細1_dgv.Rows(i).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = 規格六
                    Else
                        物料規格 = 物料規格 & "、" & 規格六
                    End If
                End If
                If 請購明細1_dgv.Rows(i).Cells("A7").Value.ToString <> "" Then
                    規格七 = AAA7 & "=" & 請購明細1_dgv.Rows(i).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = 規格七
                    Else
                        物料規格 = 物料規格 & "、" & 規格七
                    End If
                End If
                If 請購明細1_dgv.Rows(i).Cells("A8").Value.ToString <> "" Then
                    規格八 = AAA8 & "=" & 請購明細1_dgv.Rows(i).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = 規格八
                    Else
                        物料規格 = 物料規格 & "、" & 規格八
                    End If
                End If
            Else
                ' With 詳細資料2_ch unchecked, the raw values are joined without labels; the same row
                ' as above gives "100、5".
                If 請購明細1_dgv.Rows(i).Cells("規格").Value.ToString <> "" Then
                    規格一 = 請購明細1_dgv.Rows(i).Cells("規格").Value.ToString
                    物料規格 = 規格一
                End If
                If 請購明細1_dgv.Rows(i).Cells("A2").Value.ToString <> "" Then
                    規格二 = 請購明細1_dgv.Rows(i).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = 規格二
                    Else
                        物料規格 = 物料規格 & "、" & 規格二
                    End If
                End If
                If 請購明細1_dgv.Rows(i).Cells("A3").Value.ToString <> "" Then
                    規格三 = 請購明細1_dgv.Rows(i).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = 規格三
                    Else
                        物料規格 = 物料規格 & "、" & 規格三
                    End If
                End If
                If 請購明細1_dgv.Rows(i).Cells("A4").Value.ToString <> "" Then
                    規格四 = 請購明細1_dgv.Rows(i).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = 規格四
                    Else
                        物料規格 = 物料規格 & "、" & 規格四
                    End If
                End If
                If 請購明細1_dgv.Rows(i).Cells("A5").Value.ToString <> "" Then
                    規格五 = 請購明細1_dgv.Rows(i).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = 規格五
                    Else
                        物料規格 = 物料規格 & "、" & 規格五
                    End If
                End If
                If 請購明細1_dgv.Rows(i).Cells("A6").Value.ToString <> "" Then
                    規格六 = 請購明細1_dgv.Rows(i).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = 規格六
                    Else
                        物料規格 = 物料規格 & "、" & 規格六
                    End If
                End If
                If 請購明細1_dgv.Rows(i).Cells("A7").Value.ToString <> "" Then
                    規格七 = 請購明細1_dgv.Rows(i).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = 規格七
                    Else
                        物料規格 = 物料規格 & "、" & 規格七
                    End If
                End If
                If 請購明細1_dgv.Rows(i).Cells("A8").Value.ToString <> "" Then
                    規格八 = 請購明細1_dgv.Rows(i).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = 規格八
                    Else
                        物料規格 = 物料規格 & "、" & 規格八
                    End If
                End If
            End If
            請購明細1_dgv.Rows(i).Cells("規格").Value = 物料規格
        Next

    End Sub

    ''' <summary>
    ''' Loads the unapproved list. The layout is set by column position, so the query must keep the
    ''' order the click handlers read: 0 number, 1 applicant, 2 date, 3 審核, 5 需求日期, 6 合約號.
    ''' </summary>
    Private Sub Set_清單1()
        Dim ds As DataSet = New DataSet '建立一個DataSet實體
        未核准_dgv.DataSource = Nothing '設定DataGridView控制項的資料來源為nothing
        ds.Clear()                      '清空DataSet內容
        未核准_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        '可手動調整顯示欄位的列高
        未核准_dgv.ColumnHeadersHeight = 40  '欄標題列高

        未核准_dgv.AllowUserToAddRows = False '不要最後一行空白

        ' The query helper prepares da over conn, and the fill and close follow the same pattern
        ' as the other lists.
        Call SQL_請採購系統管理.SQL_建築物料請購單申請_未核准()
        da.Fill(ds)
        未核准_dgv.DataSource = ds.Tables(0)
        conn.Close()

        未核准_dgv.Columns(0).FillWeight = 120
        未核准_dgv.Columns(1).FillWeight = 160
        未核准_dgv.Columns(2).FillWeight = 90
        未核准_dgv.Columns(3).Visible = False
        未核准_dgv.Columns(4).Visible = False
        未核准_dgv.Columns(5).Visible = False
        未核准_dgv.Columns(7).Visible = False
        未核准_dgv.Columns(8).Visible = False
        未核准_dgv.Columns(9).Visible = False
        未核准_dgv.Columns(10).Visible = False
        未核准_dgv.Columns(11).Visible = False
        未核准_dgv.Columns(6).FillWeight = 120
        未核准_dgv.Columns("退單備註").Visible = False
        未核准_dgv.Columns("退單").FillWeight = 50

        ' A DBNull in 退單 is replaced with False, so the checkbox cells always hold a Boolean.
        For i = 0 To 未核准_dgv.Rows.Count - 1
            If IsDBNull(未核准_dgv.Rows(i).Cells("退單").Value) Then
                未核准_dgv.Rows(i).Cells("退單").Value = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Loads the approved list with the same column layout as Set_清單1. Changing the positions in
    ''' one list means changing them in the others and in the click handlers.
    ''' </summary>
    Private Sub Set_清單2()
        Dim ds As DataSet = New DataSet '建立一個DataSet實體
        已核准_dgv.DataSource = Nothing '設定DataGridView控制項的資料來源為nothing
        ds.Clear()                      '清空DataSet內容
        已核准_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        '可手動調整顯示欄位的列高
        已核准_dgv.ColumnHeadersHeight = 40  '欄標題列高

        已核准_dgv.AllowUserToAddRows = False '不要最後一行空白

        Call SQL_請採購系統管理.SQL_建築物料請購單申請_已核准()
        da.Fill(ds)
        已核准_dgv.DataSource = ds.Tables(0)
        conn.Close()

        已核准_dgv.Columns(0).FillWeight = 120
        已核准_dgv.Columns(1).FillWeight = 160
        已核准_dgv.Columns(2).FillWeight = 90
        已核准_dgv.Columns(3).Visible = False
        已核准_dgv.Columns(4).Visible = False
        已核准_dgv.Columns(5).Visible = False
        已核准_dgv.Columns(7).Visible = False
        已核准_dgv.Columns(8).Visible = False
        已核准_dgv.Columns(9).Visible = False
        已核准_dgv.Columns(10).Visible = False
        已核准_dgv.Columns(11).Visible = False
        已核准_dgv.Columns(6).FillWeight = 120
        已核准_dgv.Columns("退單備註").Visible = False
        已核准_dgv.Columns("退單").FillWeight = 50
        ' This replaces DBNull with False, so the Boolean test on 退單 in 已核准_dgv_CellClick compares
        ' a real value.
        For i = 0 To 已核准_dgv.Rows.Count - 1
            If IsDBNull(已核准_dgv.Rows(i).Cells("退單").Value) Then
                已核准_dgv.Rows(i).Cells("退單").Value = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Loads the voided list with the same layout. No click handler for this grid appears in this
    ''' form.
    ''' </summary>
    Private Sub Set_清單3()
        Dim ds As DataSet = New DataSet '建立一個DataSet實體
        作廢清單_dgv.DataSource = Nothing '設定DataGridView控制項的資料來源為nothing
        ds.Clear()                      '清空DataSet內容
        作廢清單_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        '可手動調整顯示欄位的列高
        作廢清單_dgv.ColumnHeadersHeight = 40  '欄標題列高

        作廢清單_dgv.AllowUserToAddRows = False '不要最後一行空白

        Call SQL_請採購系統管理.SQL_建築物料請購單申請_作廢清單()
        da.Fill(ds)
        作廢清單_dgv.DataSource = ds.Tables(0)
        conn.Close()

        作廢清單_dgv.Columns(0).FillWeight = 120
        作廢清單_dgv.Columns(1).FillWeight = 160
        作廢清單_dgv.Columns(2).FillWeight = 90
        作廢清單_dgv.Columns(3).Visible = False
        作廢清單_dgv.Columns(4).Visible = False
        作廢清單_dgv.Columns(5).Visible = False
        作廢清單_dgv.Columns(7).Visible = False
        作廢清單_dgv.Columns(8).Visible = False
        作廢清單_dgv.Columns(9).Visible = False
        作廢清單_dgv.Columns(10).Visible = False
        作廢清單_dgv.Columns(11).Visible = False
        作廢清單_dgv.Columns(6).FillWeight = 120
        作廢清單_dgv.Columns("退單備註").Visible = False
        作廢清單_dgv.Columns("退單").FillWeight = 50
        ' The same DBNull-to-False normalisation as the other two lists.
        For i = 0 To 作廢清單_dgv.Rows.Count - 1
            If IsDBNull(作廢清單_dgv.Rows(i).Cells("退單").Value) Then
                作廢清單_dgv.Rows(i).Cells("退單").Value = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the selected request and loads its details. Both click paths set 零用金選擇 to True before
    ''' calling this, so the approve and void buttons are enabled here, though the callers may then
    ''' change them again.
    ''' </summary>
    Private Sub 作業選擇()

        If 零用金選擇 = True Then
            請購單核准_bt.Enabled = True
            請購單作廢_bt.Enabled = True
        Else
            請購單核准_bt.Enabled = False
            請購單作廢_bt.Enabled = False
        End If
        請購單號_tb.Text = PA

        申請日期_dtp.Value = CDate(PA2)

        申請人_tb.Text = PA1

        ' The detail grid is loaded here, and both callers read 請購明細_dgv row 0 right after this
        ' returns.
        Call Set_請購單清單()

    End Sub


    ''' <summary>
    ''' DTP gets a readable date-time stamp in the form yyyy/MM/dd-HH:mm:ss, and DTP1 gets the
    ''' eight-digit yyyyMMdd date.
    ''' </summary>
    Private Sub Set_日期格式轉換()
        DTP = Format(Today(), "yyyy/MM/dd") & "-" & Format(TimeOfDay, "HH:mm:ss")
        DTP1 = Format(Today(), "yyyyMMdd")
    End Sub

    ''' <summary>
    ''' Fills the warehouse dropdown with every warehouse name from the reader. The list is cleared
    ''' first so repeated calls do not duplicate entries.
    ''' </summary>
    Private Sub ComboBox1下拉表單資料載入()
        Call SQL_倉儲系統管理.SQL_倉名_下拉清單()

        指定倉庫_cb.Items.Clear()
        Do While dr.Read
            指定倉庫_cb.Items.Add(dr("倉名"))
        Loop
        conn.Close()
    End Sub

    ''' <summary>
    ''' Each MouseEnter handler here sets the button's tooltip text on hover.
    ''' </summary>
    Private Sub 請購單核准_bt_MouseEnter(sender As Object, e As EventArgs) Handles 請購單核准_bt.MouseEnter
        ToolTip1.SetToolTip(請購單核准_bt, "請購單核准")
    End Sub

    Private Sub 請購單作廢_bt_MouseEnter(sender As Object, e As EventArgs) Handles 請購單作廢_bt.MouseEnter
        ToolTip1.SetToolTip(請購單作廢_bt, "請購單作廢")
    End Sub

    Private Sub 存檔_bt_MouseEnter(sender As Object, e As EventArgs) Handles 存檔_bt.MouseEnter
        ToolTip1.SetToolTip(存檔_bt, "存檔")
    End Sub

    Private Sub 確認列印_bt_MouseEnter(sender As Object, e As EventArgs) Handles 確認列印_bt.MouseEnter
        ToolTip1.SetToolTip(確認列印_bt, "確認列印")
    End Sub

    Private Sub 加急件_bt_MouseEnter(sender As Object, e As EventArgs) Handles 加急件_bt.MouseEnter
        ToolTip1.SetToolTip(加急件_bt, "加急件")

    End Sub

    ''' <summary>
    ''' Attaches the form to the FH_ERP_SYS MDI parent, starts on the unapproved grid, and takes the
    ''' grid font size from the parent's 字體_NUD control.
    ''' </summary>
    Private Sub 請購單核准_Load(sender As Object, e As EventArgs) Handles Me.Load
        MdiParent = FH_ERP_SYS
        WindowState = FormWindowState.Maximized
        AutoScroll = True
        Panel1.SendToBack()
        未審核_rb.Checked = True
        未核准_dgv.Visible = True
        申請日期_dtp.Enabled = False
        確認列印_bt.Enabled = False
        需求日期_dtp.Format = DateTimePickerFormat.Custom
        需求日期_dtp.CustomFormat = " "
        系統語言_cb.Text = "繁體中文"
        作廢清單_dgv.Visible = False
        已核准_dgv.Visible = False
        小間距_ch.Checked = False
        中間距_ch.Checked = True
        大間距_ch.Checked = False
        ' The tooltip title is shared by every button tooltip set in the MouseEnter handlers.
        ToolTip1.ToolTipTitle = "系統說明"
        作廢清單_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", System.Convert.ToSingle(FH_ERP_SYS.字體_NUD.Value))
        未核准_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", System.Convert.ToSingle(FH_ERP_SYS.字體_NUD.Value))
        已核准_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", System.Convert.ToSingle(FH_ERP_SYS.字體_NUD.Value))
        請購明細_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", System.Convert.ToSingle(FH_ERP_SYS.字體_NUD.Value))

    End Sub

    ''' <summary>
    ''' Data loads after the form is visible. Each call opens and closes the shared connection in
    ''' turn, so the calls run one after another.
    ''' </summary>
    Private Sub 請購單核准_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Call ComboBox1下拉表單資料載入()

        ' All three lists are refreshed together, so a request appears in whichever list its query
        ' currently returns.
        Call Set_清單1()
        Call Set_清單2()
        Call Set_清單3()

    End Sub

    ''' <summary>
    ''' Resets the shared idle counter. Turning Timer1 off and on again restarts its interval from
    ''' zero.
    ''' </summary>
    Private Sub 登入閒置控制_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub

    Private Sub 登入閒置控制_KeyPress(sender As Object, e As EventArgs) Handles Me.KeyPress
        timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Header clicks give RowIndex -1 and load nothing, but the delete button is enabled either
    ''' way.
    ''' </summary>
    Private Sub 未核准_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 未核准_dgv.CellClick
        If e.RowIndex <> -1 Then
            選擇項 = e.RowIndex

            Call 未核准讀取()
        End If
        刪除請購單上點選資料_bt.Enabled = True
    End Sub
    ''' <summary>
    ''' Reads the row stored in 選擇項. The order matters: PA, PA1 and PA2 must be set before 作業選擇 uses
    ''' them.
    ''' </summary>
    Private Sub 未核准讀取()
        PA = 未核准_dgv.Item(0, 選擇項).Value.ToString ' 請購單號
        PA1 = 未核准_dgv.Item(1, 選擇項).Value.ToString ' 申請人
        PA2 = 未核准_dgv.Item(2, 選擇項).Value.ToString ' 申請日期
        零用金選擇 = True
        審核_tb.Text = 未核准_dgv.Item(3, 選擇項).Value.ToString '審核
        合約號_tb.Text = 未核准_dgv.Item(6, 選擇項).Value.ToString '合約號
        備註_tb.Text = 未核准_dgv.Item("備註", 選擇項).Value.ToString '備註
        ' After this returns, 請購明細_dgv holds the selected request's detail rows.
        Call 作業選擇()

        ' If no applicant row is found, the department, section, group and level boxes keep the
        ' previous request's values.
        Call SQL_請採購系統管理.SQL_請購單審核_申請人資料()
        If dr.Read = True Then
            申請人部門_tb.Text = dr("部門")
            申請人課別_tb.Text = dr("課別")
            申請人組別_tb.Text = dr("組別")
            申請人級別_tb.Text = dr("級別")
        End If
        conn.Close()


        ' Overrides the button state set in 作業選擇 using the logged-in user's level; for example,
        ' "8" disables both buttons. Val returns 0 for non-numeric text, which passes the check.
        If Val(全域變數.登入人級別) <= 7 Then
            請購單核准_bt.Enabled = True
            請購單作廢_bt.Enabled = True
        Else
            請購單核准_bt.Enabled = False
            請購單作廢_bt.Enabled = False
        End If

        ' The warehouse is taken from the first detail row's 倉名 (its 用途 warehouse). With no detail rows, the dropdown
        ' is reloaded and the warehouse fields are cleared.
        If 請購明細_dgv.Rows.Count > 0 Then
            指定倉庫_cb.Text = 請購明細_dgv.Rows(0).Cells("倉名").Value.ToString
        Else
            ' With no detail rows, the dropdown is reloaded and the warehouse number and level
            ' boxes are cleared.
            Call ComboBox1下拉表單資料載入()
            倉庫編號_tb.Text = ""
            倉庫級別_tb.Text = ""
        End If

        ' An empty 需求日期 cell leaves the picker blank through the " " custom format; otherwise the
        ' picker switches to short format and takes the parsed date.
        If 未核准_dgv.Item(5, 選擇項).Value.ToString = "" Then
            需求日期_dtp.Format = DateTimePickerFormat.Custom
            需求日期_dtp.CustomFormat = " "
        Else
            需求日期_dtp.Format = DateTimePickerFormat.Short
            需求日期_dtp.Value = CDate(未核准_dgv.Item(5, 選擇項).Value.ToString)
        End If

        ' Printing is allowed only when the request has 審核 text.
        If 審核_tb.Text = "" Then
            確認列印_bt.Enabled = False
        Else
            確認列印_bt.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same as 未核准讀取, but without the applicant lookup or the level check. Approve and delete end
    ''' up disabled even for header clicks, while void keeps the state 作業選擇 gave it.
    ''' </summary>
    Private Sub 已核准_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 已核准_dgv.CellClick
        If e.RowIndex <> -1 Then


            PA = 已核准_dgv.Item(0, e.RowIndex).Value.ToString ' 請購單號
            PA1 = 已核准_dgv.Item(1, e.RowIndex).Value.ToString ' 申請人
            PA2 = 已核准_dgv.Item(2, e.RowIndex).Value.ToString '申請日期
            零用金選擇 = True
            審核_tb.Text = 已核准_dgv.Item(3, e.RowIndex).Value.ToString '審核
            合約號_tb.Text = 已核准_dgv.Item(6, e.RowIndex).Value.ToString '合約號

            備註_tb.Text = 已核准_dgv.Item("備註", e.RowIndex).Value.ToString '備註


            作業選擇()

            ' The warehouse is taken from the first detail row, or cleared when there are none,
            ' just as in 未核准讀取.
            If 請購明細_dgv.Rows.Count > 0 Then
                指定倉庫_cb.Text = 請購明細_dgv.Rows(0).Cells("倉名").Value.ToString
            Else
                Call ComboBox1下拉表單資料載入()
                倉庫編號_tb.Text = ""
                倉庫級別_tb.Text = ""
            End If

            If 已核准_dgv.Item(5, e.RowIndex).Value.ToString = "" Then
                需求日期_dtp.Format = DateTimePickerFormat.Custom
                需求日期_dtp.CustomFormat = " "
            Else
                需求日期_dtp.Format = DateTimePickerFormat.Short
                需求日期_dtp.Value = CDate(已核准_dgv.Item(5, e.RowIndex).Value.ToString)
            End If

            ' A returned request, with 退單 True, pops up its 退單備註 text; this relies on DBNull
            ' already having been replaced with False when the list was loaded.
            If 已核准_dgv.Rows(e.RowIndex).Cells("退單").Value = True Then
                MsgBox(已核准_dgv.Rows(e.RowIndex).Cells("退單備註").Value.ToString)
            End If

            If 審核_tb.Text = "" Then
                確認列印_bt.Enabled = False
            Else
                確認列印_bt.Enabled = True
            End If
        End If

        請購單核准_bt.Enabled = False
        刪除請購單上點選資料_bt.Enabled = False
    End Sub


End Class

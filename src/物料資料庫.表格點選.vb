' Handles clicks on the material database form's grids and combo boxes. Each handler copies the
' clicked row's or item's values into text boxes and sets shared fields such as PA1, PA2, KKK1 and
' PA49 before calling the SQL_倉儲系統管理 routines and the 讀取料號規格_ procedures. Query results come back
' through the shared dr reader or the da adapter, and conn is closed afterwards in several of the
' handlers. Each group of combo handlers treats DA_n, DB_n and DC_n as parallel lists, so one
' index picks matching entries in all three.
Imports System.IO
Partial Public Class 物料資料庫
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picking an entry in DC_3 fills CA_3, CB_3 and CC_3 from the same index in the three combos,
    ''' then moves DA_3 and DB_3 to that index so all three show one matching entry.
    ''' </summary>
    Private Sub DC_3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DC_3.SelectedIndexChanged
        ' Indexing DA_3.Items with DC_3's index only lines up if DA_3, DB_3 and DC_3 hold the same
        ' number of items in the same order.
        CA_3.Text = DA_3.Items(DC_3.SelectedIndex).ToString
        CB_3.Text = DB_3.Items(DC_3.SelectedIndex).ToString
        CC_3.Text = DC_3.Text
        ' 新群組碼4 runs only on the first selection made while 只讀一次 is False. Later selections skip
        ' it until the flag is cleared again.
        If 只讀一次 = False Then
            只讀一次 = True
            新群組碼4()
        End If
        ' Assigning SelectedIndex here can raise the sibling combos' own handlers, which copy the
        ' same index-matched values again.
        DA_3.SelectedIndex = DC_3.SelectedIndex
        DB_3.SelectedIndex = DC_3.SelectedIndex

    End Sub

    ''' <summary>
    ''' Same as the DC_3 handler for the fourth set, but driven from DA_4 and running 新群組碼5 once
    ''' behind the same 只讀一次 flag.
    ''' </summary>
    Private Sub DA_4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DA_4.SelectedIndexChanged
        CA_4.Text = DA_4.Text
        CB_4.Text = DB_4.Items(DA_4.SelectedIndex).ToString
        CC_4.Text = DC_4.Items(DA_4.SelectedIndex).ToString
        If 只讀一次 = False Then
            只讀一次 = True
            新群組碼5()
        End If
        ' Moving DB_4 and DC_4 to this index can raise their handlers too, which repeat the same
        ' copies because all three share one index.
        DB_4.SelectedIndex = DA_4.SelectedIndex
        DC_4.SelectedIndex = DA_4.SelectedIndex

    End Sub

    ''' <summary>
    ''' DB_4 drives the fourth set: it fills the three text boxes from the shared index and aligns
    ''' DA_4 and DC_4.
    ''' </summary>
    Private Sub DB_4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DB_4.SelectedIndexChanged
        CA_4.Text = DA_4.Items(DB_4.SelectedIndex).ToString
        CB_4.Text = DB_4.Text
        CC_4.Text = DC_4.Items(DB_4.SelectedIndex).ToString
        If 只讀一次 = False Then
            只讀一次 = True
            新群組碼5()
        End If
        DA_4.SelectedIndex = DB_4.SelectedIndex
        DC_4.SelectedIndex = DB_4.SelectedIndex

    End Sub

    ''' <summary>
    ''' DC_4 drives the fourth set in the same way as DA_4 and DB_4.
    ''' </summary>
    Private Sub DC_4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DC_4.SelectedIndexChanged
        CA_4.Text = DA_4.Items(DC_4.SelectedIndex).ToString
        CB_4.Text = DB_4.Items(DC_4.SelectedIndex).ToString
        CC_4.Text = DC_4.Text
        If 只讀一次 = False Then
            只讀一次 = True
            新群組碼5()
        End If
        DA_4.SelectedIndex = DC_4.SelectedIndex
        DB_4.SelectedIndex = DC_4.SelectedIndex

    End Sub

    ''' <summary>
    ''' The fifth set has no one-time group call, only index-matched copying between DA_5, DB_5 and
    ''' DC_5.
    ''' </summary>
    Private Sub DA_5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DA_5.SelectedIndexChanged
        ' SelectedIndex is -1 when the selection is cleared. Leaving early avoids reading
        ' Items(-1) from the sibling lists.
        If DA_5.SelectedIndex = -1 Then Exit Sub
        CA_5.Text = DA_5.Text
        CB_5.Text = DB_5.Items(DA_5.SelectedIndex).ToString
        CC_5.Text = DC_5.Items(DA_5.SelectedIndex).ToString
        DB_5.SelectedIndex = DA_5.SelectedIndex
        DC_5.SelectedIndex = DA_5.SelectedIndex

    End Sub

    ''' <summary>
    ''' DB_5 drives the fifth set. The -1 guard has the same purpose as in the DA_5 handler.
    ''' </summary>
    Private Sub DB_5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DB_5.SelectedIndexChanged
        If DB_5.SelectedIndex = -1 Then Exit Sub
        CA_5.Text = DA_5.Items(DB_5.SelectedIndex).ToString
        CB_5.Text = DB_5.Text
        CC_5.Text = DC_5.Items(DB_5.SelectedIndex).ToString
        DA_5.SelectedIndex = DB_5.SelectedIndex
        DC_5.SelectedIndex = DB_5.SelectedIndex

    End Sub

    ''' <summary>
    ''' DC_5 drives the fifth set. The -1 guard has the same purpose as in the DA_5 handler.
    ''' </summary>
    Private Sub DC_5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DC_5.SelectedIndexChanged
        If DC_5.SelectedIndex = -1 Then Exit Sub
        CA_5.Text = DA_5.Items(DC_5.SelectedIndex).ToString
        CB_5.Text = DB_5.Items(DC_5.SelectedIndex).ToString
        CC_5.Text = DC_5.Text
        DA_5.SelectedIndex = DC_5.SelectedIndex
        DB_5.SelectedIndex = DC_5.SelectedIndex

    End Sub

    ''' <summary>
    ''' Shows the picture for the clicked row of the new-group grid and, in edit mode, tags that row
    ''' with the new group number.
    ''' </summary>
    Private Sub 新群組_物料_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 新群組_物料_dgv.CellClick
        ' Clicking a column header gives RowIndex -1, which has no data row to read.
        If e.RowIndex = -1 Then Exit Sub
        ' PA1 and PA2 take the row's 群組碼 and 料號原則 just before the picture query runs.
        PA1 = 新群組_物料_dgv.Rows(e.RowIndex).Cells("群組碼").Value
        PA2 = 新群組_物料_dgv.Rows(e.RowIndex).Cells("料號原則").Value
        物料圖2_pb.Image = Nothing
        ' The picture is cleared first, so a row with no picture does not go on showing the
        ' previous row's image.
        SQL_倉儲系統管理.SQL_物料圖庫_圖檔讀取()
        ' If several rows come back, the last picture is shown. If none come back, the box stays
        ' empty.
        While dr.Read = True
            ' The empty array is replaced at once by the 圖檔 column's bytes, which are wrapped in a
            ' MemoryStream for Image.FromStream.
            Dim ret As Byte() = New Byte(-1) {}
            ret = dr("圖檔")
            Dim ms As New IO.MemoryStream(ret)
            物料圖2_pb.Image = Image.FromStream(ms)
        End While
        ' The reader is drained before the connection is closed.
        conn.Close()
        物料圖2_pb.SizeMode = PictureBoxSizeMode.Zoom
        物料圖2_pb.SizeMode = PictureBoxSizeMode.Zoom
        ' In edit mode each clicked row gets its Keyword cell set to 新群組編號_tb's text and turns
        ' light green. Clicking more rows marks each of them the same way.
        If 編輯狀態_ch.Checked Then
            新群組_物料_dgv.Rows(e.RowIndex).Cells("Keyword").Value = 新群組編號_tb.Text
            新群組_物料_dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
        End If
    End Sub

    ''' <summary>
    ''' Loads the clicked material detail row into the editing boxes, then checks whether its 料號
    ''' appears in the usage grid.
    ''' </summary>
    Private Sub 物料明細1_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料明細1_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        ' The two-character tail is used only when 兩碼 is checked and 四碼 is not. Both checked or
        ' neither checked gives four. For example "AB1234" gives "34" or "1234".
        If 兩碼_ch.Checked And Not 四碼_ch.Checked Then
            原始料號_tb.Text = Microsoft.VisualBasic.Right(物料明細1_dgv.Rows(e.RowIndex).Cells("原始料號").Value.ToString, 2)
        Else
            原始料號_tb.Text = Microsoft.VisualBasic.Right(物料明細1_dgv.Rows(e.RowIndex).Cells("原始料號").Value.ToString, 4)
        End If
        料號tb.Text = 物料明細1_dgv.Rows(e.RowIndex).Cells("料號").Value.ToString
        ' AA1 to AA8 read cells 4 to 11 by position, so the grid's column order must keep those
        ' eight spec values in that order.
        AA1_tb.Text = 物料明細1_dgv.Rows(e.RowIndex).Cells(4).Value.ToString
        AA2_tb.Text = 物料明細1_dgv.Rows(e.RowIndex).Cells(5).Value.ToString
        AA3_tb.Text = 物料明細1_dgv.Rows(e.RowIndex).Cells(6).Value.ToString
        AA4_tb.Text = 物料明細1_dgv.Rows(e.RowIndex).Cells(7).Value.ToString
        AA5_tb.Text = 物料明細1_dgv.Rows(e.RowIndex).Cells(8).Value.ToString
        AA6_tb.Text = 物料明細1_dgv.Rows(e.RowIndex).Cells(9).Value.ToString
        AA7_tb.Text = 物料明細1_dgv.Rows(e.RowIndex).Cells(10).Value.ToString
        AA8_tb.Text = 物料明細1_dgv.Rows(e.RowIndex).Cells(11).Value.ToString
        ' The usage scan compares column 5 of each 料號使用_dgv row with this 料號 as an exact string
        ' match. Cells holding Nothing are skipped.
        Dim searchText As String = 料號tb.Text
        For Each row As DataGridViewRow In 料號使用_dgv.Rows
            If row.Cells(5).Value IsNot Nothing AndAlso row.Cells(5).Value.ToString() = searchText Then
                被使用_ch.Checked = True
                ' The first match is enough to check 被使用. If the loop finishes without a match,
                ' the box is unchecked.
                Return
            End If
        Next
        被使用_ch.Checked = False
    End Sub

    ''' <summary>
    ''' Rebinds the spec list grid for the clicked material rule, adds a 選擇 checkbox column, and
    ''' shows as many spec columns as the KKK2 code allows.
    ''' </summary>
    Private Sub 物料資訊1_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料資訊1_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        ' A previous click leaves the added 選擇 column in place. It is removed before rebinding so
        ' that only one is ever present. CurrentCell is cleared first so the current cell does not
        ' sit in the column being removed.
        If 物料明細2_dgv.Columns.Count.ToString > 16 Then
            物料明細2_dgv.CurrentCell = Nothing
            物料明細2_dgv.Columns.Remove("選擇")
        End If
        料號原則2_tb.Text = 物料資訊1_dgv(1, e.RowIndex).Value.ToString
        規格庫編號3_cb.Text = 物料資訊1_dgv(3, e.RowIndex).Value.ToString
        規格庫抬頭指定3_cb.Text = 物料資訊1_dgv(4, e.RowIndex).Value.ToString
        ' KKK1 and PA2 both take the row's 料號原則 before 讀取料號規格_01 and the list query run.
        KKK1 = 物料資訊1_dgv.Rows(e.RowIndex).Cells("料號原則").Value.ToString
        PA2 = KKK1
        讀取料號規格_01()
        ' A fresh DataSet is used on every click, and the grid is detached from the old table
        ' before it is refilled.
        Dim ds As New DataSet
        物料明細2_dgv.DataSource = Nothing
        ds.Clear()
        物料明細2_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料明細2_dgv.ColumnHeadersHeight = 25
        物料明細2_dgv.AllowUserToAddRows = False
        ' After the list query call, the table is filled through the shared da adapter, and the
        ' first table becomes the grid's source.
        SQL_倉儲系統管理.SQL_物料規格表_物料清單()
        da.Fill(ds)
        物料明細2_dgv.DataSource = ds.Tables(0)
        物料明細2_dgv.CancelEdit() ' Mono's stray editor on rebinding, see Set_清單1 (物料資料庫.群組與比對清單.vb)
        conn.Close()
        ' The checkbox column is inserted at position 24, so the bound table must supply at least
        ' 24 columns. Insert fails if the index is past the end.
        Dim checkBoxColumn As New DataGridViewCheckBoxColumn With {
            .FillWeight = 50 ' 設置選擇欄寬度
        }
        checkBoxColumn.HeaderText = "選擇"
        checkBoxColumn.Name = "選擇"
        物料明細2_dgv.Columns.Insert(24, checkBoxColumn)
        物料明細2_dgv.Columns(0).Visible = False
        物料明細2_dgv.Columns(1).Visible = False
        物料明細2_dgv.Columns(2).Visible = False
        物料明細2_dgv.Columns(3).Visible = False
        物料明細2_dgv.Columns(12).FillWeight = 70
        物料明細2_dgv.Columns(2).FillWeight = 135
        物料明細2_dgv.Columns(13).Visible = False
        物料明細2_dgv.Columns(14).FillWeight = 70
        物料明細2_dgv.Columns(15).FillWeight = 40
        物料明細2_dgv.Columns(16).Visible = False
        物料明細2_dgv.Columns(17).Visible = False
        物料明細2_dgv.Columns(18).Visible = False
        物料明細2_dgv.Columns(19).Visible = False
        物料明細2_dgv.Columns(20).Visible = False
        物料明細2_dgv.Columns(21).Visible = False
        物料明細2_dgv.Columns(22).Visible = False
        物料明細2_dgv.Columns(23).Visible = False
        物料明細2_dgv.EditMode = DataGridViewEditMode.EditOnEnter
        物料明細2_dgv.Columns(2).ReadOnly = True
        物料明細2_dgv.Columns(12).DefaultCellStyle.Format = "#,##0"
        物料明細2_dgv.Columns(14).DefaultCellStyle.Format = "#,##0"
        物料明細2_dgv.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料明細2_dgv.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料明細2_dgv.Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料明細2_dgv.Columns(14).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' KKK2 decides how many of columns 4 to 11 are visible: SQLB03 shows 4 to 6, and each
        ' later code adds one column, up to SQLB08 showing all eight. The weights always total
        ' 640: 213+213+214, 4×160, 5×128, 106+107+106+107+106+108, 91+92+91+92+91+92+91, 8×80. Any
        ' other value leaves visibility as it was.
        If KKK2 = "SQLB03" Then
            物料明細2_dgv.Columns(7).Visible = False
            物料明細2_dgv.Columns(8).Visible = False
            物料明細2_dgv.Columns(9).Visible = False
            物料明細2_dgv.Columns(10).Visible = False
            物料明細2_dgv.Columns(11).Visible = False
            物料明細2_dgv.Columns(4).FillWeight = 213
            物料明細2_dgv.Columns(5).FillWeight = 213
            物料明細2_dgv.Columns(6).FillWeight = 214
        ElseIf KKK2 = "SQLB04" Then
            物料明細2_dgv.Columns(7).Visible = True
            物料明細2_dgv.Columns(8).Visible = False
            物料明細2_dgv.Columns(9).Visible = False
            物料明細2_dgv.Columns(10).Visible = False
            物料明細2_dgv.Columns(11).Visible = False
            物料明細2_dgv.Columns(4).FillWeight = 160
            物料明細2_dgv.Columns(5).FillWeight = 160
            物料明細2_dgv.Columns(6).FillWeight = 160
            物料明細2_dgv.Columns(7).FillWeight = 160
        ElseIf KKK2 = "SQLB05" Then
            物料明細2_dgv.Columns(7).Visible = True
            物料明細2_dgv.Columns(8).Visible = True
            物料明細2_dgv.Columns(9).Visible = False
            物料明細2_dgv.Columns(10).Visible = False
            物料明細2_dgv.Columns(11).Visible = False
            物料明細2_dgv.Columns(4).FillWeight = 128
            物料明細2_dgv.Columns(5).FillWeight = 128
            物料明細2_dgv.Columns(6).FillWeight = 128
            物料明細2_dgv.Columns(7).FillWeight = 128
            物料明細2_dgv.Columns(8).FillWeight = 128
        ElseIf KKK2 = "SQLB06" Then
            物料明細2_dgv.Columns(7).Visible = True
            物料明細2_dgv.Columns(8).Visible = True
            物料明細2_dgv.Columns(9).Visible = True
            物料明細2_dgv.Columns(10).Visible = False
            物料明細2_dgv.Columns(11).Visible = False
            物料明細2_dgv.Columns(4).FillWeight = 106
            物料明細2_dgv.Columns(5).FillWeight = 107
            物料明細2_dgv.Columns(6).FillWeight = 106
            物料明細2_dgv.Columns(7).FillWeight = 107
            物料明細2_dgv.Columns(8).FillWeight = 106
            物料明細2_dgv.Columns(9).FillWeight = 108
        ElseIf KKK2 = "SQLB07" Then
            物料明細2_dgv.Columns(7).Visible = True
            物料明細2_dgv.Columns(8).Visible = True
            物料明細2_dgv.Columns(9).Visible = True
            物料明細2_dgv.Columns(10).Visible = True
            物料明細2_dgv.Columns(11).Visible = False
            物料明細2_dgv.Columns(4).FillWeight = 91
            物料明細2_dgv.Columns(5).FillWeight = 92
            物料明細2_dgv.Columns(6).FillWeight = 91
            物料明細2_dgv.Columns(7).FillWeight = 92
            物料明細2_dgv.Columns(8).FillWeight = 91
            物料明細2_dgv.Columns(9).FillWeight = 92
            物料明細2_dgv.Columns(10).FillWeight = 91
        ElseIf KKK2 = "SQLB08" Then
            物料明細2_dgv.Columns(7).Visible = True
            物料明細2_dgv.Columns(8).Visible = True
            物料明細2_dgv.Columns(9).Visible = True
            物料明細2_dgv.Columns(10).Visible = True
            物料明細2_dgv.Columns(11).Visible = True
            物料明細2_dgv.Columns(4).FillWeight = 80
            物料明細2_dgv.Columns(5).FillWeight = 80
            物料明細2_dgv.Columns(6).FillWeight = 80
            物料明細2_dgv.Columns(7).FillWeight = 80
            物料明細2_dgv.Columns(8).FillWeight = 80
            物料明細2_dgv.Columns(9).FillWeight = 80
            物料明細2_dgv.Columns(10).FillWeight = 80
            物料明細2_dgv.Columns(11).FillWeight = 80
        End If
        ' Every row starts unselected, and column 15 gets a 1-based sequence number, so the third
        ' row shows 3. With AllowUserToAddRows off, there is no blank new row to number.
        For J1 = 0 To 物料明細2_dgv.Rows.Count - 1
            物料明細2_dgv("選擇", J1).Value = False
            物料明細2_dgv(15, J1).Value = J1 + 1
        Next
    End Sub

    ''' <summary>
    ''' Copies the clicked row's group, rule and spec library fields into the third spec tab, then
    ''' runs 讀取料號規格_01 and 讀取料號規格_03 with that rule.
    ''' </summary>
    Private Sub 物料資訊2_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料資訊2_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        群組碼5_tb.Text = 物料資訊2_dgv(0, e.RowIndex).Value.ToString
        料號原則3_tb.Text = 物料資訊2_dgv(1, e.RowIndex).Value.ToString
        規格庫編號4_cb.Text = 物料資訊2_dgv(3, e.RowIndex).Value.ToString
        規格庫抬頭指定4_cb.Text = 物料資訊2_dgv(4, e.RowIndex).Value.ToString
        ' KKK1 and PA2 are set before the two reads, as in the other info-grid handlers.
        KKK1 = 物料資訊2_dgv.Rows(e.RowIndex).Cells("料號原則").Value.ToString
        PA2 = KKK1
        讀取料號規格_01()
        讀取料號規格_03()
    End Sub

    ''' <summary>
    ''' Copies the clicked row's group, rule, name, drawing number and unit into the fourth tab,
    ''' then runs 讀取料號規格_01 and 讀取料號規格_04 for that rule.
    ''' </summary>
    Private Sub 物料資訊3_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料資訊3_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        群組碼6_tb.Text = 物料資訊3_dgv(0, e.RowIndex).Value.ToString
        料號原則4_tb.Text = 物料資訊3_dgv(1, e.RowIndex).Value.ToString
        規格庫編號5_cb.Text = 物料資訊3_dgv(3, e.RowIndex).Value.ToString
        料號原則5_tb.Text = 物料資訊3_dgv(1, e.RowIndex).Value.ToString
        規格庫抬頭指定5_cb.Text = 物料資訊3_dgv(4, e.RowIndex).Value.ToString
        物料品名2_tb.Text = 物料資訊3_dgv.Rows(e.RowIndex).Cells("品名").Value.ToString
        物料品名1_tb.Text = 物料資訊3_dgv.Rows(e.RowIndex).Cells("品名").Value.ToString
        圖檔編號1_tb.Text = 物料資訊3_dgv(6, e.RowIndex).Value.ToString
        單位_tb.Text = 物料資訊3_dgv.Rows(e.RowIndex).Cells("單位").Value.ToString
        ' KKK1 and PA2 take the row's 料號原則 before the spec reads.
        KKK1 = 物料資訊3_dgv.Rows(e.RowIndex).Cells("料號原則").Value.ToString
        PA2 = KKK1
        讀取料號規格_01()
        讀取料號規格_04()
        ' The copy button is enabled only if 物料明細4_dgv has rows after the reads. An empty grid
        ' leaves the button disabled.
        If 物料明細4_dgv.Rows.Count = 0 Then
            資料複製1_bt.Enabled = False
        Else
            資料複製1_bt.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs the spec reads for the clicked rule, then checks as many of S1 to S8 as the row's
    ''' Keyword code calls for.
    ''' </summary>
    Private Sub 物料資訊4_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料資訊4_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        KKK1 = 物料資訊4_dgv.Rows(e.RowIndex).Cells("料號原則").Value.ToString
        PA2 = KKK1
        讀取料號規格_01()
        讀取料號規格_05()
        ' The checkbox count follows the code: SQLB03 checks S1 to S3, each later code adds one,
        ' and SQLB08 checks all eight. This matches the column counts in the 物料資訊1 handler. An
        ' unrecognised Keyword leaves all eight boxes as they were.
        If 物料資訊4_dgv.Rows(e.RowIndex).Cells("Keyword").Value.ToString = "SQLB03" Then
            S1_ch.Checked = True
            S2_ch.Checked = True
            S3_ch.Checked = True
            S4_ch.Checked = False
            S5_ch.Checked = False
            S6_ch.Checked = False
            S7_ch.Checked = False
            S8_ch.Checked = False
        ElseIf 物料資訊4_dgv.Rows(e.RowIndex).Cells("Keyword").Value.ToString = "SQLB04" Then
            S1_ch.Checked = True
            S2_ch.Checked = True
            S3_ch.Checked = True
            S4_ch.Checked = True
            S5_ch.Checked = False
            S6_ch.Checked = False
            S7_ch.Checked = False
            S8_ch.Checked = False
        ElseIf 物料資訊4_dgv.Rows(e.RowIndex).Cells("Keyword").Value.ToString = "SQLB05" Then
            S1_ch.Checked = True
            S2_ch.Checked = True
            S3_ch.Checked = True
            S4_ch.Checked = True
            S5_ch.Checked = True
            S6_ch.Checked = False
            S7_ch.Checked = False
            S8_ch.Checked = False
        ElseIf 物料資訊4_dgv.Rows(e.RowIndex).Cells("Keyword").Value.ToString = "SQLB06" Then
            S1_ch.Checked = True
            S2_ch.Checked = True
            S3_ch.Checked = True
            S4_ch.Checked = True
            S5_ch.Checked = True
            S6_ch.Checked = True
            S7_ch.Checked = False
            S8_ch.Checked = False
        ElseIf 物料資訊4_dgv.Rows(e.RowIndex).Cells("Keyword").Value.ToString = "SQLB07" Then
            S1_ch.Checked = True
            S2_ch.Checked = True
            S3_ch.Checked = True
            S4_ch.Checked = True
            S5_ch.Checked = True
            S6_ch.Checked = True
            S7_ch.Checked = True
            S8_ch.Checked = False
        ElseIf 物料資訊4_dgv.Rows(e.RowIndex).Cells("Keyword").Value.ToString = "SQLB08" Then
            S1_ch.Checked = True
            S2_ch.Checked = True
            S3_ch.Checked = True
            S4_ch.Checked = True
            S5_ch.Checked = True
            S6_ch.Checked = True
            S7_ch.Checked = True
            S8_ch.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Loads a clicked group's per-language names and its group picture, after resetting the search
    ''' state and rebuilding list 1.
    ''' </summary>
    Private Sub 物料群組_語言_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料群組_語言_dgv.CellClick
        ' The group code is read from 物料群組_dgv at the index of the row clicked in 物料群組_語言_dgv, so
        ' both grids must list groups in the same row order.
        If e.RowIndex = -1 Then Exit Sub
        群組碼_tb.Text = 物料群組_dgv(0, e.RowIndex).Value.ToString
        群組碼1_tb.Text = 物料群組_dgv(0, e.RowIndex).Value.ToString
        ' PA1, 精準 and the rule, name and search boxes are cleared before Set_清單1 runs.
        PA1 = ""
        精準 = False
        主項目_cb.Text = 物料群組_語言_dgv(2, e.RowIndex).Value.ToString
        物料原則_tb.Text = ""
        物料品名_tb.Text = ""
        查詢_tb.Text = ""
        Set_清單1()
        SQL_倉儲系統管理.SQL_物料資料庫語言選定()
        ' At most three reader rows are read. Each recognised language fills its own box, and
        ' 群組碼10_tb ends up with the last recognised row's group. Rows in other languages are read
        ' but ignored, and fewer than three rows simply stop the filling early.
        For J1 = 1 To 3
            If dr.Read Then
                If dr("語言").ToString = "繁體中文" Then
                    類別1_tb.Text = dr("群組")
                    群組碼10_tb.Text = dr("群組")
                ElseIf dr("語言").ToString = "Indonesian" Then
                    類別3_tb.Text = dr("群組")
                    群組碼10_tb.Text = dr("群組")
                ElseIf dr("語言").ToString = "English" Then
                    類別2_tb.Text = dr("群組")
                    群組碼10_tb.Text = dr("群組")
                End If
            End If
        Next
        ' PA49 holds the group code for the picture query that follows.
        PA49 = 群組碼_tb.Text
        SQL_倉儲系統管理.SQL_物料圖庫_群組圖檔()
        群組圖片 = False
        ' The first read only checks whether the first row's 圖片 is non-null. If there are no rows,
        ' the picture box is left unchanged and 群組圖片 stays False.
        If dr.Read Then
            If Not IsDBNull(dr("圖片")) Then
                ' The query is run again so the loop can read the rows from the start. When
                ' several rows come back, the last picture is the one displayed.
                SQL_倉儲系統管理.SQL_物料圖庫_群組圖檔()
                While dr.Read
                    Dim array As Byte() = New Byte(-1) {}
                    array = dr("圖片")
                    Dim ms As New IO.MemoryStream(array)
                    群組圖_pb.Image = Image.FromStream(ms)
                End While
                conn.Close()
                群組圖_pb.SizeMode = PictureBoxSizeMode.Zoom
                群組圖片 = True
            Else
                群組圖_pb.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the clicked coding row into the many boxes that mirror it, reads its spec values,
    ''' toggles batch selection, and fills the three language names.
    ''' </summary>
    Private Sub 物料編碼_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料編碼_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        ' AA1 to AA8 are cleared first, because a row without a 規格庫編號 skips the spec reads and
        ' would otherwise keep the previous row's values.
        AA1_tb.Text = ""
        AA2_tb.Text = ""
        AA3_tb.Text = ""
        AA4_tb.Text = ""
        AA5_tb.Text = ""
        AA6_tb.Text = ""
        AA7_tb.Text = ""
        AA8_tb.Text = ""
        物料原則_tb.Text = 物料編碼_dgv.Rows(e.RowIndex).Cells("料號原則").Value.ToString
        料號原則_tb.Text = 物料編碼_dgv.Rows(e.RowIndex).Cells("料號原則").Value.ToString
        物料品名_tb.Text = 物料編碼_dgv.Rows(e.RowIndex).Cells("物料品名").Value.ToString
        圖檔編號_tb.Text = 物料編碼_dgv.Rows(e.RowIndex).Cells("Image No").Value.ToString
        群組碼1_tb.Text = 物料編碼_dgv.Rows(e.RowIndex).Cells("群組碼").Value.ToString
        原則說明異動 = 物料編碼_dgv.Rows(e.RowIndex).Cells("物料品名").Value.ToString
        舊群組_cb.Text = 群組碼1_tb.Text
        群組碼2_tb.Text = 物料編碼_dgv.Rows(e.RowIndex).Cells("群組碼").Value.ToString
        群組碼4_tb.Text = 物料編碼_dgv.Rows(e.RowIndex).Cells("群組碼").Value.ToString
        物料原則2_tb.Text = 物料編碼_dgv.Rows(e.RowIndex).Cells("料號原則").Value.ToString
        料號原則2_tb.Text = 物料編碼_dgv.Rows(e.RowIndex).Cells("料號原則").Value.ToString
        原則說明_tb.Text = 物料編碼_dgv.Rows(e.RowIndex).Cells("物料品名").Value.ToString
        品名_tb.Text = 物料編碼_dgv.Rows(e.RowIndex).Cells("物料品名").Value.ToString
        規格庫編號_cb.Text = 物料編碼_dgv.Rows(e.RowIndex).Cells("規格庫編號").Value.ToString
        規格庫編號2_ch.Text = 物料編碼_dgv.Rows(e.RowIndex).Cells("規格庫編號").Value.ToString
        規格庫抬頭指定_cb.Text = 物料編碼_dgv.Rows(e.RowIndex).Cells("規格庫抬頭指定").Value.ToString
        規格庫抬頭指定2_cb.Text = 物料編碼_dgv.Rows(e.RowIndex).Cells("規格庫抬頭指定").Value.ToString
        ' The spec reads run only when the row has a 規格庫編號. KKK1 and PA2 are set to its rule
        ' first.
        If 規格庫編號_cb.Text <> "" Then
            KKK1 = 物料編碼_dgv.Rows(e.RowIndex).Cells("料號原則").Value.ToString
            PA2 = KKK1
            讀取料號規格_01()
            讀取料號規格_02()
        End If
        ' In batch mode each click flips the checkbox in column 4 of the clicked row, so clicking
        ' the same row twice restores its state.
        If 批量選擇_ts.Checked Then
            If 物料編碼_dgv(4, e.RowIndex).Value = False Then
                物料編碼_dgv(4, e.RowIndex).Value = True
            ElseIf 物料編碼_dgv(4, e.RowIndex).Value = True Then
                物料編碼_dgv(4, e.RowIndex).Value = False
            End If
        End If
        是否有資料 = False
        ' Translation rows are matched on column 1 equal to the rule. Column 2 names the language,
        ' and column 3 goes into 品名1 for 繁體中文, 品名2 for English, or 品名3 for Indonesian.
        For J1 = 0 To 物料品名_語轉_dgv.Rows.Count - 1
            If 物料品名_語轉_dgv(1, J1).Value.ToString = 物料原則_tb.Text Then
                If 物料品名_語轉_dgv(1, J1).Value.ToString = 物料原則_tb.Text And
                    物料品名_語轉_dgv(2, J1).Value.ToString = "繁體中文" Then
                    品名1_tb.Text = 物料品名_語轉_dgv(3, J1).Value.ToString
                ElseIf 物料品名_語轉_dgv(1, J1).Value.ToString = 物料原則_tb.Text And
                    物料品名_語轉_dgv(2, J1).Value.ToString = "English" Then
                    品名2_tb.Text = 物料品名_語轉_dgv(3, J1).Value.ToString
                ElseIf 物料品名_語轉_dgv(1, J1).Value.ToString = 物料原則_tb.Text And
                    物料品名_語轉_dgv(2, J1).Value.ToString = "Indonesian" Then
                    品名3_tb.Text = 物料品名_語轉_dgv(3, J1).Value.ToString
                End If
                是否有資料 = True
            End If
        Next
        ' When no translation row matches, all three names fall back to 物料品名. When only some
        ' languages match, the boxes for the others keep their earlier text.
        If 是否有資料 = False Then
            品名1_tb.Text = 物料品名_tb.Text
            品名2_tb.Text = 物料品名_tb.Text
            品名3_tb.Text = 物料品名_tb.Text
        End If
        ' A pending search is run again on 物料明細1_dgv. The last-found row and column are reset to
        ' -1 so the search starts over for the new contents.
        If 查詢_tb.Text <> "" Then
            lastFoundRowIndex = -1
            lastFoundColIndex = -1
            SQL_Module.查詢DGV中的關鍵字_自動(物料明細1_dgv, 查詢_tb)
        End If
    End Sub

End Class

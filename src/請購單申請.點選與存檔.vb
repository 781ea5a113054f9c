Partial Public Class 請購單申請
    Inherits System.Windows.Forms.Form

    ' 未審核---------------------------------------------------------------
    Private Sub 未核准1_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 未核准1_dgv.CellClick
        If e.RowIndex = -1 Then
        Else
            請購單號_tb.Text = 未核准1_dgv.Item(0, e.RowIndex).Value.ToString
            申請人_tb.Text = 未核准1_dgv.Item(1, e.RowIndex).Value.ToString
            申請日期_dtp.Value = 未核准1_dgv.Item(2, e.RowIndex).Value.ToString
            備註_tb.Text = 未核准1_dgv.Item("備註", e.RowIndex).Value.ToString
            ' An empty need-date cell puts the picker into a custom format of a single space, so
            ' it shows blank instead of a stale date; 存檔 and 申請完成_bt_Click test for exactly that "
            ' " text to tell that no need date was chosen.
            If 未核准1_dgv.Item(5, e.RowIndex).Value.ToString = "" Then
                需求日期_dtp.Format = DateTimePickerFormat.Custom
                需求日期_dtp.CustomFormat = " "
            Else
                需求日期_dtp.Format = DateTimePickerFormat.Short
                需求日期_dtp.Value = 未核准1_dgv.Item(5, e.RowIndex).Value.ToString
            End If
            用途顯示()

            ' The 退單 cell is compared directly with True, so a returned requisition pops up its
            ' 退單備註 text each time one of its rows is clicked.
            If 未核准1_dgv.Rows(e.RowIndex).Cells("退單").Value = True Then
                MsgBox(未核准1_dgv.Rows(e.RowIndex).Cells("退單備註").Value.ToString)
            End If
        End If
    End Sub
    ' 作廢清單 ---------------------------------------------------------------
    Private Sub 作廢清單1_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 作廢清單1_dgv.CellClick
        If e.RowIndex = -1 Then
        Else
            請購單號_tb.Text = 作廢清單1_dgv.Item(0, e.RowIndex).Value.ToString
            申請人_tb.Text = 作廢清單1_dgv.Item(1, e.RowIndex).Value.ToString
            申請日期_dtp.Value = 作廢清單1_dgv.Item(2, e.RowIndex).Value.ToString
            備註_tb.Text = 作廢清單1_dgv.Item("備註", e.RowIndex).Value.ToString
            If 作廢清單1_dgv.Item(5, e.RowIndex).Value.ToString = "" Then
                需求日期_dtp.Format = DateTimePickerFormat.Custom
                需求日期_dtp.CustomFormat = " "
            Else
                需求日期_dtp.Format = DateTimePickerFormat.Short
                需求日期_dtp.Value = 作廢清單1_dgv.Item(5, e.RowIndex).Value.ToString
            End If
            用途顯示()
            ' Same return-note check as in the unapproved list, so a voided requisition that was
            ' earlier returned still shows why.
            If 作廢清單1_dgv.Rows(e.RowIndex).Cells("退單").Value = True Then
                MsgBox(作廢清單1_dgv.Rows(e.RowIndex).Cells("退單備註").Value.ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking a detail line loads that material's picture, using the line's group code and rule
    ''' in the shared fields PA1 and PA2 as inputs to the image query, which leaves its rows in the
    ''' shared reader dr.
    ''' </summary>
    Private Sub 請購明細_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 請購明細_dgv.CellClick
        If e.RowIndex = -1 Then
        Else
            項次_tb.Text = 請購明細_dgv.Item(1, e.RowIndex).Value.ToString
            PA1 = 請購明細_dgv.Rows(e.RowIndex).Cells("群組碼").Value
            PA2 = 請購明細_dgv.Rows(e.RowIndex).Cells("群組原則").Value
            Call SQL_倉儲系統管理.SQL_物料圖庫_圖檔讀取()
            物料圖1_pb.Image = Nothing
            ' Each row read replaces the previous image, so with several rows the last one is
            ' shown; with no rows the picture box stays empty because it was cleared just before.
            Do While dr.Read
                Dim file As Byte() = New Byte() {}
                file = (CType(dr("圖檔"), Byte()))
                ' The stream is left open because Image.FromStream needs its source stream for as
                ' long as the image is in use.
                Dim stream As New System.IO.MemoryStream(file)
                物料圖1_pb.Image = Image.FromStream(stream)
            Loop
            ' The reader is drained before the shared connection is closed, so the loop must
            ' finish first.
            conn.Close()
            物料圖1_pb.SizeMode = PictureBoxSizeMode.Zoom
        End If
    End Sub


    ''' <summary>
    ''' Clicking a material shows its picture, then finds which spec library it uses and fills
    ''' 物料規格1_dgv with that library's rows, sizing the columns to how many spec fields the library
    ''' has.
    ''' </summary>
    Private Sub 物料清單1_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料清單1_dgv.CellClick
        If e.RowIndex = -1 Then
        Else
            ' PA, PA1 and PA2 are shared fields that carry the clicked row's values into the
            ' queries below; PA3 and PA4 are overwritten later by the spec read.
            PA = 物料清單1_dgv.Item(1, e.RowIndex).Value.ToString
            PA1 = 物料清單1_dgv.Rows(e.RowIndex).Cells("群組碼").Value
            PA2 = 物料清單1_dgv.Rows(e.RowIndex).Cells("料號原則").Value
            Call SQL_倉儲系統管理.SQL_物料圖庫_圖檔讀取()
            物料圖1_pb.Image = Nothing


            Do While dr.Read
                Dim file As Byte() = New Byte() {}
                file = (CType(dr("圖檔"), Byte()))
                Dim stream As New System.IO.MemoryStream(file)
                物料圖1_pb.Image = Image.FromStream(stream)
            Loop
            conn.Close()
            物料圖1_pb.SizeMode = PictureBoxSizeMode.Zoom


            ' This read decides which spec table applies: KKK2 gets the library code, and PA3/PA4
            ' are replaced with its header assignment and group code for the header query that
            ' follows.
            SQL_業務系統管理.SQL_建築物料請購單申請_物料規格讀取()

            KKK2 = ""
            If dr.Read Then
                KKK2 = dr("規格庫編號")
                PA3 = dr("規格庫抬頭指定")
                PA4 = dr("群組碼")
            End If
            conn.Close()
            ' A material without a spec library clears the spec grid and part number and stops
            ' here, so none of the later column indexing runs on an empty grid.
            If KKK2 = "" Then
                物料規格1_dgv.DataSource = Nothing
                料號1_tb.Text = ""
                Exit Sub
            End If


            ' The eight header values A1–A8 are stored before the SQLB query runs, so they hold
            ' the current library's headers when the grid is filled.
            SQL_倉儲系統管理.SQL_規格庫抬頭讀取()
            If dr.Read Then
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


            Dim dts As New DataSet
            物料規格1_dgv.DataSource = Nothing

            dts.Clear()

            物料規格1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            物料規格1_dgv.ColumnHeadersHeight = 25
            物料規格1_dgv.AllowUserToAddRows = False
            物料規格1_dgv.RowTemplate.Height = 20

            ' 規格抬頭 ------------------------------使用 IF 判斷規格抬頭值
            If KKK2 = "SQLB03" Then

                ' The digit after SQLB matches how many spec columns are shown further down:
                ' SQLB03 shows columns 4–6 and SQLB08 shows 4–11. In every case the visible
                ' columns' fill weights add up to 640 (213+213+214, 4×160, 5×128,
                ' 106+107+106+107+106+108, 91+92+91+92+91+92+91, 8×80), so the width is split
                ' about evenly.
                Call SQL_業務系統管理.SQL_物料規格_SQLB03()
            ElseIf KKK2 = "SQLB04" Then

                Call SQL_業務系統管理.SQL_物料規格_SQLB04()
            ElseIf KKK2 = "SQLB05" Then

                Call SQL_業務系統管理.SQL_物料規格_SQLB05()

            ElseIf KKK2 = "SQLB06" Then

                Call SQL_業務系統管理.SQL_物料規格_SQLB06()
            ElseIf KKK2 = "SQLB07" Then

                Call SQL_業務系統管理.SQL_物料規格_SQLB07()
            ElseIf KKK2 = "SQLB08" Then

                Call SQL_業務系統管理.SQL_物料規格_SQLB08()

            End If
            ' The hiding, widths and read-only settings below address columns by index up to 15,
            ' so each SQLB query must return at least 16 columns in the same layout.
            da.Fill(dts)

            物料規格1_dgv.DataSource = dts.Tables(0)
            物料規格1_dgv.CancelEdit() ' Mono's stray editor on rebinding, see 物料資料庫.Set_清單1 (物料資料庫.群組與比對清單.vb)
            conn.Close()

            料號1_tb.Text = ""

            物料規格1_dgv.Columns(0).Visible = False
            物料規格1_dgv.Columns(1).Visible = False
            物料規格1_dgv.Columns(3).Visible = False
            物料規格1_dgv.Columns(2).Width = 17

            物料規格1_dgv.Columns(12).Visible = False
            物料規格1_dgv.Columns(13).Visible = False
            物料規格1_dgv.Columns(14).Visible = False
            物料規格1_dgv.Columns(15).Visible = False


            ' 規格抬頭 ------------------------------使用 IF 判斷規格抬頭值
            If KKK2 = "SQLB03" Then

                物料規格1_dgv.Columns(7).Visible = False
                物料規格1_dgv.Columns(8).Visible = False
                物料規格1_dgv.Columns(9).Visible = False
                物料規格1_dgv.Columns(10).Visible = False
                物料規格1_dgv.Columns(11).Visible = False

                物料規格1_dgv.Columns(4).FillWeight = 213.0
                物料規格1_dgv.Columns(5).FillWeight = 213.0
                物料規格1_dgv.Columns(6).FillWeight = 214.0

            ElseIf KKK2 = "SQLB04" Then

                物料規格1_dgv.Columns(7).Visible = True
                物料規格1_dgv.Columns(8).Visible = False
                物料規格1_dgv.Columns(9).Visible = False
                物料規格1_dgv.Columns(10).Visible = False
                物料規格1_dgv.Columns(11).Visible = False

                物料規格1_dgv.Columns(4).FillWeight = 160.0
                物料規格1_dgv.Columns(5).FillWeight = 160.0
                物料規格1_dgv.Columns(6).FillWeight = 160.0
                物料規格1_dgv.Columns(7).FillWeight = 160.0

            ElseIf KKK2 = "SQLB05" Then

                物料規格1_dgv.Columns(7).Visible = True
                物料規格1_dgv.Columns(8).Visible = True
                物料規格1_dgv.Columns(9).Visible = False
                物料規格1_dgv.Columns(10).Visible = False
                物料規格1_dgv.Columns(11).Visible = False

                物料規格1_dgv.Columns(4).FillWeight = 128.0
                物料規格1_dgv.Columns(5).FillWeight = 128.0
                物料規格1_dgv.Columns(6).FillWeight = 128.0
                物料規格1_dgv.Columns(7).FillWeight = 128.0
                物料規格1_dgv.Columns(8).FillWeight = 128.0

            ElseIf KKK2 = "SQLB06" Then

                物料規格1_dgv.Columns(7).Visible = True
                物料規格1_dgv.Columns(8).Visible = True
                物料規格1_dgv.Columns(9).Visible = True
                物料規格1_dgv.Columns(10).Visible = False
                物料規格1_dgv.Columns(11).Visible = False

                物料規格1_dgv.Columns(4).FillWeight = 106.0
                物料規格1_dgv.Columns(5).FillWeight = 107.0
                物料規格1_dgv.Columns(6).FillWeight = 106.0
                物料規格1_dgv.Columns(7).FillWeight = 107.0
                物料規格1_dgv.Columns(8).FillWeight = 106.0
                物料規格1_dgv.Columns(9).FillWeight = 108.0

            ElseIf KKK2 = "SQLB07" Then

                物料規格1_dgv.Columns(7).Visible = True
                物料規格1_dgv.Columns(8).Visible = True
                物料規格1_dgv.Columns(9).Visible = True
                物料規格1_dgv.Columns(10).Visible = True
                物料規格1_dgv.Columns(11).Visible = False

                物料規格1_dgv.Columns(4).FillWeight = 91.0
                物料規格1_dgv.Columns(5).FillWeight = 92.0
                物料規格1_dgv.Columns(6).FillWeight = 91.0
                物料規格1_dgv.Columns(7).FillWeight = 92.0
                物料規格1_dgv.Columns(8).FillWeight = 91.0
                物料規格1_dgv.Columns(9).FillWeight = 92.0
                物料規格1_dgv.Columns(10).FillWeight = 91.0

            ElseIf KKK2 = "SQLB08" Then

                物料規格1_dgv.Columns(7).Visible = True
                物料規格1_dgv.Columns(8).Visible = True
                物料規格1_dgv.Columns(9).Visible = True
                物料規格1_dgv.Columns(10).Visible = True
                物料規格1_dgv.Columns(11).Visible = True


                物料規格1_dgv.Columns(4).FillWeight = 80.0
                物料規格1_dgv.Columns(5).FillWeight = 80.0
                物料規格1_dgv.Columns(6).FillWeight = 80.0
                物料規格1_dgv.Columns(7).FillWeight = 80.0
                物料規格1_dgv.Columns(8).FillWeight = 80.0
                物料規格1_dgv.Columns(9).FillWeight = 80.0
                物料規格1_dgv.Columns(10).FillWeight = 80.0
                物料規格1_dgv.Columns(11).FillWeight = 80.0


            End If

            '放入gridview內

            物料規格1_dgv.EditMode = DataGridViewEditMode.EditOnEnter
            物料規格1_dgv.Columns(0).ReadOnly = True '欄
            物料規格1_dgv.Columns(1).ReadOnly = True '欄
            物料規格1_dgv.Columns(2).ReadOnly = True '欄
            物料規格1_dgv.Columns(3).ReadOnly = True '欄
            物料規格1_dgv.Columns(4).ReadOnly = True '欄
            物料規格1_dgv.Columns(5).ReadOnly = True '欄
            物料規格1_dgv.Columns(6).ReadOnly = True '欄
            物料規格1_dgv.Columns(7).ReadOnly = True '欄
            物料規格1_dgv.Columns(8).ReadOnly = True '欄
            物料規格1_dgv.Columns(9).ReadOnly = True '欄
            物料規格1_dgv.Columns(10).ReadOnly = True '欄
            物料規格1_dgv.Columns(11).ReadOnly = True '欄


            ' Each row is numbered from 1 and its requested amount reset to 0, so the check that
            ' follows always takes the zero branch and leaves every row unselected until the user
            ' types an amount.
            For i As Integer = 0 To 物料規格1_dgv.Rows.Count - 1
                物料規格1_dgv.Rows(i).Cells("No").Value = i + 1
                物料規格1_dgv.Rows(i).Cells("申請數 Terapkan").Value = 0
                If IsNumeric(物料規格1_dgv.Rows(i).Cells("申請數 Terapkan").Value) = False Then
                    MsgBox("欄位輸入必須為數值!!")
                Else
                    If Val(物料規格1_dgv.Rows(i).Cells("申請數 Terapkan").Value) > 0 Then
                        物料規格1_dgv.Rows(i).Cells("Pilih").Value = True

                    ElseIf Val(物料規格1_dgv.Rows(i).Cells("申請數 Terapkan").Value) <= 0 Then
                        物料規格1_dgv.Rows(i).Cells("申請數 Terapkan").Value = "0"
                        物料規格1_dgv.Rows(i).Cells("Pilih").Value = False
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Although the name says content click, this runs on CellEnter and rechecks every row each
    ''' time focus enters a cell: text that is not a number gives a message and a reset to "0" and
    ''' unchecked, an amount such as 5 checks Pilih, and 0 or -2 becomes "0" and unchecked.
    ''' </summary>
    Private Sub 物料規格1_dgv_CellContentCl(sender As Object, e As DataGridViewCellEventArgs) Handles 物料規格1_dgv.CellEnter
        For i As Integer = 0 To 物料規格1_dgv.Rows.Count - 1
            If IsNumeric(物料規格1_dgv.Rows(i).Cells("申請數 Terapkan").Value) = False Then
                ' The message is shown once per bad row, so several bad rows give several messages
                ' in one pass.
                MsgBox("欄位輸入必須為數值!!")
                物料規格1_dgv.Rows(i).Cells("申請數 Terapkan").Value = "0"
                物料規格1_dgv.Rows(i).Cells("Pilih").Value = False
            Else
                If Val(物料規格1_dgv.Rows(i).Cells("申請數 Terapkan").Value) > 0 Then
                    物料規格1_dgv.Rows(i).Cells("Pilih").Value = True

                ElseIf Val(物料規格1_dgv.Rows(i).Cells("申請數 Terapkan").Value) <= 0 Then

                    物料規格1_dgv.Rows(i).Cells("申請數 Terapkan").Value = "0"
                    物料規格1_dgv.Rows(i).Cells("Pilih").Value = False
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Clicking a spec row shows its part number and fills the stock figures for it. NUM2 keeps the
    ''' clicked row index, and PA3 carries the part number into the stock-status query.
    ''' </summary>
    Private Sub 物料規格1_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料規格1_dgv.CellClick

        If e.RowIndex = -1 Then
        Else


            料號1_tb.Text = 物料規格1_dgv.Rows(e.RowIndex).Cells("Nomor_Bagian").Value.ToString
            NUM2 = e.RowIndex

            PA3 = 料號1_tb.Text
            SQL_請採購系統管理.SQL_建築物料請購單申請_物料狀況查詢()

            ' When the query returns no row, the three stock boxes keep the values from the
            ' previously clicked part, and the limit check below uses those.
            If dr.Read Then
                最大庫存量1_tb.Text = dr("最高庫存量")
                ' Empty inflow or outflow totals count as 0. Stock is inflow minus outflow, and
                ' available is maximum minus stock. For example, maximum 100, in 70 and out 30
                ' give stock 40 and 60 available.
                Dim F1, F2 As Integer
                If dr("入庫").ToString = "" Then
                    F1 = 0
                Else
                    F1 = dr("入庫")
                End If
                If dr("出庫").ToString = "" Then
                    F2 = 0
                Else
                    F2 = dr("出庫")
                End If

                庫存量1_tb.Text = F1 - F2
                可申請1_tb.Text = CInt(最大庫存量1_tb.Text) - CInt(庫存量1_tb.Text)
                最大庫存量1_tb.Text = Format(CInt(最大庫存量1_tb.Text), "###0")
                庫存量1_tb.Text = Format(CInt(庫存量1_tb.Text), "###0")
                可申請1_tb.Text = Format(CInt(可申請1_tb.Text), "###0")
                可申請1_tb.Text = Format(CInt(可申請1_tb.Text), "###0")
            Else

            End If
            conn.Close()

            ' Val of an empty box is 0, so any positive request is rejected when nothing is
            ' available. A request over the limit is reset to 0 after the message.
            If 申請數1_nud.Value > Val(可申請1_tb.Text) Then
                MsgBox("可申請數只剩下 [" & 可申請1_tb.Text & "] ，不可大於可申請數。", ,)
                申請數1_nud.Value = 0

            Else
            End If
        End If
    End Sub



    Private Sub BOM表控制1_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles BOM表控制1_dgv.CellClick
        If e.RowIndex = -1 Then

        Else
            合約編號_tb.Text = BOM表控制1_dgv.Rows(e.RowIndex).Cells("項目").Value.ToString
            項目流水1_tb.Text = BOM表控制1_dgv.Rows(e.RowIndex).Cells("流水號").Value.ToString
            ' PA passes the clicked BOM row's serial number to Set_合約報價明細表.
            PA = 項目流水1_tb.Text
            Call Set_合約報價明細表()
        End If
    End Sub
    Private Sub 群組碼中1_cb_Click(sender As Object, e As EventArgs) Handles 群組碼中1_cb.Click
        ' The other two group combos are moved to the same index, so all three lists must hold
        ' their groups in the same order for the selections to match.
        CB選擇清單(群組碼中1_cb, 群組碼中1_cb.Text)
        群組碼印1_cb.SelectedIndex = 群組碼中1_cb.SelectedIndex
        群組碼1_cb.SelectedIndex = 群組碼中1_cb.SelectedIndex
        Call Set_BOM表控制1()
    End Sub


    ''' <summary>
    ''' Looks up the group code for the chosen group name, with PA as the query input. PA is cleared
    ''' afterwards so later queries do not pick up the name.
    ''' </summary>
    Private Sub 新群組1_cb_Click(sender As Object, e As EventArgs) Handles 新群組1_cb.Click
        CB選擇清單(新群組1_cb, "")
        PA = 新群組1_cb.Text
        SQL_倉儲系統管理.SQL_群組碼_語轉_選擇()
        If dr.Read Then
            群組編碼_cb.Text = dr("群組碼").ToString
        End If
        PA = ""
    End Sub

    Private Sub 合約編號1_cb_Click(sender As Object, e As EventArgs) Handles 合約編號1_cb.Click
        CB選擇清單(合約編號1_cb, 合約編號1_cb.Text)
    End Sub
    Private Sub 指定倉庫_cb_Click(sender As Object, e As EventArgs) Handles 指定倉庫_cb.Click
        CB選擇清單(指定倉庫_cb, 指定倉庫_cb.Text)
    End Sub
    ''' <summary>
    ''' Ticks 選擇 on every BOM detail row; 全部取消_bt_Click below clears them all the same way.
    ''' </summary>
    Private Sub 全部選擇_bt_Click(sender As Object, e As EventArgs) Handles 全部選擇_bt.Click
        Dim i As Integer
        For i = 0 To BOM表明細1_dgv.Rows.Count - 1
            BOM表明細1_dgv.Rows(i).Cells("選擇").Value = True
        Next
    End Sub

    Private Sub 全部取消_bt_Click(sender As Object, e As EventArgs) Handles 全部取消_bt.Click
        Dim i As Integer
        For i = 0 To BOM表明細1_dgv.Rows.Count - 1
            BOM表明細1_dgv.Rows(i).Cells("選擇").Value = False
        Next
    End Sub

    ''' <summary>
    ''' Despite its name, this runs on MouseDown. It switches the picker from the blank custom
    ''' format to a short date so a real date appears, then applies the same seven-day minimum as
    ''' the ValueChanged handler.
    ''' </summary>
    Private Sub 需求日期_dtp_ValueChanged(sender As Object, e As EventArgs) Handles 需求日期_dtp.MouseDown
        需求日期_dtp.Format = DateTimePickerFormat.Short
        If DateDiff(DateInterval.Day, 申請日期_dtp.Value, 需求日期_dtp.Value) > 7 Then
            Exit Sub
        Else
            需求日期_dtp.Value = CDate(申請日期_dtp.Value).AddDays(7)
        End If
    End Sub

    ''' <summary>
    ''' A need date no more than seven days after the application date is replaced by application
    ''' date + 7. Picking day D+3 gives a difference of 3, so the value becomes D+7, while D+10 is
    ''' kept. A value already at D+7 is assigned again unchanged.
    ''' </summary>
    Private Sub 需求日期_dtp_ValueChanged_1(sender As Object, e As EventArgs) Handles 需求日期_dtp.ValueChanged
        If DateDiff(DateInterval.Day, 申請日期_dtp.Value, 需求日期_dtp.Value) > 7 Then
            Exit Sub
        Else
            需求日期_dtp.Value = CDate(申請日期_dtp.Value).AddDays(7)
        End If

    End Sub

    Private Sub 新群組1_cb_TextChanged(sender As Object, e As EventArgs) Handles 新群組1_cb.TextChanged
        ' The list is filtered by the chosen group's code, looked up as 新群組1_cb_Click does.
        PA = 新群組1_cb.Text
        SQL_倉儲系統管理.SQL_群組碼_語轉_選擇()
        群組編碼_cb.Text = If(dr.Read, dr("群組碼").ToString, "")
        conn.Close()
        PA = ""
        群組碼_tb.Text = 群組編碼_cb.Text
        ' PA1 carries the group code into Set_清單1_1, which reloads the material list.
        PA1 = 群組編碼_cb.Text
        Call Set_清單1_1()
    End Sub

    ''' <summary>
    ''' Fills the shared fields with the current moment as a yyyy/MM/dd-HH:mm:ss stamp (DTP) and as
    ''' a compact yyyyMMdd date (DTP1).
    ''' </summary>
    Private Sub Set_日期格式轉換()
        DTP = Format(Today, "yyyy/MM/dd") + "-" + Format(TimeOfDay, "HH:mm:ss")
        DTP1 = Format(Today, "yyyyMMdd")
    End Sub
    ''' <summary>
    ''' Looks up the chosen warehouse by name through PA6. Its number goes into 倉庫編號_tb, which 存檔
    ''' then sends with every detail line. With no match, both boxes keep their earlier values.
    ''' </summary>
    Private Sub 指定倉庫_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 指定倉庫_cb.SelectedIndexChanged
        PA6 = 指定倉庫_cb.Text
        SQL_請採購系統管理.SQL_指定倉儲_資料讀取()
        If dr.Read Then
            倉庫級別_tb.Text = dr("倉級")
            倉庫編號_tb.Text = dr("倉名編號")
        Else
        End If


        conn.Close()
    End Sub
    ''' <summary>
    ''' Saves each detail line one query at a time, advancing the progress bar on each pass. After
    ''' that it stores the requisition's need date and resets the progress bar and 最終數 for the next
    ''' run.
    ''' </summary>
    Private Sub 存檔()

        For i As Integer = 0 To 請購明細_dgv.Rows.Count - 1


            資料數 = 請購明細_dgv.Rows.Count
            MyMod.進度條()

            ' Single quotes are removed from each line's remark before it is handed to the save
            ' query in PA1.
            PA1 = 請購明細_dgv.Rows(i).Cells("備註").Value.ToString.Replace("'", "")
            NU1 = 請購明細_dgv.Rows(i).Cells("數量").Value

            PA2 = 請購明細_dgv.Rows(i).Cells("單位").Value
            ' Every line is saved with the same warehouse number and requisition number, taken
            ' from the form header.
            PA3 = 倉庫編號_tb.Text
            PA4 = 請購單號_tb.Text
            PA5 = 請購明細_dgv.Rows(i).Cells("項次").Value
            SQL_請採購系統管理.SQL_建築物料請購單申請_存檔()
            conn.Close()
        Next

        PA1 = 請購單號_tb.Text
        ' A blank picker, either "" or the single-space custom format, saves an empty need date.
        ' Any other value is saved in yyyy/MM/dd form.
        If 需求日期_dtp.Text = "" Or 需求日期_dtp.Text = " " Then
            DTP = ""
        Else
            DTP = Format(CType(需求日期_dtp.Value, Date), "yyyy/MM/dd")
        End If

        SQL_請採購系統管理.SQL_請購單需求日其修改()

        My.Forms.FH_ERP_SYS.ToolStripProgressBar1.Value = 0
        最終數 = 0
    End Sub
    ''' <summary>
    ''' An empty answer, including a cancelled prompt, does nothing. Otherwise 物料查詢 is True only
    ''' while Set_清單1_1 runs, so the list is built as a keyword search. 精準 is cleared in both cases.
    ''' </summary>
    Private Sub 搜尋1_bt_Click(sender As Object, e As EventArgs) Handles 搜尋1_bt.Click
        PA1 = InputBox("請輸入要查詢的關鍵字。")
        If PA1 = "" Then
        Else
            物料查詢 = True
            Call Set_清單1_1()
            物料查詢 = False
        End If
        精準 = False
    End Sub


    ''' <summary>
    ''' Saving needs a warehouse and a need date first. Because the blank-date test here matches the
    ''' one in 存檔, saves started from this button always include a date.
    ''' </summary>
    Private Sub 申請完成_bt_Click(sender As Object, e As EventArgs) Handles 申請完成_bt.Click
        If 指定倉庫_cb.Text = "" Then
            MsgBox("請選擇使用地點!!")
            Exit Sub
        Else
            If 需求日期_dtp.Text = "" Or 需求日期_dtp.Text = " " Then
                MsgBox("沒有選擇需求日期!!")

                Exit Sub
            Else
                Call 存檔()
            End If
        End If
    End Sub

End Class

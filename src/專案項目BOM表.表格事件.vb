' Event handlers for the project BOM form. A key press resets the idle counter and restarts the
' main form's timer. The two BOM detail grids draw a blue rule between groups of 項1 and color each
' row by how deep its 項 levels go. Clicking the material list loads a picture, then a spec record,
' then spec headers, then a spec grid whose query and visible columns depend on the spec code. The
' handlers pass values through shared fields (PA, PA1–PA4, KKK2, AAA1–AAA8) and the shared conn,
' dr and da, and each read is followed by conn.Close before the next SQL_ helper runs.
Partial Public Class 專案項目BOM表
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any key press sets the idle counter back to zero; turning Timer1 off and on again restarts
    ''' its interval, so the idle countdown begins afresh.
    ''' </summary>
    Private Sub 登入閒置控制_KeyPress(sender As Object, e As EventArgs) Handles Me.KeyPress
        timeNow = 0
        My.Forms.FH_ERP_SYS.Timer1.Enabled = False
        My.Forms.FH_ERP_SYS.Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Runs after each row is painted; the last row is skipped because it has no following row to
    ''' compare with.
    ''' </summary>
    Private Sub BOM表明細_dgv_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles BOM表明細_dgv.RowPostPaint
        Using myBrush As New Pen(Color.Blue, 2)
        If e.RowIndex = BOM表明細_dgv.Rows.Count - 1 Then Exit Sub
        ' A blue line is drawn under a row only when its 項1 differs from the next row's, which
        ' marks the end of each 項1 group.
        If BOM表明細_dgv.Item("項1", e.RowIndex).Value.ToString <> BOM表明細_dgv.Item("項1", e.RowIndex + 1).Value.ToString Then
            ' The line starts after the row header when headers are shown, otherwise at the grid's
            ' left edge.
            Dim StartX As Integer = CInt(IIf(BOM表明細_dgv.RowHeadersVisible, BOM表明細_dgv.RowHeadersWidth, 0))
            ' Top plus height minus one is the row's bottom pixel row, so the rule sits on the
            ' row's lower border.
            Dim StartY As Integer = e.RowBounds.Top + e.RowBounds.Height - 1
            ' For example, with a 40-pixel header, 600 pixels of visible columns and a 100-pixel
            ' horizontal scroll, the line runs from x=40 to x=540.
            Dim EndX As Integer = StartX + BOM表明細_dgv.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) - BOM表明細_dgv.HorizontalScrollingOffset
            e.Graphics.DrawLine(myBrush, StartX, StartY, EndX, StartY)
        Else
            ' When the row continues its group, every row is recolored; empty 項 cells are written
            ' as 0 first so the numeric comparisons below have a value to compare.
            For ii = 0 To BOM表明細_dgv.Rows.Count - 1
                If BOM表明細_dgv.Rows(ii).Cells("項1").Value.ToString = "" Then
                    BOM表明細_dgv.Rows(ii).Cells("項1").Value = 0
                End If
                If BOM表明細_dgv.Rows(ii).Cells("項2").Value.ToString = "" Then
                    BOM表明細_dgv.Rows(ii).Cells("項2").Value = 0
                End If
                If BOM表明細_dgv.Rows(ii).Cells("項3").Value.ToString = "" Then
                    BOM表明細_dgv.Rows(ii).Cells("項3").Value = 0
                End If
                If BOM表明細_dgv.Rows(ii).Cells("項4").Value.ToString = "" Then
                    BOM表明細_dgv.Rows(ii).Cells("項4").Value = 0
                End If
                If BOM表明細_dgv.Rows(ii).Cells("項5").Value.ToString = "" Then
                    BOM表明細_dgv.Rows(ii).Cells("項5").Value = 0
                End If
                If BOM表明細_dgv.Rows(ii).Cells("項6").Value.ToString = "" Then
                    BOM表明細_dgv.Rows(ii).Cells("項6").Value = 0
                End If

                ' The color follows the first level from which all later levels are zero. With 項2
                ' to 項6 all 0 the row is red; with 項2=1 and 項3 to 項6 at 0 it is Peru; then green,
                ' then blue; anything deeper is black.
                If BOM表明細_dgv.Rows(ii).Cells("項2").Value = 0 And BOM表明細_dgv.Rows(ii).Cells("項3").Value = 0 And
                    BOM表明細_dgv.Rows(ii).Cells("項4").Value = 0 And BOM表明細_dgv.Rows(ii).Cells("項5").Value = 0 And
                    BOM表明細_dgv.Rows(ii).Cells("項6").Value = 0 Then
                    BOM表明細_dgv.Rows(ii).DefaultCellStyle.ForeColor = Color.Red
                ElseIf BOM表明細_dgv.Rows(ii).Cells("項3").Value = 0 And BOM表明細_dgv.Rows(ii).Cells("項4").Value = 0 And
                    BOM表明細_dgv.Rows(ii).Cells("項5").Value = 0 And BOM表明細_dgv.Rows(ii).Cells("項6").Value = 0 Then
                    BOM表明細_dgv.Rows(ii).DefaultCellStyle.ForeColor = Color.Peru
                ElseIf BOM表明細_dgv.Rows(ii).Cells("項4").Value = 0 And BOM表明細_dgv.Rows(ii).Cells("項5").Value = 0 And
                    BOM表明細_dgv.Rows(ii).Cells("項6").Value = 0 Then
                    BOM表明細_dgv.Rows(ii).DefaultCellStyle.ForeColor = Color.Green
                ElseIf BOM表明細_dgv.Rows(ii).Cells("項5").Value = 0 And BOM表明細_dgv.Rows(ii).Cells("項6").Value = 0 Then
                    BOM表明細_dgv.Rows(ii).DefaultCellStyle.ForeColor = Color.Blue
                ElseIf BOM表明細_dgv.Rows(ii).Cells("項6").Value = 0 Then
                    BOM表明細_dgv.Rows(ii).DefaultCellStyle.ForeColor = Color.Black
                Else
                    BOM表明細_dgv.Rows(ii).DefaultCellStyle.ForeColor = Color.Black
                End If
            Next ii
        End If
        End Using
    End Sub

    ''' <summary>
    ''' Header clicks (row -1) are ignored.
    ''' </summary>
    Private Sub 物料清單_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料清單_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        ' PA, PA1 and PA2 come from the clicked row and are set just before the SQL_ calls below.
        PA = 物料清單_dgv.Item(1, e.RowIndex).Value.ToString
        PA1 = 物料清單_dgv.Rows(e.RowIndex).Cells("群組碼").Value
        PA2 = 物料清單_dgv.Rows(e.RowIndex).Cells("料號原則").Value
        物料圖1_pb.Image = Nothing
        SQL_物料圖庫_圖檔讀取()
        ' If several picture rows come back, the last one is shown. If none come back, the
        ' box stays empty.
        Do While dr.Read
            Dim bytes(-1) As Byte
            Dim imageBytes As Byte() = CType(dr("圖檔"), Byte())
            ' The stream is left open because an Image made by Image.FromStream needs its stream
            ' for as long as the image is used.
            Dim dataStream As New IO.MemoryStream(imageBytes)
            物料圖1_pb.Image = Image.FromStream(dataStream)
        Loop
        ' The shared connection is closed here, before the next SQL_ helper runs on the same conn.
        conn.Close()
        物料圖1_pb.SizeMode = PictureBoxSizeMode.Zoom
        SQL_建築物料請購單申請_物料規格讀取()
        ' When no spec row is found, the spec grid is emptied.
        KKK2 = ""
        ' Only the first spec row is used; it supplies the spec code in KKK2 along with PA3 and
        ' PA4.
        If dr.Read Then
            KKK2 = dr("規格庫編號")
            PA3 = dr("規格庫抬頭指定")
            PA4 = dr("群組碼")
        End If
        conn.Close()
        If KKK2 = "" Then
            物料規格_dgv.DataSource = Nothing
            料號1_tb.Text = ""
            Exit Sub
        End If
        ' Only the first header row is read, into AAA1 to AAA8.
        SQL_規格庫抬頭讀取()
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
        Dim ds As New DataSet
        物料規格_dgv.DataSource = Nothing
        ds.Clear()
        物料規格_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料規格_dgv.ColumnHeadersHeight = 25
        物料規格_dgv.AllowUserToAddRows = False
        ' The row height is changed only when exactly one of the three spacing boxes is ticked; in
        ' any other combination the previous template height stays.
        If 小間距_ch.Checked = False And 中間距_ch.Checked = False And 大間距_ch.Checked = True Then
            物料規格_dgv.RowTemplate.Height = 65
        ElseIf 小間距_ch.Checked = False And 中間距_ch.Checked = True And 大間距_ch.Checked = False Then
            物料規格_dgv.RowTemplate.Height = 45
        ElseIf 小間距_ch.Checked = True And 中間距_ch.Checked = False And 大間距_ch.Checked = False Then
            物料規格_dgv.RowTemplate.Height = 20
        End If
        ' The spec code chooses which of six spec queries prepares da for the Fill below.
        If KKK2 = "SQLB03" Then
            Call SQL_物料規格_SQLB03()
        ElseIf KKK2 = "SQLB04" Then
            Call SQL_物料規格_SQLB04()
        ElseIf KKK2 = "SQLB05" Then
            Call SQL_物料規格_SQLB05()
        ElseIf KKK2 = "SQLB06" Then
            Call SQL_物料規格_SQLB06()
        ElseIf KKK2 = "SQLB07" Then
            Call SQL_物料規格_SQLB07()
        ElseIf KKK2 = "SQLB08" Then
            Call SQL_物料規格_SQLB08()
        End If
        da.Fill(ds)
        物料規格_dgv.DataSource = ds.Tables(0)
        物料規格_dgv.CancelEdit() ' Mono's stray editor on rebinding, see 物料資料庫.Set_清單1 (物料資料庫.群組與比對清單.vb)
        conn.Close()
        料號1_tb.Text = ""
        物料規格_dgv.Columns(0).Visible = False
        物料規格_dgv.Columns(1).Visible = False
        物料規格_dgv.Columns(3).Visible = False
        物料規格_dgv.Columns(2).Width = 17
        物料規格_dgv.Columns(12).Visible = False
        物料規格_dgv.Columns(13).Visible = False
        物料規格_dgv.Columns(14).Visible = False
        物料規格_dgv.Columns(15).Visible = False
        ' Code SQLBn shows n spec columns, from index 4 to n+3. The fill weights always add up to
        ' 640: for example, 213+213+214 for SQLB03, 160×4 for SQLB04 and 80×8 for SQLB08.
        If KKK2 = "SQLB03" Then
            物料規格_dgv.Columns(7).Visible = False
            物料規格_dgv.Columns(8).Visible = False
            物料規格_dgv.Columns(9).Visible = False
            物料規格_dgv.Columns(10).Visible = False
            物料規格_dgv.Columns(11).Visible = False
            物料規格_dgv.Columns(4).FillWeight = 213
            物料規格_dgv.Columns(5).FillWeight = 213
            物料規格_dgv.Columns(6).FillWeight = 214
        ElseIf KKK2 = "SQLB04" Then
            物料規格_dgv.Columns(7).Visible = True
            物料規格_dgv.Columns(8).Visible = False
            物料規格_dgv.Columns(9).Visible = False
            物料規格_dgv.Columns(10).Visible = False
            物料規格_dgv.Columns(11).Visible = False
            物料規格_dgv.Columns(4).FillWeight = 160
            物料規格_dgv.Columns(5).FillWeight = 160
            物料規格_dgv.Columns(6).FillWeight = 160
            物料規格_dgv.Columns(7).FillWeight = 160
        ElseIf KKK2 = "SQLB05" Then
            物料規格_dgv.Columns(7).Visible = True
            物料規格_dgv.Columns(8).Visible = True
            物料規格_dgv.Columns(9).Visible = False
            物料規格_dgv.Columns(10).Visible = False
            物料規格_dgv.Columns(11).Visible = False
            物料規格_dgv.Columns(4).FillWeight = 128
            物料規格_dgv.Columns(5).FillWeight = 128
            物料規格_dgv.Columns(6).FillWeight = 128
            物料規格_dgv.Columns(7).FillWeight = 128
            物料規格_dgv.Columns(8).FillWeight = 128
        ElseIf KKK2 = "SQLB06" Then
            物料規格_dgv.Columns(7).Visible = True
            物料規格_dgv.Columns(8).Visible = True
            物料規格_dgv.Columns(9).Visible = True
            物料規格_dgv.Columns(10).Visible = False
            物料規格_dgv.Columns(11).Visible = False
            物料規格_dgv.Columns(4).FillWeight = 106
            物料規格_dgv.Columns(5).FillWeight = 107
            物料規格_dgv.Columns(6).FillWeight = 106
            物料規格_dgv.Columns(7).FillWeight = 107
            物料規格_dgv.Columns(8).FillWeight = 106
            物料規格_dgv.Columns(9).FillWeight = 108
        ElseIf KKK2 = "SQLB07" Then
            物料規格_dgv.Columns(7).Visible = True
            物料規格_dgv.Columns(8).Visible = True
            物料規格_dgv.Columns(9).Visible = True
            物料規格_dgv.Columns(10).Visible = True
            物料規格_dgv.Columns(11).Visible = False
            物料規格_dgv.Columns(4).FillWeight = 91
            物料規格_dgv.Columns(5).FillWeight = 92
            物料規格_dgv.Columns(6).FillWeight = 91
            物料規格_dgv.Columns(7).FillWeight = 92
            物料規格_dgv.Columns(8).FillWeight = 91
            物料規格_dgv.Columns(9).FillWeight = 92
            物料規格_dgv.Columns(10).FillWeight = 91
        ElseIf KKK2 = "SQLB08" Then
            物料規格_dgv.Columns(7).Visible = True
            物料規格_dgv.Columns(8).Visible = True
            物料規格_dgv.Columns(9).Visible = True
            物料規格_dgv.Columns(10).Visible = True
            物料規格_dgv.Columns(11).Visible = True
            物料規格_dgv.Columns(4).FillWeight = 80
            物料規格_dgv.Columns(5).FillWeight = 80
            物料規格_dgv.Columns(6).FillWeight = 80
            物料規格_dgv.Columns(7).FillWeight = 80
            物料規格_dgv.Columns(8).FillWeight = 80
            物料規格_dgv.Columns(9).FillWeight = 80
            物料規格_dgv.Columns(10).FillWeight = 80
            物料規格_dgv.Columns(11).FillWeight = 80
        End If
        物料規格_dgv.EditMode = DataGridViewEditMode.EditOnEnter '啟用儲存格編輯
        ' Columns 0 to 11 are locked, so under EditOnEnter only columns from index 12 upward
        ' accept typing.
        For i = 0 To 11
            物料規格_dgv.Columns(i).ReadOnly = True '選取欄位不允許他人更改
        Next i
        ' Rows are numbered from 1, and the quantity is set to 0. Because that value is numeric
        ' and not positive, each row falls into the last branch, which stores "0" and clears
        ' Pilih.
        For aa As Integer = 0 To 物料規格_dgv.Rows.Count - 1
            物料規格_dgv.Rows(aa).Cells("No").Value = aa + 1
            物料規格_dgv.Rows(aa).Cells("申請數 Terapkan").Value = 0
            If IsNumeric(物料規格_dgv.Rows(aa).Cells("申請數 Terapkan").Value) = False Then
                MsgBox("欄位輸入必須為數值!!")
            ElseIf Val(物料規格_dgv.Rows(aa).Cells("申請數 Terapkan").Value) > 0 Then
                物料規格_dgv.Rows(aa).Cells("Pilih").Value = True
            ElseIf Val(物料規格_dgv.Rows(aa).Cells("申請數 Terapkan").Value) <= 0 Then
                物料規格_dgv.Rows(aa).Cells("申請數 Terapkan").Value = "0"
                物料規格_dgv.Rows(aa).Cells("Pilih").Value = False
            End If
        Next aa
        ' The last-found indices are reset to -1 so the keyword search starts again from the top
        ' of the newly bound grid.
        If 查詢_tb.Text <> "" Then
            lastFoundRowIndex = -1
            lastFoundColIndex = -1
            Call 查詢DGV中的關鍵字_自動(物料規格_dgv, 查詢_tb)
        End If
    End Sub
    ''' <summary>
    ''' The clicked row's 項目 and 流水號 are copied into the text boxes. The serial is also placed in PA
    ''' before the quotation detail is loaded.
    ''' </summary>
    Private Sub BOM表控制1_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles BOM表控制1_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        合約編號_tb.Text = BOM表控制1_dgv.Rows(e.RowIndex).Cells("項目").Value.ToString
        項目流水1_tb.Text = BOM表控制1_dgv.Rows(e.RowIndex).Cells("流水號").Value.ToString
        PA = 項目流水1_tb.Text
        Call Set_合約報價明細表()
    End Sub
    ''' <summary>
    ''' An empty 料號原則 leaves the picture box cleared. Otherwise only PA2 is set from the row before
    ''' the picture lookup runs.
    ''' </summary>
    Private Sub 報價明細表_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles BOM表明細1_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        物料圖1_pb.Image = Nothing
        If BOM表明細1_dgv.Rows(e.RowIndex).Cells("料號原則").Value.ToString = "" Then
        Else
            PA2 = BOM表明細1_dgv.Rows(e.RowIndex).Cells("料號原則").Value.ToString
            SQL_物料圖庫_圖檔讀取一()
            Do While dr.Read
                Dim bytes(-1) As Byte
                Dim imageBytes As Byte() = CType(dr("圖檔"), Byte())
                Dim dataStream As New IO.MemoryStream(imageBytes)
                物料圖1_pb.Image = Image.FromStream(dataStream)
            Loop
            conn.Close()
            物料圖1_pb.SizeMode = PictureBoxSizeMode.Zoom
        End If

    End Sub
    ''' <summary>
    ''' Same grouping rule and level coloring as BOM表明細_dgv, applied to BOM表明細1_dgv.
    ''' </summary>
    Private Sub 報價明細表_dgv_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles BOM表明細1_dgv.RowPostPaint
        Using myBrush As New Pen(Color.Blue, 2)
        If e.RowIndex = BOM表明細1_dgv.Rows.Count - 1 Then Exit Sub
        If BOM表明細1_dgv.Item("項1", e.RowIndex).Value.ToString <> BOM表明細1_dgv.Item("項1", e.RowIndex + 1).Value.ToString Then
            Dim StartX As Integer = CInt(IIf(BOM表明細1_dgv.RowHeadersVisible, BOM表明細1_dgv.RowHeadersWidth, 0))
            Dim StartY As Integer = e.RowBounds.Top + e.RowBounds.Height - 1
            Dim EndX As Integer = StartX + BOM表明細1_dgv.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) - BOM表明細1_dgv.HorizontalScrollingOffset
            e.Graphics.DrawLine(myBrush, StartX, StartY, EndX, StartY)
        Else
            For ii = 0 To BOM表明細1_dgv.Rows.Count - 1
                If BOM表明細1_dgv.Rows(ii).Cells("項1").Value.ToString = "" Then
                    BOM表明細1_dgv.Rows(ii).Cells("項1").Value = 0
                End If
                If BOM表明細1_dgv.Rows(ii).Cells("項2").Value.ToString = "" Then
                    BOM表明細1_dgv.Rows(ii).Cells("項2").Value = 0
                End If
                If BOM表明細1_dgv.Rows(ii).Cells("項3").Value.ToString = "" Then
                    BOM表明細1_dgv.Rows(ii).Cells("項3").Value = 0
                End If
                If BOM表明細1_dgv.Rows(ii).Cells("項4").Value.ToString = "" Then
                    BOM表明細1_dgv.Rows(ii).Cells("項4").Value = 0
                End If
                If BOM表明細1_dgv.Rows(ii).Cells("項5").Value.ToString = "" Then
                    BOM表明細1_dgv.Rows(ii).Cells("項5").Value = 0
                End If
                If BOM表明細1_dgv.Rows(ii).Cells("項6").Value.ToString = "" Then
                    BOM表明細1_dgv.Rows(ii).Cells("項6").Value = 0
                End If
                If BOM表明細1_dgv.Rows(ii).Cells("項2").Value = 0 And BOM表明細1_dgv.Rows(ii).Cells("項3").Value = 0 And
                    BOM表明細1_dgv.Rows(ii).Cells("項4").Value = 0 And BOM表明細1_dgv.Rows(ii).Cells("項5").Value = 0 And
                    BOM表明細1_dgv.Rows(ii).Cells("項6").Value = 0 Then
                    BOM表明細1_dgv.Rows(ii).DefaultCellStyle.ForeColor = Color.Red
                ElseIf BOM表明細1_dgv.Rows(ii).Cells("項3").Value = 0 And BOM表明細1_dgv.Rows(ii).Cells("項4").Value = 0 And
                    BOM表明細1_dgv.Rows(ii).Cells("項5").Value = 0 And BOM表明細1_dgv.Rows(ii).Cells("項6").Value = 0 Then
                    BOM表明細1_dgv.Rows(ii).DefaultCellStyle.ForeColor = Color.Peru
                ElseIf BOM表明細1_dgv.Rows(ii).Cells("項4").Value = 0 And BOM表明細1_dgv.Rows(ii).Cells("項5").Value = 0 And
                    BOM表明細1_dgv.Rows(ii).Cells("項6").Value = 0 Then
                    BOM表明細1_dgv.Rows(ii).DefaultCellStyle.ForeColor = Color.Green
                ElseIf BOM表明細1_dgv.Rows(ii).Cells("項5").Value = 0 And BOM表明細1_dgv.Rows(ii).Cells("項6").Value = 0 Then
                    BOM表明細1_dgv.Rows(ii).DefaultCellStyle.ForeColor = Color.Blue
                ElseIf BOM表明細1_dgv.Rows(ii).Cells("項6").Value = 0 Then
                    BOM表明細1_dgv.Rows(ii).DefaultCellStyle.ForeColor = Color.Black
                Else
                    BOM表明細1_dgv.Rows(ii).DefaultCellStyle.ForeColor = Color.Black
                End If
            Next ii
        End If
        End Using
    End Sub
    ''' <summary>
    ''' Copies the clicked row's part number into 料號1_tb.
    ''' </summary>
    Private Sub 物料規格_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料規格_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        料號1_tb.Text = 物料規格_dgv.Rows(e.RowIndex).Cells("Nomor_Bagian").Value.ToString
        料號1_tb.Text = 物料規格_dgv.Rows(e.RowIndex).Cells("Nomor_Bagian").Value.ToString
    End Sub
    ''' <summary>
    ''' Runs on every cell entry and checks the quantity of every row. A non-numeric value shows a
    ''' message and is reset to "0" with Pilih cleared. A value such as "5" ticks Pilih, while "0"
    ''' or "-2" is stored as "0" and unticks it.
    ''' </summary>
    Private Sub 物料規格_dgv_CellContentCl(sender As Object, e As DataGridViewCellEventArgs) Handles 物料規格_dgv.CellEnter
        For aa As Integer = 0 To 物料規格_dgv.Rows.Count - 1
            If IsNumeric(物料規格_dgv.Rows(aa).Cells("申請數 Terapkan").Value) = False Then
                MsgBox("欄位輸入必須為數值!!")
                物料規格_dgv.Rows(aa).Cells("申請數 Terapkan").Value = "0"
                物料規格_dgv.Rows(aa).Cells("Pilih").Value = False
            ElseIf Val(物料規格_dgv.Rows(aa).Cells("申請數 Terapkan").Value) > 0 Then
                物料規格_dgv.Rows(aa).Cells("Pilih").Value = True
            ElseIf Val(物料規格_dgv.Rows(aa).Cells("申請數 Terapkan").Value) <= 0 Then
                物料規格_dgv.Rows(aa).Cells("申請數 Terapkan").Value = "0"
                物料規格_dgv.Rows(aa).Cells("Pilih").Value = False
            End If
        Next
    End Sub

End Class

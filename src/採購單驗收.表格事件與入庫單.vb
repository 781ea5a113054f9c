' Handles clicks and selections on the receiving form's grids and combo boxes, and builds
' warehouse-entry documents from received purchase-order lines. Most handlers copy values from the
' clicked row or box into shared 全域變數 fields, call a SQL_ helper whose query uses those fields,
' read the returned rows, then close conn, so each field must be set just before its helper runs.
' Image columns come back as byte arrays and are decoded into picture boxes. Issuing an entry
' number, adding checked rows to it and finishing it must happen in that order, which the three
' steps enforce by enabling and disabling each other's buttons and menu items.
Imports System.IO
Partial Public Class 採購單驗收
    Inherits System.Windows.Forms.Form
#Region "尚未入庫資料表"
    Private Sub 明細_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 明細_dgv.CellClick
        ' A RowIndex of -1 is the column header row, which has no data, so header clicks are
        ' ignored.
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        全域變數.PA1 = 明細_dgv.Rows(e.RowIndex).Cells("群組碼").Value
        全域變數.PA2 = 明細_dgv.Rows(e.RowIndex).Cells("料號原則").Value
        物料圖檔_pb.Image = Nothing
        ' The image query uses 全域變數.PA1 and PA2, which is why both are copied from the clicked row
        ' first.
        SQL_物料圖庫_圖檔讀取()
        ' If several images match, the last one read is shown. If none match, the box stays empty.
        While dr.Read()
            Dim barr(-1) As Byte
            ' The 圖檔 column is cast to a byte array and wrapped in a stream for Image.FromStream
            ' to decode.
            barr = CType(dr("圖檔"), Byte())
            Dim mstream As MemoryStream = New MemoryStream(barr)
            物料圖檔_pb.Image = Image.FromStream(mstream)
        End While
        conn.Close()
        物料圖檔_pb.SizeMode = PictureBoxSizeMode.Zoom
        ' Each click flips 已收貨, so clicking the same row twice returns it to not received; the
        ' block below then colours the row from the new value, pink when received and white
        ' otherwise.
        If 明細_dgv.Item("已收貨", e.RowIndex).Value = True Then
            明細_dgv.Item("已收貨", e.RowIndex).Value = False
        Else
            明細_dgv.Item("已收貨", e.RowIndex).Value = True
        End If
        If 明細_dgv.Item("已收貨", e.RowIndex).Value = True Then
            明細_dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightPink
        Else
            明細_dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Follows the same image-loading pattern as 明細_dgv, and also puts the row's 採購單號 into
    ''' 採購單號1_tb, but toggles 選擇 without recolouring.
    ''' </summary>
    Private Sub 未入庫_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 未入庫_dgv.CellClick
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        採購單號1_tb.Text = 未入庫_dgv.Rows(e.RowIndex).Cells("採購單號").Value.ToString()
        全域變數.PA1 = 未入庫_dgv.Rows(e.RowIndex).Cells("群組碼").Value
        全域變數.PA2 = 未入庫_dgv.Rows(e.RowIndex).Cells("料號原則").Value
        物料圖檔1_pb.Image = Nothing
        SQL_物料圖庫_圖檔讀取()
        While dr.Read()
            Dim barr(-1) As Byte
            barr = CType(dr("圖檔"), Byte())
            Dim mstream As MemoryStream = New MemoryStream(barr)
            物料圖檔1_pb.Image = Image.FromStream(mstream)
        End While
        conn.Close()
        物料圖檔1_pb.SizeMode = PictureBoxSizeMode.Zoom

        ' The 選擇 flag toggled here is what 選定內容加入指定入庫申請單 checks to decide which rows go into the
        ' entry document.
        If 未入庫_dgv.Item("選擇", e.RowIndex).Value = True Then
            未入庫_dgv.Item("選擇", e.RowIndex).Value = False
        Else
            未入庫_dgv.Item("選擇", e.RowIndex).Value = True
        End If
    End Sub
#End Region
#Region "已入庫資料表"
    ''' <summary>
    ''' Only shows the material image for the clicked entered row and toggles nothing; it shares
    ''' 物料圖檔1_pb with 未入庫_dgv, so whichever grid was clicked last decides the picture.
    ''' </summary>
    Private Sub 入庫明細_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 入庫明細_dgv.CellClick
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        全域變數.PA1 = 入庫明細_dgv.Rows(e.RowIndex).Cells("群組碼").Value
        全域變數.PA2 = 入庫明細_dgv.Rows(e.RowIndex).Cells("料號原則").Value
        物料圖檔1_pb.Image = Nothing
        SQL_物料圖庫_圖檔讀取()
        While dr.Read()
            Dim barr(-1) As Byte
            barr = CType(dr("圖檔"), Byte())
            Dim mstream As MemoryStream = New MemoryStream(barr)
            物料圖檔1_pb.Image = Image.FromStream(mstream)
        End While
        conn.Close()
        物料圖檔1_pb.SizeMode = PictureBoxSizeMode.Zoom
    End Sub
    ''' <summary>
    ''' Draws a 2-pixel blue line under a row whose column-1 value differs from the next row's,
    ''' separating runs of equal values; with values A, A, B the line goes under the second row.
    ''' </summary>
    Private Sub 未入庫_dgv_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles 未入庫_dgv.RowPostPaint
        Using pen As New Pen(Color.Blue, 2)
        ' The last row has no following row to compare with, so it never gets a line.
        If e.RowIndex = 未入庫_dgv.Rows.Count - 1 Then Exit Sub
        If 未入庫_dgv((1), e.RowIndex).Value.ToString <> 未入庫_dgv((1), e.RowIndex + 1).Value.ToString Then
            Dim intX As Integer = IIf(未入庫_dgv.RowHeadersVisible, 未入庫_dgv.RowHeadersWidth, 0) 'The X coordinate was the width of RowHeader when it was visible or 0 when RowHeader was invisible.
            Dim intY As Integer = e.RowBounds.Top + e.RowBounds.Height - 1  'The Y coordinate was the bottom coordinate of e.RowBounds 
            Dim intWidth As Integer = intX + 未入庫_dgv.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) - 未入庫_dgv.HorizontalScrollingOffset ' The width was the true width of DataGridView. 
            e.Graphics.DrawLine(pen, intX, intY, intWidth, intY)
        Else
            Return
        End If
        End Using
    End Sub
    ''' <summary>
    ''' Copies column 7 by position, not by name, so reordering that grid's columns changes what
    ''' lands in 群組編碼_cb.
    ''' </summary>
    Private Sub 無料明細_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 無料明細_dgv.CellClick
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        群組編碼_cb.Text = 無料明細_dgv.Rows(e.RowIndex).Cells(7).Value

    End Sub
#End Region
#Region "物料規格讀取"
    ''' <summary>
    ''' Loads the clicked material's specifications in three queries: the first gives 規格庫編號 (kept in
    ''' KKK2) and the header settings, the second gives header labels A1 to A8, and KKK2 then picks
    ''' which of six spec queries fills 物料規格_dgv.
    ''' </summary>
    Private Sub 物料清單_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料清單_dgv.CellClick
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        全域變數.PA = 物料清單_dgv.Item(1, e.RowIndex).Value.ToString()
        全域變數.PA1 = 物料清單_dgv.Rows(e.RowIndex).Cells("群組碼").Value
        全域變數.PA2 = 物料清單_dgv.Rows(e.RowIndex).Cells("料號原則").Value
        SQL_建築物料請購單申請_物料規格讀取()
        ' When no row matches, KKK2, PA3 and PA4 keep the values from the previous click.
        If dr.Read() Then
            KKK2 = dr("規格庫編號")
            全域變數.PA3 = dr("規格庫抬頭指定")
            全域變數.PA4 = dr("群組碼")

        End If
        conn.Close()
        SQL_規格庫抬頭讀取()
        If dr.Read() Then
            全域變數.AAA1 = dr("A1")
            全域變數.AAA2 = dr("A2")
            全域變數.AAA3 = dr("A3")
            全域變數.AAA4 = dr("A4")
            全域變數.AAA5 = dr("A5")
            全域變數.AAA6 = dr("A6")
            全域變數.AAA7 = dr("A7")
            全域變數.AAA8 = dr("A8")

        End If
        conn.Close()
        Dim da1 As DataSet = New DataSet
        物料規格_dgv.DataSource = Nothing
        da1.Clear()
        物料規格_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料規格_dgv.ColumnHeadersHeight = 25
        物料規格_dgv.AllowUserToAddRows = False
        物料規格_dgv.RowTemplate.Height = 20
        ' Only the six codes SQLB03 to SQLB08 are handled; any other code runs none of these
        ' helpers before the fill below.
        If KKK2 = "SQLB03" Then
            SQL_物料規格_SQLB03()
        ElseIf KKK2 = "SQLB04" Then
            SQL_物料規格_SQLB04()
        ElseIf KKK2 = "SQLB05" Then
            SQL_物料規格_SQLB05()
        ElseIf KKK2 = "SQLB06" Then
            SQL_物料規格_SQLB06()
        ElseIf KKK2 = "SQLB07" Then
            SQL_物料規格_SQLB07()
        ElseIf KKK2 = "SQLB08" Then
            SQL_物料規格_SQLB08()
        End If
        ' The filled data set's first table becomes the grid's data source.
        da.Fill(da1)
        物料規格_dgv.DataSource = da1.Tables(0)
        物料規格_dgv.CancelEdit() ' Mono's stray editor on rebinding, see 物料資料庫.Set_清單1 (物料資料庫.群組與比對清單.vb)
        ' Columns 0, 1, 3 and 12 to 15 are hidden for every code; the code then shows 3 to 8 spec
        ' columns starting at column 4, and their FillWeights always total 640 (SQLB03 is
        ' 213+213+214, SQLB05 is 5 × 128, SQLB08 is 8 × 80), so the visible spec area keeps the
        ' same overall share.
        conn.Close()
        料號_tb.Text = ""
        物料規格_dgv.Columns(0).Visible = False
        物料規格_dgv.Columns(1).Visible = False
        物料規格_dgv.Columns(3).Visible = False
        物料規格_dgv.Columns(2).Width = 17
        物料規格_dgv.Columns(12).Visible = False
        物料規格_dgv.Columns(13).Visible = False
        物料規格_dgv.Columns(14).Visible = False
        物料規格_dgv.Columns(15).Visible = False
        '--------------------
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
        物料規格_dgv.EditMode = DataGridViewEditMode.EditOnEnter
        ' Every column is made read-only, so although EditMode is EditOnEnter, entering a cell
        ' does not let the user change it.
        For Each c As DataGridViewColumn In 物料規格_dgv.Columns
            c.ReadOnly = True
        Next
        ' Numbers rows from 1 in 項次 and starts each row's request quantity at 0, which leaves
        ' Pilih cleared for every row.
        For i As Integer = 0 To 物料規格_dgv.Rows.Count - 1
            物料規格_dgv.Rows(i).Cells("項次").Value = i + 1
            物料規格_dgv.Rows(i).Cells("申請數 Terapkan").Value = 0
            If Not IsNumeric(物料規格_dgv.Rows(i).Cells("申請數 Terapkan").Value) Then
                MsgBox("欄位輸入必須為數值!!")
            ElseIf (Val(物料規格_dgv.Rows(i).Cells("申請數 Terapkan").Value)) > 0 Then
                物料規格_dgv.Rows(i).Cells("Pilih").Value = True
            ElseIf (Val(物料規格_dgv.Rows(i).Cells("申請數 Terapkan").Value)) <= 0 Then
                物料規格_dgv.Rows(i).Cells("申請數 Terapkan").Value = "0"
                物料規格_dgv.Rows(i).Cells("Pilih").Value = False
            End If
        Next
    End Sub
#End Region
#Region "物料規格抬頭"
    ''' <summary>
    ''' Fills 料號_tb from the clicked spec row; a spec reload clears it again.
    ''' </summary>
    Private Sub 物料規格_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料規格_dgv.CellClick
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        料號_tb.Text = 物料規格_dgv.Rows(e.RowIndex).Cells("項次mor_Bagian").Value.ToString()
    End Sub
#End Region
#Region "下拉選單"
    '----------------------------------------------------------
    '倉名下拉選單事件觸發
    Private Sub 倉名_cb_Click(sender As Object, e As EventArgs) Handles 倉名_cb.Click
        ' All four combo click handlers pass their box and its current text to CB選擇清單 to fill the
        ' drop-down list.
        CB選擇清單(倉名_cb, 倉名_cb.Text)
    End Sub
    '----------------------------------------------------------
    '供應商下拉選單事件觸發
    Private Sub 廠商_cb_Click(sender As Object, e As EventArgs) Handles 廠商_cb.Click
        CB選擇清單(廠商_cb, 廠商_cb.Text)
    End Sub
    '----------------------------------------------------------
    '公司名稱下拉選單事件觸發
    Private Sub 選擇公司_cb_Click(sender As Object, e As EventArgs) Handles 選擇公司_cb.Click
        CB選擇清單(選擇公司_cb, 選擇公司_cb.Text)
    End Sub
    '----------------------------------------------------------
    '群組關鍵字編碼下拉選單事件觸發
    Private Sub 群組編碼_cb_Click(sender As Object, e As EventArgs) Handles 群組編碼_cb.Click
        CB選擇清單(群組編碼_cb, 群組編碼_cb.Text)
    End Sub
#End Region
#Region "下拉表單資料選定後觸發,轉換相關資料"
    '----------------------------------------------------------
    '倉名下拉選單顯示選定值觸發事件及顯示選定值同時自傳其餘資料
    Private Sub 倉名_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 倉名_cb.SelectedIndexChanged
        全域變數.PA6 = 倉名_cb.Text
        ' Looks up the chosen warehouse name from PA6; the 倉級 and 倉名編號 shown here are later copied
        ' into PA5 and PA6 for each added entry row.
        SQL_指定倉儲_資料讀取()
        If dr.Read() Then
            倉級_tb.Text = dr("倉級")
            倉名編號_tb.Text = dr("倉名編號")
        End If
        conn.Close()
    End Sub
    '----------------------------------------------------------
    '供應商下拉選單顯示選定值觸發事件及顯示選定值同時自傳其餘資料
    Private Sub 廠商_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 廠商_cb.SelectedIndexChanged
        全域變數.PA1 = 廠商_cb.Text
        ' PA1 is reused here for the supplier name, overwriting whatever an earlier handler stored
        ' in it.
        SQL_建築物料採購單生成_供應商資料二()
        If dr.Read() Then
            供應商編碼_tb.Text = dr("供應商編碼")
            地址_tb.Text = dr("公司地址")
            電話_tb.Text = dr("公司電話1")
            郵件_tb.Text = dr("聯繫人1郵箱")
            傳真_tb.Text = dr("公司傳真1")
        End If
        conn.Close()
    End Sub
    '----------------------------------------------------------
    Private Sub 圖片編碼_tb_TextChanged(sender As Object, e As EventArgs) Handles 圖片編碼_tb.TextChanged
        '主管審核用簽名檔
        '圖片編碼_TB事件觸發------------------------------------------------------------
        全域變數.PA1 = 圖片編碼_tb.Text
        ' When several signature rows match, the last one read is shown; when none match, the box
        ' stays empty.
        SQL_主管簽名檔管理_圖片流水號()
        簽名檔_pb.Image = Nothing
        While dr.Read()
            Dim barr(-1) As Byte
            barr = CType(dr("簽名檔圖片"), Byte())
            Dim mstream As MemoryStream = New MemoryStream(barr)
            簽名檔_pb.Image = Image.FromStream(mstream)
        End While
        conn.Close()
        簽名檔_pb.SizeMode = PictureBoxSizeMode.Zoom
    End Sub
#End Region
#Region "日期格式轉換"
    ''' <summary>
    ''' DTP holds today with slashes, DTP1 the same date as eight bare digits, which is the form
    ''' used inside entry numbers.
    ''' </summary>
    Private Sub Set_日期格式轉換()
        全域變數.DTP = Format(Today, "yyyy/MM/dd")
        全域變數.DTP1 = Format(Today, "yyyyMMdd")
    End Sub
#End Region
    Private Sub 開立指定入庫單()
        ' With no warehouse chosen nothing is issued and the button states stay as they are.
        If 倉名_cb.Text = "" Then
            MsgBox("沒有指定倉庫")
        Else
            Set_日期格式轉換()
            Dim i As Integer
            ' Tries WH-<DTP1>-001 upward, writing each candidate into both number boxes and PA1
            ' and checking it; the first number with no existing record is kept, so if -001 and
            ' -002 exist the result is -003.
            For i = 1 To 999
                NUM1 = (0 + i)
                ' Pads the counter to three digits: 7 gives "-007", 42 gives "-042", 123 gives
                ' "-123".
                If NUM1 < 10 Then
                    指定入庫單號1_tb.Text = "WH-" & 全域變數.DTP1 & "-00" & NUM1
                ElseIf NUM1 > 9 And NUM1 < 100 Then
                    指定入庫單號1_tb.Text = "WH-" & 全域變數.DTP1 & "-0" & NUM1
                ElseIf NUM1 > 99 Then
                    指定入庫單號1_tb.Text = "WH-" & 全域變數.DTP1 & "-" & NUM1
                End If
                指定入庫單號_tb.Text = 指定入庫單號1_tb.Text
                全域變數.PA1 = 指定入庫單號1_tb.Text
                SQL_倉儲明細執行單號_執行單號驗證()
                If dr.Read Then
                Else
                    ' Setting i to 999 makes Next step it to 1000, past the bound, so the loop
                    ' ends with the free number still in the text boxes.
                    i = 999
                    conn.Close()
                End If
                conn.Close()
            Next
            ' Records the new number, then locks the warehouse box and request grid so the header
            ' cannot change while rows are added; adding and finishing are enabled and issuing
            ' disabled.
            SQL_倉儲明細執行單號_新增()
            conn.Close()
            倉名_cb.Enabled = False
            入庫申請_dgv.Enabled = False
            指定入庫申請單建立完成_bt.Enabled = True
            指定入庫申請單建立完成_tsm.Enabled = True

            選定內容加入指定入庫申請單_bt.Enabled = True
            選定內容加入指定入庫申請單_tsm.Enabled = True
            開立指定入庫單_bt.Enabled = False
            開立指定入庫單_tsm.Enabled = False
        End If
    End Sub
    Private Sub 開立指定入庫單_bt_Click(sender As Object, e As EventArgs) Handles 開立指定入庫單_bt.Click
        開立指定入庫單()
    End Sub
    ''' <summary>
    ''' Reverses the issuing lock, writes each 入庫明細_dgv row's 備註 back keyed by its No, then resets
    ''' the progress bar and counter, reloads the list and unbinds the grid.
    ''' </summary>
    Private Sub 指定入庫申請單建立完成()
        倉名_cb_下拉表單資料載入()
        倉名_cb.Enabled = True
        入庫申請_dgv.Enabled = True
        指定入庫申請單建立完成_bt.Enabled = False
        指定入庫申請單建立完成_tsm.Enabled = False

        選定內容加入指定入庫申請單_bt.Enabled = False
        選定內容加入指定入庫申請單_tsm.Enabled = False
        開立指定入庫單_bt.Enabled = True
        開立指定入庫單_tsm.Enabled = True

        For i As Integer = 0 To 入庫明細_dgv.Rows.Count - 1
            資料數 = 入庫明細_dgv.Rows.Count
            MyMod.進度條()

            全域變數.PA10 = 入庫明細_dgv.Rows(i).Cells("備註").Value
            全域變數.PA11 = 入庫明細_dgv.Rows(i).Cells("No").Value
            ' PA10 and PA11 are set from the current row just before this update, one update per
            ' grid row.
            SQL_倉儲明細表_備註修改()
            conn.Close()
        Next
        MsgBox("入庫申請完成。")
        My.Forms.FH_ERP_SYS.ToolStripProgressBar1.Value = 0
        最終數 = 0
        Set_清單1()
        入庫明細_dgv.DataSource = Nothing
    End Sub
    Private Sub 指定入庫申請單建立完成_bt_Click(sender As Object, e As EventArgs) Handles 指定入庫申請單建立完成_bt.Click
        指定入庫申請單建立完成()
    End Sub
    ''' <summary>
    ''' Saves remarks first, then for each row with 選擇 checked, gives it the next 資料流水號, loads PA1
    ''' to PA15, inserts it into the warehouse detail table and marks its purchase line as requested
    ''' for entry.
    ''' </summary>
    Private Sub 選定內容加入指定入庫申請單()
        存檔備註()

        Set_日期格式轉換()
        For i As Integer = 0 To 未入庫_dgv.Rows.Count - 1
            資料數 = 未入庫_dgv.Rows.Count
            MyMod.進度條()
            If 未入庫_dgv.Rows(i).Cells("選擇").Value = True Then
                全域變數.PA1 = 指定入庫單號1_tb.Text
                全域變數.PA2 = 未入庫_dgv.Rows(i).Cells("料號").Value
                ' PA1 and PA2 hold the current entry number and the row's part number when this
                ' lookup runs.
                SQL_倉儲明細表_最後一筆資料()
                If dr.Read Then
                    ' The last nine characters of the latest 資料流水號 are parsed as a number; with no
                    ' previous row EDR starts at 0, so the first serial is 1.
                    EDR = Double.Parse(Microsoft.VisualBasic.Right(dr("資料流水號").ToString, 9))
                Else
                    EDR = 0
                End If
                conn.Close()
                EDR += 1
                ' Pads the next value to nine digits after WH: a previous serial ending in
                ' 000000042 gives EDR 43 and ESTR "WH000000043".
                If EDR < 10 Then
                    ESTR = "WH00000000" & EDR
                ElseIf EDR > 9 And EDR < 100 Then
                    ESTR = "WH0000000" & EDR
                ElseIf EDR > 99 And EDR < 1000 Then
                    ESTR = "WH000000" & EDR
                ElseIf EDR > 999 And EDR < 10000 Then
                    ESTR = "WH00000" & EDR
                ElseIf EDR > 9999 And EDR < 100000 Then
                    ESTR = "WH0000" & EDR
                ElseIf EDR > 99999 And EDR < 1000000 Then
                    ESTR = "WH000" & EDR
                ElseIf EDR > 999999 And EDR < 10000000 Then
                    ESTR = "WH00" & EDR
                ElseIf EDR > 9999999 And EDR < 100000000 Then
                    ESTR = "WH0" & EDR
                ElseIf EDR > 99999999 Then
                    ESTR = "WH" & EDR
                End If
                全域變數.PA3 = ESTR
                全域變數.PA4 = 指定入庫單號1_tb.Text
                全域變數.PA5 = 倉級_tb.Text
                全域變數.PA6 = 倉名編號_tb.Text
                全域變數.PA7 = 未入庫_dgv.Rows(i).Cells("數量").Value()
                全域變數.PA8 = 未入庫_dgv.Rows(i).Cells("採購單號").Value

                全域變數.PA9 = 未入庫_dgv.Rows(i).Cells("備註").Value
                全域變數.PA15 = 未入庫_dgv.Rows(i).Cells("單價").Value
                全域變數.PA10 = 合約號_tb.Text
                全域變數.PA11 = 乙_tb.Text
                全域變數.PA12 = 甲_tb.Text
                全域變數.PA13 = 序_tb.Text
                全域變數.PA14 = 尾_tb.Text
                ' The 切換1_ts switch picks which of the two insert helpers writes the row; both
                ' branches then mark the purchase line the same way.
                If 切換1_ts.Checked = True Then
                    SQL_建築物料來料驗收與指定入庫_倉儲明細表_新增1()
                    conn.Close()
                    SQL_採購單明細表_已申請入庫修改()
                    conn.Close()
                Else
                    SQL_建築物料來料驗收與指定入庫_倉儲明細表_新增()
                    conn.Close()
                    SQL_採購單明細表_已申請入庫修改()
                    conn.Close()
                End If
            End If
        Next
        ' Both lists are refreshed once after all checked rows are processed, then the progress
        ' bar and counter are reset.
        Set_清單()
        Set_準備指定入庫清單()
        My.Forms.FH_ERP_SYS.ToolStripProgressBar1.Value = 0
        最終數 = 0
    End Sub
    Private Sub 選定內容加入指定入庫申請單_bt_Click(sender As Object, e As EventArgs) Handles 選定內容加入指定入庫申請單_bt.Click
        選定內容加入指定入庫申請單()
    End Sub
End Class

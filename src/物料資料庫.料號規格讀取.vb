' Loads one full material-spec query into three detail grids and lays out their columns, and keeps
' three parallel rows of combo boxes (DA, DB, DC) for a new group's five levels in step. Each
' loader closes the shared reader, has SQL_倉儲系統管理 prepare the shared adapter, fills a new DataSet,
' binds table 0, and then hides and weights columns by position. KKK2 decides how many of columns
' 4 to 11 are shown. Clicking a 新群組_dgv row reads the group's five levels in three sets (中, 英, 印)
' and pushes the 中 set into the DA boxes. The 只讀一次 flag lets only the first linked handler per
' user choice run the next level's 新群組碼 routine.
Imports System.Data.SqlClient
Partial Public Class 物料資料庫
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds the full spec list to 物料明細3_dgv and appends an unbound 選擇 checkbox column after the
    ''' bound columns. Every column after that is set by index, so the query must return at least 24
    ''' columns in a fixed order. With fewer, Insert(24) and the Columns(n) calls throw.
    ''' </summary>
    Private Sub 讀取料號規格_03()              '讀取[全部資料]
        Dim ds As New DataSet '資料集
        Dim Button3 As New DataGridViewCheckBoxColumn
        If 物料明細3_dgv.Columns.Count.ToString > 16 Then
            ' Mono's grid throws ArgumentOutOfRangeException when the column of its current cell is
            ' removed (a ticked 選擇 box), so the grid is left with no current cell first.
            物料明細3_dgv.CurrentCell = Nothing
            物料明細3_dgv.Columns.Remove("選擇")
        End If
        物料明細3_dgv.DataSource = Nothing                  '清除之前顯示過的資料
        ' The DataSet is new and still empty here, so this clear has no rows to drop.
        ds.Clear()
        '跟表格排版有關
        物料明細3_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing '讓欄位的高度可以自由改變
        物料明細3_dgv.ColumnHeadersHeight = 25                            '表頭的欄位高度改為25
        物料明細3_dgv.AllowUserToAddRows = False                          '先不要讓第一筆為空白的那行產生
        'SQL 也在這
        dr.Close()
        ' The SQL routine prepares the shared da with an unfiltered query. da.Fill must follow it,
        ' and ds.Tables(0) is whatever that query returns.
        Call SQL_倉儲系統管理.SQL_物料規格表_物料清單()
        da.Fill(ds)
        物料明細3_dgv.DataSource = ds.Tables(0)
        物料明細3_dgv.CancelEdit() ' Mono's stray editor on rebinding, see Set_清單1 (物料資料庫.群組與比對清單.vb)
        ' The connection is closed explicitly after the fill and bind, so the next query starts
        ' from a closed connection.
        conn.Close()
        ' The checkbox column is inserted at index 24, right after bound columns 0 to 23, so it is
        ' the last column. It takes a FillWeight of 50 against the weights set below.
        Button3.FillWeight = 50
        Button3.HeaderText = "選擇"
        Button3.Name = "選擇"
        物料明細3_dgv.Columns.Insert(24, Button3)                          '第1欄位增加選擇欄位

        ' Columns 0 to 3, 13 and 16 to 23 are hidden. Columns 12 and 14 show whole numbers with
        ' thousands separators, centred. Column 15 is narrow because the loop at the end
        ' overwrites it with a running row number. Column 2 gets a weight and ReadOnly but stays
        ' hidden.
        Dim i As Integer
        物料明細3_dgv.Columns(0).Visible = False
        物料明細3_dgv.Columns(1).Visible = False
        物料明細3_dgv.Columns(2).Visible = False
        物料明細3_dgv.Columns(3).Visible = False
        物料明細3_dgv.Columns(12).FillWeight = 70
        物料明細3_dgv.Columns(2).FillWeight = 135
        物料明細3_dgv.Columns(13).Visible = False
        物料明細3_dgv.Columns(14).FillWeight = 70
        物料明細3_dgv.Columns(15).FillWeight = 40
        物料明細3_dgv.Columns(16).Visible = False
        物料明細3_dgv.Columns(17).Visible = False
        物料明細3_dgv.Columns(18).Visible = False
        物料明細3_dgv.Columns(19).Visible = False
        物料明細3_dgv.Columns(20).Visible = False
        物料明細3_dgv.Columns(21).Visible = False
        物料明細3_dgv.Columns(22).Visible = False
        物料明細3_dgv.Columns(23).Visible = False

        物料明細3_dgv.EditMode = DataGridViewEditMode.EditOnEnter '只能編輯格子值，而不能新增行數
        物料明細3_dgv.Columns(2).ReadOnly = True
        物料明細3_dgv.Columns(12).DefaultCellStyle.Format = "#,##0"
        物料明細3_dgv.Columns(14).DefaultCellStyle.Format = "#,##0"

        物料明細3_dgv.Columns.Item(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料明細3_dgv.Columns.Item(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料明細3_dgv.Columns.Item(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料明細3_dgv.Columns.Item(14).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' KKK2 picks how many of columns 4 to 11 show: SQLB03 shows 4 to 6 and each code up to
        ' SQLB08 adds one more, ending at 4 to 11. The weights keep the shown group at a total of
        ' 640. For example, 3 × 213.3 ≈ 640, 4 × 160 = 640, and for SQLB06 106+107+106+107+106+108
        ' = 640. Any other KKK2 value leaves columns 7 to 11 as they were from the binding or an
        ' earlier load, with no weights set.
        If KKK2 = "SQLB03" Then
            物料明細3_dgv.Columns(7).Visible = False
            物料明細3_dgv.Columns(8).Visible = False
            物料明細3_dgv.Columns(9).Visible = False
            物料明細3_dgv.Columns(10).Visible = False
            物料明細3_dgv.Columns(11).Visible = False

            物料明細3_dgv.Columns(4).FillWeight = 213
            物料明細3_dgv.Columns(5).FillWeight = 213
            物料明細3_dgv.Columns(6).FillWeight = 214
        ElseIf KKK2 = "SQLB04" Then
            物料明細3_dgv.Columns(7).Visible = True
            物料明細3_dgv.Columns(8).Visible = False
            物料明細3_dgv.Columns(9).Visible = False
            物料明細3_dgv.Columns(10).Visible = False
            物料明細3_dgv.Columns(11).Visible = False
            物料明細3_dgv.Columns(4).FillWeight = 160
            物料明細3_dgv.Columns(5).FillWeight = 160
            物料明細3_dgv.Columns(6).FillWeight = 160
            物料明細3_dgv.Columns(7).FillWeight = 160
        ElseIf KKK2 = "SQLB05" Then
            物料明細3_dgv.Columns(7).Visible = True
            物料明細3_dgv.Columns(8).Visible = True
            物料明細3_dgv.Columns(9).Visible = False
            物料明細3_dgv.Columns(10).Visible = False
            物料明細3_dgv.Columns(11).Visible = False
            物料明細3_dgv.Columns(4).FillWeight = 128
            物料明細3_dgv.Columns(5).FillWeight = 128
            物料明細3_dgv.Columns(6).FillWeight = 128
            物料明細3_dgv.Columns(7).FillWeight = 128
            物料明細3_dgv.Columns(8).FillWeight = 128
        ElseIf KKK2 = "SQLB06" Then
            物料明細3_dgv.Columns(7).Visible = True
            物料明細3_dgv.Columns(8).Visible = True
            物料明細3_dgv.Columns(9).Visible = True
            物料明細3_dgv.Columns(10).Visible = False
            物料明細3_dgv.Columns(11).Visible = False
            物料明細3_dgv.Columns(4).FillWeight = 106
            物料明細3_dgv.Columns(5).FillWeight = 107
            物料明細3_dgv.Columns(6).FillWeight = 106
            物料明細3_dgv.Columns(7).FillWeight = 107
            物料明細3_dgv.Columns(8).FillWeight = 106
            物料明細3_dgv.Columns(9).FillWeight = 108
        ElseIf KKK2 = "SQLB07" Then
            物料明細3_dgv.Columns(7).Visible = True
            物料明細3_dgv.Columns(8).Visible = True
            物料明細3_dgv.Columns(9).Visible = True
            物料明細3_dgv.Columns(10).Visible = True
            物料明細3_dgv.Columns(11).Visible = False
            物料明細3_dgv.Columns(4).FillWeight = 91
            物料明細3_dgv.Columns(5).FillWeight = 92
            物料明細3_dgv.Columns(6).FillWeight = 91
            物料明細3_dgv.Columns(7).FillWeight = 92
            物料明細3_dgv.Columns(8).FillWeight = 91
            物料明細3_dgv.Columns(9).FillWeight = 92
            物料明細3_dgv.Columns(10).FillWeight = 91
        ElseIf KKK2 = "SQLB08" Then
            物料明細3_dgv.Columns(7).Visible = True
            物料明細3_dgv.Columns(8).Visible = True
            物料明細3_dgv.Columns(9).Visible = True
            物料明細3_dgv.Columns(10).Visible = True
            物料明細3_dgv.Columns(11).Visible = True
            物料明細3_dgv.Columns(4).FillWeight = 80
            物料明細3_dgv.Columns(5).FillWeight = 80
            物料明細3_dgv.Columns(6).FillWeight = 80
            物料明細3_dgv.Columns(7).FillWeight = 80
            物料明細3_dgv.Columns(8).FillWeight = 80
            物料明細3_dgv.Columns(9).FillWeight = 80
            物料明細3_dgv.Columns(10).FillWeight = 80
            物料明細3_dgv.Columns(11).FillWeight = 80
        End If


        ' This runs after AllowUserToAddRows was turned off, so Rows.Count is exactly the data
        ' rows. Each row starts unticked in 選擇, and column 15 is replaced by a 1-based position
        ' (rows 0, 1, 2 get 1, 2, 3). If the query returns no rows, the loop does not run.
        Dim z As Integer
        For z = 0 To 物料明細3_dgv.Rows.Count - 1
            物料明細3_dgv("選擇", z).Value = False
            物料明細3_dgv(15, z).Value = z + 1
        Next
    End Sub
    ''' <summary>
    ''' Same load and layout as 讀取料號規格_03, but on 物料明細4_dgv and with no 選擇 column. Nothing has to be
    ''' removed before rebinding, and column 15 is still renumbered per row.
    ''' </summary>
    Private Sub 讀取料號規格_04()              '讀取[全部資料]

        Dim ds As New DataSet '資料集

        物料明細4_dgv.DataSource = Nothing                  '清除之前顯示過的資料
        ds.Clear()
        '跟表格排版有關
        物料明細4_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing '讓欄位的高度可以自由改變
        物料明細4_dgv.ColumnHeadersHeight = 25                            '表頭的欄位高度改為25
        物料明細4_dgv.AllowUserToAddRows = False                          '先不要讓第一筆為空白的那行產生
        'SQL 也在這
        dr.Close()
        ' The shared adapter is rebuilt with the unfiltered query, so the fill below gets the
        ' whole table.
        Call SQL_倉儲系統管理.SQL_物料規格表_物料清單()                '產生一個da物件，並拉取全部資料，不加where
        da.Fill(ds)
        物料明細4_dgv.DataSource = ds.Tables(0)
        物料明細4_dgv.CancelEdit() ' Mono's stray editor on rebinding, see Set_清單1 (物料資料庫.群組與比對清單.vb)
        ' The connection is closed once the grid is bound, as in the other loaders.
        conn.Close()
        ' The hide and format steps below match 物料明細3_dgv by index, so a change to the query's
        ' column order must be made in all three loaders.
        Dim i As Integer
        物料明細4_dgv.Columns(0).Visible = False
        物料明細4_dgv.Columns(1).Visible = False
        物料明細4_dgv.Columns(2).Visible = False
        物料明細4_dgv.Columns(3).Visible = False
        物料明細4_dgv.Columns(12).FillWeight = 70
        物料明細4_dgv.Columns(2).FillWeight = 135
        物料明細4_dgv.Columns(13).Visible = False
        物料明細4_dgv.Columns(14).FillWeight = 70
        物料明細4_dgv.Columns(15).FillWeight = 40
        物料明細4_dgv.Columns(16).Visible = False
        物料明細4_dgv.Columns(17).Visible = False
        物料明細4_dgv.Columns(18).Visible = False
        物料明細4_dgv.Columns(19).Visible = False
        物料明細4_dgv.Columns(20).Visible = False
        物料明細4_dgv.Columns(21).Visible = False
        物料明細4_dgv.Columns(22).Visible = False
        物料明細4_dgv.Columns(23).Visible = False

        物料明細4_dgv.EditMode = DataGridViewEditMode.EditOnEnter '只能編輯格子值，而不能新增行數
        物料明細4_dgv.Columns(2).ReadOnly = True
        物料明細4_dgv.Columns(12).DefaultCellStyle.Format = "#,##0"
        物料明細4_dgv.Columns(14).DefaultCellStyle.Format = "#,##0"

        物料明細4_dgv.Columns.Item(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料明細4_dgv.Columns.Item(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料明細4_dgv.Columns.Item(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料明細4_dgv.Columns.Item(14).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' This column count per KKK2 code is the same as in 讀取料號規格_03. Each shown group's weights
        ' add up to about 640.
        If KKK2 = "SQLB03" Then
            物料明細4_dgv.Columns(7).Visible = False
            物料明細4_dgv.Columns(8).Visible = False
            物料明細4_dgv.Columns(9).Visible = False
            物料明細4_dgv.Columns(10).Visible = False
            物料明細4_dgv.Columns(11).Visible = False

            物料明細4_dgv.Columns(4).FillWeight = 213
            物料明細4_dgv.Columns(5).FillWeight = 213
            物料明細4_dgv.Columns(6).FillWeight = 214
        ElseIf KKK2 = "SQLB04" Then
            物料明細4_dgv.Columns(7).Visible = True
            物料明細4_dgv.Columns(8).Visible = False
            物料明細4_dgv.Columns(9).Visible = False
            物料明細4_dgv.Columns(10).Visible = False
            物料明細4_dgv.Columns(11).Visible = False
            物料明細4_dgv.Columns(4).FillWeight = 160
            物料明細4_dgv.Columns(5).FillWeight = 160
            物料明細4_dgv.Columns(6).FillWeight = 160
            物料明細4_dgv.Columns(7).FillWeight = 160
        ElseIf KKK2 = "SQLB05" Then
            物料明細4_dgv.Columns(7).Visible = True
            物料明細4_dgv.Columns(8).Visible = True
            物料明細4_dgv.Columns(9).Visible = False
            物料明細4_dgv.Columns(10).Visible = False
            物料明細4_dgv.Columns(11).Visible = False
            物料明細4_dgv.Columns(4).FillWeight = 128
            物料明細4_dgv.Columns(5).FillWeight = 128
            物料明細4_dgv.Columns(6).FillWeight = 128
            物料明細4_dgv.Columns(7).FillWeight = 128
            物料明細4_dgv.Columns(8).FillWeight = 128
        ElseIf KKK2 = "SQLB06" Then
            物料明細4_dgv.Columns(7).Visible = True
            物料明細4_dgv.Columns(8).Visible = True
            物料明細4_dgv.Columns(9).Visible = True
            物料明細4_dgv.Columns(10).Visible = False
            物料明細4_dgv.Columns(11).Visible = False
            物料明細4_dgv.Columns(4).FillWeight = 106
            物料明細4_dgv.Columns(5).FillWeight = 107
            物料明細4_dgv.Columns(6).FillWeight = 106
            物料明細4_dgv.Columns(7).FillWeight = 107
            物料明細4_dgv.Columns(8).FillWeight = 106
            物料明細4_dgv.Columns(9).FillWeight = 108
        ElseIf KKK2 = "SQLB07" Then
            物料明細4_dgv.Columns(7).Visible = True
            物料明細4_dgv.Columns(8).Visible = True
            物料明細4_dgv.Columns(9).Visible = True
            物料明細4_dgv.Columns(10).Visible = True
            物料明細4_dgv.Columns(11).Visible = False
            物料明細4_dgv.Columns(4).FillWeight = 91
            物料明細4_dgv.Columns(5).FillWeight = 92
            物料明細4_dgv.Columns(6).FillWeight = 91
            物料明細4_dgv.Columns(7).FillWeight = 92
            物料明細4_dgv.Columns(8).FillWeight = 91
            物料明細4_dgv.Columns(9).FillWeight = 92
            物料明細4_dgv.Columns(10).FillWeight = 91
        ElseIf KKK2 = "SQLB08" Then
            物料明細4_dgv.Columns(7).Visible = True
            物料明細4_dgv.Columns(8).Visible = True
            物料明細4_dgv.Columns(9).Visible = True
            物料明細4_dgv.Columns(10).Visible = True
            物料明細4_dgv.Columns(11).Visible = True
            物料明細4_dgv.Columns(4).FillWeight = 80
            物料明細4_dgv.Columns(5).FillWeight = 80
            物料明細4_dgv.Columns(6).FillWeight = 80
            物料明細4_dgv.Columns(7).FillWeight = 80
            物料明細4_dgv.Columns(8).FillWeight = 80
            物料明細4_dgv.Columns(9).FillWeight = 80
            物料明細4_dgv.Columns(10).FillWeight = 80
            物料明細4_dgv.Columns(11).FillWeight = 80
        End If


        ' Column 15 becomes a 1-based row number, because the grid has no new-row placeholder and
        ' Rows.Count is only the data rows.
        Dim z As Integer
        For z = 0 To 物料明細4_dgv.Rows.Count - 1
            物料明細4_dgv(15, z).Value = z + 1
        Next

    End Sub
    ''' <summary>
    ''' Loads the same spec list into 物料明細5_dgv. Unlike the other two grids, it hides columns 12 to
    ''' 15 and shows 16 to 23 as narrow columns. It does not renumber rows.
    ''' </summary>
    Private Sub 讀取料號規格_05()              '讀取[全部資料]

        Dim ds As New DataSet '資料集

        物料明細5_dgv.DataSource = Nothing                  '清除之前顯示過的資料
        ds.Clear()
        '跟表格排版有關
        物料明細5_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing '讓欄位的高度可以自由改變
        物料明細5_dgv.ColumnHeadersHeight = 25                            '表頭的欄位高度改為25
        物料明細5_dgv.AllowUserToAddRows = False                          '先不要讓第一筆為空白的那行產生
        'SQL 也在這
        dr.Close()
        Call SQL_倉儲系統管理.SQL_物料規格表_物料清單()                '產生一個da物件，並拉取全部資料，不加where
        da.Fill(ds)
        物料明細5_dgv.DataSource = ds.Tables(0)
        物料明細5_dgv.CancelEdit() ' Mono's stray editor on rebinding, see Set_清單1 (物料資料庫.群組與比對清單.vb)
        conn.Close()
        ' Columns 0 to 3 and 12 to 15 are hidden. Columns 16 to 23 each get a weight of 25, so
        ' those eight together weigh 200 against the roughly 640 of columns 4 to 11. Formatting 12
        ' and 14 still runs even though both are hidden.
        Dim i As Integer
        物料明細5_dgv.Columns(0).Visible = False
        物料明細5_dgv.Columns(1).Visible = False
        物料明細5_dgv.Columns(2).Visible = False
        物料明細5_dgv.Columns(3).Visible = False
        物料明細5_dgv.Columns(12).FillWeight = 70
        物料明細5_dgv.Columns(2).FillWeight = 135
        物料明細5_dgv.Columns(13).Visible = False
        物料明細5_dgv.Columns(14).Visible = False
        物料明細5_dgv.Columns(15).Visible = False
        物料明細5_dgv.Columns(12).Visible = False
        物料明細5_dgv.Columns(16).FillWeight = 25
        物料明細5_dgv.Columns(17).FillWeight = 25
        物料明細5_dgv.Columns(19).FillWeight = 25
        物料明細5_dgv.Columns(20).FillWeight = 25
        物料明細5_dgv.Columns(21).FillWeight = 25
        物料明細5_dgv.Columns(22).FillWeight = 25
        物料明細5_dgv.Columns(23).FillWeight = 25
        物料明細5_dgv.Columns(18).FillWeight = 25

        物料明細5_dgv.EditMode = DataGridViewEditMode.EditOnEnter '只能編輯格子值，而不能新增行數
        物料明細5_dgv.Columns(2).ReadOnly = True
        物料明細5_dgv.Columns(12).DefaultCellStyle.Format = "#,##0"
        物料明細5_dgv.Columns(14).DefaultCellStyle.Format = "#,##0"

        物料明細5_dgv.Columns.Item(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料明細5_dgv.Columns.Item(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料明細5_dgv.Columns.Item(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料明細5_dgv.Columns.Item(14).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' The KKK2 branches match the other loaders: SQLB03 to SQLB08 show three to eight of
        ' columns 4 to 11, with weights near 640 in total.
        If KKK2 = "SQLB03" Then
            物料明細5_dgv.Columns(7).Visible = False
            物料明細5_dgv.Columns(8).Visible = False
            物料明細5_dgv.Columns(9).Visible = False
            物料明細5_dgv.Columns(10).Visible = False
            物料明細5_dgv.Columns(11).Visible = False

            物料明細5_dgv.Columns(4).FillWeight = 213
            物料明細5_dgv.Columns(5).FillWeight = 213
            物料明細5_dgv.Columns(6).FillWeight = 214
        ElseIf KKK2 = "SQLB04" Then
            物料明細5_dgv.Columns(7).Visible = True
            物料明細5_dgv.Columns(8).Visible = False
            物料明細5_dgv.Columns(9).Visible = False
            物料明細5_dgv.Columns(10).Visible = False
            物料明細5_dgv.Columns(11).Visible = False
            物料明細5_dgv.Columns(4).FillWeight = 160
            物料明細5_dgv.Columns(5).FillWeight = 160
            物料明細5_dgv.Columns(6).FillWeight = 160
            物料明細5_dgv.Columns(7).FillWeight = 160
        ElseIf KKK2 = "SQLB05" Then
            物料明細5_dgv.Columns(7).Visible = True
            物料明細5_dgv.Columns(8).Visible = True
            物料明細5_dgv.Columns(9).Visible = False
            物料明細5_dgv.Columns(10).Visible = False
            物料明細5_dgv.Columns(11).Visible = False
            物料明細5_dgv.Columns(4).FillWeight = 128
            物料明細5_dgv.Columns(5).FillWeight = 128
            物料明細5_dgv.Columns(6).FillWeight = 128
            物料明細5_dgv.Columns(7).FillWeight = 128
            物料明細5_dgv.Columns(8).FillWeight = 128
        ElseIf KKK2 = "SQLB06" Then
            物料明細5_dgv.Columns(7).Visible = True
            物料明細5_dgv.Columns(8).Visible = True
            物料明細5_dgv.Columns(9).Visible = True
            物料明細5_dgv.Columns(10).Visible = False
            物料明細5_dgv.Columns(11).Visible = False
            物料明細5_dgv.Columns(4).FillWeight = 106
            物料明細5_dgv.Columns(5).FillWeight = 107
            物料明細5_dgv.Columns(6).FillWeight = 106
            物料明細5_dgv.Columns(7).FillWeight = 107
            物料明細5_dgv.Columns(8).FillWeight = 106
            物料明細5_dgv.Columns(9).FillWeight = 108
        ElseIf KKK2 = "SQLB07" Then
            物料明細5_dgv.Columns(7).Visible = True
            物料明細5_dgv.Columns(8).Visible = True
            物料明細5_dgv.Columns(9).Visible = True
            物料明細5_dgv.Columns(10).Visible = True
            物料明細5_dgv.Columns(11).Visible = False
            物料明細5_dgv.Columns(4).FillWeight = 91
            物料明細5_dgv.Columns(5).FillWeight = 92
            物料明細5_dgv.Columns(6).FillWeight = 91
            物料明細5_dgv.Columns(7).FillWeight = 92
            物料明細5_dgv.Columns(8).FillWeight = 91
            物料明細5_dgv.Columns(9).FillWeight = 92
            物料明細5_dgv.Columns(10).FillWeight = 91
        ElseIf KKK2 = "SQLB08" Then
            物料明細5_dgv.Columns(7).Visible = True
            物料明細5_dgv.Columns(8).Visible = True
            物料明細5_dgv.Columns(9).Visible = True
            物料明細5_dgv.Columns(10).Visible = True
            物料明細5_dgv.Columns(11).Visible = True
            物料明細5_dgv.Columns(4).FillWeight = 80
            物料明細5_dgv.Columns(5).FillWeight = 80
            物料明細5_dgv.Columns(6).FillWeight = 80
            物料明細5_dgv.Columns(7).FillWeight = 80
            物料明細5_dgv.Columns(8).FillWeight = 80
            物料明細5_dgv.Columns(9).FillWeight = 80
            物料明細5_dgv.Columns(10).FillWeight = 80
            物料明細5_dgv.Columns(11).FillWeight = 80
        End If

    End Sub
    ''' <summary>
    ''' Clicking a row loads that group's five levels into the CA, CB and CC text boxes, then sets
    ''' the DA boxes from CA so the linked handlers sync the other rows. In general mode (一般模式_cb
    ''' ticked) it then refreshes the group's material list.
    ''' </summary>
    Private Sub 新群組_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 新群組_dgv.CellClick
        ' A header click has RowIndex -1, which would make Rows(e.RowIndex) throw.
        If e.RowIndex = -1 Then Exit Sub '表頭不反映

        新群組編號_tb.Text = 新群組_dgv.Rows(e.RowIndex).Cells(0).Value.ToString
        ' PA48 is set before the three reads, which run after it. A null cell 0 would throw at
        ' ToString.
        PA48 = 新群組編號_tb.Text

        ' Each SQL call leaves the shared dr on its result. Only the first row is used, and with
        ' no row the five boxes keep their previous text.
        Call SQL_倉儲系統管理.SQL_新物料群組_讀取_中()
        If dr.Read() Then
            CA_1.Text = dr.Item("第一層").ToString
            CA_2.Text = dr.Item("第二層").ToString
            CA_3.Text = dr.Item("第三層").ToString
            CA_4.Text = dr.Item("第四層").ToString
            CA_5.Text = dr.Item("第五層").ToString
        End If
        ' The 英 read follows the same pattern as the 中 read and fills CB_1 to CB_5.
        Call SQL_倉儲系統管理.SQL_新物料群組_讀取_英()
        If dr.Read() Then
            CB_1.Text = dr.Item("第一層").ToString
            CB_2.Text = dr.Item("第二層").ToString
            CB_3.Text = dr.Item("第三層").ToString
            CB_4.Text = dr.Item("第四層").ToString
            CB_5.Text = dr.Item("第五層").ToString
        End If
        ' The 印 read fills CC_1 to CC_5 the same way.
        Call SQL_倉儲系統管理.SQL_新物料群組_讀取_印()
        If dr.Read() Then
            CC_1.Text = dr.Item("第一層").ToString
            CC_2.Text = dr.Item("第二層").ToString
            CC_3.Text = dr.Item("第三層").ToString
            CC_4.Text = dr.Item("第四層").ToString
            CC_5.Text = dr.Item("第五層").ToString
        End If
        只讀一次 = False
        ' The flag is reset before each assignment because a DA box's SelectedIndexChanged sets it
        ' True. A change at level 1 would otherwise stop level 2's handler from running 新群組碼3.
        ' When an assignment changes the selection, that handler runs and calls its level's
        ' routine once.
        DA_1.Text = CA_1.Text
        只讀一次 = False
        DA_2.Text = CA_2.Text
        只讀一次 = False
        DA_3.Text = CA_3.Text
        只讀一次 = False
        DA_4.Text = CA_4.Text
        只讀一次 = False
        DA_5.Text = CA_5.Text
        ' This runs last, after all five levels are set.
        If 一般模式_cb.Checked = True Then Call Set_新群組清單_物料()

    End Sub
    ''' <summary>
    ''' A user click on any DA, DB or DC box resets the flag, so the next selection change in that
    ''' box calls the next level's 新群組碼 routine.
    ''' </summary>
    Private Sub DA_1_Click(sender As Object, e As EventArgs) Handles DA_1.Click
        只讀一次 = False
    End Sub
    Private Sub DB_1_Click(sender As Object, e As EventArgs) Handles DB_1.Click
        只讀一次 = False
    End Sub

    Private Sub DC_1_Click(sender As Object, e As EventArgs) Handles DC_1.Click
        只讀一次 = False
    End Sub

    Private Sub DA_2_Click(sender As Object, e As EventArgs) Handles DA_2.Click
        只讀一次 = False
    End Sub
    Private Sub DB_2_Click(sender As Object, e As EventArgs) Handles DB_2.Click
        只讀一次 = False
    End Sub

    Private Sub DC_2_Click(sender As Object, e As EventArgs) Handles DC_2.Click
        只讀一次 = False
    End Sub

    Private Sub DA_3_Click(sender As Object, e As EventArgs) Handles DA_3.Click
        只讀一次 = False
    End Sub
    Private Sub DB_3_Click(sender As Object, e As EventArgs) Handles DB_3.Click
        只讀一次 = False
    End Sub

    Private Sub DC_3_Click(sender As Object, e As EventArgs) Handles DC_3.Click
        只讀一次 = False
    End Sub

    Private Sub DA_4_Click(sender As Object, e As EventArgs) Handles DA_4.Click
        只讀一次 = False
    End Sub
    Private Sub DB_4_Click(sender As Object, e As EventArgs) Handles DB_4.Click
        只讀一次 = False
    End Sub

    Private Sub DC_4_Click(sender As Object, e As EventArgs) Handles DC_4.Click
        只讀一次 = False
    End Sub

    Private Sub DA_5_Click(sender As Object, e As EventArgs) Handles DA_5.Click
        只讀一次 = False
    End Sub
    Private Sub DB_5_Click(sender As Object, e As EventArgs) Handles DB_5.Click
        只讀一次 = False
    End Sub

    Private Sub DC_5_Click(sender As Object, e As EventArgs) Handles DC_5.Click
        只讀一次 = False
    End Sub
    ''' <summary>
    ''' DA_1, DB_1 and DC_1 hold the same choices in three sets aligned by index. This lookup needs
    ''' equal item lists in the same order, and a SelectedIndex of -1 or out of range throws here.
    ''' </summary>
    Private Sub DA_1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DA_1.SelectedIndexChanged
        CA_1.Text = DA_1.Text
        ' The CB and CC text comes from the same index in the sibling boxes, not from their
        ' current selection, so the three text boxes agree before the routine below runs.
        CB_1.Text = DB_1.Items.Item(DA_1.SelectedIndex).ToString
        CC_1.Text = DC_1.Items.Item(DA_1.SelectedIndex).ToString
        ' Only the first handler after a reset calls 新群組碼2 and then sets the flag. Setting the
        ' sibling boxes' indexes below raises their handlers, which skip the call, so one user
        ' choice runs the routine once, not three times.
        If 只讀一次 = False Then
            只讀一次 = True
            新群組碼2()
        End If
        ' The index is copied to the siblings after the routine runs. Their handlers set DA_1 back
        ' to the same index, which raises no further event, so the three handlers stop after one
        ' pass.
        DB_1.SelectedIndex = DA_1.SelectedIndex
        DC_1.SelectedIndex = DA_1.SelectedIndex

    End Sub
    ''' <summary>
    ''' This mirrors DA_1 with DB_1 as the source. The texts are filled from the same index in DA_1
    ''' and DC_1.
    ''' </summary>
    Private Sub DB_1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DB_1.SelectedIndexChanged
        CA_1.Text = DA_1.Items.Item(DB_1.SelectedIndex).ToString
        CB_1.Text = DB_1.Text
        CC_1.Text = DC_1.Items.Item(DB_1.SelectedIndex).ToString
        If 只讀一次 = False Then
            只讀一次 = True
            新群組碼2()
        End If
        ' Setting DA_1 here raises DA_1's handler. Because the flag is already True, that handler
        ' only re-syncs and does not call 新群組碼2 again.
        DA_1.SelectedIndex = DB_1.SelectedIndex
        DC_1.SelectedIndex = DB_1.SelectedIndex
    End Sub

    ''' <summary>
    ''' This mirrors DA_1 with DC_1 as the source, using the same index lookup and the same
    ''' once-only call.
    ''' </summary>
    Private Sub DC_1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DC_1.SelectedIndexChanged
        CA_1.Text = DA_1.Items.Item(DC_1.SelectedIndex).ToString
        CB_1.Text = DB_1.Items.Item(DC_1.SelectedIndex).ToString
        CC_1.Text = DC_1.Text
        If 只讀一次 = False Then
            只讀一次 = True
            新群組碼2()
        End If
        DA_1.SelectedIndex = DC_1.SelectedIndex
        DB_1.SelectedIndex = DC_1.SelectedIndex
    End Sub


    ''' <summary>
    ''' Level 2 works the same way as level 1 but calls 新群組碼3. The three level-2 boxes must have
    ''' aligned item lists.
    ''' </summary>
    Private Sub DA_2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DA_2.SelectedIndexChanged
        CA_2.Text = DA_2.Text
        CB_2.Text = DB_2.Items.Item(DA_2.SelectedIndex).ToString
        CC_2.Text = DC_2.Items.Item(DA_2.SelectedIndex).ToString
        ' The flag is shared by all levels. A level-1 change that has already set it True blocks
        ' this call until a click or the row-click handler resets it.
        If 只讀一次 = False Then
            只讀一次 = True
            新群組碼3()
        End If
        DB_2.SelectedIndex = DA_2.SelectedIndex
        DC_2.SelectedIndex = DA_2.SelectedIndex
    End Sub
    ''' <summary>
    ''' This mirrors DA_2 with DB_2 as the source. The other two texts come from the same index.
    ''' </summary>
    Private Sub DB_2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DB_2.SelectedIndexChanged
        CA_2.Text = DA_2.Items.Item(DB_2.SelectedIndex).ToString
        CB_2.Text = DB_2.Text
        CC_2.Text = DC_2.Items.Item(DB_2.SelectedIndex).ToString
        If 只讀一次 = False Then
            只讀一次 = True
            新群組碼3()
        End If
        DA_2.SelectedIndex = DB_2.SelectedIndex
        DC_2.SelectedIndex = DB_2.SelectedIndex
    End Sub

    ''' <summary>
    ''' This mirrors DA_2 with DC_2 as the source, followed by the same index sync to DA_2 and DB_2.
    ''' </summary>
    Private Sub DC_2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DC_2.SelectedIndexChanged
        CA_2.Text = DA_2.Items.Item(DC_2.SelectedIndex).ToString
        CB_2.Text = DB_2.Items.Item(DC_2.SelectedIndex).ToString
        CC_2.Text = DC_2.Text
        If 只讀一次 = False Then
            只讀一次 = True
            新群組碼3()
        End If
        DA_2.SelectedIndex = DC_2.SelectedIndex
        DB_2.SelectedIndex = DC_2.SelectedIndex
    End Sub

    ''' <summary>
    ''' Level 3 works the same way as the levels above but calls 新群組碼4. CA_3, CB_3 and CC_3 are
    ''' filled before the call so the routine sees the new choice.
    ''' </summary>
    Private Sub DA_3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DA_3.SelectedIndexChanged
        CA_3.Text = DA_3.Text
        CB_3.Text = DB_3.Items.Item(DA_3.SelectedIndex).ToString
        CC_3.Text = DC_3.Items.Item(DA_3.SelectedIndex).ToString
        If 只讀一次 = False Then
            只讀一次 = True
            新群組碼4()
        End If
        DB_3.SelectedIndex = DA_3.SelectedIndex
        DC_3.SelectedIndex = DA_3.SelectedIndex
    End Sub
    ''' <summary>
    ''' This mirrors DA_3 with DB_3 as the source, then copies the index to DA_3 and DC_3, whose
    ''' handlers skip the call because the flag is already set.
    ''' </summary>
    Private Sub DB_3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DB_3.SelectedIndexChanged
        CA_3.Text = DA_3.Items.Item(DB_3.SelectedIndex).ToString
        CB_3.Text = DB_3.Text
        CC_3.Text = DC_3.Items.Item(DB_3.SelectedIndex).ToString
        If 只讀一次 = False Then
            只讀一次 = True
            新群組碼4()
        End If
        DA_3.SelectedIndex = DB_3.SelectedIndex
        DC_3.SelectedIndex = DB_3.SelectedIndex
    End Sub


End Class

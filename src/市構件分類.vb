''' <summary>
''' Maintains a four-level tree of item groups, each level shown in its own grid, and pushes the
''' selected group to whichever form opened this one. Clicking a row at one level fills that level's
''' name and code boxes, loads the next level filtered by the chosen code, and clears every deeper
''' grid and box, so the levels are always filled top to bottom. The ADD handlers derive the next
''' free child code from the last code found and insert it. The save handlers rename an item.
''' Level-2 adds and renames also write matching group-code records into the material database
''' through the nested helper routines. Shared module state carries values between calls and into
''' the SQL helper methods: PA1, PA10–PA13, PA20, PA48, PA49, conn, dr, da and cmd.
''' </summary>
Public Class 市構件分類
    ''' <summary>
    ''' Application startup folder, captured when the form is created; 新群組建置 uses it to build the
    ''' path of the group image it uploads.
    ''' </summary>
    Dim Str As String = Application.StartupPath
    ''' <summary>
    ''' Loads the top-level group list into 群組1_dgv. A new DataSet is created on every call and the
    ''' grid's DataSource is set to Nothing first, so no rows from an earlier load remain. The
    ''' connection is closed only after da.Fill has finished. Columns(0) is read after binding, so
    ''' the query must return at least one column. The next three routines follow the same steps for
    ''' levels 2–4.
    ''' </summary>
    Private Sub Set_群組清單1()
        Dim ds As New DataSet
        群組1_dgv.DataSource = Nothing
        ds.Clear()
        群組1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing : 群組1_dgv.ColumnHeadersHeight = 25 : 群組1_dgv.AllowUserToAddRows = False : 群組1_dgv.RowTemplate.Height = 25
        ' The query method is called first so the shared adapter da is ready before Fill runs.
        SQL_倉儲系統管理.SQL_物料群組_舊1() : da.Fill(ds) : 群組1_dgv.DataSource = ds.Tables(0) : conn.Close()
        群組1_dgv.Columns(0).FillWeight = 30
    End Sub
    ''' <summary>
    ''' Loads level 2 for the level-1 code currently held in B1_tb; when B1_tb is empty, PA10 is
    ''' empty as well.
    ''' </summary>
    Private Sub Set_群組清單2()
        Dim ds As New DataSet
        群組2_dgv.DataSource = Nothing
        ds.Clear()
        群組2_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing : 群組2_dgv.ColumnHeadersHeight = 25 : 群組2_dgv.AllowUserToAddRows = False : 群組2_dgv.RowTemplate.Height = 25
        ' The parent code goes into the shared PA10 right before the query call, which is how the
        ' selected level-1 code reaches the level-2 query.
        PA10 = B1_tb.Text
        SQL_倉儲系統管理.SQL_物料群組_舊2() : da.Fill(ds) : 群組2_dgv.DataSource = ds.Tables(0) : conn.Close()
        群組2_dgv.Columns(0).FillWeight = 40
    End Sub
    Private Sub Set_群組清單3()
        Dim ds As New DataSet
        群組3_dgv.DataSource = Nothing
        ds.Clear()
        群組3_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing : 群組3_dgv.ColumnHeadersHeight = 25 : 群組3_dgv.AllowUserToAddRows = False : 群組3_dgv.RowTemplate.Height = 25
        ' Level 3 is keyed on the level-2 code in B2_tb.
        PA10 = B2_tb.Text
        SQL_倉儲系統管理.SQL_物料群組_舊3() : da.Fill(ds) : 群組3_dgv.DataSource = ds.Tables(0) : conn.Close()
        群組3_dgv.Columns(0).FillWeight = 50
    End Sub
    Private Sub Set_群組清單4()
        Dim ds As New DataSet
        群組4_dgv.DataSource = Nothing
        ds.Clear()
        群組4_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing : 群組4_dgv.ColumnHeadersHeight = 25 : 群組4_dgv.AllowUserToAddRows = False : 群組4_dgv.RowTemplate.Height = 25
        ' Level 4 is keyed on the level-3 code in B3_tb.
        PA10 = B3_tb.Text
        SQL_倉儲系統管理.SQL_物料群組_舊4() : da.Fill(ds) : 群組4_dgv.DataSource = ds.Tables(0) : conn.Close()
        群組4_dgv.Columns(0).FillWeight = 60
    End Sub
    Private Sub 市構件分類_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub
    ''' <summary>
    ''' The first grid is filled when the form is first shown, not in Load. The lower levels stay
    ''' empty until the user clicks a row.
    ''' </summary>
    Private Sub 市構件分類_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Set_群組清單1()
    End Sub
    ''' <summary>
    ''' Selects a level-1 group. Each of the four CellClick handlers sets up its own level, loads
    ''' the level below, and clears everything below that, so no stale child lists are left on
    ''' screen.
    ''' </summary>
    Private Sub 群組1_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 群組1_dgv.CellClick
        ' RowIndex -1 is a click on the column header, which is ignored.
        If e.RowIndex = -1 Then
        Else
            ' The result set must contain columns named 項目 and 編碼. A DBNull value becomes an empty
            ' string through ToString.
            A1_tb.Text = 群組1_dgv.Rows(e.RowIndex).Cells("項目").Value.ToString
            B1_tb.Text = 群組1_dgv.Rows(e.RowIndex).Cells("編碼").Value.ToString
            ' C keeps the name as it was clicked, while A can be edited. 存檔2_bt_Click relies on
            ' this: A2 is the new name and C2 is the old one.
            C1_tb.Text = 群組1_dgv.Rows(e.RowIndex).Cells("項目").Value.ToString
            ' This must come after B1_tb is set, because Set_群組清單2 reads B1_tb into PA10.
            Set_群組清單2()
            群組3_dgv.DataSource = Nothing : 群組4_dgv.DataSource = Nothing
            A2_tb.Text = "" : A3_tb.Text = "" : A4_tb.Text = "" : B2_tb.Text = "" : B3_tb.Text = "" : B4_tb.Text = ""
            規則_tb.Text = B1_tb.Text
            規則1_tb.Text = A1_tb.Text '表顯
        End If
    End Sub
    ''' <summary>
    ''' Selects a level-2 group, loads level 3, and clears level 4.
    ''' </summary>
    Private Sub 群組2_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 群組2_dgv.CellClick
        If e.RowIndex = -1 Then

        Else
            A2_tb.Text = 群組2_dgv.Rows(e.RowIndex).Cells("項目").Value.ToString
            B2_tb.Text = 群組2_dgv.Rows(e.RowIndex).Cells("編碼").Value.ToString
            C2_tb.Text = 群組2_dgv.Rows(e.RowIndex).Cells("項目").Value.ToString
            Set_群組清單3()
            群組4_dgv.DataSource = Nothing
            A3_tb.Text = "" : A4_tb.Text = "" : B3_tb.Text = "" : B4_tb.Text = ""
            規則_tb.Text = B2_tb.Text
            規則1_tb.Text = A2_tb.Text  '表顯
            ' When this form was opened from 物料採購統計表, the level-2 code is passed back in PA1 and
            ' that form's read button is clicked programmatically.
            If 舊群組開啟位置 = "物料採購統計表" Then
                PA1 = 規則_tb.Text
                InvokeOnClick(物料採購統計表.讀取_bt, EventArgs.Empty)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Selects a level-3 group and loads level 4.
    ''' </summary>
    Private Sub 群組3_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 群組3_dgv.CellClick
        If e.RowIndex = -1 Then

        Else
            A3_tb.Text = 群組3_dgv.Rows(e.RowIndex).Cells("項目").Value.ToString
            B3_tb.Text = 群組3_dgv.Rows(e.RowIndex).Cells("編碼").Value.ToString
            C3_tb.Text = 群組3_dgv.Rows(e.RowIndex).Cells("項目").Value.ToString
            ' Only the level-4 boxes are cleared here. Set_群組清單4 has already rebound the level-4
            ' grid.
            Set_群組清單4()
            A4_tb.Text = "" : B4_tb.Text = ""
            規則_tb.Text = B3_tb.Text
            規則1_tb.Text = A3_tb.Text  '表頭
            ' The three opener checks are independent Ifs on the shared 舊群組開啟位置 string. Each one
            ' sets PA1 to the level-3 code, sets 精準 to True, and then clicks that form's keyword
            ' button.
            If 舊群組開啟位置 = "物料資料庫" Then
                PA1 = 規則_tb.Text : 精準 = True
                InvokeOnClick(物料資料庫.關鍵字_bt, EventArgs.Empty)
            End If
            If 舊群組開啟位置 = "專案項目BOM表" Then
                PA1 = 規則_tb.Text : 精準 = True
                InvokeOnClick(專案項目BOM表.關鍵字_bt, EventArgs.Empty)
            End If
            If 舊群組開啟位置 = "請購單申請" Then
                PA1 = 規則_tb.Text : 精準 = True
                InvokeOnClick(請購單申請.關鍵字_bt, EventArgs.Empty)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Selects a leaf (level-4) group and notifies the opener. No deeper level is loaded.
    ''' </summary>
    Private Sub 群組4_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 群組4_dgv.CellClick
        If e.RowIndex = -1 Then

        Else
            A4_tb.Text = 群組4_dgv.Rows(e.RowIndex).Cells("項目").Value.ToString
            B4_tb.Text = 群組4_dgv.Rows(e.RowIndex).Cells("編碼").Value.ToString
            C4_tb.Text = 群組4_dgv.Rows(e.RowIndex).Cells("項目").Value.ToString
            規則_tb.Text = B4_tb.Text
            規則1_tb.Text = A4_tb.Text  '表頭
            ' With 物料資料庫 as the opener, the switch 改料號原則_ts chooses between a plain keyword search
            ' and a search that also prefills that form's group and name fields.
            If 舊群組開啟位置 = "物料資料庫" Then
                If 物料資料庫.改料號原則_ts.Checked = False Then
                    PA1 = 規則_tb.Text : 精準 = True
                    InvokeOnClick(物料資料庫.關鍵字_bt, EventArgs.Empty)

                Else
                    ' After the search runs, both group-code fields are set to the level-2 code
                    ' plus its clicked name. For example, B2 "3B" and C2 "Bolt" give "3B-Bolt".
                    ' The three name fields receive the level-4 name and 物料原則_tb receives the
                    ' level-4 code.
                    PA1 = 規則_tb.Text : 精準 = True
                    InvokeOnClick(物料資料庫.關鍵字_bt, EventArgs.Empty)
                    物料資料庫.群組碼1_tb.Text = B2_tb.Text & "-" & C2_tb.Text
                    物料資料庫.品名1_tb.Text = ""
                    物料資料庫.品名2_tb.Text = ""
                    物料資料庫.品名3_tb.Text = ""
                    物料資料庫.群組碼10_tb.Text = B2_tb.Text & "-" & C2_tb.Text
                    物料資料庫.物料原則_tb.Text = 規則_tb.Text
                    物料資料庫.品名1_tb.Text = 規則1_tb.Text
                    物料資料庫.品名2_tb.Text = 規則1_tb.Text
                    物料資料庫.品名3_tb.Text = 規則1_tb.Text
                End If

            End If
            ' The BOM and requisition openers get the same level-4 code search as at level 3.
            If 舊群組開啟位置 = "專案項目BOM表" Then
                PA1 = 規則_tb.Text : 精準 = True
                InvokeOnClick(專案項目BOM表.關鍵字_bt, EventArgs.Empty)
            End If
            If 舊群組開啟位置 = "請購單申請" Then
                PA1 = 規則_tb.Text : 精準 = True
                InvokeOnClick(請購單申請.關鍵字_bt, EventArgs.Empty)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds a top-level group. The next code is one step past the code of the row the lookup
    ''' returns, counting 1–9 and then A–Z. If there are no rows, the first code is "1". After "Z"
    ''' the level is full, so one parent has at most 35 codes.
    ''' </summary>
    Private Sub ADD1_tb_Click(sender As Object, e As EventArgs) Handles ADD1_tb.Click
        ' Unlike ADD2–4, this lookup sets no PA10 first, because level 1 has no parent.
        SQL_倉儲系統管理.SQL_查詢群組_舊1()
        ' A row found means codes exist already. The shared reader dr is not closed in this
        ' handler.
        If dr.Read = True Then
            ' Each line compares the whole code. For example, "9" gives "A" and "Y" gives "Z". A
            ' code matching none of the listed values leaves 規則_tb with the text it already had.
            If dr("編碼").ToString = "1" Then 規則_tb.Text = "2"
            If dr("編碼").ToString = "2" Then 規則_tb.Text = "3"
            If dr("編碼").ToString = "3" Then 規則_tb.Text = "4"
            If dr("編碼").ToString = "4" Then 規則_tb.Text = "5"
            If dr("編碼").ToString = "5" Then 規則_tb.Text = "6"
            If dr("編碼").ToString = "6" Then 規則_tb.Text = "7"
            If dr("編碼").ToString = "7" Then 規則_tb.Text = "8"
            If dr("編碼").ToString = "8" Then 規則_tb.Text = "9"
            If dr("編碼").ToString = "9" Then 規則_tb.Text = "A"
            If dr("編碼").ToString = "A" Then 規則_tb.Text = "B"
            If dr("編碼").ToString = "B" Then 規則_tb.Text = "C"
            If dr("編碼").ToString = "C" Then 規則_tb.Text = "D"
            If dr("編碼").ToString = "D" Then 規則_tb.Text = "E"
            If dr("編碼").ToString = "E" Then 規則_tb.Text = "F"
            If dr("編碼").ToString = "F" Then 規則_tb.Text = "G"
            If dr("編碼").ToString = "G" Then 規則_tb.Text = "H"
            If dr("編碼").ToString = "H" Then 規則_tb.Text = "I"
            If dr("編碼").ToString = "I" Then 規則_tb.Text = "J"
            If dr("編碼").ToString = "J" Then 規則_tb.Text = "K"
            If dr("編碼").ToString = "K" Then 規則_tb.Text = "L"
            If dr("編碼").ToString = "L" Then 規則_tb.Text = "M"
            If dr("編碼").ToString = "M" Then 規則_tb.Text = "N"
            If dr("編碼").ToString = "N" Then 規則_tb.Text = "O"
            If dr("編碼").ToString = "O" Then 規則_tb.Text = "P"
            If dr("編碼").ToString = "P" Then 規則_tb.Text = "Q"
            If dr("編碼").ToString = "Q" Then 規則_tb.Text = "R"
            If dr("編碼").ToString = "R" Then 規則_tb.Text = "S"
            If dr("編碼").ToString = "S" Then 規則_tb.Text = "T"
            If dr("編碼").ToString = "T" Then 規則_tb.Text = "U"
            If dr("編碼").ToString = "U" Then 規則_tb.Text = "V"
            If dr("編碼").ToString = "V" Then 規則_tb.Text = "W"
            If dr("編碼").ToString = "W" Then 規則_tb.Text = "X"
            If dr("編碼").ToString = "X" Then 規則_tb.Text = "Y"
            If dr("編碼").ToString = "Y" Then 規則_tb.Text = "Z"
            ' "Z" is the last value in the sequence. The handler stops here before any prompt or
            ' insert, leaving 規則_tb as it was.
            If dr("編碼").ToString = "Z" Then MsgBox("第一層編碼已滿無法再新增!!") : Exit Sub  '滿了就系統跳掉
        Else
            規則_tb.Text = "1"
        End If
        ' InputBox returns an empty string both for Cancel and for an empty entry, so the next
        ' check handles both cases.
        PA11 = InputBox("請輸入要新增的項目名稱")
        ' Clearing 規則_tb keeps the code it just computed from being mistaken for a real group.
        If PA11 = "" Then MsgBox("沒有輸入項目名稱無法新增!!") : 規則_tb.Text = "" : Exit Sub
        PA12 = 規則_tb.Text      '設定 群組 來源按鈕選擇
        規則1_tb.Text = PA11 '表顯
        ' PA13 tells the insert which level the new row belongs to. PA11 holds the name and PA12
        ' holds the code.
        PA13 = "1"
        SQL_倉儲系統管理.SQL_舊群組_新增()
        ' After the top level is reloaded, the lower grids are unbound because their parent
        ' selection may no longer match.
        Set_群組清單1() : 群組2_dgv.DataSource = Nothing : 群組3_dgv.DataSource = Nothing : 群組4_dgv.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' Adds a child under the level-1 group currently in B1_tb. Only the last character of the
    ''' found code is stepped. For example, with parent "3" and last code "3A", the new code is
    ''' "3B". With no children yet, it is "31".
    ''' </summary>
    Private Sub ADD2_tb_Click(sender As Object, e As EventArgs) Handles ADD2_tb.Click
        ' An empty B1_tb (no level-1 row clicked) gives a code with no parent prefix.
        PA10 = B1_tb.Text
        SQL_倉儲系統管理.SQL_查詢群組_舊2()
        If dr.Read = True Then
            ' Right(...,1) takes only the final character, so the parent prefix is rebuilt from
            ' B1_tb and is not copied from the found code.
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "1" Then 規則_tb.Text = B1_tb.Text & "2"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "2" Then 規則_tb.Text = B1_tb.Text & "3"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "3" Then 規則_tb.Text = B1_tb.Text & "4"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "4" Then 規則_tb.Text = B1_tb.Text & "5"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "5" Then 規則_tb.Text = B1_tb.Text & "6"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "6" Then 規則_tb.Text = B1_tb.Text & "7"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "7" Then 規則_tb.Text = B1_tb.Text & "8"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "8" Then 規則_tb.Text = B1_tb.Text & "9"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "9" Then 規則_tb.Text = B1_tb.Text & "A"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "A" Then 規則_tb.Text = B1_tb.Text & "B"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "B" Then 規則_tb.Text = B1_tb.Text & "C"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "C" Then 規則_tb.Text = B1_tb.Text & "D"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "D" Then 規則_tb.Text = B1_tb.Text & "E"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "E" Then 規則_tb.Text = B1_tb.Text & "F"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "F" Then 規則_tb.Text = B1_tb.Text & "G"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "G" Then 規則_tb.Text = B1_tb.Text & "H"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "H" Then 規則_tb.Text = B1_tb.Text & "I"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "I" Then 規則_tb.Text = B1_tb.Text & "J"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "J" Then 規則_tb.Text = B1_tb.Text & "K"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "K" Then 規則_tb.Text = B1_tb.Text & "L"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "L" Then 規則_tb.Text = B1_tb.Text & "M"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "M" Then 規則_tb.Text = B1_tb.Text & "N"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "N" Then 規則_tb.Text = B1_tb.Text & "O"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "O" Then 規則_tb.Text = B1_tb.Text & "P"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "P" Then 規則_tb.Text = B1_tb.Text & "Q"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "Q" Then 規則_tb.Text = B1_tb.Text & "R"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "R" Then 規則_tb.Text = B1_tb.Text & "S"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "S" Then 規則_tb.Text = B1_tb.Text & "T"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "T" Then 規則_tb.Text = B1_tb.Text & "U"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "U" Then 規則_tb.Text = B1_tb.Text & "V"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "V" Then 規則_tb.Text = B1_tb.Text & "W"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "W" Then 規則_tb.Text = B1_tb.Text & "X"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "X" Then 規則_tb.Text = B1_tb.Text & "Y"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "Y" Then 規則_tb.Text = B1_tb.Text & "Z"
            ' Same full-level stop as level 1, for children of this parent.
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "Z" Then MsgBox("第二層編碼已滿無法再新增!!") : Exit Sub  '滿了就系統跳掉
        Else
            規則_tb.Text = B1_tb.Text & "1"
        End If
        PA11 = InputBox("請輸入要新增的項目名稱")
        If PA11 = "" Then MsgBox("沒有輸入項目名稱無法新增!!") : 規則_tb.Text = "" : Exit Sub
        PA12 = 規則_tb.Text      '設定 群組 來源按鈕選擇
        規則1_tb.Text = PA11 '表顯
        PA13 = "2"
        SQL_倉儲系統管理.SQL_舊群組_新增()
        ' Level 2 is the only level whose add also creates material-database group records. 新群組建置
        ' reads 規則_tb and 規則1_tb, which still hold the new code and name at this point.
        Set_群組清單2() : 群組3_dgv.DataSource = Nothing : 群組4_dgv.DataSource = Nothing
        新群組建置()
    End Sub
    ''' <summary>
    ''' Adds a level-3 child under the code in B2_tb. The stepping works as in ADD2, so "3B4" gives
    ''' "3B5".
    ''' </summary>
    Private Sub ADD3_tb_Click(sender As Object, e As EventArgs) Handles ADD3_tb.Click
        PA10 = B2_tb.Text
        SQL_倉儲系統管理.SQL_查詢群組_舊3()
        If dr.Read = True Then
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "1" Then 規則_tb.Text = B2_tb.Text & "2"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "2" Then 規則_tb.Text = B2_tb.Text & "3"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "3" Then 規則_tb.Text = B2_tb.Text & "4"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "4" Then 規則_tb.Text = B2_tb.Text & "5"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "5" Then 規則_tb.Text = B2_tb.Text & "6"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "6" Then 規則_tb.Text = B2_tb.Text & "7"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "7" Then 規則_tb.Text = B2_tb.Text & "8"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "8" Then 規則_tb.Text = B2_tb.Text & "9"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "9" Then 規則_tb.Text = B2_tb.Text & "A"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "A" Then 規則_tb.Text = B2_tb.Text & "B"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "B" Then 規則_tb.Text = B2_tb.Text & "C"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "C" Then 規則_tb.Text = B2_tb.Text & "D"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "D" Then 規則_tb.Text = B2_tb.Text & "E"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "E" Then 規則_tb.Text = B2_tb.Text & "F"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "F" Then 規則_tb.Text = B2_tb.Text & "G"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "G" Then 規則_tb.Text = B2_tb.Text & "H"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "H" Then 規則_tb.Text = B2_tb.Text & "I"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "I" Then 規則_tb.Text = B2_tb.Text & "J"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "J" Then 規則_tb.Text = B2_tb.Text & "K"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "K" Then 規則_tb.Text = B2_tb.Text & "L"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "L" Then 規則_tb.Text = B2_tb.Text & "M"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "M" Then 規則_tb.Text = B2_tb.Text & "N"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "N" Then 規則_tb.Text = B2_tb.Text & "O"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "O" Then 規則_tb.Text = B2_tb.Text & "P"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "P" Then 規則_tb.Text = B2_tb.Text & "Q"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "Q" Then 規則_tb.Text = B2_tb.Text & "R"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "R" Then 規則_tb.Text = B2_tb.Text & "S"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "S" Then 規則_tb.Text = B2_tb.Text & "T"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "T" Then 規則_tb.Text = B2_tb.Text & "U"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "U" Then 規則_tb.Text = B2_tb.Text & "V"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "V" Then 規則_tb.Text = B2_tb.Text & "W"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "W" Then 規則_tb.Text = B2_tb.Text & "X"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "X" Then 規則_tb.Text = B2_tb.Text & "Y"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "Y" Then 規則_tb.Text = B2_tb.Text & "Z"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "Z" Then MsgBox("第三層編碼已滿無法再新增!!") : Exit Sub  '滿了就系統跳掉
        Else
            規則_tb.Text = B2_tb.Text & "1"
        End If
        PA11 = InputBox("請輸入要新增的項目名稱")
        If PA11 = "" Then MsgBox("沒有輸入項目名稱無法新增!!") : 規則_tb.Text = "" : Exit Sub
        PA12 = 規則_tb.Text      '設定 群組 來源按鈕選擇
        規則1_tb.Text = PA11 '表顯
        PA13 = "3"
        SQL_倉儲系統管理.SQL_舊群組_新增()
        ' Only level 4 is unbound here. Levels 1 and 2 keep their current selection.
        Set_群組清單3() : 群組4_dgv.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' Adds a level-4 child under the code in B3_tb. Its stepping and full-level rule are the same
    ''' as at the other levels.
    ''' </summary>
    Private Sub ADD4_tb_Click(sender As Object, e As EventArgs) Handles ADD4_tb.Click
        PA10 = B3_tb.Text
        SQL_倉儲系統管理.SQL_查詢群組_舊4()
        If dr.Read = True Then
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "1" Then 規則_tb.Text = B3_tb.Text & "2"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "2" Then 規則_tb.Text = B3_tb.Text & "3"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "3" Then 規則_tb.Text = B3_tb.Text & "4"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "4" Then 規則_tb.Text = B3_tb.Text & "5"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "5" Then 規則_tb.Text = B3_tb.Text & "6"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "6" Then 規則_tb.Text = B3_tb.Text & "7"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "7" Then 規則_tb.Text = B3_tb.Text & "8"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "8" Then 規則_tb.Text = B3_tb.Text & "9"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "9" Then 規則_tb.Text = B3_tb.Text & "A"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "A" Then 規則_tb.Text = B3_tb.Text & "B"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "B" Then 規則_tb.Text = B3_tb.Text & "C"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "C" Then 規則_tb.Text = B3_tb.Text & "D"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "D" Then 規則_tb.Text = B3_tb.Text & "E"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "E" Then 規則_tb.Text = B3_tb.Text & "F"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "F" Then 規則_tb.Text = B3_tb.Text & "G"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "G" Then 規則_tb.Text = B3_tb.Text & "H"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "H" Then 規則_tb.Text = B3_tb.Text & "I"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "I" Then 規則_tb.Text = B3_tb.Text & "J"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "J" Then 規則_tb.Text = B3_tb.Text & "K"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "K" Then 規則_tb.Text = B3_tb.Text & "L"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "L" Then 規則_tb.Text = B3_tb.Text & "M"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "M" Then 規則_tb.Text = B3_tb.Text & "N"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "N" Then 規則_tb.Text = B3_tb.Text & "O"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "O" Then 規則_tb.Text = B3_tb.Text & "P"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "P" Then 規則_tb.Text = B3_tb.Text & "Q"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "Q" Then 規則_tb.Text = B3_tb.Text & "R"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "R" Then 規則_tb.Text = B3_tb.Text & "S"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "S" Then 規則_tb.Text = B3_tb.Text & "T"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "T" Then 規則_tb.Text = B3_tb.Text & "U"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "U" Then 規則_tb.Text = B3_tb.Text & "V"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "V" Then 規則_tb.Text = B3_tb.Text & "W"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "W" Then 規則_tb.Text = B3_tb.Text & "X"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "X" Then 規則_tb.Text = B3_tb.Text & "Y"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "Y" Then 規則_tb.Text = B3_tb.Text & "Z"
            If Microsoft.VisualBasic.Right(dr("編碼").ToString, 1) = "Z" Then MsgBox("第四層編碼已滿無法再新增!!") : Exit Sub  '滿了就系統跳掉
        Else
            規則_tb.Text = B3_tb.Text & "1"
        End If
        PA11 = InputBox("請輸入要新增的項目名稱")
        If PA11 = "" Then MsgBox("沒有輸入項目名稱無法新增!!") : 規則_tb.Text = "" : Exit Sub
        PA12 = 規則_tb.Text      '設定 群組 來源按鈕選擇
        規則1_tb.Text = PA11 '表顯
        PA13 = "4"
        ' The level-4 grid is reloaded right after the insert so the new leaf appears.
        SQL_倉儲系統管理.SQL_舊群組_新增() : Set_群組清單4()
    End Sub
    ''' <summary>
    ''' Renames a level-1 group after confirmation. PA11 carries the edited name and PA12 carries
    ''' the unchanged code, which identifies the row.
    ''' </summary>
    Private Sub 存檔1_bt_Click(sender As Object, e As EventArgs) Handles 存檔1_bt.Click
        Dim results As DialogResult = MessageBox.Show("請確定是否要修改項目名稱?", "請選擇", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If results = DialogResult.Yes Then
            ' Here 規則_tb receives the name, not the code that the click handlers put in it.
            PA11 = A1_tb.Text : PA12 = B1_tb.Text
            規則_tb.Text = A1_tb.Text

            SQL_倉儲系統管理.SQL_舊群組_修改() : Set_群組清單1()
        End If
    End Sub
    ''' <summary>
    ''' Closes the shared connection and reader and then reopens the connection, so every statement
    ''' in the insert and rename chains starts from a freshly opened connection.
    ''' </summary>
    Private Sub 共用()
        conn.Close() : dr.Close() : ConnOpen()
    End Sub
    ''' <summary>
    ''' Runs whatever statement is in the shared SQL1 on the shared command and connection, as a
    ''' non-query.
    ''' </summary>
    Private Sub SET_新增按鈕程式共用3()
        cmd.Connection = conn : cmd.CommandText = SQL1
        Try
            cmd.ExecuteNonQuery()
        Finally
            ' Finally closes the connection and reader even when ExecuteNonQuery throws. The
            ' exception still propagates, and the statements after it in the chain do not run.
            conn.Close() : dr.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Creates material-database group-code records for a newly added level-2 group. It runs four
    ''' duplicate checks, one main and three 語轉 variants, nested so that each runs only when the one
    ''' before it found nothing. A row found by any check ends the routine silently. When none finds
    ''' a row, it inserts four records, bumps the group image version, and updates that image.
    ''' </summary>
    Private Sub 新群組建置()
        ' The key is the code, a dash and the name. For example, code "3B" with name "Bolt" gives
        ' "3B-Bolt".
        PA20 = 規則_tb.Text & "-" & 規則1_tb.Text
        ConnOpen()
        SQL_倉儲系統管理.SQL_物料資料庫_群組碼重複查詢1() : CmdSet_For_dr()
        ' An empty branch means a duplicate was found, so nothing is written.
        If dr.Read = True Then
        Else
            ConnOpen()
            SQL_倉儲系統管理.SQL_物料資料庫_群組碼重複查詢_語轉1_1() : CmdSet_For_dr()
            If dr.Read = True Then
            Else
                ConnOpen()
                SQL_倉儲系統管理.SQL_物料資料庫_群組碼重複查詢_語轉2_1() : CmdSet_For_dr()
                If dr.Read = True Then
                Else
                    ConnOpen()
                    SQL_倉儲系統管理.SQL_物料資料庫_群組碼重複查詢_語轉3_1() : CmdSet_For_dr()
                    If dr.Read = True Then
                    Else
                        ' PA49 first carries this category text into the four inserts. It is later
                        ' reused for the image path, so this order must stay.
                        PA49 = "D、市購件"
                        共用() : SQL_倉儲系統管理.SQL_物料資料庫_新增群組碼1() : SET_新增按鈕程式共用3()
                        共用() : SQL_倉儲系統管理.SQL_物料資料庫_新增群組碼_語轉11() : SET_新增按鈕程式共用3()
                        共用() : SQL_倉儲系統管理.SQL_物料資料庫_新增群組碼_語轉21() : SET_新增按鈕程式共用3()
                        共用() : SQL_倉儲系統管理.SQL_物料資料庫_新增群組碼_語轉31() : SET_新增按鈕程式共用3()


                        ' ST is declared here and starts at 0. If the version lookup returns no
                        ' row, the version written is "V00".
                        SQL_倉儲系統管理.SQL_物料圖庫_群組圖片版本1() : Dim ST As Integer
                        If dr.Read = True Then
                            If dr("版本").ToString = "" Then
                                ST = 0
                            Else
                                ' Takes characters 2–3 of the stored version and adds one. For
                                ' example, "V07" gives 8, and "V12" gives 13.
                                ST = CInt(CDbl(Mid(dr("版本").ToString, 2, 2)) + 1)
                            End If
                        End If
                        ' Pads one-digit numbers, so 8 gives "V08" and 13 gives "V13".
                        If ST < 10 Then
                            PA48 = "V" & "0" & ST
                        Else
                            PA48 = "V" & ST
                        End If
                        ' The image sent is LOGG.jpg from the startup folder.
                        PA49 = Str + "\LOGG.jpg" '圖片上傳路徑 圖片名稱
                        SQL_倉儲系統管理.SQL_物料圖庫_群組圖片修改1()
                        ' PA49 is emptied after use, so the path does not leak into later
                        ' statements that read it.
                        conn.Close() : PA49 = ""
                        ' The 物料資料庫 opener is refreshed through its 市購新增_bt button, but only when
                        ' the whole insert path has run.
                        If 舊群組開啟位置 = "物料資料庫" Then
                            InvokeOnClick(物料資料庫.市購新增_bt, EventArgs.Empty)
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Propagates a level-2 rename into the material database. It runs three reverse duplicate
    ''' checks on the new code-and-name key, showing a message and closing the connection and reader
    ''' if any one finds a row. Otherwise it runs eleven update statements in a fixed order.
    ''' </summary>
    Private Sub 新群組修改()
        ' A2 holds the edited name. For example, "3B" with the new name "Hex Bolt" gives "3B-Hex
        ' Bolt".
        PA20 = B2_tb.Text & "-" & A2_tb.Text
        共用() : SQL_倉儲系統管理.SQL_物料資料庫_群組碼重複查詢_語轉反11() : CmdSet_For_dr()
        ' The checks are nested, so one duplicate message at most is shown and the later checks
        ' are skipped.
        If dr.Read = True Then
            MsgBox("資料重複，請從新輸入或檢查?")
            conn.Close() : dr.Close()
        Else
            共用() : SQL_倉儲系統管理.SQL_物料資料庫_群組碼重複查詢_語轉反21() : CmdSet_For_dr()
            If dr.Read = True Then
                MsgBox("資料重複，請從新輸入或檢查?")
                conn.Close() : dr.Close()
            Else
                共用() : SQL_倉儲系統管理.SQL_物料資料庫_群組碼重複查詢_語轉反31() : CmdSet_For_dr()
                If dr.Read = True Then
                    MsgBox("資料重複，請從新輸入或檢查?")
                    conn.Close() : dr.Close()
                Else
                    ' PA is built from the new name (A2) and PA3 from the name captured at click
                    ' time (C2). The update statements receive both keys.
                    PA = B2_tb.Text & "-" & A2_tb.Text '修改搜尋比對值
                    PA3 = B2_tb.Text & "-" & C2_tb.Text '修改目的值
                    If PA = "" Then MsgBox("沒有輸入修改內容!!") : Exit Sub
                    PA49 = "D、市購件"
                    共用() : SQL_倉儲系統管理.SQL_物料資料庫_群組碼修改0_11() : CmdSet_For_dr()  '0:修改後為空值
                    共用() : SQL_倉儲系統管理.SQL_物料資料庫_群組碼修改0_21() : CmdSet_For_dr()
                    共用() : SQL_倉儲系統管理.SQL_物料資料庫_群組碼修改0_31() : CmdSet_For_dr()
                    共用() : SQL_倉儲系統管理.SQL_物料資料庫_群組碼修改11() : CmdSet_For_dr() '1.修改群組碼
                    共用() : SQL_倉儲系統管理.SQL_物料資料庫_群組碼修改21() : CmdSet_For_dr() '2.修改品名1
                    共用() : SQL_倉儲系統管理.SQL_物料資料庫_群組碼修改31() : CmdSet_For_dr() '3.修改品名2
                    共用() : SQL_倉儲系統管理.SQL_物料資料庫_群組碼修改41() : CmdSet_For_dr() '4.修改品名3 
                    共用() : SQL_倉儲系統管理.SQL_物料資料庫_群組碼修改51() : CmdSet_For_dr() '5.修改物料原則
                    共用() : SQL_倉儲系統管理.SQL_物料資料庫_群組碼修改61() : CmdSet_For_dr() '6.修改物料原則
                    共用() : SQL_倉儲系統管理.SQL_物料資料庫_群組碼修改71() : CmdSet_For_dr() '7.修改物料原則
                    共用() : SQL_倉儲系統管理.SQL_物料資料庫_群組碼修改81() : CmdSet_For_dr() '8.修改物料原則
                    ' The connection is closed once after the whole chain. The opener is refreshed
                    ' only when all checks passed.
                    conn.Close()
                    If 舊群組開啟位置 = "物料資料庫" Then
                        InvokeOnClick(物料資料庫.市購新增_bt, EventArgs.Empty)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Renames a level-2 group in the group table and then in the material database.
    ''' </summary>
    Private Sub 存檔2_bt_Click(sender As Object, e As EventArgs) Handles 存檔2_bt.Click
        ' C2_tb is filled only by a row click, so an empty C2 means no row has been picked since
        ' the last reset.
        If C2_tb.Text = "" Then
            MsgBox("請重新使用滑鼠點選下方要修改的資料!!")
            Exit Sub
        End If
        ' An empty new name is refused before the confirmation prompt.
        If A2_tb.Text = "" Then MsgBox("沒有輸入修改內容!!") : Exit Sub
        Dim results As DialogResult = MessageBox.Show("請確定是否要修改項目名稱?", "請選擇", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If results = DialogResult.Yes Then
            ' PA12 (the code) identifies the row, and PA11 holds the new name.
            PA11 = A2_tb.Text : PA12 = B2_tb.Text
            規則1_tb.Text = A2_tb.Text
            ' Reloading the grid does not clear C2_tb, so 新群組修改 still sees the old name in C2 and
            ' the new one in A2.
            SQL_倉儲系統管理.SQL_舊群組_修改() : Set_群組清單2()
            新群組修改()
        End If
    End Sub
    ''' <summary>
    ''' Renames a level-3 group in the group table only, with no material-database update.
    ''' </summary>
    Private Sub 存檔3_bt_Click(sender As Object, e As EventArgs) Handles 存檔3_bt.Click
        Dim results As DialogResult = MessageBox.Show("請確定是否要修改項目名稱?", "請選擇", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If results = DialogResult.Yes Then
            PA11 = A3_tb.Text : PA12 = B3_tb.Text
            規則_tb.Text = A3_tb.Text
            SQL_倉儲系統管理.SQL_舊群組_修改() : Set_群組清單3()
        End If
    End Sub
    ''' <summary>
    ''' Renames a level-4 group in the group table only. Like level 3, it sets 規則_tb to the name.
    ''' </summary>
    Private Sub 存檔4_bt_Click(sender As Object, e As EventArgs) Handles 存檔4_bt.Click
        Dim results As DialogResult = MessageBox.Show("請確定是否要修改項目名稱?", "請選擇", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If results = DialogResult.Yes Then
            PA11 = A4_tb.Text : PA12 = B4_tb.Text
            規則_tb.Text = A4_tb.Text
            SQL_倉儲系統管理.SQL_舊群組_修改() : Set_群組清單4()
        End If
    End Sub
End Class

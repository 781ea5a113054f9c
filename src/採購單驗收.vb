' Runs the goods-receipt screen for approved purchase orders: it loads approved orders, their
' lines, pending inbound requests, items without part numbers and the detail of a chosen inbound
' order into grids. Every query goes through shared module state, with parameters placed in fields
' such as PA1, PA3 and PA20 and results read back through the shared adapter da or reader dr. So
' each load assigns its parameters, calls an SQL_ method, fills or reads, then closes conn.
' Clicking an approved order fills the header boxes and loads its lines, and clicking an inbound
' request loads its detail through Set_清單.
Imports System.Drawing.Printing
Partial Public Class 採購單驗收
    Inherits Form
    '******************--******************--******************--******************--******************--******************'
    Private Sub Set_清單() '核准後的採購 這層表單 在入庫驗收清點時，是無法事後修改

        ' A new DataSet is made on every call, so each reload binds a fresh table and the spec
        ' text rewritten below never builds on a previous pass.
        Dim ds4 As New DataSet

        入庫明細_dgv.DataSource = Nothing
        ds4.Clear()

        入庫明細_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing '把Header adjust 功能打開
        入庫明細_dgv.ColumnHeadersHeight = 25 '定義header大小
        入庫明細_dgv.AllowUserToAddRows = False ' 清除時表空白行拿掉

        ' Only an exact single selection changes the row height, for example just 中間距_ch gives 45.
        ' Any other mix of the three boxes leaves the template height as it was.
        If 小間距_ch.Checked = False And 中間距_ch.Checked = False And 大間距_ch.Checked = True Then '顯示設定為高速
            入庫明細_dgv.RowTemplate.Height = 65
        ElseIf 小間距_ch.Checked = False And 中間距_ch.Checked = True And 大間距_ch.Checked = False Then
            入庫明細_dgv.RowTemplate.Height = 45
        ElseIf 小間距_ch.Checked = True And 中間距_ch.Checked = False And 大間距_ch.Checked = False Then
            入庫明細_dgv.RowTemplate.Height = 25
        End If

        ' The query takes its inbound order number from the shared PA20 field, so this must be set
        ' before the call. Callers must fill 指定入庫單號1_tb first.
        PA20 = 指定入庫單號1_tb.Text

        SQL_請採購系統管理.SQL_建築物料來料驗收與指定入庫_入庫明細()

        ' The adapter da was prepared by the query call just above. The connection is closed once
        ' the table is bound.
        da.Fill(ds4)
        入庫明細_dgv.DataSource = ds4.Tables(0)
        入庫明細_dgv.CancelEdit() ' Mono's stray editor on rebinding, see 物料資料庫.Set_清單1 (物料資料庫.群組與比對清單.vb)
        conn.Close()

        入庫明細_dgv.Columns(0).Visible = False
        入庫明細_dgv.Columns(2).FillWeight = 250
        入庫明細_dgv.Columns(3).FillWeight = 250
        入庫明細_dgv.Columns(4).FillWeight = 100
        入庫明細_dgv.Columns(5).FillWeight = 100
        入庫明細_dgv.Columns(6).FillWeight = 90
        入庫明細_dgv.Columns(7).FillWeight = 150
        入庫明細_dgv.Columns(8).Visible = False
        入庫明細_dgv.Columns(9).Visible = False
        入庫明細_dgv.Columns(10).Visible = False

        入庫明細_dgv.Columns("A2").Visible = False
        入庫明細_dgv.Columns("A3").Visible = False
        入庫明細_dgv.Columns("A4").Visible = False
        入庫明細_dgv.Columns("A5").Visible = False
        入庫明細_dgv.Columns("A6").Visible = False
        入庫明細_dgv.Columns("A7").Visible = False
        入庫明細_dgv.Columns("A8").Visible = False
        '規格庫指定
        入庫明細_dgv.Columns("規格庫編號").Visible = False
        入庫明細_dgv.Columns("規格庫抬頭指定").Visible = False
        入庫明細_dgv.Columns("群組碼1").Visible = False
        入庫明細_dgv.Columns("群組碼1").Visible = False

        入庫明細_dgv.Columns(4).DefaultCellStyle.Format = "#,##0"
        入庫明細_dgv.Columns(5).DefaultCellStyle.Format = "#,##0"
        入庫明細_dgv.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        入庫明細_dgv.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        入庫明細_dgv.Columns(2).ReadOnly = True
        入庫明細_dgv.Columns(3).ReadOnly = True
        入庫明細_dgv.Columns(4).ReadOnly = True
        入庫明細_dgv.Columns(5).ReadOnly = True

        入庫明細_dgv.EditMode = DataGridViewEditMode.EditOnEnter '按下滑鼠時進入編輯模式

        ' Outside low-speed mode the picture column at index 21 is shown. The cast only succeeds
        ' if the 圖檔 column was generated as an image column.
        If 低網速模式 = False Then
            入庫明細_dgv.Columns(21).FillWeight = 80
            入庫明細_dgv.Columns(21).Visible = True

            Dim img As DataGridViewImageColumn = CType(入庫明細_dgv.Columns("圖檔"), DataGridViewImageColumn)
            img.ImageLayout = DataGridViewImageCellLayout.Zoom
        Else
            '目前共22欄位數(索引0~20)，若增加了照片欄=22&若是不做處理該欄位直接刪除，會造成欄位寬度異動致使側邊工具欄操作區也產生變更，會有些美觀因素是不建議直接刪除的
            If 入庫明細_dgv.Columns.Count = 22 Then
                入庫明細_dgv.Columns(21).Visible = False
            End If

        End If

        ' Rebuilds each row's 規格 text from its spec values and the header labels AAA1 to AAA8. Row
        ' 0 always loads the labels, and later rows reload only when 規格庫抬頭指定 differs from the row
        ' above. Headers X, X, Y cost two lookups, while X, Y, X cost three.
        For j As Integer = 0 To 入庫明細_dgv.Rows.Count - 1
            If j = 0 Then
                AAA1 = ""
                AAA2 = ""
                AAA3 = ""
                AAA4 = ""
                AAA5 = ""
                AAA6 = ""
                AAA7 = ""
                AAA8 = ""
                PA3 = 入庫明細_dgv.Rows(j).Cells("規格庫抬頭指定").Value
                SQL_倉儲系統管理.SQL_規格庫抬頭讀取()
                ' If no header record is found, all eight labels stay empty, so detailed mode
                ' yields entries such as "=value".
                If dr.Read() Then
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
                ' DBNull.ToString gives an empty string, so two rows with no header key count as
                ' equal and reuse the previous labels.
                If 入庫明細_dgv.Rows(j).Cells("規格庫抬頭指定").Value.ToString <> 入庫明細_dgv.Rows(j - 1).Cells("規格庫抬頭指定").Value.ToString Then
                    AAA1 = ""
                    AAA2 = ""
                    AAA3 = ""
                    AAA4 = ""
                    AAA5 = ""
                    AAA6 = ""
                    AAA7 = ""
                    AAA8 = ""
                    PA3 = 入庫明細_dgv.Rows(j).Cells("規格庫抬頭指定").Value
                    SQL_倉儲系統管理.SQL_規格庫抬頭讀取()
                    If dr.Read() Then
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
                End If
            End If

            物料規格 = ""
            ' These temporaries hold one "label=value" piece each and are used only within this
            ' row's pass.
            Dim AAA運算A As String
            Dim AAA運算B As String
            Dim AAA運算C As String
            Dim AAA運算D As String
            Dim AAA運算E As String
            Dim AAA運算F As String
            Dim AAA運算G As String
            Dim AAA運算H As String

            ' In detailed mode each non-empty value gets its label and "=", and pieces are joined
            ' with "、". With 規格 "10", A2 empty, A3 "5", AAA1 "W" and AAA3 "H", the result is
            ' "W=10、H=5". In plain mode the same row gives "10、5". The result overwrites the 規格
            ' cell of the bound table.
            If 詳細資料2_ch.Checked = True Then
                If 入庫明細_dgv.Rows(j).Cells("規格").Value.ToString <> "" Then
                    AAA運算A = AAA1 & "=" & 入庫明細_dgv.Rows(j).Cells("規格").Value.ToString
                    物料規格 = AAA運算A
                End If
                ' The ToString check filters out both DBNull and empty text before concatenation,
                ' so empty spec slots leave no stray separators.
                If 入庫明細_dgv.Rows(j).Cells("A2").Value.ToString <> "" Then
                    AAA運算B = AAA2 & "=" & 入庫明細_dgv.Rows(j).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = AAA運算B
                    Else
                        物料規格 = 物料規格 & "、" & AAA運算B
                    End If
                End If

                If 入庫明細_dgv.Rows(j).Cells("A3").Value.ToString <> "" Then
                    AAA運算C = AAA3 & "=" & 入庫明細_dgv.Rows(j).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = AAA運算C
                    Else
                        物料規格 = 物料規格 & "、" & AAA運算C
                    End If
                End If

                If 入庫明細_dgv.Rows(j).Cells("A4").Value.ToString <> "" Then
                    AAA運算D = AAA4 & "=" & 入庫明細_dgv.Rows(j).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = AAA運算D
                    Else
                        物料規格 = 物料規格 & "、" & AAA運算D
                    End If
                End If

                If 入庫明細_dgv.Rows(j).Cells("A5").Value.ToString <> "" Then
                    AAA運算E = AAA5 & "=" & 入庫明細_dgv.Rows(j).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = AAA運算E
                    Else
                        物料規格 = 物料規格 & "、" & AAA運算E
                    End If
                End If

                If 入庫明細_dgv.Rows(j).Cells("A6").Value.ToString <> "" Then
                    AAA運算F = AAA6 & "=" & 入庫明細_dgv.Rows(j).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = AAA運算F
                    Else
                        物料規格 = 物料規格 & "、" & AAA運算F
                    End If
                End If

                If 入庫明細_dgv.Rows(j).Cells("A7").Value.ToString <> "" Then
                    AAA運算G = AAA7 & "=" & 入庫明細_dgv.Rows(j).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = AAA運算G
                    Else
                        物料規格 = 物料規格 & "、" & AAA運算G
                    End If
                End If

                If 入庫明細_dgv.Rows(j).Cells("A8").Value.ToString <> "" Then
                    AAA運算H = AAA8 & "=" & 入庫明細_dgv.Rows(j).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = AAA運算H
                    Else
                        物料規格 = 物料規格 & "、" & AAA運算H
                    End If
                End If
            Else
                ' Plain mode uses the same order and the same skip rule as above, only without
                ' labels.
                If 入庫明細_dgv.Rows(j).Cells("規格").Value.ToString <> "" Then
                    AAA運算A = 入庫明細_dgv.Rows(j).Cells("規格").Value.ToString
                    物料規格 = AAA運算A
                End If
                If 入庫明細_dgv.Rows(j).Cells("A2").Value.ToString <> "" Then
                    AAA運算B = 入庫明細_dgv.Rows(j).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = AAA運算B
                    Else
                        物料規格 = 物料規格 & "、" & AAA運算B
                    End If
                End If

                If 入庫明細_dgv.Rows(j).Cells("A3").Value.ToString <> "" Then
                    AAA運算C = 入庫明細_dgv.Rows(j).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = AAA運算C
                    Else
                        物料規格 = 物料規格 & "、" & AAA運算C
                    End If
                End If

                If 入庫明細_dgv.Rows(j).Cells("A4").Value.ToString <> "" Then
                    AAA運算D = 入庫明細_dgv.Rows(j).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = AAA運算D
                    Else
                        物料規格 = 物料規格 & "、" & AAA運算D
                    End If
                End If

                If 入庫明細_dgv.Rows(j).Cells("A5").Value.ToString <> "" Then
                    AAA運算E = 入庫明細_dgv.Rows(j).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = AAA運算E
                    Else
                        物料規格 = 物料規格 & "、" & AAA運算E
                    End If
                End If

                If 入庫明細_dgv.Rows(j).Cells("A6").Value.ToString <> "" Then
                    AAA運算F = 入庫明細_dgv.Rows(j).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = AAA運算F
                    Else
                        物料規格 = 物料規格 & "、" & AAA運算F
                    End If
                End If

                If 入庫明細_dgv.Rows(j).Cells("A7").Value.ToString <> "" Then
                    AAA運算G = 入庫明細_dgv.Rows(j).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = AAA運算G
                    Else
                        物料規格 = 物料規格 & "、" & AAA運算G
                    End If
                End If

                If 入庫明細_dgv.Rows(j).Cells("A8").Value.ToString <> "" Then
                    AAA運算H = 入庫明細_dgv.Rows(j).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = AAA運算H
                    Else
                        物料規格 = 物料規格 & "、" & AAA運算H
                    End If
                End If
            End If
            入庫明細_dgv.Rows(j).Cells("規格").Value = 物料規格

        Next
    End Sub
    ''' <summary>
    ''' Loads the inbound request list with no parameter. Its 執行單號 column feeds 入庫申請_dgv_CellClick.
    ''' </summary>
    Private Sub Set_清單1() '核准後的採購 這層表單 在入庫驗收清點時，是無法事後修改

        Dim ds1 As New DataSet

        入庫申請_dgv.DataSource = Nothing
        ds1.Clear()

        入庫申請_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing '把Header adjust 功能打開
        入庫申請_dgv.ColumnHeadersHeight = 25 '定義header大小
        入庫申請_dgv.AllowUserToAddRows = False ' 清除時表空白行拿掉

        入庫申請_dgv.RowTemplate.Height = 25

        ' The query takes no shared parameter here, unlike Set_清單, so it lists every pending
        ' request.
        SQL_請採購系統管理.SQL_建築物料來料驗收與指定入庫_入庫申請() '灰色區唯讀

        da.Fill(ds1)
        入庫申請_dgv.DataSource = ds1.Tables(0)
        conn.Close()

        ''''''''''欄位寬度
        入庫申請_dgv.Columns(0).FillWeight = 200
        入庫申請_dgv.Columns(1).FillWeight = 107

    End Sub
    ''' <summary>
    ''' Loads the items without part numbers at a fixed row height. Columns 1 to 6 and 9 are fetched
    ''' but hidden, so a maintainer changing the query must keep those index positions.
    ''' </summary>
    Private Sub Set_清單4() '無料號物料清單

        Dim ds4 As New DataSet

        無料明細_dgv.DataSource = Nothing
        ds4.Clear()

        無料明細_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing '把Header adjust 功能打開
        無料明細_dgv.ColumnHeadersHeight = 25 '定義header大小
        無料明細_dgv.AllowUserToAddRows = False ' 清除時表空白行拿掉

        無料明細_dgv.RowTemplate.Height = 25

        SQL_請採購系統管理.SQL_入庫申請無料號()

        da.Fill(ds4)
        無料明細_dgv.DataSource = ds4.Tables(0)
        conn.Close()

        ''''''''''欄位寬度
        無料明細_dgv.Columns(1).Visible = False
        無料明細_dgv.Columns(2).Visible = False
        無料明細_dgv.Columns(3).Visible = False
        無料明細_dgv.Columns(4).Visible = False
        無料明細_dgv.Columns(5).Visible = False
        無料明細_dgv.Columns(6).Visible = False
        無料明細_dgv.Columns(9).Visible = False
        ''''''''''欄位寬度
        無料明細_dgv.Columns(0).FillWeight = 50
    End Sub
    ''' <summary>
    ''' Loads the material list for the group code in 群組編碼_cb, passed through PA1. Unlike the other
    ''' loaders it opens the connection and builds the command itself before Fill.
    ''' </summary>
    Private Sub Set_清單5() '新增物料清單表單(規格庫)

        PA1 = 群組編碼_cb.Text
        Dim ds5 As New DataSet

        物料清單_dgv.DataSource = Nothing
        ds5.Clear()

        物料清單_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing '把Header adjust 功能打開
        物料清單_dgv.ColumnHeadersHeight = 25 '定義header大小
        物料清單_dgv.AllowUserToAddRows = False ' 清除時表空白行拿掉

        ' ConnOpen and CmdSet_For_DGV sit between the query setup and Fill, and this order is kept
        ' here because da.Fill depends on the command they prepare.
        ConnOpen()

        '''''''''''''''''' 下拉CB資料顯示
        SQL_請採購系統管理.SQL_物料清單一()
        CmdSet_For_DGV() '資料庫通道建立

        da.Fill(ds5)
        物料清單_dgv.DataSource = ds5.Tables(0)
        conn.Close()

        物料清單_dgv.Columns(0).Visible = False
        物料清單_dgv.Columns(1).FillWeight = 80
        物料清單_dgv.Columns(2).FillWeight = 175
        物料清單_dgv.Columns(3).Visible = False

        物料清單_dgv.Columns(4).Visible = False
        物料清單_dgv.Columns(5).FillWeight = 45
        物料清單_dgv.Columns(0).ReadOnly = True
        物料清單_dgv.Columns(1).ReadOnly = True
        物料清單_dgv.Columns(2).ReadOnly = True

        ' Column 0 is overwritten with a 1-based sequence after binding, so the first row shows 1.
        ' ReadOnly blocks only user edits, not these code writes.
        For 自動編號 As Integer = 0 To 物料清單_dgv.Rows.Count - 1
            物料清單_dgv(0, 自動編號).Value = 自動編號 + 1
        Next

    End Sub
    ''' <summary>
    ''' The dropdown loaders clear their items, add one entry per reader row, then close the shared
    ''' connection. A query that returns no rows leaves the list empty.
    ''' </summary>
    Private Sub 倉名_cb_下拉表單資料載入()
        SQL_倉儲系統管理.SQL_倉名_下拉清單()
        倉名_cb.Items.Clear()
        Do While dr.Read()
            倉名_cb.Items.Add(dr("倉名"))
        Loop
        conn.Close()
    End Sub
    ''' <summary>
    ''' Fills the supplier dropdown with company names. 已核准_dgv_CellContentClick later sets its text
    ''' from the chosen order's supplier.
    ''' </summary>
    Private Sub Sub廠商_cb_下拉表單資料載入()
        SQL2 = ""
        SQL_請採購系統管理.SQL_供應商資料表_公司名_下拉用()
        廠商_cb.Items.Clear()
        Do While dr.Read()
            廠商_cb.Items.Add(dr("公司名"))
        Loop
        conn.Close()
    End Sub
    ''' <summary>
    ''' Group codes loaded here become the PA1 filter used by Set_清單5.
    ''' </summary>
    Private Sub 群組編碼_cb_下拉表單資料載入()
        SQL_倉儲系統管理.SQL_群組碼_下拉清單()
        群組編碼_cb.Items.Clear()
        Do While dr.Read()
            群組編碼_cb.Items.Add(dr("群組碼"))
        Loop
        conn.Close()
    End Sub
    ''' <summary>
    ''' Writes each 未入庫_dgv row's remark back to its purchase order line, keyed by 採購單號, 請購單號 and
    ''' 項次. It advances the shared progress bar per row and refreshes the detail grid at the end.
    ''' </summary>
    Private Sub 存檔備註()
        Set_日期格式轉換()
        ' PA5 is replaced inside the loop by each row's own 採購單號, so the textbox value only stands
        ' if the grid is empty.
        PA5 = 採購單號_tb.Text
        For s As Integer = 0 To 未入庫_dgv.Rows.Count - 1
            資料數 = 未入庫_dgv.Rows.Count
            ' 資料數 must hold the total row count before 進度條 runs, because it is set on every pass.
            MyMod.進度條()
            PA6 = 未入庫_dgv.Rows(s).Cells("備註").Value
            PA5 = 未入庫_dgv.Rows(s).Cells("採購單號").Value
            PA4 = 未入庫_dgv.Rows(s).Cells("請購單號").Value
            PA10 = 未入庫_dgv.Rows(s).Cells("項次").Value
            SQL_請採購系統管理.SQL_採購單明細表_修改備註()
            conn.Close()
        Next
        Set_清單()
        ' The progress bar and 最終數 are reset after all rows are saved, so the next batch starts
        ' from zero.
        FH_ERP_SYS.ToolStripProgressBar1.Value = 0
        最終數 = 0
    End Sub
    '******************--******************--******************--******************--******************--******************'
    Private Sub 確定收貨_bt_MouseEnter(sender As Object, e As EventArgs) Handles 確定收貨_bt.MouseEnter
        ' Tooltip text is assigned on each hover. The shared title "功能說明" is set once in Load.
        ToolTip1.SetToolTip(確定收貨_bt, "確定收貨-物料入倉 (入庫)")
    End Sub
    Private Sub 直送工地_bt_MouseEnter(sender As Object, e As EventArgs) Handles 直送工地_bt.MouseEnter
        ToolTip1.SetToolTip(直送工地_bt, "確定收貨-直接使用 (無入庫)")
    End Sub
    Private Sub 開立指定入庫單_bt_MouseEnter(sender As Object, e As EventArgs) Handles 開立指定入庫單_bt.MouseEnter
        ToolTip1.SetToolTip(開立指定入庫單_bt, "開立指定入庫單")
    End Sub
    Private Sub 選定內容加入指定入庫申請單_bt_MouseEnter(sender As Object, e As EventArgs) Handles 選定內容加入指定入庫申請單_bt.MouseEnter
        ToolTip1.SetToolTip(選定內容加入指定入庫申請單_bt, "選定內容加入指定入庫申請單")
    End Sub
    Private Sub 指定入庫申請單建立完成_bt_MouseEnter(sender As Object, e As EventArgs) Handles 指定入庫申請單建立完成_bt.MouseEnter
        ToolTip1.SetToolTip(指定入庫申請單建立完成_bt, "指定入庫申請單建立完成")
    End Sub
    Private Sub 全部選擇_bt_MouseEnter(sender As Object, e As EventArgs) Handles 全部選擇_bt.MouseEnter
        ToolTip1.SetToolTip(全部選擇_bt, "全部選擇")
    End Sub
    Private Sub 全部取消_bt_MouseEnter(sender As Object, e As EventArgs) Handles 全部取消_bt.MouseEnter
        ToolTip1.SetToolTip(全部取消_bt, "全部取消")
    End Sub

    ''' <summary>
    ''' Sets up the form as a maximized MDI child, disables or hides the header fields, runs two
    ''' NULL-cleanup updates, loads the dropdowns and fills the approved, pending and request grids.
    ''' Row spacing starts at the medium setting.
    ''' </summary>
    Private Sub 採購單驗收_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '視窗表單設定
        Me.MdiParent = FH_ERP_SYS
        Me.WindowState = FormWindowState.Maximized
        Me.AutoScroll = True
        '0/4(採購單建立)

        '======初始值===================================================
        倉級_tb.Enabled = False
        倉名編號_tb.Enabled = False
        指定入庫單號1_tb.Enabled = False
        ToolTip1.ToolTipTitle = "功能說明"

        驗證碼_tb.Enabled = False
        圖片編碼_tb.Enabled = False

        供應商編碼_tb.Visible = False
        核對員_tb.Visible = False
        核對日期_tb.Visible = False
        詢價員_tb.Visible = False
        尋價日期_tb.Visible = False
        驗證碼1_tb.Visible = False

        指定入庫申請單建立完成_bt.Enabled = False
        指定入庫申請單建立完成_tsm.Enabled = False

        ' The debug tab page is disabled on every load.
        SYS_DEBUG_tp.Enabled = False

        選定內容加入指定入庫申請單_bt.Enabled = False
        選定內容加入指定入庫申請單_tsm.Enabled = False


        Panel1.SendToBack()

        小間距_ch.Checked = False
        中間距_ch.Checked = True
        大間距_ch.Checked = False
        群組編碼_cb_下拉表單資料載入()
        ' Both cleanup updates run on the shared connection, and one Close follows them.
        SQL_請採購系統管理.SQL_建築物料來料驗收與指定入庫_已申請入庫NULL修改()
        SQL_請採購系統管理.SQL_建築物料來料驗收與指定入庫_已收貨NULL修改()
        conn.Close()

        倉名_cb_下拉表單資料載入()
        Sub廠商_cb_下拉表單資料載入()
        變色 = True
        ' 變色 is True only while these three lists load and is reset before Set_清單4.
        Call Set_核准採購清單()
        Call Set_準備指定入庫清單()
        Call Set_清單1()
        變色 = False
        Call Set_清單4()

        採購單驗收_Size()

    End Sub
    Private Sub 採購單驗收_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        採購單驗收_Size()
    End Sub
    ''' <summary>
    ''' Applies one font to five grids. It runs at load and on every size change, so the font stays
    ''' fixed regardless of window size.
    ''' </summary>
    Private Sub 採購單驗收_Size()

        已核准_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6) ' 令整個DATAGRIDVIEW的字型大小和字型為...
        明細_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        未入庫_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        入庫申請_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        入庫明細_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)

    End Sub
    ''' <summary>
    ''' Reloads every grid in dependency order. Set_清單 reuses the inbound number already in
    ''' 指定入庫單號1_tb, so it shows the last selected request again.
    ''' </summary>
    Private Sub 語轉扭_bt_Click(sender As Object, e As EventArgs) Handles 語轉扭_bt.Click
        Call Set_核准採購清單()
        Call Set_核准採購明細()
        Call Set_準備指定入庫清單()
        Call Set_清單()
        Call Set_清單1()
    End Sub
    ''' <summary>
    ''' Any mouse move over the form zeroes timeNow. Turning the main window's Timer1 off then on
    ''' restarts its interval, so the idle countdown begins afresh.
    ''' </summary>
    Private Sub 登入閒置控制_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove

        ' 重設 timeNow
        timeNow = 0
        ' 停止且重新啟動計時器
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Keystrokes reset the idle countdown the same way as mouse movement.
    ''' </summary>
    Private Sub 登入閒置控制_KeyPress(sender As Object, e As EventArgs) Handles Me.KeyPress

        ' 重設 timeNow
        timeNow = 0
        ' 停止且重新啟動計時器
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Copies the clicked approved order's header into the textboxes by column index and name,
    ''' looks up the supplier's company name and loads the order lines. Reordering the grid's
    ''' columns would shift the values read by index.
    ''' </summary>
    Private Sub 已核准_dgv_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles 已核准_dgv.CellContentClick

        ' Clicking the header row gives RowIndex -1 and is ignored.
        If e.RowIndex = -1 Then Exit Sub
        採購單號_tb.Text = 已核准_dgv.Item(0, e.RowIndex).Value.ToString
        核對員_tb.Text = 已核准_dgv.Item(4, e.RowIndex).Value.ToString
        核對日期_tb.Text = 已核准_dgv.Item(5, e.RowIndex).Value.ToString
        詢價員_tb.Text = 已核准_dgv.Item(6, e.RowIndex).Value.ToString
        尋價日期_tb.Text = 已核准_dgv.Item(7, e.RowIndex).Value.ToString
        驗證碼1_tb.Text = 已核准_dgv.Item(11, e.RowIndex).Value.ToString
        合約號_tb.Text = 已核准_dgv.Item("合約號", e.RowIndex).Value.ToString
        乙_tb.Text = 已核准_dgv.Item("乙方", e.RowIndex).Value.ToString
        甲_tb.Text = 已核准_dgv.Item("甲方", e.RowIndex).Value.ToString
        序_tb.Text = 已核准_dgv.Item("立約日", e.RowIndex).Value.ToString
        尾_tb.Text = 已核准_dgv.Item("序號", e.RowIndex).Value.ToString

        供應商編碼_tb.Text = 已核准_dgv.Item(1, e.RowIndex).Value.ToString
        conn.Close()

        ' The supplier lookup reads its code from PA1, taken from column 1 of the clicked row.
        PA1 = 供應商編碼_tb.Text

        SQL_請採購系統管理.SQL_建築物料採購單生成_供應商資料一() '供貨廠資料，未提供驗證碼的廠商上面驗證碼空白時，手動輸入新新增驗證碼
        ' Only the first returned record is used for the company name, and extra rows are ignored.
        If dr.Read Then '因為採購單號全一致，所以只須讀取第一筆資料的工地區即可
            廠商_cb.Text = dr("公司名") '合併儲存格，開啟則出現 : 防呆
            conn.Close()
        End If
        conn.Close()

        驗證碼_tb.Text = 已核准_dgv.Item(11, e.RowIndex).Value.ToString
        圖片編碼_tb.Text = 已核准_dgv.Item(10, e.RowIndex).Value.ToString
        使用地點_tb.Text = 已核准_dgv.Item(3, e.RowIndex).Value.ToString
        需求日期_dtp.Value = 已核准_dgv.Item(2, e.RowIndex).Value
        ' Runs after 採購單號_tb is set, so the order lines belong to the clicked order.
        Set_核准採購明細()

    End Sub

    ''' <summary>
    ''' Selecting a request copies its 執行單號 into both inbound number boxes before Set_清單 runs. That
    ''' order matters because Set_清單 reads 指定入庫單號1_tb into PA20.
    ''' </summary>
    Private Sub 入庫申請_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 入庫申請_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        指定入庫單號1_tb.Text = 入庫申請_dgv.Rows(e.RowIndex).Cells("執行單號").Value
        指定入庫單號_tb.Text = 指定入庫單號1_tb.Text
        Set_清單()
    End Sub
End Class

' Shows purchase requisition lists and their detail lines, with material pickers, dropdown filters
' and idle-timer resets, inside the main MDI window. Load sets the control defaults, Shown starts
' a one-shot timer, and its Tick fills the dropdowns and the list chosen by the status radio
' buttons. Clicking an approved requisition copies its header into the edit fields and reloads the
' detail grid through Set_請購單清單. Each loader calls a shared SQL helper, then reads the shared
' adapter da or reader dr, then closes the shared conn. Parameters such as PA3, PA9 and PA49 are
' set before the query calls, so those calls must come after the assignments.
Partial Public Class 請購單申請
    Inherits System.Windows.Forms.Form

#Region "副程式 請購單清單"
    ''' <summary>
    ''' Rebinds the detail grid from a fresh query, then rewrites each row's 規格 cell into one joined
    ''' spec string. Because the table is reloaded on every call, the rewrite never stacks on an
    ''' earlier result.
    ''' </summary>
    Private Sub Set_請購單清單()
        Dim ds As New DataSet, t As Integer, g As Integer, AA1 As String, AA2 As String, AA3 As String, AA4 As String, AA5 As String, AA6 As String, AA7 As String, AA8 As String
        請購明細_dgv.DataSource = Nothing
        ds.Clear()
        '欄位設定
        請購明細_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        請購明細_dgv.ColumnHeadersHeight = 30
        請購明細_dgv.AllowUserToAddRows = False
        請購明細_dgv.RowTemplate.Height = 35

        ' Only a single checked spacing box changes the default height of 35. With two or three
        ' boxes checked, or none, no branch matches and rows stay 35 high.
        If 小間距1_ch.Checked = False And 中間距1_ch.Checked = False And 大間距1_ch.Checked = True Then
            請購明細_dgv.RowTemplate.Height = 75
        ElseIf 小間距1_ch.Checked = False And 中間距1_ch.Checked = True And 大間距1_ch.Checked = False Then
            請購明細_dgv.RowTemplate.Height = 45
        ElseIf 小間距1_ch.Checked = True And 中間距1_ch.Checked = False And 大間距1_ch.Checked = False Then
            請購明細_dgv.RowTemplate.Height = 25
        End If

        ''資料匯入與讀取
        SQL_請採購系統管理.SQL_建築物料請購單申請_請購單清單()
        ' The SQL helper above prepares da. The connection is closed only after Fill has pulled
        ' every row into ds.
        da.Fill(ds)
        請購明細_dgv.DataSource = ds.Tables(0)
        請購明細_dgv.CancelEdit() ' Mono's stray editor on rebinding, see 物料資料庫.Set_清單1 (物料資料庫.群組與比對清單.vb)
        conn.Close()

        請購明細_dgv.Columns(0).Visible = False
        請購明細_dgv.Columns(1).FillWeight = 50
        請購明細_dgv.Columns(2).FillWeight = 200
        請購明細_dgv.Columns(3).FillWeight = 200
        請購明細_dgv.Columns(4).FillWeight = 150
        請購明細_dgv.Columns(5).FillWeight = 60
        請購明細_dgv.Columns(6).FillWeight = 60
        請購明細_dgv.Columns(7).FillWeight = 100
        請購明細_dgv.Columns(8).Visible = False
        請購明細_dgv.Columns(9).Visible = False
        請購明細_dgv.Columns(10).Visible = False
        請購明細_dgv.Columns(11).Visible = False
        請購明細_dgv.Columns(12).Visible = False
        請購明細_dgv.Columns(13).Visible = False
        請購明細_dgv.Columns(14).Visible = False
        請購明細_dgv.Columns(15).Visible = False
        請購明細_dgv.Columns(16).Visible = False
        請購明細_dgv.Columns(17).Visible = False
        請購明細_dgv.Columns(18).Visible = False
        請購明細_dgv.Columns(19).Visible = False
        請購明細_dgv.Columns("已採購").FillWeight = 80

        ' Column 21 is treated as the image column. In low-speed mode it is hidden, and the count
        ' check stops an index error when the query returns no such column.
        If 低網速模式 = False Then
            請購明細_dgv.Columns(21).FillWeight = 80
            請購明細_dgv.Columns(21).Visible = True
            ' Only in normal mode is this cast done, because only there is the 圖檔 column expected
            ' to exist.
            Dim ImageColumn As DataGridViewImageColumn = 請購明細_dgv.Columns("圖檔")
            ImageColumn.ImageLayout = DataGridViewImageCellLayout.Zoom
        Else
            If 請購明細_dgv.Columns.Count = 22 Then
                請購明細_dgv.Columns(21).Visible = False
            End If
        End If

        請購明細_dgv.Columns(5).DefaultCellStyle.Format = "#,##0"
        請購明細_dgv.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購明細_dgv.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        '設定可開啟編輯狀態
        請購明細_dgv.EditMode = DataGridViewEditMode.EditOnEnter

        '設定不允許寫入
        請購明細_dgv.Columns(1).ReadOnly = True
        請購明細_dgv.Columns(2).ReadOnly = True
        請購明細_dgv.Columns(3).ReadOnly = True
        請購明細_dgv.Columns(6).ReadOnly = True
        請購明細_dgv.Columns(7).ReadOnly = True
        請購明細_dgv.Columns("已採購").ReadOnly = True

        ' Rows are handled in grid order. The header cache in AAA1 to AAA8 depends on this, since
        ' each row is compared only with the row directly above it.
        For i = 0 To 請購明細_dgv.Rows.Count - 1
            If i = 0 Then
                ' The first row always reads its labels, so no row uses labels left over from an
                ' earlier call; a header with no match gives empty labels.
                PA3 = 請購明細_dgv.Rows(i).Cells("規格庫抬頭指定").Value
                '查詢開單資料
                SQL_倉儲系統管理.SQL_規格庫抬頭讀取()
                ' A header that matches sets all eight labels at once, so labels from different
                ' headers never mix.
                If dr.Read Then
                    AAA1 = dr.Item("A1")
                    AAA2 = dr.Item("A2")
                    AAA3 = dr.Item("A3")
                    AAA4 = dr.Item("A4")
                    AAA5 = dr.Item("A5")
                    AAA6 = dr.Item("A6")
                    AAA7 = dr.Item("A7")
                    AAA8 = dr.Item("A8")
                Else
                    AAA1 = "" : AAA2 = "" : AAA3 = "" : AAA4 = "" : AAA5 = "" : AAA6 = "" : AAA7 = "" : AAA8 = ""
                End If
                conn.Close()
            Else
                ' Labels are read again only when 規格庫抬頭指定 changes from the row above. Rows that
                ' share a header therefore reuse the last labels read, and a header with no match
                ' in the lookup gives empty labels.
                If 請購明細_dgv.Rows(i).Cells("規格庫抬頭指定").Value.ToString <> 請購明細_dgv.Rows(i - 1).Cells("規格庫抬頭指定").Value.ToString Then
                    PA3 = 請購明細_dgv.Rows(i).Cells("規格庫抬頭指定").Value
                    '查詢開單資料
                    SQL_倉儲系統管理.SQL_規格庫抬頭讀取()
                    If dr.Read Then
                        AAA1 = dr.Item("A1")
                        AAA2 = dr.Item("A2")
                        AAA3 = dr.Item("A3")
                        AAA4 = dr.Item("A4")
                        AAA5 = dr.Item("A5")
                        AAA6 = dr.Item("A6")
                        AAA7 = dr.Item("A7")
                        AAA8 = dr.Item("A8")
                    Else
                        AAA1 = "" : AAA2 = "" : AAA3 = "" : AAA4 = "" : AAA5 = "" : AAA6 = "" : AAA7 = "" : AAA8 = ""
                    End If
                    conn.Close()
                End If
            End If

            物料規格 = ""
            ' In detailed mode, each non-empty field is shown as "label=value", using the labels
            ' read above. For example, labels L1 and L3, with 規格 "10mm", A2 empty and A3 "steel",
            ' give "L1=10mm、L3=steel".
            If 詳細資料2_ch.Checked = True Then

                ' ToString turns a database null into "", so null fields are skipped the same way
                ' as empty ones.
                If 請購明細_dgv.Rows(i).Cells("規格").Value.ToString <> "" Then
                    AA1 = AAA1 & "=" & 請購明細_dgv.Rows(i).Cells("規格").Value.ToString
                    物料規格 = AA1
                End If
                If 請購明細_dgv.Rows(i).Cells("A2").Value.ToString <> "" Then
                    AA2 = AAA2 & "=" & 請購明細_dgv.Rows(i).Cells("A2").Value
                    ' The "、" separator is added only between parts, so there is never a leading
                    ' or trailing separator, whichever fields are empty.
                    If 物料規格 = "" Then
                        物料規格 = AA2
                    Else
                        物料規格 = 物料規格 & "、" & AA2
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A3").Value.ToString <> "" Then
                    AA3 = AAA3 & "=" & 請購明細_dgv.Rows(i).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = AA3
                    Else
                        物料規格 = 物料規格 & "、" & AA3
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A4").Value.ToString <> "" Then
                    AA4 = AAA4 & "=" & 請購明細_dgv.Rows(i).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = AA4
                    Else
                        物料規格 = 物料規格 & "、" & AA4
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A5").Value.ToString <> "" Then
                    AA5 = AAA5 & "=" & 請購明細_dgv.Rows(i).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = AA5
                    Else
                        物料規格 = 物料規格 & "、" & AA5
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A6").Value.ToString <> "" Then
                    AA6 = AAA6 & "=" & 請購明細_dgv.Rows(i).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = AA6
                    Else
                        物料規格 = 物料規格 & "、" & AA6
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A7").Value.ToString <> "" Then
                    AA7 = AAA7 & "=" & 請購明細_dgv.Rows(i).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = AA7
                    Else
                        物料規格 = 物料規格 & "、" & AA7
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A8").Value.ToString <> "" Then
                    AA8 = AAA8 & "=" & 請購明細_dgv.Rows(i).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = AA8
                    Else
                        物料規格 = 物料規格 & "、" & AA8
                    End If
                End If
            Else
                ' In plain mode, the same non-empty fields are joined with "、" but without labels.
                ' The example above then gives "10mm、steel".
                If 請購明細_dgv.Rows(i).Cells("規格").Value.ToString <> "" Then
                    AA1 = 請購明細_dgv.Rows(i).Cells("規格").Value.ToString
                    物料規格 = AA1
                End If
                If 請購明細_dgv.Rows(i).Cells("A2").Value.ToString <> "" Then
                    AA2 = 請購明細_dgv.Rows(i).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = AA2
                    Else
                        物料規格 = 物料規格 & "、" & AA2
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A3").Value.ToString <> "" Then
                    AA3 = 請購明細_dgv.Rows(i).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = AA3
                    Else
                        物料規格 = 物料規格 & "、" & AA3
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A4").Value.ToString <> "" Then
                    AA4 = 請購明細_dgv.Rows(i).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = AA4
                    Else
                        物料規格 = 物料規格 & "、" & AA4
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A5").Value.ToString <> "" Then
                    AA5 = 請購明細_dgv.Rows(i).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = AA5
                    Else
                        物料規格 = 物料規格 & "、" & AA5
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A6").Value.ToString <> "" Then
                    AA6 = 請購明細_dgv.Rows(i).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = AA6
                    Else
                        物料規格 = 物料規格 & "、" & AA6
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A7").Value.ToString <> "" Then
                    AA7 = 請購明細_dgv.Rows(i).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = AA7
                    Else
                        物料規格 = 物料規格 & "、" & AA7
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A8").Value.ToString <> "" Then
                    AA8 = 請購明細_dgv.Rows(i).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = AA8
                    Else
                        物料規格 = 物料規格 & "、" & AA8
                    End If
                End If
            End If

            請購明細_dgv.Rows(i).Cells("規格").Value = 物料規格
        Next
    End Sub
#End Region
#Region "副程式 清單一"
    ''' <summary>
    ''' Fills the material list grid. Column 0 is overwritten with running row numbers after
    ''' binding, and column widths and read-only flags follow the same pattern as the detail grid.
    ''' </summary>
    Private Sub Set_清單1_1()
        Dim ds As New DataSet, t As Integer

        物料清單1_dgv.DataSource = Nothing
        ds.Clear()
        '欄位寬度設定
        物料清單1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料清單1_dgv.ColumnHeadersHeight = 25
        物料清單1_dgv.AllowUserToAddRows = False
        物料清單1_dgv.RowTemplate.Height = 45

        '資料匯入與讀取
        ConnOpen()
        ' The connection is opened, the query is set up and the adapter command is prepared, all
        ' in that order, before Fill runs.
        SQL_請採購系統管理.SQL_建築物料請購單申請_物料清單一()
        CmdSet_For_DGV()
        da.Fill(ds)
        物料清單1_dgv.DataSource = ds.Tables(0)
        conn.Close()

        物料清單1_dgv.Columns(0).FillWeight = 20
        物料清單1_dgv.Columns(1).Visible = False
        物料清單1_dgv.Columns(2).FillWeight = 175
        物料清單1_dgv.Columns(4).FillWeight = 45
        物料清單1_dgv.Columns(3).Visible = False

        '設定不允許寫入
        物料清單1_dgv.Columns(0).ReadOnly = True
        物料清單1_dgv.Columns(1).ReadOnly = True
        物料清單1_dgv.Columns(2).ReadOnly = True

        ' Row numbers are 1-based. Three rows show 1, 2, 3, whatever column 0 held from the query.
        For i = 0 To 物料清單1_dgv.Rows.Count - 1
            物料清單1_dgv.Item(0, i).Value = i + 1
        Next

        If 低網速模式 = False Then
            物料清單1_dgv.Columns(5).FillWeight = 50
            物料清單1_dgv.Columns(5).Visible = True
            Dim ImageColumn As DataGridViewImageColumn = 物料清單1_dgv.Columns("圖檔")
            ImageColumn.ImageLayout = DataGridViewImageCellLayout.Zoom
        Else
            ' Six columns means the image column came back. Only then is there a column 5 to hide.
            If 物料清單1_dgv.Columns.Count = 6 Then
                物料清單1_dgv.Columns(5).Visible = False
            End If
        End If
    End Sub
#End Region
#Region "副程式 指定倉庫下拉清單"
    ''' <summary>
    ''' Replaces the warehouse names with the rows the reader returns. An empty result leaves the
    ''' box with no items.
    ''' </summary>
    Private Sub 指定倉庫_cb_下拉表單資料載入()
        SQL_倉儲系統管理.SQL_倉名_下拉清單()
        指定倉庫_cb.Items.Clear()
        Do While dr.Read
            指定倉庫_cb.Items.Add(dr.Item("倉名"))
        Loop
        conn.Close()
    End Sub
#End Region
#Region "副程式 群組編碼下拉清單"
    ''' <summary>
    ''' Clears the group code items, then adds one item for each reader row.
    ''' </summary>
    Private Sub 群組編碼_cb_下拉表單資料載入()
        SQL_倉儲系統管理.SQL_群組碼_下拉清單()
        群組編碼_cb.Items.Clear()
        Do While dr.Read
            群組編碼_cb.Items.Add(dr.Item("群組碼"))
        Loop
        conn.Close()
    End Sub
#End Region
#Region "副程式 設定物料編號原則前二下拉清單"
    ''' <summary>
    ''' Fills the first-level code rule box, replacing any earlier items.
    ''' </summary>
    Private Sub 物料原則一_cb_下拉表單資料載入()
        '以物料分類帶出物料編號原則
        SQL_倉儲系統管理.SQL_料號原則前二_下拉清單()
        物料原則一_cb.Items.Clear()
        Do While dr.Read
            物料原則一_cb.Items.Add(dr.Item("原則前二"))
        Loop
        conn.Close()
    End Sub
#End Region
#Region "副程式 設定物料編號原則中段下拉清單"
    Private Sub 物料原則二_cb_下拉表單資料載入()
        ' The second-level rules depend on the first-level text. It is stored in PA9 before the
        ' query call, so this must run after 物料原則一_cb has a value.
        PA9 = 物料原則一_cb.Text
        '以物料分類帶出物料編號原則
        SQL_倉儲系統管理.SQL_料號原則中段_下拉清單()
        物料原則二_cb.Items.Clear()
        Do While dr.Read
            物料原則二_cb.Items.Add(dr.Item("原則中段"))
        Loop
        conn.Close()
    End Sub
#End Region
#Region "副程式 設定合約條件下拉清單"
    ''' <summary>
    ''' A blank first item lets the user choose no contract. Real contract entries start at index 1.
    ''' </summary>
    Private Sub 甲方條件下拉清單讀取()
        SQL_業務系統管理.SQL合約條件讀取()
        合約編號1_cb.Items.Clear()
        合約編號1_cb.Items.Add("")
        Do While dr.Read
            合約編號1_cb.Items.Add(dr.Item("約號甲方"))
        Loop
        conn.Close()
    End Sub
#End Region
#Region "副程式 設定物料屬性語言轉換下拉表單"
    ''' <summary>
    ''' Index 0 gives an empty main-item filter, 1 to 10 take 物料主項(0) to 物料主項(9), and any other index
    ''' falls to "%%". The result goes into PA49 before the query runs.
    ''' </summary>
    Private Sub 群組碼_cb_語轉_下拉表單資料載入()
        '設定主項目
        If 主項目_cb.SelectedIndex = 0 Then
            PA49 = ""
        ElseIf 主項目_cb.SelectedIndex = 1 Then
            PA49 = 物料主項(0)
        ElseIf 主項目_cb.SelectedIndex = 2 Then
            PA49 = 物料主項(1)
        ElseIf 主項目_cb.SelectedIndex = 3 Then
            PA49 = 物料主項(2)
        ElseIf 主項目_cb.SelectedIndex = 4 Then
            PA49 = 物料主項(3)
        ElseIf 主項目_cb.SelectedIndex = 5 Then
            PA49 = 物料主項(4)
        ElseIf 主項目_cb.SelectedIndex = 6 Then
            PA49 = 物料主項(5)
        ElseIf 主項目_cb.SelectedIndex = 7 Then
            PA49 = 物料主項(6)
        ElseIf 主項目_cb.SelectedIndex = 8 Then
            PA49 = 物料主項(7)
        ElseIf 主項目_cb.SelectedIndex = 9 Then
            PA49 = 物料主項(8)
        ElseIf 主項目_cb.SelectedIndex = 10 Then
            PA49 = 物料主項(9)
        Else
            PA49 = "%%"
        End If
        ' The group list is rebuilt for the main item chosen above.
        SQL_倉儲系統管理.SQL_群組碼_語轉_下拉清單1()
        新群組1_cb.Items.Clear()
        Do While dr.Read
            新群組1_cb.Items.Add(dr.Item("群組"))
        Loop
        ' A group change makes the picked material, the list and the spec grid stale. Blanking
        ' them stops a material from the previous group from being added.
        conn.Close()

        新群組1_cb.Text = ""
        料號1_tb.Text = ""

        物料清單1_dgv.DataSource = Nothing
        物料規格1_dgv.DataSource = Nothing
    End Sub
#End Region
#Region "副程式 載入群組碼"
    ''' <summary>
    ''' Fills two sets of three parallel boxes: code, Chinese name and Indonesian name. Each reader
    ''' row adds one item to all six boxes, so the same index means the same group in every box.
    ''' Index 0 is a placeholder in each box.
    ''' </summary>
    Private Sub 載入群組碼()

        SQL_業務系統管理.SQL_工程項目BOM_群組碼()

        群組碼_cb.Items.Clear()
        群組碼中_cb.Items.Clear()
        群組碼印_cb.Items.Clear()

        群組碼1_cb.Items.Clear()
        群組碼中1_cb.Items.Clear()
        群組碼印1_cb.Items.Clear()

        群組碼_cb.Items.Add("%%")
        群組碼中_cb.Items.Add("未分配群組")
        群組碼印_cb.Items.Add("Grup Belum Ditugaskan")

        群組碼1_cb.Items.Add("%%")
        群組碼中1_cb.Items.Add("未分配群組")
        群組碼印1_cb.Items.Add("Grup Belum Ditugaskan")

        ' All six boxes get their items in the same pass, so their lengths always stay equal.
        Do While dr.Read
            群組碼_cb.Items.Add(dr.Item("群組碼"))
            群組碼中_cb.Items.Add(dr.Item("中文名稱"))
            群組碼印_cb.Items.Add(dr.Item("印尼文名稱"))

            群組碼1_cb.Items.Add(dr.Item("群組碼"))
            群組碼中1_cb.Items.Add(dr.Item("中文名稱"))
            群組碼印1_cb.Items.Add(dr.Item("印尼文名稱"))
        Loop

    End Sub
#End Region
#Region "MouseEnter 說明文字顯示"
    ''' <summary>
    ''' The tooltip text is set each time the pointer enters, so every button shows its own help
    ''' through the one ToolTip1.
    ''' </summary>
    Private Sub 單據_bt_MouseEnter(sender As Object, e As EventArgs) Handles 單據_bt.MouseEnter
        Call ToolTip1.SetToolTip(單據_bt, "單據")
    End Sub
    Private Sub 新增1_bt_MouseEnter(sender As Object, e As EventArgs) Handles 新增1_bt.MouseEnter
        Call ToolTip1.SetToolTip(新增1_bt, "物料加入請購單")
    End Sub
    Private Sub 搜尋1_bt_MouseEnter(sender As Object, e As EventArgs) Handles 搜尋1_bt.MouseEnter
        Call ToolTip1.SetToolTip(搜尋1_bt, "物料關鍵字搜索")
    End Sub
    Private Sub 縮放3_bt_MouseEnter(sender As Object, e As EventArgs) Handles 縮放3_bt.MouseEnter
        Call ToolTip1.SetToolTip(縮放3_bt, "縮放")
    End Sub
#End Region
#Region "預設值"
    ''' <summary>
    ''' Only cheap defaults are set here. The database loads wait for the Shown timer, so the
    ''' maximized form appears first.
    ''' </summary>
    Private Sub 請購單申請_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.MdiParent = FH_ERP_SYS
        Me.WindowState = FormWindowState.Maximized
        Me.AutoScroll = True
        主項目_cb.SelectedIndex = 1
        ' The waiting label stays visible until the timer finishes loading.
        Panel3.Visible = True
        等待_lb.Visible = True
        刪除請購單上點選資料_bt.Enabled = False
        刪除_bt.Enabled = False
        申請完成_bt.Enabled = False
        送出_bt.Enabled = False
        未核准1_dgv.Visible = True
        作廢清單1_dgv.Visible = False
        已核准1_dgv.Visible = False
        未審核1_rb.Checked = True

        首次開啟 = False

        ' The custom format of a single space makes the need date show blank until a row click
        ' supplies a date.
        Panel1.SendToBack()
        ToolTip1.ToolTipTitle = "系統說明"
        需求日期_dtp.Format = DateTimePickerFormat.Custom
        需求日期_dtp.CustomFormat = " "
        ' Mono's NumericUpDown leaves the first text change after EndInit uncounted (its text already showed 0),
        ' so a first typed number never reached Value; a Value set away and back rewrites the text and uses that up.
        申請數1_nud.Value = 1
        申請數1_nud.Value = 0

        ' Applies the grid fonts once at start. SizeChanged applies them again later.
        Call 銷售單申請_Size()
    End Sub

    ''' <summary>
    ''' Starting a timer here lets the form paint before the slow loading in Tick begins.
    ''' </summary>
    Private Sub 建築物料請購單生成_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        計算分流1.Enabled = True
    End Sub

    ''' <summary>
    ''' The timer disables itself first, so its loading runs only once for each Shown.
    ''' </summary>
    Private Sub 計算分流1_Tick(sender As Object, e As EventArgs) Handles 計算分流1.Tick
        計算分流1.Enabled = False

        Call 群組編碼_cb_下拉表單資料載入()
        Call 甲方條件下拉清單讀取()
        ' This must run before 新群組1_cb.SelectedIndex = 0 below. Setting index 0 needs at least one
        ' group item, and an empty list would throw.
        Call 群組碼_cb_語轉_下拉表單資料載入()
        ' Loads the placeholder that 群組碼中1_cb.SelectedIndex = 0 then selects.
        Call 載入群組碼()

        ' Exactly one status list is loaded, chosen by the radio buttons. On first open, Load has
        ' set 未審核1_rb, so Set_清單2 runs.
        If 未審核1_rb.Checked = True Then
            Set_清單2()
        ElseIf 已作廢1_rb.Checked = True Then
            Set_清單3()
        ElseIf 已審核1_rb.Checked = True Then
            Set_清單4()
        End If

        Call 指定倉庫_cb_下拉表單資料載入()
        SQL_Module.CB選擇清單(指定倉庫_cb, 指定倉庫_cb.Text)
        新群組1_cb.SelectedIndex = 0
        群組碼_tb.Text = 群組編碼_cb.Text
        群組碼中1_cb.SelectedIndex = 0
        等待_lb.Visible = False
    End Sub
#End Region
    Private Sub 銷售單申請_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Call 銷售單申請_Size()
    End Sub
    ''' <summary>
    ''' Sets the same 7.6-point font on the rows of all seven grids. A new Font object is made for
    ''' every grid on every resize.
    ''' </summary>
    Private Sub 銷售單申請_Size()

        物料清單1_dgv.RowsDefaultCellStyle.Font = New Drawing.Font("微軟正黑體", 7.6)
        物料規格1_dgv.RowsDefaultCellStyle.Font = New Drawing.Font("微軟正黑體", 7.6)
        已核准1_dgv.RowsDefaultCellStyle.Font = New Drawing.Font("微軟正黑體", 7.6)
        未核准1_dgv.RowsDefaultCellStyle.Font = New Drawing.Font("微軟正黑體", 7.6)
        作廢清單1_dgv.RowsDefaultCellStyle.Font = New Drawing.Font("微軟正黑體", 7.6)
        請購明細_dgv.RowsDefaultCellStyle.Font = New Drawing.Font("微軟正黑體", 7.6)
        BOM表控制1_dgv.RowsDefaultCellStyle.Font = New Drawing.Font("微軟正黑體", 7.6)
    End Sub

    ''' <summary>
    ''' Any mouse movement counts as activity. The idle seconds go back to zero, and the main
    ''' window's timer is turned off and on again to restart its interval.
    ''' </summary>
    Private Sub 登入閒置控制_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        timeNow = 0 '滑鼠移動 將秒數設定為"0"
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Key presses reset the idle count the same way as mouse movement does.
    ''' </summary>
    Private Sub 登入閒置控制_KeyPress(sender As Object, e As EventArgs) Handles Me.KeyPress
        timeNow = 0 '按鍵輸入 將秒數設定為"0"
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub

    Private Sub 用途顯示()
        Set_請購單清單()
    End Sub
#Region "用途顯示點選"
    ''' <summary>
    ''' A click on the header row (index -1) is ignored. Otherwise the clicked requisition's number,
    ''' applicant, dates and note are copied into the edit fields.
    ''' </summary>
    Private Sub 已核准1_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 已核准1_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        請購單號_tb.Text = 已核准1_dgv.Item(0, e.RowIndex).Value.ToString
        申請人_tb.Text = 已核准1_dgv.Item(1, e.RowIndex).Value.ToString
        申請日期_dtp.Value = 已核准1_dgv.Item(2, e.RowIndex).Value.ToString
        備註_tb.Text = 已核准1_dgv.Item("備註", e.RowIndex).Value.ToString

        ' An empty need date in column 5 puts the picker back into its blank custom format.
        ' Otherwise the Short format shows the stored date.
        If 已核准1_dgv.Item(5, e.RowIndex).Value.ToString = "" Then
            需求日期_dtp.Format = DateTimePickerFormat.Custom
            需求日期_dtp.CustomFormat = " "
        Else
            需求日期_dtp.Format = DateTimePickerFormat.Short
            需求日期_dtp.Value = 已核准1_dgv.Item(5, e.RowIndex).Value.ToString
        End If

        ' The detail grid is reloaded only after the header fields are filled from the clicked
        ' row.
        Call 用途顯示()

        ' A returned requisition then shows its return note in a message box, after its details
        ' have loaded.
        If 已核准1_dgv.Rows(e.RowIndex).Cells("退單").Value = True Then
            MsgBox(已核准1_dgv.Rows(e.RowIndex).Cells("退單備註").Value.ToString)
        End If
    End Sub


#End Region

End Class

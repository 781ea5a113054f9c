' Shows a project's BOM detail grid and a material picker list on a form that becomes a maximized
' MDI child of FH_ERP_SYS. Each loader calls an SQL_ helper, then either reads the shared reader
' dr or fills a DataSet through the shared adapter da, then closes the shared conn, so one load
' must finish before the next begins. On Shown, the selected main item picks a filter value into
' PA49, the group list fills 新群組1_cb, and the first group's code is looked up into 群組碼_tb. The six
' group-code combo boxes are then filled side by side, the two BOM control grids load, and the
' material list loads last. Set_BOM表明細 rebinds the detail grid, fills blank level cells, colours
' each row by its deepest nonzero level, and rebuilds each item's text from its name and spec
' values.
Partial Public Class 專案項目BOM表
    Inherits Form

    Private Sub Set_BOM表明細()
        SQL_物料資料庫_自動修正單位()
        Dim ds As New DataSet
        ' Unbinding before the new bind makes the grid generate its columns from the new table, so
        ' the column names and positions used below come from the current query.
        BOM表明細_dgv.DataSource = Nothing
        ds.Clear()
        BOM表明細_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        BOM表明細_dgv.ColumnHeadersHeight = 25
        BOM表明細_dgv.AllowUserToAddRows = False
        BOM表明細_dgv.RowTemplate.Height = 25
        SQL_BOM表明細()
        ' Only table 0 of the filled DataSet is bound; any further tables the command returns are
        ' ignored.
        da.Fill(ds)
        BOM表明細_dgv.DataSource = ds.Tables(0)
        BOM表明細_dgv.CancelEdit() ' Mono's stray editor on rebinding, see 物料資料庫.Set_清單1 (物料資料庫.群組與比對清單.vb)
        conn.Close()

        ' When the columns fill the grid, width is shared in proportion to FillWeight. A level
        ' column at 10 gets one twentieth of the share given to 項目 at 200.
        Dim resultA As Integer = 10
        BOM表明細_dgv.Columns("排序").FillWeight = 30
        BOM表明細_dgv.Columns("排序").Visible = False
        BOM表明細_dgv.Columns("項1").FillWeight = resultA
        BOM表明細_dgv.Columns("項2").FillWeight = resultA
        BOM表明細_dgv.Columns("項3").FillWeight = resultA
        BOM表明細_dgv.Columns("項4").FillWeight = resultA
        BOM表明細_dgv.Columns("項5").FillWeight = resultA
        BOM表明細_dgv.Columns("項6").FillWeight = resultA
        BOM表明細_dgv.Columns("項目").FillWeight = 200
        BOM表明細_dgv.Columns("單位").FillWeight = 30
        BOM表明細_dgv.Columns("數量").FillWeight = 30
        BOM表明細_dgv.Columns("料號").FillWeight = 50
        ' This column is hidden by its position, not by name, so reordering the query's columns
        ' changes which column disappears.
        BOM表明細_dgv.Columns(6).Visible = False


        ' Positions 11 to 40 are hidden by index. The bound table therefore needs at least 41
        ' columns, or Columns(b) throws ArgumentOutOfRangeException.
        For b As Integer = 11 To 40
            BOM表明細_dgv.Columns(b).Visible = False
        Next b

        ' "#,##0" shows thousands separators and no decimals, so 12345 displays as 12,345.
        BOM表明細_dgv.Columns("數量").DefaultCellStyle.Format = "#,##0"
        BOM表明細_dgv.Columns("項1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        BOM表明細_dgv.Columns("項2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        BOM表明細_dgv.Columns("項3").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        BOM表明細_dgv.Columns("項4").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        BOM表明細_dgv.Columns("項5").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        BOM表明細_dgv.Columns("項6").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' With EditOnEnter, a cell starts editing as soon as it takes focus. The read-only 料號
        ' column is exempt, so part numbers cannot be typed over.
        BOM表明細_dgv.EditMode = DataGridViewEditMode.EditOnEnter
        BOM表明細_dgv.Columns("料號").ReadOnly = True

        For c As Integer = 9 To 10
            BOM表明細_dgv.Columns(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next c

        ' AllowUserToAddRows is False, so every row here is a data row. A DBNull cell's ToString
        ' is "", so missing levels get defaults: 項1 becomes 1 and 項2 to 項6 become 0.
        For b As Integer = 0 To (BOM表明細_dgv.Rows.Count - 1)
            If BOM表明細_dgv.Rows(b).Cells("項1").Value.ToString = "" Then BOM表明細_dgv.Rows(b).Cells("項1").Value = 1
            If BOM表明細_dgv.Rows(b).Cells("項2").Value.ToString = "" Then BOM表明細_dgv.Rows(b).Cells("項2").Value = 0
            If BOM表明細_dgv.Rows(b).Cells("項3").Value.ToString = "" Then BOM表明細_dgv.Rows(b).Cells("項3").Value = 0
            If BOM表明細_dgv.Rows(b).Cells("項4").Value.ToString = "" Then BOM表明細_dgv.Rows(b).Cells("項4").Value = 0
            If BOM表明細_dgv.Rows(b).Cells("項5").Value.ToString = "" Then BOM表明細_dgv.Rows(b).Cells("項5").Value = 0
            If BOM表明細_dgv.Rows(b).Cells("項6").Value.ToString = "" Then BOM表明細_dgv.Rows(b).Cells("項6").Value = 0

            ' Rows are coloured by the deepest nonzero level. Levels 1,0,0,0,0,0 give Red,
            ' 1,2,0,0,0,0 give Peru, 1,2,3,0,0,0 give Green, and 1,2,3,4,0,0 give Blue. Any row
            ' with 項5 or 項6 nonzero is Black.
            If BOM表明細_dgv.Rows(b).Cells("項2").Value = 0 And
                BOM表明細_dgv.Rows(b).Cells("項3").Value = 0 And
                BOM表明細_dgv.Rows(b).Cells("項4").Value = 0 And
                BOM表明細_dgv.Rows(b).Cells("項5").Value = 0 And
                BOM表明細_dgv.Rows(b).Cells("項6").Value = 0 Then
                BOM表明細_dgv.Rows(b).DefaultCellStyle.ForeColor = Color.Red
            ElseIf BOM表明細_dgv.Rows(b).Cells("項3").Value = 0 And
                BOM表明細_dgv.Rows(b).Cells("項4").Value = 0 And
                BOM表明細_dgv.Rows(b).Cells("項5").Value = 0 And
                BOM表明細_dgv.Rows(b).Cells("項6").Value = 0 Then
                BOM表明細_dgv.Rows(b).DefaultCellStyle.ForeColor = Color.Peru
            ElseIf BOM表明細_dgv.Rows(b).Cells("項4").Value = 0 And
                BOM表明細_dgv.Rows(b).Cells("項5").Value = 0 And
                BOM表明細_dgv.Rows(b).Cells("項6").Value = 0 Then
                BOM表明細_dgv.Rows(b).DefaultCellStyle.ForeColor = Color.Green
            ElseIf BOM表明細_dgv.Rows(b).Cells("項5").Value = 0 And
                BOM表明細_dgv.Rows(b).Cells("項6").Value = 0 Then
                BOM表明細_dgv.Rows(b).DefaultCellStyle.ForeColor = Color.Blue
            ElseIf BOM表明細_dgv.Rows(b).Cells("項6").Value = 0 Then
                BOM表明細_dgv.Rows(b).DefaultCellStyle.ForeColor = Color.Black
            Else
                BOM表明細_dgv.Rows(b).DefaultCellStyle.ForeColor = Color.Black
            End If

            ' A nonempty 物料單位 from the material overrides the row's own 單位 before the row is
            ' displayed.
            If BOM表明細_dgv.Rows(b).Cells("物料單位").Value.ToString() <> "" Then BOM表明細_dgv.Rows(b).Cells("單位").Value = BOM表明細_dgv.Rows(b).Cells("物料單位").Value.ToString()
            ' Only rows with a part number get their item text rebuilt; the others keep the stored
            ' 項目. 物料規格 is a shared field and is reset to "" for each such row before the spec
            ' values are gathered.
            If BOM表明細_dgv.Rows(b).Cells("料號").Value.ToString <> "" Then
                物料規格 = ""
                Dim str1 As String
                Dim str2 As String
                Dim str3 As String
                Dim str4 As String
                Dim str5 As String
                Dim str6 As String
                Dim str7 As String
                Dim str8 As String
                ' With 詳細資料2 checked, each nonempty An adds "AAn=An"; otherwise it adds only An.
                ' Entries go in order A1 to A8, joined by 、, and blank ones are skipped. For
                ' AA1="X", A1="10", an empty A2 and AA3="Y", A3="W", the result is "X=10、Y=W" when
                ' checked and "10、W" when unchecked.
                If 詳細資料2_ch.Checked = True Then
                    ' A1 is assigned directly rather than appended, because 物料規格 is still empty
                    ' when A1 is checked.
                    If BOM表明細_dgv.Rows(b).Cells("A1").Value.ToString <> "" Then
                        str1 = BOM表明細_dgv.Rows(b).Cells("AA1").Value.ToString() & "=" & BOM表明細_dgv.Rows(b).Cells("A1").Value.ToString()
                        物料規格 = str1
                    End If
                    If BOM表明細_dgv.Rows(b).Cells("A2").Value.ToString() <> "" Then
                        str2 = BOM表明細_dgv.Rows(b).Cells("AA2").Value.ToString() & "=" & BOM表明細_dgv.Rows(b).Cells("A2").Value
                        If 物料規格 = "" Then
                            物料規格 = str2
                        Else
                            物料規格 = 物料規格 & "、" & str2
                        End If
                    End If
                    If BOM表明細_dgv.Rows(b).Cells("A3").Value.ToString() <> "" Then
                        str3 = BOM表明細_dgv.Rows(b).Cells("AA3").Value.ToString() & "=" & BOM表明細_dgv.Rows(b).Cells("A3").Value
                        If 物料規格 = "" Then
                            物料規格 = str3
                        Else
                            物料規格 = 物料規格 & "、" & str3
                        End If
                    End If
                    If BOM表明細_dgv.Rows(b).Cells("A4").Value.ToString() <> "" Then
                        str4 = BOM表明細_dgv.Rows(b).Cells("AA4").Value.ToString() & "=" & BOM表明細_dgv.Rows(b).Cells("A4").Value
                        If 物料規格 = "" Then
                            物料規格 = str4
                        Else
                            物料規格 = 物料規格 & "、" & str4
                        End If
                    End If
                    If BOM表明細_dgv.Rows(b).Cells("A5").Value.ToString() <> "" Then
                        str5 = BOM表明細_dgv.Rows(b).Cells("AA5").Value.ToString() & "=" & BOM表明細_dgv.Rows(b).Cells("A5").Value
                        If 物料規格 = "" Then
                            物料規格 = str5
                        Else
                            物料規格 = 物料規格 & "、" & str5
                        End If
                    End If
                    If BOM表明細_dgv.Rows(b).Cells("A6").Value.ToString() <> "" Then
                        str6 = BOM表明細_dgv.Rows(b).Cells("AA6").Value.ToString() & "=" & BOM表明細_dgv.Rows(b).Cells("A6").Value
                        If 物料規格 = "" Then
                            物料規格 = str6
                        Else
                            物料規格 = 物料規格 & "、" & str6
                        End If
                    End If
                    If BOM表明細_dgv.Rows(b).Cells("A7").Value.ToString() <> "" Then
                        str7 = BOM表明細_dgv.Rows(b).Cells("AA7").Value.ToString() & "=" & BOM表明細_dgv.Rows(b).Cells("A7").Value
                        If 物料規格 = "" Then
                            物料規格 = str7
                        Else
                            物料規格 = 物料規格 & "、" & str7
                        End If
                    End If
                    If BOM表明細_dgv.Rows(b).Cells("A8").Value.ToString() <> "" Then
                        str8 = BOM表明細_dgv.Rows(b).Cells("AA8").Value.ToString() & "=" & BOM表明細_dgv.Rows(b).Cells("A8").Value
                        If 物料規格 = "" Then
                            物料規格 = str8
                        Else
                            物料規格 = 物料規格 & "、" & str8
                        End If
                    End If
                Else
                    If BOM表明細_dgv.Rows(b).Cells("A1").Value.ToString <> "" Then
                        str1 = BOM表明細_dgv.Rows(b).Cells("A1").Value.ToString
                        物料規格 = str1
                    End If
                    If BOM表明細_dgv.Rows(b).Cells("A2").Value.ToString <> "" Then
                        str2 = BOM表明細_dgv.Rows(b).Cells("A2").Value
                        If 物料規格 = "" Then
                            物料規格 = str2
                        Else
                            物料規格 = 物料規格 & "、" & str2
                        End If
                    End If
                    If BOM表明細_dgv.Rows(b).Cells("A3").Value.ToString <> "" Then
                        str3 = BOM表明細_dgv.Rows(b).Cells("A3").Value
                        If 物料規格 = "" Then
                            物料規格 = str3
                        Else
                            物料規格 = 物料規格 & "、" & str3
                        End If
                    End If
                    If BOM表明細_dgv.Rows(b).Cells("A4").Value.ToString <> "" Then
                        str4 = BOM表明細_dgv.Rows(b).Cells("A4").Value
                        If 物料規格 = "" Then
                            物料規格 = str4
                        Else
                            物料規格 = 物料規格 & "、" & str4
                        End If
                    End If
                    If BOM表明細_dgv.Rows(b).Cells("A5").Value.ToString <> "" Then
                        str5 = BOM表明細_dgv.Rows(b).Cells("A5").Value
                        If 物料規格 = "" Then
                            物料規格 = str5
                        Else
                            物料規格 = 物料規格 & "、" & str5
                        End If
                    End If
                    If BOM表明細_dgv.Rows(b).Cells("A6").Value.ToString <> "" Then
                        str6 = BOM表明細_dgv.Rows(b).Cells("A6").Value
                        If 物料規格 = "" Then
                            物料規格 = str6
                        Else
                            物料規格 = 物料規格 & "、" & str6
                        End If
                    End If
                    If BOM表明細_dgv.Rows(b).Cells("A7").Value.ToString <> "" Then
                        str7 = BOM表明細_dgv.Rows(b).Cells("A7").Value
                        If 物料規格 = "" Then
                            物料規格 = str7
                        Else
                            物料規格 = 物料規格 & "、" & str7
                        End If
                    End If
                    If BOM表明細_dgv.Rows(b).Cells("A8").Value.ToString <> "" Then
                        str8 = BOM表明細_dgv.Rows(b).Cells("A8").Value
                        If 物料規格 = "" Then
                            物料規格 = str8
                        Else
                            物料規格 = 物料規格 & "、" & str8
                        End If
                    End If
                End If
                ' 項目 becomes 品名, a space, then the joined spec. For 品名 "P" and spec "10、W" it is
                ' "P 10、W". With no spec values the text ends in a trailing space.
                If BOM表明細_dgv.Rows(b).Cells("料號").Value.ToString <> "" Then BOM表明細_dgv.Rows(b).Cells("項目").Value = BOM表明細_dgv.Rows(b).Cells("品名").Value.ToString & " " & 物料規格
            End If
        Next
    End Sub


    ''' <summary>
    ''' Fills two parallel sets of three combo boxes: group code, Chinese name and Indonesian name.
    ''' Index 0 in every box is the "%%" wildcard, paired with the unassigned-group labels.
    ''' </summary>
    Private Sub 載入群組碼()
        SQL_工程項目BOM_群組碼()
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
        ' Each reader row is added to all six boxes in the same pass, so index i refers to the
        ' same group in every box. Setting SelectedIndex together relies on that alignment.
        While (dr.Read())
            群組碼_cb.Items.Add(dr("群組碼"))
            群組碼中_cb.Items.Add(dr("中文名稱"))
            群組碼印_cb.Items.Add(dr("印尼文名稱"))
            群組碼1_cb.Items.Add(dr("群組碼"))
            群組碼中1_cb.Items.Add(dr("中文名稱"))
            群組碼印1_cb.Items.Add(dr("印尼文名稱"))
        End While


    End Sub

    ''' <summary>
    ''' Prepares the material grid for a new load. Unbinding comes before ds4 is cleared, and rows
    ''' are 45 tall instead of the 25 used by the detail grid.
    ''' </summary>
    Private Sub Set_DGV1載入前設定()
        物料清單_dgv.DataSource = Nothing
        ' ds4 is a shared DataSet. Clearing it keeps the next Fill from appending onto rows from
        ' the previous load.
        ds4.Clear()
        物料清單_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料清單_dgv.ColumnHeadersHeight = 25
        物料清單_dgv.AllowUserToAddRows = False
        物料清單_dgv.RowTemplate.Height = 45
        ' ConnOpen is called here and conn.Close is called in Set_DG1載入後設定, so the two methods run
        ' as a pair around the query helper.
        ConnOpen()
    End Sub

    ''' <summary>
    ''' Loads the material list for the group code in 群組碼_tb. PA1 is taken before the query helper
    ''' runs, so later edits to the text box do not affect this load.
    ''' </summary>
    Private Sub Set_清單1()
        PA1 = 群組碼_tb.Text
        Set_DGV1載入前設定()
        SQL_合約試算分表_物料清單一()
        Set_DG1載入後設定()
    End Sub

    Private Sub Set_DG1載入後設定()
        CmdSet_For_DGV()
        ' Fill runs after CmdSet_For_DGV and before conn is closed, using whatever command the
        ' preceding helpers left on the shared adapter.
        da.Fill(ds4)
        物料清單_dgv.DataSource = ds4.Tables(0)
        conn.Close()

        物料清單_dgv.Columns(0).Visible = False
        物料清單_dgv.Columns(1).FillWeight = 100
        物料清單_dgv.Columns(2).FillWeight = 175
        物料清單_dgv.Columns(3).Visible = False
        物料清單_dgv.Columns(4).FillWeight = 45
        物料清單_dgv.Columns(0).ReadOnly = True
        物料清單_dgv.Columns(1).ReadOnly = True
        物料清單_dgv.Columns(2).ReadOnly = True
        ' Column 0 is overwritten with 1-based row numbers, so the third row holds 3, whatever the
        ' query put there.
        For a As Integer = 0 To (物料清單_dgv.Rows.Count - 1)
            物料清單_dgv(0, a).Value = a + 1
        Next

        ' In normal mode, column 5 is shown and the column named 圖檔 is cast to an image column.
        ' The cast throws InvalidCastException unless the grid generated that column as
        ' DataGridViewImageColumn.
        If 低網速模式 = False Then

            物料清單_dgv.Columns(5).FillWeight = 50
            物料清單_dgv.Columns(5).Visible = True
            Dim ImageColumn As DataGridViewImageColumn = CType(物料清單_dgv.Columns("圖檔"), DataGridViewImageColumn)
            ImageColumn.ImageLayout = DataGridViewImageCellLayout.Zoom
        Else
            ' In low-speed mode, column 5 is hidden only when exactly six columns are bound, which
            ' avoids indexing a missing column.
            If 物料清單_dgv.Columns.Count = 6 Then
                物料清單_dgv.Columns(5).Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Index 0 maps to "" and indexes 1 to 10 to 物料主項(index−1). Any other index falls to "%%".
    ''' </summary>
    Private Sub 群組碼_cb_語轉_下拉表單資料載入()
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

        ' The group list is requeried with PA49 already set. The dependent text and both grids are
        ' then cleared, so rows from the previously chosen main item do not stay on screen.
        SQL_群組碼_語轉_下拉清單1()
        新群組1_cb.Items.Clear()
        While (dr.Read())

            新群組1_cb.Items.Add(dr("群組"))

        End While
        ' The reader is fully consumed before the shared connection is closed.
        conn.Close()
        新群組1_cb.Text = ""
        料號1_tb.Text = ""
        物料清單_dgv.DataSource = Nothing
        物料規格_dgv.DataSource = Nothing

    End Sub


    ''' <summary>
    ''' Refills 群組編碼_cb from the group-code query, replacing any earlier items, and closes the
    ''' shared connection when the reader is done.
    ''' </summary>
    Private Sub 群組編碼_cb_下拉表單資料載入()
        SQL_群組碼_下拉清單()
        群組編碼_cb.Items.Clear()
        While (dr.Read())
            群組編碼_cb.Items.Add(dr("群組碼"))
        End While
        conn.Close()
    End Sub


    ''' <summary>
    ''' Each MouseEnter handler below assigns its fixed tooltip text on every hover. The tooltip
    ''' title is set once in Load.
    ''' </summary>
    Private Sub 新建_bt_MouseEnter(sender As Object, e As EventArgs) Handles 新建_bt.MouseEnter
        ToolTip1.SetToolTip(新建_bt, "新建")
    End Sub


    Private Sub 刪除專案_bt_MouseEnter(sender As Object, e As EventArgs) Handles 刪除專案_bt.MouseEnter
        ToolTip1.SetToolTip(刪除專案_bt, "刪除BOM表")
    End Sub


    Private Sub 新增資料2_bt_MouseEnter(sender As Object, e As EventArgs) Handles 新增資料2_bt.MouseEnter
        ToolTip1.SetToolTip(新增資料2_bt, "新增空白資料")
    End Sub

    Private Sub 排序2_bt_MouseEnter(sender As Object, e As EventArgs) Handles 排序2_bt.MouseEnter
        ToolTip1.SetToolTip(排序2_bt, "排序")
    End Sub

    Private Sub 選擇材料新增到明細表_bt_MouseEnter(sender As Object, e As EventArgs) Handles 選擇材料新增到明細表_bt.MouseEnter
        ToolTip1.SetToolTip(選擇材料新增到明細表_bt, "材料新增到明細表")
    End Sub

    Private Sub 修改明細表上的材料指定_bt_MouseEnter(sender As Object, e As EventArgs) Handles 修改明細表上的材料指定_bt.MouseEnter
        ToolTip1.SetToolTip(修改明細表上的材料指定_bt, "修改明細表上指定的材料")
    End Sub

    Private Sub 存檔_bt_MouseEnter(sender As Object, e As EventArgs) Handles 存檔_bt.MouseEnter
        ToolTip1.SetToolTip(存檔_bt, "存檔")
    End Sub

    Private Sub 總表選擇刪除1_bt_MouseEnter(sender As Object, e As EventArgs) Handles 總表選擇刪除1_bt.MouseEnter
        ToolTip1.SetToolTip(總表選擇刪除1_bt, "刪除")
    End Sub


    ''' <summary>
    ''' Maximizes FH_ERP_SYS, then docks this form inside it as a maximized MDI child with scrolling
    ''' enabled.
    ''' </summary>
    Private Sub 工程項目BOM表_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FH_ERP_SYS.WindowState = FormWindowState.Maximized
        Me.MdiParent = FH_ERP_SYS
        Me.WindowState = FormWindowState.Maximized
        Me.AutoScroll = True


        物料清單_dgv.BringToFront()

        ' KeyPreview makes key events reach the form before the focused control.
        Me.KeyPreview = True

        Panel2.SendToBack()

        ToolTip1.ToolTipTitle = "功能說明"

        物料群組1_P.SendToBack()
        物料群組1_P.Visible = False

        ' Font size is read once from FH_ERP_SYS.字體_NUD when the form loads. Changing that control
        ' later does not resize these six grids.
        BOM表控制1_dgv.RowsDefaultCellStyle.Font = New System.Drawing.Font("微軟正黑體", CType(FH_ERP_SYS.字體_NUD.Value, Single))
        BOM表控制_dgv.RowsDefaultCellStyle.Font = New System.Drawing.Font("微軟正黑體", CType(FH_ERP_SYS.字體_NUD.Value, Single))
        BOM表明細_dgv.RowsDefaultCellStyle.Font = New System.Drawing.Font("微軟正黑體", CType(FH_ERP_SYS.字體_NUD.Value, Single))
        物料清單_dgv.RowsDefaultCellStyle.Font = New System.Drawing.Font("微軟正黑體", CType(FH_ERP_SYS.字體_NUD.Value, Single))
        物料規格_dgv.RowsDefaultCellStyle.Font = New System.Drawing.Font("微軟正黑體", CType(FH_ERP_SYS.字體_NUD.Value, Single))
        BOM表明細1_dgv.RowsDefaultCellStyle.Font = New System.Drawing.Font("微軟正黑體", CType(FH_ERP_SYS.字體_NUD.Value, Single))


    End Sub

    ''' <summary>
    ''' Order matters here. 主項目 index 1 is set before the group list loads. SelectedIndex = 0 throws
    ''' if the group query returned no rows. 群組碼_tb takes the first group's code, and Set_清單1 reads it into
    ''' PA1.
    ''' </summary>
    Private Sub 工程項目BOM表_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        主項目_cb.SelectedIndex = 1
        SQL_群組碼_語轉_下拉清單1()
        群組編碼_cb_下拉表單資料載入()
        群組碼_cb_語轉_下拉表單資料載入()

        新群組1_cb.SelectedIndex = 0
        ' PA carries the selected group name into the lookup and is reset to "" right after, so
        ' later queries do not see it. If the lookup returns no row, 群組碼_tb keeps its previous
        ' text.
        PA = 新群組1_cb.Text
        Call SQL_群組碼_語轉_選擇()
        If dr.Read Then 群組碼_tb.Text = dr.Item("群組碼").ToString
        PA = ""
        載入群組碼()
        群組碼_cb.SelectedIndex = 0
        群組碼中_cb.SelectedIndex = 0
        群組碼印_cb.SelectedIndex = 0
        群組碼1_cb.SelectedIndex = 0
        群組碼中1_cb.SelectedIndex = 0
        群組碼印1_cb.SelectedIndex = 0
        ' Both BOM control grids load after all six group boxes are set to index 0, the wildcard
        ' entry.
        Set_BOM表控制()
        Set_BOM表控制1()

        Set_清單1()

    End Sub

    ''' <summary>
    ''' Any mouse movement over the form sets timeNow to 0. Turning the parent's Timer1 off and on
    ''' restarts its interval count, which keeps the idle logout from firing while the user is
    ''' active.
    ''' </summary>
    Private Sub 登入閒置控制_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub

End Class

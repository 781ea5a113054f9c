' Loads query results into the form's grids and formats them for display. Every loader follows the
' same order: detach the grid's DataSource, set header and row sizes, call a SQL_ routine, fill a
' new DataSet through the shared da adapter, bind its first table, then close SQL_Module.conn.
' Set_合約報價明細表 also reworks every row: it defaults blank level cells, colours each row by its level
' depth, overrides the unit and rebuilds the item text. It then calls Set_控制表_dgv_插入勾選控件清單 to add
' a checkbox column, which its own first step removes again on the next reload. The three request
' lists share one column layout and turn null 退單 values into False.
Imports System.Management
Imports System.Drawing.Printing
Imports System.ComponentModel

Partial Public Class 請購單申請
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the BOM detail grid. Column indices used below refer to the query's own column
    ''' order, because the "選擇" checkbox column is removed first and only re-inserted at index 0 at
    ''' the very end.
    ''' </summary>
    Private Sub Set_合約報價明細表()

        ' After an earlier load, the grid holds the bound columns plus the inserted "選擇" column,
        ' so more than 41 columns means that column is still present and must go before rebinding.
        If BOM表明細1_dgv.Columns.Count.ToString > 41 Then
            BOM表明細1_dgv.Columns.Remove("選擇")
        End If
        Dim ds As New DataSet
        ' Detaching the old source first lets the new table's columns be generated fresh on
        ' rebind.
        BOM表明細1_dgv.DataSource = Nothing
        ds.Clear()
        BOM表明細1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        BOM表明細1_dgv.ColumnHeadersHeight = 25
        BOM表明細1_dgv.AllowUserToAddRows = False
        ' Row height changes only when exactly one spacing box is checked; any other combination
        ' keeps the template height from before.
        If 小間距_ch.Checked = False And 中間距_ch.Checked = False And 大間距_ch.Checked = True Then
            BOM表明細1_dgv.RowTemplate.Height = 75
        ElseIf 小間距_ch.Checked = False And 中間距_ch.Checked = True And 大間距_ch.Checked = False Then
            BOM表明細1_dgv.RowTemplate.Height = 45
        ElseIf 小間距_ch.Checked = True And 中間距_ch.Checked = False And 大間距_ch.Checked = False Then
            BOM表明細1_dgv.RowTemplate.Height = 25

        End If
        ' The SQL_ call runs right before Fill, so da fills with whatever command it holds after
        ' that call; keep this order.
        SQL_業務系統管理.SQL_BOM表明細()

        da.Fill(ds) '把資料集丟進會自動執行資料庫連線，完成後會自己關閉
        BOM表明細1_dgv.DataSource = ds.Tables(0)
        ' The connection is closed here whether or not Fill left it open, so later loaders start
        ' from a closed connection.
        SQL_Module.conn.Close()

        ' 項1–項6 get a small weight so 項目 (150) takes most of the fill width.
        Dim WidthCHO As Integer = 10
        BOM表明細1_dgv.Columns("排序").FillWeight = 30
        BOM表明細1_dgv.Columns("排序").Visible = False
        BOM表明細1_dgv.Columns("項1").FillWeight = WidthCHO
        BOM表明細1_dgv.Columns("項2").FillWeight = WidthCHO
        BOM表明細1_dgv.Columns("項3").FillWeight = WidthCHO
        BOM表明細1_dgv.Columns("項4").FillWeight = WidthCHO
        BOM表明細1_dgv.Columns("項5").FillWeight = WidthCHO
        BOM表明細1_dgv.Columns("項6").FillWeight = WidthCHO
        BOM表明細1_dgv.Columns("項目").FillWeight = 150
        BOM表明細1_dgv.Columns("單位").FillWeight = 30
        BOM表明細1_dgv.Columns("數量").FillWeight = 30
        BOM表明細1_dgv.Columns("料號").FillWeight = 75
        ' Index-based hiding assumes the result set has at least 41 columns in a fixed order; a
        ' change to the query's column order shifts which columns these indices hide.
        BOM表明細1_dgv.Columns(6).Visible = False

        ' Columns 11 through 40 are helper data (such as the A/AA spec fields read below) kept in
        ' the table but not shown.
        For i = 11 To 40
            BOM表明細1_dgv.Columns(i).Visible = False
        Next

        ' Every bound column is read-only; only the "選擇" checkbox added at the end stays editable.
        For j = 0 To 40
            BOM表明細1_dgv.Columns(j).ReadOnly = True
        Next

        BOM表明細1_dgv.Columns("數量").DefaultCellStyle.Format = "#,##0"
        BOM表明細1_dgv.Columns("項1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        BOM表明細1_dgv.Columns("項2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        BOM表明細1_dgv.Columns("項3").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        BOM表明細1_dgv.Columns("項4").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        BOM表明細1_dgv.Columns("項5").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        BOM表明細1_dgv.Columns("項6").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Columns 9 and 10 are centred by index, so they follow the same fixed-order assumption as
        ' the hiding loops.
        For j = 9 To 10
            BOM表明細1_dgv.Columns(j).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        ' Per-row pass: fill level defaults, colour by depth, override unit, rebuild item text.
        For I = 0 To BOM表明細1_dgv.Rows.Count - 1
            ' A blank 項1 becomes 1 and blank 項2–項6 become 0, so the zero comparisons below never
            ' see an empty value.
            If BOM表明細1_dgv.Rows(I).Cells("項1").Value.ToString = "" Then BOM表明細1_dgv.Rows(I).Cells("項1").Value = 1
            If BOM表明細1_dgv.Rows(I).Cells("項2").Value.ToString = "" Then BOM表明細1_dgv.Rows(I).Cells("項2").Value = 0
            If BOM表明細1_dgv.Rows(I).Cells("項3").Value.ToString = "" Then BOM表明細1_dgv.Rows(I).Cells("項3").Value = 0
            If BOM表明細1_dgv.Rows(I).Cells("項4").Value.ToString = "" Then BOM表明細1_dgv.Rows(I).Cells("項4").Value = 0
            If BOM表明細1_dgv.Rows(I).Cells("項5").Value.ToString = "" Then BOM表明細1_dgv.Rows(I).Cells("項5").Value = 0
            If BOM表明細1_dgv.Rows(I).Cells("項6").Value.ToString = "" Then BOM表明細1_dgv.Rows(I).Cells("項6").Value = 0

            ' The colour comes from how deep the nonzero levels go, checked from the shallowest.
            ' Example: 項2=2 and 項3–項6=0 gives Peru; 項2=2, 項3=1, 項4–項6=0 gives Green; 項2–項6 all 0
            ' gives Red.
            If BOM表明細1_dgv.Rows(I).Cells("項2").Value = 0 And BOM表明細1_dgv.Rows(I).Cells("項3").Value = 0 And
            BOM表明細1_dgv.Rows(I).Cells("項4").Value = 0 And BOM表明細1_dgv.Rows(I).Cells("項5").Value = 0 And
            BOM表明細1_dgv.Rows(I).Cells("項6").Value = 0 Then '採供應商名稱
                BOM表明細1_dgv.Rows(I).DefaultCellStyle.ForeColor = Color.Red ''顏色標記
            ElseIf BOM表明細1_dgv.Rows(I).Cells("項3").Value = 0 And
            BOM表明細1_dgv.Rows(I).Cells("項4").Value = 0 And BOM表明細1_dgv.Rows(I).Cells("項5").Value = 0 And
            BOM表明細1_dgv.Rows(I).Cells("項6").Value = 0 Then '採小項目
                BOM表明細1_dgv.Rows(I).DefaultCellStyle.ForeColor = Color.Peru ''顏色標記
            ElseIf BOM表明細1_dgv.Rows(I).Cells("項4").Value = 0 And
            BOM表明細1_dgv.Rows(I).Cells("項5").Value = 0 And
            BOM表明細1_dgv.Rows(I).Cells("項6").Value = 0 Then '採項目
                BOM表明細1_dgv.Rows(I).DefaultCellStyle.ForeColor = Color.Green ''顏色標記
            ElseIf BOM表明細1_dgv.Rows(I).Cells("項5").Value = 0 And
            BOM表明細1_dgv.Rows(I).Cells("項6").Value = 0 Then '採項目
                BOM表明細1_dgv.Rows(I).DefaultCellStyle.ForeColor = Color.Blue ''顏色標記
            ElseIf BOM表明細1_dgv.Rows(I).Cells("項6").Value = 0 Then '採料號
                BOM表明細1_dgv.Rows(I).DefaultCellStyle.ForeColor = Color.Black ''顏色標記
            Else
                BOM表明細1_dgv.Rows(I).DefaultCellStyle.ForeColor = Color.Black ''顏色標記
            End If

            ' A non-empty 物料單位 replaces the displayed 單位; an empty one leaves the query's 單位
            ' value.
            If BOM表明細1_dgv.Rows(I).Cells("物料單位").Value.ToString <> "" Then
                BOM表明細1_dgv.Rows(I).Cells("單位").Value = BOM表明細1_dgv.Rows(I).Cells("物料單位").Value.ToString
            End If
            ' Only rows with a 料號 get a rebuilt 項目; other rows keep the text from the query.
            If BOM表明細1_dgv.Rows(I).Cells("料號").Value.ToString <> "" Then
                Dim 物料規格1 As String
                Dim 物料規格2 As String
                Dim 物料規格3 As String
                Dim 物料規格4 As String
                Dim 物料規格5 As String
                Dim 物料規格6 As String
                Dim 物料規格7 As String
                Dim 物料規格8 As String

                物料規格 = ""
                ' With 詳細資料2_ch checked, each non-empty An becomes "AAn=An"; otherwise only An is
                ' used. Non-empty parts of A1–A8 are joined with "、" in order and empty ones are
                ' skipped. Example: A1="x", A3="y", AA1="p", AA3="q" gives "p=x、q=y" when checked
                ' and "x、y" when not.
                If 詳細資料2_ch.Checked = True Then
                    If BOM表明細1_dgv.Rows(I).Cells("A1").Value.ToString <> "" Then
                        物料規格1 = BOM表明細1_dgv.Rows(I).Cells("AA1").Value.ToString & "=" & BOM表明細1_dgv.Rows(I).Cells("A1").Value.ToString
                        物料規格 = 物料規格1
                    End If
                    If BOM表明細1_dgv.Rows(I).Cells("A2").Value.ToString <> "" Then
                        物料規格2 = BOM表明細1_dgv.Rows(I).Cells("AA2").Value.ToString & "=" & BOM表明細1_dgv.Rows(I).Cells("A2").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規格2
                        Else
                            物料規格 = 物料規格 & "、" & 物料規格2
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(I).Cells("A3").Value.ToString <> "" Then
                        物料規格3 = BOM表明細1_dgv.Rows(I).Cells("AA3").Value.ToString & "=" & BOM表明細1_dgv.Rows(I).Cells("A3").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規格3
                        Else
                            物料規格 = 物料規格 & "、" & 物料規格3
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(I).Cells("A4").Value.ToString <> "" Then
                        物料規格4 = BOM表明細1_dgv.Rows(I).Cells("AA4").Value.ToString & "=" & BOM表明細1_dgv.Rows(I).Cells("A4").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規格4
                        Else
                            物料規格 = 物料規格 & "、" & 物料規格4
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(I).Cells("A5").Value.ToString <> "" Then
                        物料規格5 = BOM表明細1_dgv.Rows(I).Cells("AA5").Value.ToString & "=" & BOM表明細1_dgv.Rows(I).Cells("A5").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規格5
                        Else
                            物料規格 = 物料規格 & "、" & 物料規格5
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(I).Cells("A6").Value.ToString <> "" Then
                        物料規格6 = BOM表明細1_dgv.Rows(I).Cells("AA6").Value.ToString & "=" & BOM表明細1_dgv.Rows(I).Cells("A6").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規格6
                        Else
                            物料規格 = 物料規格 & "、" & 物料規格6
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(I).Cells("A7").Value.ToString <> "" Then
                        物料規格7 = BOM表明細1_dgv.Rows(I).Cells("AA7").Value.ToString & "=" & BOM表明細1_dgv.Rows(I).Cells("A7").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規格7
                        Else
                            物料規格 = 物料規格 & "、" & 物料規格7
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(I).Cells("A8").Value.ToString <> "" Then
                        物料規格8 = BOM表明細1_dgv.Rows(I).Cells("AA8").Value.ToString & "=" & BOM表明細1_dgv.Rows(I).Cells("A8").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規格8
                        Else
                            物料規格 = 物料規格 & "、" & 物料規格8
                        End If
                    End If
                Else
                    ' Same joining as the checked branch, without the AA labels.
                    If BOM表明細1_dgv.Rows(I).Cells("A1").Value.ToString <> "" Then
                        物料規格1 = BOM表明細1_dgv.Rows(I).Cells("A1").Value.ToString
                        物料規格 = 物料規格1
                    End If
                    If BOM表明細1_dgv.Rows(I).Cells("A2").Value.ToString <> "" Then
                        物料規格2 = BOM表明細1_dgv.Rows(I).Cells("A2").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規格2
                        Else
                            物料規格 = 物料規格 & "、" & 物料規格2
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(I).Cells("A3").Value.ToString <> "" Then
                        物料規格3 = BOM表明細1_dgv.Rows(I).Cells("A3").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規格3
                        Else
                            物料規格 = 物料規格 & "、" & 物料規格3
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(I).Cells("A4").Value.ToString <> "" Then
                        物料規格4 = BOM表明細1_dgv.Rows(I).Cells("A4").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規格4
                        Else
                            物料規格 = 物料規格 & "、" & 物料規格4
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(I).Cells("A5").Value.ToString <> "" Then
                        物料規格5 = BOM表明細1_dgv.Rows(I).Cells("A5").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規格5
                        Else
                            物料規格 = 物料規格 & "、" & 物料規格5
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(I).Cells("A6").Value.ToString <> "" Then
                        物料規格6 = BOM表明細1_dgv.Rows(I).Cells("A6").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規格6
                        Else
                            物料規格 = 物料規格 & "、" & 物料規格6
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(I).Cells("A7").Value.ToString <> "" Then
                        物料規格7 = BOM表明細1_dgv.Rows(I).Cells("A7").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規格7
                        Else
                            物料規格 = 物料規格 & "、" & 物料規格7
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(I).Cells("A8").Value.ToString <> "" Then
                        物料規格8 = BOM表明細1_dgv.Rows(I).Cells("A8").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規格8
                        Else
                            物料規格 = 物料規格 & "、" & 物料規格8
                        End If
                    End If

                End If
                ' 項目 becomes 品名, a space, then the spec text. Example: 品名 "N" with specs "x、y"
                ' gives "N x、y"; with no specs the result is "N" followed by a trailing space.
                If BOM表明細1_dgv.Rows(I).Cells("料號").Value.ToString <> "" Then
                    BOM表明細1_dgv.Rows(I).Cells("項目").Value = BOM表明細1_dgv.Rows(I).Cells("品名").Value.ToString & " " & 物料規格
                End If
            End If
        Next

        ' The checkbox column is inserted after all index-based formatting, so it shifts every
        ' earlier index by one only from here on.
        Set_控制表_dgv_插入勾選控件清單()
        BOM表明細1_dgv.Columns("選擇").FillWeight = 20
        ' Every row starts unchecked.
        For i = 0 To BOM表明細1_dgv.Rows.Count - 1
            BOM表明細1_dgv.Rows(i).Cells("選擇").Value = False
        Next
    End Sub

    ''' <summary>
    ''' Builds the "選擇" checkbox column and puts it first. Its DataPropertyName binds it only if the
    ''' bound table has a "選擇" column; the name must match the one Set_合約報價明細表 removes on reload.
    ''' </summary>
    Private Sub Set_控制表_dgv_插入勾選控件清單()
        Dim ch As New DataGridViewCheckBoxColumn
        '新增CheckBox 至第一個Column欄位
        ch.FillWeight = 20
        ch.DataPropertyName = "選擇"
        ch.HeaderText = "選擇"
        ch.Name = "選擇"
        BOM表明細1_dgv.Columns.Insert(0, ch)
    End Sub

    ''' <summary>
    ''' Loads the material group list into 群組分類_dgv with fixed 45-pixel rows and the query's own
    ''' column layout.
    ''' </summary>
    Private Sub Set_群組清單()

        Dim ds As New DataSet
        群組分類_dgv.DataSource = Nothing
        ds.Clear()

        群組分類_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        群組分類_dgv.ColumnHeadersHeight = 25
        群組分類_dgv.AllowUserToAddRows = False
        群組分類_dgv.RowTemplate.Height = 45

        ' Same order as the other loaders: SQL_ call, fill through da, bind, close the connection.
        SQL_請採購系統管理.SQL_物料群組()
        da.Fill(ds) '把資料集丟進會自動執行資料庫連線，完成後會自己關閉
        群組分類_dgv.DataSource = ds.Tables(0)
        SQL_Module.conn.Close()

    End Sub
    ''' <summary>
    ''' Loads the list of unit supervisors; the weights set after binding expect the query to return
    ''' at least three columns.
    ''' </summary>
    Private Sub Set_主管清單()

        Dim ds As New DataSet
        主管_dgv.DataSource = Nothing
        ds.Clear()

        主管_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        主管_dgv.ColumnHeadersHeight = 25
        主管_dgv.AllowUserToAddRows = False
        主管_dgv.RowTemplate.Height = 45

        SQL_人事系統管理.SQL_系統組織結構圖_單位主管1()
        da.Fill(ds) '把資料集丟進會自動執行資料庫連線，完成後會自己關閉
        主管_dgv.DataSource = ds.Tables(0)
        SQL_Module.conn.Close()
        主管_dgv.Columns(0).FillWeight = 100
        主管_dgv.Columns(1).FillWeight = 50
        主管_dgv.Columns(2).FillWeight = 150
    End Sub
    ''' <summary>
    ''' Loads the not-yet-approved requests. 作廢清單1_dgv and 已核准1_dgv use the same layout, so a column
    ''' change in one query usually means matching index changes here.
    ''' </summary>
    Private Sub Set_清單2()
        Dim ds As New DataSet
        未核准1_dgv.DataSource = Nothing
        ds.Clear()

        未核准1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        未核准1_dgv.ColumnHeadersHeight = 40

        未核准1_dgv.AllowUserToAddRows = False

        ' Columns 3–5 and 7–11 are hidden by index after binding; only 0–2, 6 and 退單 stay visible.
        SQL_請採購系統管理.SQL_建築物料請購單申請_未核准()
        da.Fill(ds) '把資料集丟進會自動執行資料庫連線，完成後會自己關閉
        未核准1_dgv.DataSource = ds.Tables(0)

        SQL_Module.conn.Close()

        未核准1_dgv.Columns(0).FillWeight = 120
        未核准1_dgv.Columns(1).FillWeight = 160
        未核准1_dgv.Columns(2).FillWeight = 90
        未核准1_dgv.Columns(3).Visible = False
        未核准1_dgv.Columns(4).Visible = False
        未核准1_dgv.Columns(5).Visible = False

        未核准1_dgv.Columns(7).Visible = False
        未核准1_dgv.Columns(8).Visible = False
        未核准1_dgv.Columns(9).Visible = False
        未核准1_dgv.Columns(10).Visible = False
        未核准1_dgv.Columns(11).Visible = False
        未核准1_dgv.Columns(6).FillWeight = 120
        未核准1_dgv.Columns("退單備註").Visible = False

        未核准1_dgv.Columns("退單").FillWeight = 50
        ' A null 退單 is set to False so the cell shows as unchecked rather than empty.
        For i = 0 To 未核准1_dgv.Rows.Count - 1
            If IsDBNull(未核准1_dgv.Rows(i).Cells("退單").Value) = True Then
                未核准1_dgv.Rows(i).Cells("退單").Value = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Loads the voided requests with the same column layout and 退單 handling as Set_清單2.
    ''' </summary>
    Private Sub Set_清單3()
        Dim ds As New DataSet
        作廢清單1_dgv.DataSource = Nothing
        ds.Clear()

        作廢清單1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        作廢清單1_dgv.ColumnHeadersHeight = 40

        作廢清單1_dgv.AllowUserToAddRows = False

        ' Columns 3–5 and 7–11 plus 退單備註 are hidden, matching the other request lists.
        SQL_請採購系統管理.SQL_建築物料請購單申請_作廢清單()
        da.Fill(ds) '把資料集丟進會自動執行資料庫連線，完成後會自己關閉
        作廢清單1_dgv.DataSource = ds.Tables(0)

        SQL_Module.conn.Close()

        作廢清單1_dgv.Columns(0).FillWeight = 120
        作廢清單1_dgv.Columns(1).FillWeight = 160
        作廢清單1_dgv.Columns(2).FillWeight = 90
        作廢清單1_dgv.Columns(3).Visible = False
        作廢清單1_dgv.Columns(4).Visible = False
        作廢清單1_dgv.Columns(5).Visible = False

        作廢清單1_dgv.Columns(7).Visible = False
        作廢清單1_dgv.Columns(8).Visible = False
        作廢清單1_dgv.Columns(9).Visible = False
        作廢清單1_dgv.Columns(10).Visible = False
        作廢清單1_dgv.Columns(11).Visible = False
        作廢清單1_dgv.Columns(6).FillWeight = 120
        作廢清單1_dgv.Columns("退單備註").Visible = False
        作廢清單1_dgv.Columns("退單").FillWeight = 50
        ' A null 退單 becomes False so the value reads as unchecked.
        For i = 0 To 作廢清單1_dgv.Rows.Count - 1
            If IsDBNull(作廢清單1_dgv.Rows(i).Cells("退單").Value) = True Then
                作廢清單1_dgv.Rows(i).Cells("退單").Value = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Loads the approved requests with the same layout and 退單 handling as Set_清單2 and Set_清單3.
    ''' </summary>
    Private Sub Set_清單4()
        Dim ds As New DataSet
        已核准1_dgv.DataSource = Nothing
        ds.Clear()

        已核准1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        已核准1_dgv.ColumnHeadersHeight = 40

        已核准1_dgv.AllowUserToAddRows = False

        ' The hidden and visible columns match the other two lists, so the three queries must
        ' return columns in the same order.
        SQL_請採購系統管理.SQL_建築物料請購單申請_已核准()
        da.Fill(ds) '把資料集丟進會自動執行資料庫連線，完成後會自己關閉
        已核准1_dgv.DataSource = ds.Tables(0)

        SQL_Module.conn.Close()

        已核准1_dgv.Columns(0).FillWeight = 120
        已核准1_dgv.Columns(1).FillWeight = 160
        已核准1_dgv.Columns(2).FillWeight = 90
        已核准1_dgv.Columns(3).Visible = False
        已核准1_dgv.Columns(4).Visible = False
        已核准1_dgv.Columns(5).Visible = False

        已核准1_dgv.Columns(7).Visible = False
        已核准1_dgv.Columns(8).Visible = False
        已核准1_dgv.Columns(9).Visible = False
        已核准1_dgv.Columns(10).Visible = False
        已核准1_dgv.Columns(11).Visible = False
        已核准1_dgv.Columns(6).FillWeight = 120
        已核准1_dgv.Columns("退單備註").Visible = False
        已核准1_dgv.Columns("退單").FillWeight = 50
        ' A null 退單 becomes False so every row has a boolean value in that column.
        For i = 0 To 已核准1_dgv.Rows.Count - 1
            If IsDBNull(已核准1_dgv.Rows(i).Cells("退單").Value) = True Then
                已核准1_dgv.Rows(i).Cells("退單").Value = False
            End If
        Next
    End Sub

End Class

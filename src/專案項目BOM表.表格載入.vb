' Loads two grids of the BOM form from the database and formats them for display. Set_合約報價明細表
' calls SQL_業務系統管理 to prepare the shared da adapter and conn connection, fills a DataSet, binds it
' to BOM表明細1_dgv, then sizes, hides and aligns columns, fills blank level cells, colours each row
' by its nesting depth and rebuilds the 項目 text from 品名 and the A1–A8 spec cells. It ends by
' inserting a 選擇 checkbox column at index 0, which it removes again at the start of the next
' reload. Set_BOM表控制 does the same fill-and-bind for BOM表控制_dgv, filtered by the group code typed
' in 群組碼_cb.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports DotNetBarcode
Imports Microsoft.VisualBasic.ApplicationServices
Partial Public Class 專案項目BOM表
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the BOM detail grid from scratch, so it can be called again to refresh; every step
    ''' after the bind works on the grid rows, not on the DataSet, and writes its results into the
    ''' bound table's cells.
    ''' </summary>
    Private Sub Set_合約報價明細表()
        ' The 選擇 checkbox column is only present after an earlier load, which pushes the count
        ' above 41; it is removed first because it sits at index 0 and would otherwise shift the
        ' numeric column indices used below.
        If BOM表明細1_dgv.Columns.Count.ToString > 41 Then
            BOM表明細1_dgv.Columns.Remove("選擇")
        End If

        Dim ds As New DataSet
        BOM表明細1_dgv.DataSource = Nothing
        ds.Clear()
        BOM表明細1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        BOM表明細1_dgv.ColumnHeadersHeight = 25
        BOM表明細1_dgv.AllowUserToAddRows = False
        BOM表明細1_dgv.RowTemplate.Height = 25
        ' Fill and Close use the shared da and conn objects, so this call must leave the adapter
        ' set up with the detail query before Fill runs.
        Call SQL_業務系統管理.SQL_BOM表明細()
        da.Fill(ds)
        BOM表明細1_dgv.DataSource = ds.Tables(0)
        ' The bound DataTable keeps its rows after the connection is closed, so the grid stays
        ' populated.
        conn.Close()
        Dim BOM表寬度分割 As Integer = 10
        BOM表明細1_dgv.Columns("排序").FillWeight = 30
        BOM表明細1_dgv.Columns("排序").Visible = False
        BOM表明細1_dgv.Columns("項1").FillWeight = BOM表寬度分割
        BOM表明細1_dgv.Columns("項2").FillWeight = BOM表寬度分割
        BOM表明細1_dgv.Columns("項3").FillWeight = BOM表寬度分割
        BOM表明細1_dgv.Columns("項4").FillWeight = BOM表寬度分割
        BOM表明細1_dgv.Columns("項5").FillWeight = BOM表寬度分割
        BOM表明細1_dgv.Columns("項6").FillWeight = BOM表寬度分割
        BOM表明細1_dgv.Columns("項目").FillWeight = 150
        BOM表明細1_dgv.Columns("單位").FillWeight = 30
        BOM表明細1_dgv.Columns("數量").FillWeight = 30
        BOM表明細1_dgv.Columns("料號").FillWeight = 75
        ' The numeric indices here and in the loops below refer to the bound columns in query
        ' order; they still match because the checkbox column is not inserted until the end.
        BOM表明細1_dgv.Columns(6).Visible = False
        ' The ranges reach index 40, so the query must return at least 41 columns, or these
        ' lookups throw.
        For AR As Integer = 11 To 40
            BOM表明細1_dgv.Columns(AR).Visible = False
        Next
        For AR As Integer = 0 To 40
            BOM表明細1_dgv.Columns(AR).ReadOnly = True
        Next
        BOM表明細1_dgv.Columns("數量").DefaultCellStyle.Format = "#,##0"

        BOM表明細1_dgv.Columns("項1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        BOM表明細1_dgv.Columns("項2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        BOM表明細1_dgv.Columns("項3").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        BOM表明細1_dgv.Columns("項4").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        BOM表明細1_dgv.Columns("項5").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        BOM表明細1_dgv.Columns("項6").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        For AA As Integer = 9 To 10
            BOM表明細1_dgv.Columns(AA).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        ' Blank level cells are given numbers first so that the = 0 comparisons below compare
        ' numbers; a blank top level becomes 1 and blank lower levels become 0.
        For tt As Integer = 0 To BOM表明細1_dgv.Rows.Count - 1
            If BOM表明細1_dgv.Rows(tt).Cells("項1").Value.ToString = "" Then
                BOM表明細1_dgv.Rows(tt).Cells("項1").Value = 1
            End If
            If BOM表明細1_dgv.Rows(tt).Cells("項2").Value.ToString = "" Then
                BOM表明細1_dgv.Rows(tt).Cells("項2").Value = 0
            End If
            If BOM表明細1_dgv.Rows(tt).Cells("項3").Value.ToString = "" Then
                BOM表明細1_dgv.Rows(tt).Cells("項3").Value = 0
            End If
            If BOM表明細1_dgv.Rows(tt).Cells("項4").Value.ToString = "" Then
                BOM表明細1_dgv.Rows(tt).Cells("項4").Value = 0
            End If
            If BOM表明細1_dgv.Rows(tt).Cells("項5").Value.ToString = "" Then
                BOM表明細1_dgv.Rows(tt).Cells("項5").Value = 0
            End If
            If BOM表明細1_dgv.Rows(tt).Cells("項6").Value.ToString = "" Then
                BOM表明細1_dgv.Rows(tt).Cells("項6").Value = 0
            End If
            ' The first branch that matches gives the row's colour, based on how many levels below
            ' 項1 are non-zero. For example, 項1=2, 項2=3, 項3=0, 項4=0, 項5=0, 項6=0 fails the first
            ' test and matches the second, so the row is Peru. A row with only 項1 set is red, and
            ' a row whose 項6 is non-zero falls through to black.
            If BOM表明細1_dgv.Rows(tt).Cells("項2").Value = 0 And BOM表明細1_dgv.Rows(tt).Cells("項3").Value = 0 And
               BOM表明細1_dgv.Rows(tt).Cells("項4").Value = 0 And BOM表明細1_dgv.Rows(tt).Cells("項5").Value = 0 And BOM表明細1_dgv.Rows(tt).Cells("項6").Value = 0 Then
                BOM表明細1_dgv.Rows(tt).DefaultCellStyle.ForeColor = Color.Red
            ElseIf BOM表明細1_dgv.Rows(tt).Cells("項3").Value = 0 And BOM表明細1_dgv.Rows(tt).Cells("項4").Value = 0 And
               BOM表明細1_dgv.Rows(tt).Cells("項5").Value = 0 And BOM表明細1_dgv.Rows(tt).Cells("項6").Value = 0 Then
                BOM表明細1_dgv.Rows(tt).DefaultCellStyle.ForeColor = Color.Peru
            ElseIf BOM表明細1_dgv.Rows(tt).Cells("項4").Value = 0 And BOM表明細1_dgv.Rows(tt).Cells("項5").Value = 0 And
               BOM表明細1_dgv.Rows(tt).Cells("項6").Value = 0 Then
                BOM表明細1_dgv.Rows(tt).DefaultCellStyle.ForeColor = Color.Green
            ElseIf BOM表明細1_dgv.Rows(tt).Cells("項5").Value = 0 And BOM表明細1_dgv.Rows(tt).Cells("項6").Value = 0 Then
                BOM表明細1_dgv.Rows(tt).DefaultCellStyle.ForeColor = Color.Blue
            ElseIf BOM表明細1_dgv.Rows(tt).Cells("項6").Value = 0 Then
                BOM表明細1_dgv.Rows(tt).DefaultCellStyle.ForeColor = Color.Black
            Else
                BOM表明細1_dgv.Rows(tt).DefaultCellStyle.ForeColor = Color.Black
            End If
            ' A non-empty 物料單位 overrides the unit already in 單位; an empty one leaves 單位 unchanged.
            If BOM表明細1_dgv.Rows(tt).Cells("物料單位").Value.ToString <> "" Then
                BOM表明細1_dgv.Rows(tt).Cells("單位").Value = BOM表明細1_dgv.Rows(tt).Cells("物料單位").Value.ToString
            End If

            Dim 物料規定1 As String
            Dim 物料規定2 As String
            Dim 物料規定3 As String
            Dim 物料規定4 As String
            Dim 物料規定5 As String
            Dim 物料規定6 As String
            Dim 物料規定7 As String
            Dim 物料規定8 As String
            ' Only rows with a part number get their description rebuilt. 物料規格 is a form-level
            ' field, and it is cleared here so that text from the previous row does not carry
            ' over.
            If BOM表明細1_dgv.Rows(tt).Cells("料號").Value.ToString <> "" Then
                物料規格 = ""

                ' With the checkbox ticked, each spec is written as name=value, taking the name
                ' from AAn and the value from An. Unticked, only the An values are used.
                If 詳細資料2_ch.Checked = True Then
                    If BOM表明細1_dgv.Rows(tt).Cells("A1").Value.ToString <> "" Then
                        物料規定1 = BOM表明細1_dgv.Rows(tt).Cells("AA1").Value.ToString & "=" & BOM表明細1_dgv.Rows(tt).Cells("A1").Value.ToString
                        物料規格 = 物料規定1
                    End If
                    ' Empty An cells are skipped, and the remaining parts are joined with "、" with
                    ' no leading separator. For example, AA1=W, A1=50, A2 empty, AA3=C, A3=X gives
                    ' "W=50、C=X".
                    If BOM表明細1_dgv.Rows(tt).Cells("A2").Value.ToString <> "" Then
                        物料規定2 = BOM表明細1_dgv.Rows(tt).Cells("AA2").Value.ToString & "=" & BOM表明細1_dgv.Rows(tt).Cells("A2").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規定2
                        Else
                            物料規格 = 物料規格 & "、" & 物料規定2
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(tt).Cells("A3").Value.ToString <> "" Then
                        物料規定3 = BOM表明細1_dgv.Rows(tt).Cells("AA3").Value.ToString & "=" & BOM表明細1_dgv.Rows(tt).Cells("A3").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規定3
                        Else
                            物料規格 = 物料規格 & "、" & 物料規定3
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(tt).Cells("A4").Value.ToString <> "" Then
                        物料規定4 = BOM表明細1_dgv.Rows(tt).Cells("AA4").Value.ToString & "=" & BOM表明細1_dgv.Rows(tt).Cells("A4").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規定4
                        Else
                            物料規格 = 物料規格 & "、" & 物料規定4
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(tt).Cells("A5").Value.ToString <> "" Then
                        物料規定5 = BOM表明細1_dgv.Rows(tt).Cells("AA5").Value.ToString & "=" & BOM表明細1_dgv.Rows(tt).Cells("A5").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規定5
                        Else
                            物料規格 = 物料規格 & "、" & 物料規定5
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(tt).Cells("A6").Value.ToString <> "" Then
                        物料規定6 = BOM表明細1_dgv.Rows(tt).Cells("AA6").Value.ToString & "=" & BOM表明細1_dgv.Rows(tt).Cells("A6").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規定6
                        Else
                            物料規格 = 物料規格 & "、" & 物料規定6
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(tt).Cells("A7").Value.ToString <> "" Then
                        物料規定7 = BOM表明細1_dgv.Rows(tt).Cells("AA7").Value.ToString & "=" & BOM表明細1_dgv.Rows(tt).Cells("A7").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規定7
                        Else
                            物料規格 = 物料規格 & "、" & 物料規定7
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(tt).Cells("A8").Value.ToString <> "" Then
                        物料規定8 = BOM表明細1_dgv.Rows(tt).Cells("AA8").Value.ToString & "=" & BOM表明細1_dgv.Rows(tt).Cells("A8").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規定8
                        Else
                            物料規格 = 物料規格 & "、" & 物料規定8
                        End If
                    End If
                Else

                    ' Same skipping and joining as the detailed branch, but each part is the bare
                    ' An value.
                    If BOM表明細1_dgv.Rows(tt).Cells("A1").Value.ToString <> "" Then
                        物料規定1 = BOM表明細1_dgv.Rows(tt).Cells("A1").Value.ToString
                        物料規格 = 物料規定1
                    End If
                    If BOM表明細1_dgv.Rows(tt).Cells("A2").Value.ToString <> "" Then
                        物料規定2 = BOM表明細1_dgv.Rows(tt).Cells("A2").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規定2
                        Else
                            物料規格 = 物料規格 & "、" & 物料規定2
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(tt).Cells("A3").Value.ToString <> "" Then
                        物料規定3 = BOM表明細1_dgv.Rows(tt).Cells("A3").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規定3
                        Else
                            物料規格 = 物料規格 & "、" & 物料規定3
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(tt).Cells("A4").Value.ToString <> "" Then
                        物料規定4 = BOM表明細1_dgv.Rows(tt).Cells("A4").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規定4
                        Else
                            物料規格 = 物料規格 & "、" & 物料規定4
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(tt).Cells("A5").Value.ToString <> "" Then
                        物料規定5 = BOM表明細1_dgv.Rows(tt).Cells("A5").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規定5
                        Else
                            物料規格 = 物料規格 & "、" & 物料規定5
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(tt).Cells("A6").Value.ToString <> "" Then
                        物料規定6 = BOM表明細1_dgv.Rows(tt).Cells("A6").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規定6
                        Else
                            物料規格 = 物料規格 & "、" & 物料規定6
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(tt).Cells("A7").Value.ToString <> "" Then
                        物料規定7 = BOM表明細1_dgv.Rows(tt).Cells("A7").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規定7
                        Else
                            物料規格 = 物料規格 & "、" & 物料規定7
                        End If
                    End If
                    If BOM表明細1_dgv.Rows(tt).Cells("A8").Value.ToString <> "" Then
                        物料規定8 = BOM表明細1_dgv.Rows(tt).Cells("A8").Value
                        If 物料規格 = "" Then
                            物料規格 = 物料規定8
                        Else
                            物料規格 = 物料規格 & "、" & 物料規定8
                        End If
                    End If
                End If
                If BOM表明細1_dgv.Rows(tt).Cells("料號").Value.ToString <> "" Then
                    ' 項目 is overwritten with 品名, a space and the joined specs, so any 項目 text that
                    ' came from the query is replaced for rows that have a part number.
                    BOM表明細1_dgv.Rows(tt).Cells("項目").Value = BOM表明細1_dgv.Rows(tt).Cells("品名").Value.ToString & " " & 物料規格
                End If
            End If
        Next
        ' The checkbox column goes in only after all the numeric-index work above, and the check
        ' at the top of this method removes it again on the next reload.
        Call Set_控制表_dgv_插入勾選控件清單()
        BOM表明細1_dgv.Columns("選擇").FillWeight = 20
        ' Every row starts unticked.
        For yy As Integer = 0 To BOM表明細1_dgv.Rows.Count - 1
            BOM表明細1_dgv.Rows(yy).Cells("選擇").Value = False
        Next
    End Sub
    ''' <summary>
    ''' Creates the 選擇 checkbox column; its DataPropertyName matches its name, which lets it bind to
    ''' a data column called 選擇 if one is present.
    ''' </summary>
    Private Sub Set_控制表_dgv_插入勾選控件清單()
        Dim DataGridViewCheckBoxColumn1 As New DataGridViewCheckBoxColumn()
        DataGridViewCheckBoxColumn1.FillWeight = 20
        DataGridViewCheckBoxColumn1.DataPropertyName = "選擇"
        DataGridViewCheckBoxColumn1.HeaderText = "選擇"
        DataGridViewCheckBoxColumn1.Name = "選擇"
        ' Inserting at index 0 moves every bound column one place to the right, which is why the
        ' detail loader runs its numeric-index formatting before this call.
        BOM表明細1_dgv.Columns.Insert(0, DataGridViewCheckBoxColumn1)

    End Sub
    ''' <summary>
    ''' Reloads the control grid, filtered by the group code in 群組碼_cb; it uses the same shared da
    ''' and conn objects as the detail loader.
    ''' </summary>
    Private Sub Set_BOM表控制()

        Dim ds As New DataSet
        BOM表控制_dgv.DataSource = Nothing
        ds.Clear()

        BOM表控制_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        BOM表控制_dgv.ColumnHeadersHeight = 25
        BOM表控制_dgv.AllowUserToAddRows = False
        BOM表控制_dgv.RowTemplate.Height = 45
        Dim 項目 As String
        ' LIKE N'%%' alone would drop rows whose 群組碼 is NULL, so the "%%" entry adds an IS NULL
        ' test to list every row. Any other text is used as a LIKE pattern, with single quotes
        ' doubled so the string literal stays closed; for example O'K becomes N'O''K'.
        If 群組碼_cb.Text = "%%" Then
            項目 = " WHERE (群組碼 IS NULL) OR (群組碼 LIKE N'%%')  "
        Else
            項目 = " WHERE (群組碼 LIKE N'" & 群組碼_cb.Text.Replace("'", "''") & "')  "
        End If
        ' The WHERE fragment is passed to the query builder, which must leave da ready for Fill.
        Call SQL_業務系統管理.SQL_BOM表控制(項目)
        da.Fill(ds)
        BOM表控制_dgv.DataSource = ds.Tables(0)

        conn.Close()
        ' Column 0 is hidden and both of the first two columns are read-only, so the grid needs at
        ' least two columns.
        BOM表控制_dgv.Columns(0).Visible = False
        BOM表控制_dgv.Columns(1).FillWeight = 100
        BOM表控制_dgv.Columns(0).ReadOnly = True
        BOM表控制_dgv.Columns(1).ReadOnly = True


    End Sub
End Class

' Fills a DataGridView with the 請購單 list from one query, then rewrites each row's 規格 cell as a
' single joined spec string. SQL_請採購系統管理 runs the list query through the shared da and conn.
' SQL_倉儲系統管理 fetches eight header labels through the shared PA3, dr and conn. The same DataTable
' is bound to both 請購明細_dgv and 請購明細1_dgv, and Set_請購單清單1 runs last, after every row has been
' rewritten.
Imports System.Data.SqlClient
Partial Public Class 請購單核准
    Inherits System.Windows.Forms.Form

    Friend WithEvents PB1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Scratch text rebuilt for each row in the loop below and written back into that row's 規格
    ''' cell.
    ''' </summary>
    Dim 物料規格 As String
    Friend WithEvents 請購明細_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents 請購明細1_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents 大間距_ch As System.Windows.Forms.CheckBox
    Friend WithEvents 中間距_ch As System.Windows.Forms.CheckBox
    Friend WithEvents 小間距_ch As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' When checked, each spec part is written as "label=value", using the header labels held in
    ''' AAA1 to AAA8.
    ''' </summary>
    Friend WithEvents 詳細資料2_ch As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Rebuilds the list from scratch on every call: it rebinds the grids, sets row height and
    ''' columns, and then joins the spec fields of every row.
    ''' </summary>
    Private Sub Set_請購單清單()
        ' A new DataSet and a cleared DataSource on each call mean no columns or rows from an
        ' earlier call remain when the grid is rebound.
        Dim ds2 As New System.Data.DataSet()
        請購明細_dgv.DataSource = Nothing
        ds2.Clear()
        請購明細_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        請購明細_dgv.ColumnHeadersHeight = 25
        請購明細_dgv.AllowUserToAddRows = False

        ' Row height changes only when exactly one spacing box is checked, for example 中間距 alone
        ' gives 35. Any other combination keeps the previous RowTemplate.Height.
        If 小間距_ch.Checked = False And 中間距_ch.Checked = False And 大間距_ch.Checked = True Then
            請購明細_dgv.RowTemplate.Height = 65
        ElseIf 小間距_ch.Checked = False And 中間距_ch.Checked = True And 大間距_ch.Checked = False Then
            請購明細_dgv.RowTemplate.Height = 35
        ElseIf 小間距_ch.Checked = True And 中間距_ch.Checked = False And 大間距_ch.Checked = False Then
            請購明細_dgv.RowTemplate.Height = 25
        End If
        ' Fill on the next line uses the shared da, so this call must come first.
        SQL_請採購系統管理.SQL_建築物料請購單核准_請購單清單()
        da.Fill(ds2)
        請購明細_dgv.DataSource = ds2.Tables(0)
        請購明細_dgv.CancelEdit() ' Mono's stray editor on rebinding, see 物料資料庫.Set_清單1 (物料資料庫.群組與比對清單.vb)
        請購明細1_dgv.DataSource = ds2.Tables(0)
        ' The column setup after this line addresses columns by position (0 to 22) as well as by
        ' name, so it depends on the order of columns the query returns.
        conn.Close()
        請購明細_dgv.Columns(0).Visible = False
        請購明細_dgv.Columns(1).FillWeight = 80
        請購明細_dgv.Columns(2).FillWeight = 250
        請購明細_dgv.Columns(3).FillWeight = 250
        請購明細_dgv.Columns(4).FillWeight = 250
        請購明細_dgv.Columns(5).FillWeight = 120
        請購明細_dgv.Columns(6).FillWeight = 80
        請購明細_dgv.Columns(7).FillWeight = 80
        請購明細_dgv.Columns(8).FillWeight = 120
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
        請購明細_dgv.Columns(20).Visible = False
        請購明細_dgv.Columns("已採購").FillWeight = 60
        請購明細_dgv.Columns(6).DefaultCellStyle.Format = "#,##0"
        請購明細_dgv.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購明細_dgv.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購明細_dgv.Columns(0).ReadOnly = True
        請購明細_dgv.Columns(1).ReadOnly = True
        請購明細_dgv.Columns(2).ReadOnly = True
        請購明細_dgv.Columns(3).ReadOnly = True
        請購明細_dgv.Columns(4).ReadOnly = False
        請購明細_dgv.Columns(7).ReadOnly = True
        請購明細_dgv.Columns("已採購").ReadOnly = True
        請購明細_dgv.EditMode = DataGridViewEditMode.EditOnEnter

        Dim dataView_圖檔 As System.Windows.Forms.DataGridViewImageColumn
        ' Column 22 is shown only when 低網速模式 is False. In the other mode, column 21 is hidden only
        ' when the grid has exactly 23 columns.
        If 低網速模式 = False Then
            請購明細_dgv.Columns(22).FillWeight = 80
            請購明細_dgv.Columns(22).Visible = True
            ' Assigning the 圖檔 column to a DataGridViewImageColumn variable needs that column to
            ' be an image column. Zoom then scales each image to fit its cell.
            dataView_圖檔 = 請購明細_dgv.Columns("圖檔")
            dataView_圖檔.ImageLayout = DataGridViewImageCellLayout.Zoom
        Else
            If 請購明細_dgv.Columns.Count = 23 Then
                請購明細_dgv.Columns(21).Visible = False
            End If
        End If

        ' Clearing the eight labels first means an empty grid, or a first lookup with no match,
        ' leaves every label empty.
        AAA1 = ""
        AAA2 = ""
        AAA3 = ""
        AAA4 = ""
        AAA5 = ""
        AAA6 = ""
        AAA7 = ""
        AAA8 = ""

        '無料規格資料
        For i = 0 To 請購明細_dgv.Rows.Count - 1
            ' Row 0 always looks up the labels. A later row looks them up only when its 規格庫抬頭指定
            ' differs from the row above, so with values X, X, Y the lookups run at rows 0 and 2
            ' only.
            If i = 0 Then
                ' PA3 is the shared input read by SQL_規格庫抬頭讀取 on the next line.
                PA3 = 請購明細_dgv.Rows(i).Cells("規格庫抬頭指定").Value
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
            Else
                ' The empty branch means the value matches the row above, so the labels already
                ' loaded are kept.
                If 請購明細_dgv.Rows(i).Cells("規格庫抬頭指定").Value.ToString = 請購明細_dgv.Rows(i - 1).Cells("規格庫抬頭指定").Value.ToString Then
                Else
                    PA3 = 請購明細_dgv.Rows(i).Cells("規格庫抬頭指定").Value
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
                    Else
                        ' With no matching header row the labels are cleared, so labels from the
                        ' previous group do not carry over.
                        AAA1 = ""
                        AAA2 = ""
                        AAA3 = ""
                        AAA4 = ""
                        AAA5 = ""
                        AAA6 = ""
                        AAA7 = ""
                        AAA8 = ""
                    End If
                    conn.Close()
                End If
            End If
            物料規格 = ""
            Dim A1, A2, A3, A4, A5, A6, A7, A8 As String
            ' Parts are added in the order 規格, A2 to A8, and empty ones are skipped. Example with
            ' labels L1 and L3: 規格="10", A2="", A3="5" gives "L1=10、L3=5".
            If 詳細資料2_ch.Checked = True Then
                ' 規格 is both the first part read and the cell written at the end of the loop. It
                ' still holds the query's value here because the grid was rebound at the top.
                If 請購明細_dgv.Rows(i).Cells("規格").Value.ToString <> "" Then

                    A1 = AAA1 & "=" & 請購明細_dgv.Rows(i).Cells("規格").Value.ToString
                    物料規格 = A1
                End If
                If 請購明細_dgv.Rows(i).Cells("A2").Value.ToString <> "" Then
                    A2 = AAA2 & "=" & 請購明細_dgv.Rows(i).Cells("A2").Value
                    ' The "、" separator goes only between parts, so a row whose first non-empty
                    ' field is A2 starts with A2 and has no leading separator.
                    If 物料規格 = "" Then

                        物料規格 = A2
                    Else
                        物料規格 = 物料規格 & "、" & A2
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A3").Value.ToString <> "" Then
                    A3 = AAA3 & "=" & 請購明細_dgv.Rows(i).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = A3
                    Else
                        物料規格 = 物料規格 & "、" & A3
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A4").Value.ToString <> "" Then
                    A4 = AAA4 & "=" & 請購明細_dgv.Rows(i).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = A4
                    Else
                        物料規格 = 物料規格 & "、" & A4
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A5").Value.ToString <> "" Then
                    A5 = AAA5 & "=" & 請購明細_dgv.Rows(i).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = A5
                    Else
                        物料規格 = 物料規格 & "、" & A5
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A6").Value.ToString <> "" Then
                    A6 = AAA6 & "=" & 請購明細_dgv.Rows(i).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = A6
                    Else
                        物料規格 = 物料規格 & "、" & A6
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A7").Value.ToString <> "" Then
                    A7 = AAA7 & "=" & 請購明細_dgv.Rows(i).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = A7
                    Else
                        物料規格 = 物料規格 & "、" & A7
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A8").Value.ToString <> "" Then
                    A8 = AAA8 & "=" & 請購明細_dgv.Rows(i).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = A8
                    Else
                        物料規格 = 物料規格 & "、" & A8
                    End If
                End If
            Else
                ' The same join without labels, so the example above gives "10、5". A row with
                ' every field empty gets an empty 規格.
                If 請購明細_dgv.Rows(i).Cells("規格").Value.ToString <> "" Then

                    A1 = 請購明細_dgv.Rows(i).Cells("規格").Value.ToString
                    物料規格 = A1
                End If
                If 請購明細_dgv.Rows(i).Cells("A2").Value.ToString <> "" Then
                    A2 = 請購明細_dgv.Rows(i).Cells("A2").Value
                    If 物料規格 = "" Then

                        物料規格 = A2
                    Else
                        物料規格 = 物料規格 & "、" & A2
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A3").Value.ToString <> "" Then
                    A3 = 請購明細_dgv.Rows(i).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = A3
                    Else
                        物料規格 = 物料規格 & "、" & A3
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A4").Value.ToString <> "" Then
                    A4 = 請購明細_dgv.Rows(i).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = A4
                    Else
                        物料規格 = 物料規格 & "、" & A4
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A5").Value.ToString <> "" Then
                    A5 = 請購明細_dgv.Rows(i).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = A5
                    Else
                        物料規格 = 物料規格 & "、" & A5
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A6").Value.ToString <> "" Then
                    A6 = 請購明細_dgv.Rows(i).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = A6
                    Else
                        物料規格 = 物料規格 & "、" & A6
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A7").Value.ToString <> "" Then
                    A7 = 請購明細_dgv.Rows(i).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = A7
                    Else
                        物料規格 = 物料規格 & "、" & A7
                    End If
                End If
                If 請購明細_dgv.Rows(i).Cells("A8").Value.ToString <> "" Then
                    A8 = 請購明細_dgv.Rows(i).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = A8
                    Else
                        物料規格 = 物料規格 & "、" & A8
                    End If
                End If
            End If

            請購明細_dgv.Rows(i).Cells("規格").Value = 物料規格
        Next
        ' Both grids share one DataTable, so the rewritten 規格 values are also what 請購明細1_dgv shows
        ' when Set_請購單清單1 runs.
        Set_請購單清單1()
    End Sub

End Class

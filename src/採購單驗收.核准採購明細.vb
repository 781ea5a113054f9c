' Loads purchase-detail rows into 明細_dgv and prepares the grid for display. Set_核准採購明細 runs the
' query, binds the first result table, and picks a row height from three spacing checkboxes. It
' then hides, weights, locks and formats columns, and shows or hides the image column depending on
' 全域變數.低網速模式. Finally it walks every row, writes a running 項次 and replaces 規格 with one joined text
' built from 規格 and A2–A8. The form fields NUM1, 新項次 and 物料規格 and the globals PA3 and AAA1–AAA8
' are overwritten during that walk, so their values afterwards reflect the last row processed.
Partial Public Class 採購單驗收
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Numeric value of the 項次 being assigned; recomputed from 新項次 on every loop pass.
    ''' </summary>
    Dim NUM1 As Integer
    ''' <summary>
    ''' Last 項次 text written. It is reset to "00" before the loop, so every call numbers again from
    ''' "01".
    ''' </summary>
    Dim 新項次 As String

    ''' <summary>
    ''' Joined spec text for the current row; set back to "" at the start of each row.
    ''' </summary>
    Dim 物料規格 As String

#Region "SEt"

    ''' <summary>
    ''' Each call rebinds from a fresh query. The 規格 cells rewritten at the end therefore start
    ''' again from query values and never collect labels twice.
    ''' </summary>
    Private Sub Set_核准採購明細()
        ' The grid's DataSource is cleared before rebinding, so no row or column from an earlier
        ' call stays attached.
        Dim ds As New DataSet
        明細_dgv.DataSource = Nothing
        ds.Clear()
        明細_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        明細_dgv.ColumnHeadersHeight = 25
        明細_dgv.AllowUserToAddRows = False
        ' A height is set only when exactly one of the three boxes is checked. With none or
        ' several checked, RowTemplate.Height keeps its previous value. It is set before binding
        ' because the row template shapes rows created afterwards.
        If Not 小間距_ch.Checked And Not 中間距_ch.Checked And 大間距_ch.Checked Then
            明細_dgv.RowTemplate.Height = 65
        ElseIf Not 小間距_ch.Checked And 中間距_ch.Checked And Not 大間距_ch.Checked Then
            明細_dgv.RowTemplate.Height = 45
        ElseIf 小間距_ch.Checked And Not 中間距_ch.Checked And Not 大間距_ch.Checked Then
            明細_dgv.RowTemplate.Height = 25
        End If
        ' The SQL_請採購系統管理 call comes before Fill, which loads ds. The positional column indexes
        ' below rely on the column order of that result.
        SQL_請採購系統管理.SQL_建築物料來料驗收與指定入庫_採購明細()
        SQL_Module.da.Fill(ds)
        明細_dgv.DataSource = ds.Tables(0)
        ' The rows are already held in ds.Tables(0), so the grid keeps its data after the
        ' connection closes.
        SQL_Module.conn.Close()
        明細_dgv.Columns(0).Visible = False
        明細_dgv.Columns(1).FillWeight = 80
        明細_dgv.Columns(3).FillWeight = 250
        明細_dgv.Columns(4).FillWeight = 250
        明細_dgv.Columns(2).FillWeight = 80
        明細_dgv.Columns(5).FillWeight = 150
        明細_dgv.Columns(6).FillWeight = 90
        明細_dgv.Columns(7).FillWeight = 90
        明細_dgv.Columns(8).Visible = False
        明細_dgv.Columns(9).Visible = False
        明細_dgv.Columns(10).FillWeight = 80
        明細_dgv.Columns(11).Visible = False
        明細_dgv.Columns(12).Visible = False
        明細_dgv.Columns(13).Visible = False
        明細_dgv.Columns(14).Visible = False
        明細_dgv.Columns(15).Visible = False
        明細_dgv.Columns("A2").Visible = False
        明細_dgv.Columns("A3").Visible = False
        明細_dgv.Columns("A4").Visible = False
        明細_dgv.Columns("A5").Visible = False
        明細_dgv.Columns("A6").Visible = False
        明細_dgv.Columns("A7").Visible = False
        明細_dgv.Columns("A8").Visible = False
        明細_dgv.Columns("規格庫編號").Visible = False
        明細_dgv.Columns("規格庫抬頭指定").Visible = False
        ' Columns 6, 8 and 9 get thousands separators and centring. A value of 12345 shows as
        ' "12,345", and 12345.6 shows as "12,346". Columns 8 and 9 are hidden, but they still get
        ' the format.
        For Each 欄號 As Integer In New Integer() {6, 8, 9}
            With 明細_dgv.Columns(欄號)
                .DefaultCellStyle.Format = "#,##0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
        Next
        明細_dgv.Columns(1).ReadOnly = True
        明細_dgv.Columns(3).ReadOnly = True
        明細_dgv.Columns(4).ReadOnly = True
        明細_dgv.Columns(5).ReadOnly = True
        明細_dgv.Columns(6).ReadOnly = True
        明細_dgv.Columns(7).ReadOnly = True
        明細_dgv.Columns(10).ReadOnly = True
        ' CType throws InvalidCastException unless the "圖檔" column is an image column. The cast
        ' only happens in the normal-speed branch.
        Dim 圖檔欄 As DataGridViewImageColumn
        ' In normal mode, column 25 is shown and its images are zoomed to fit the cell.
        If Not 全域變數.低網速模式 Then
            明細_dgv.Columns(25).FillWeight = 80
            明細_dgv.Columns(25).Visible = True
            圖檔欄 = CType(明細_dgv.Columns("圖檔"), DataGridViewImageColumn)
            圖檔欄.ImageLayout = DataGridViewImageCellLayout.Zoom
        Else
            ' In low-speed mode, column 25 is hidden only when the grid has exactly 26 columns.
            ' With any other count, nothing is hidden here.
            If 明細_dgv.Columns.Count = 26 Then 明細_dgv.Columns(25).Visible = False
        End If
        新項次 = "00"
        For i As Integer = 0 To 明細_dgv.Rows.Count - 1
            ' 項次 is numbered from 1 in grid order with at least two digits: row 0 gets "01" and
            ' row 11 gets "12".
            NUM1 = CInt(Double.Parse(新項次) + 1)
            ' Numbers from 100 up get three digits: row 99 gets "100".
            If NUM1 < 10 Then
                新項次 = "0" & CStr(NUM1)
            Else
                新項次 = CStr(NUM1)
            End If
            明細_dgv.Rows(i).Cells("項次").Value = 新項次
            ' The first row always loads header labels. A later row reloads them only when its
            ' 規格庫抬頭指定 differs from the row directly above. Consecutive rows with the same value
            ' therefore share one read, while values that are not grouped cause repeated reads.
            If i = 0 Then
                全域變數.AAA1 = ""
                全域變數.AAA2 = ""
                全域變數.AAA3 = ""
                全域變數.AAA4 = ""
                全域變數.AAA5 = ""
                全域變數.AAA6 = ""
                全域變數.AAA7 = ""
                全域變數.AAA8 = ""
                全域變數.PA3 = CStr(明細_dgv.Rows(i).Cells("規格庫抬頭指定").Value)
                ' AAA1–AAA8 were cleared just above. If Read returns False, this row's labels stay
                ' empty instead of keeping labels from the previous group.
                SQL_倉儲系統管理.SQL_規格庫抬頭讀取()
                If SQL_Module.dr.Read() Then
                    全域變數.AAA1 = CStr(SQL_Module.dr("A1"))
                    全域變數.AAA2 = CStr(SQL_Module.dr("A2"))
                    全域變數.AAA3 = CStr(SQL_Module.dr("A3"))
                    全域變數.AAA4 = CStr(SQL_Module.dr("A4"))
                    全域變數.AAA5 = CStr(SQL_Module.dr("A5"))
                    全域變數.AAA6 = CStr(SQL_Module.dr("A6"))
                    全域變數.AAA7 = CStr(SQL_Module.dr("A7"))
                    全域變數.AAA8 = CStr(SQL_Module.dr("A8"))
                End If
                ' Closed whether or not a header row was found, before any further query runs.
                SQL_Module.conn.Close()
            Else
                ' This is a text comparison against the immediately preceding row only, not
                ' against every value seen so far.
                If 明細_dgv.Rows(i).Cells("規格庫抬頭指定").Value.ToString() <> 明細_dgv.Rows(i - 1).Cells("規格庫抬頭指定").Value.ToString() Then
                    全域變數.AAA1 = ""
                    全域變數.AAA2 = ""
                    全域變數.AAA3 = ""
                    全域變數.AAA4 = ""
                    全域變數.AAA5 = ""
                    全域變數.AAA6 = ""
                    全域變數.AAA7 = ""
                    全域變數.AAA8 = ""
                    全域變數.PA3 = CStr(明細_dgv.Rows(i).Cells("規格庫抬頭指定").Value)
                    SQL_倉儲系統管理.SQL_規格庫抬頭讀取()
                    If SQL_Module.dr.Read() Then
                        全域變數.AAA1 = CStr(SQL_Module.dr("A1"))
                        全域變數.AAA2 = CStr(SQL_Module.dr("A2"))
                        全域變數.AAA3 = CStr(SQL_Module.dr("A3"))
                        全域變數.AAA4 = CStr(SQL_Module.dr("A4"))
                        全域變數.AAA5 = CStr(SQL_Module.dr("A5"))
                        全域變數.AAA6 = CStr(SQL_Module.dr("A6"))
                        全域變數.AAA7 = CStr(SQL_Module.dr("A7"))
                        全域變數.AAA8 = CStr(SQL_Module.dr("A8"))
                    End If
                    SQL_Module.conn.Close()
                End If
            End If
            物料規格 = ""
            ' The label text in AAA1–AAA8 is used only when 詳細資料2_ch is checked. The parts are
            ' joined in the order 規格, A2 … A8.
            Dim 規格1, 規格2, 規格3, 規格4, 規格5, 規格6, 規格7, 規格8 As String
            ' With labels, each non-empty part becomes "label=value". Example: 規格 "10mm", A2 "",
            ' A3 "red", AAA1 "size", AAA3 "color" gives "size=10mm、color=red". Unchecked, the same
            ' row gives "10mm、red".
            If 詳細資料2_ch.Checked Then
                ' Empty cells are skipped. 、 is inserted only between non-empty parts, so the text
                ' never starts or ends with a separator. A row with every part empty ends with 規格
                ' set to "".
                If 明細_dgv.Rows(i).Cells("規格").Value.ToString() <> "" Then
                    規格1 = 全域變數.AAA1 & "=" & 明細_dgv.Rows(i).Cells("規格").Value.ToString()
                    物料規格 = 規格1
                End If
                ' A2 through A8 each pair with the label of the same number, AAA2 through AAA8.
                ' The empty check on 物料規格 decides whether a separator is needed.
                If 明細_dgv.Rows(i).Cells("A2").Value.ToString() <> "" Then
                    規格2 = CStr(全域變數.AAA2 & "=" & 明細_dgv.Rows(i).Cells("A2").Value)
                    If 物料規格 = "" Then
                        物料規格 = 規格2
                    Else
                        物料規格 = 物料規格 & "、" & 規格2
                    End If
                End If
                If 明細_dgv.Rows(i).Cells("A3").Value.ToString() <> "" Then
                    規格3 = CStr(全域變數.AAA3 & "=" & 明細_dgv.Rows(i).Cells("A3").Value)
                    If 物料規格 = "" Then
                        物料規格 = 規格3
                    Else
                        物料規格 = 物料規格 & "、" & 規格3
                    End If
                End If
                If 明細_dgv.Rows(i).Cells("A4").Value.ToString() <> "" Then
                    規格4 = CStr(全域變數.AAA4 & "=" & 明細_dgv.Rows(i).Cells("A4").Value)
                    If 物料規格 = "" Then
                        物料規格 = 規格4
                    Else
                        物料規格 = 物料規格 & "、" & 規格4
                    End If
                End If
                If 明細_dgv.Rows(i).Cells("A5").Value.ToString() <> "" Then
                    規格5 = CStr(全域變數.AAA5 & "=" & 明細_dgv.Rows(i).Cells("A5").Value)
                    If 物料規格 = "" Then
                        物料規格 = 規格5
                    Else
                        物料規格 = 物料規格 & "、" & 規格5
                    End If
                End If
                If 明細_dgv.Rows(i).Cells("A6").Value.ToString() <> "" Then
                    規格6 = CStr(全域變數.AAA6 & "=" & 明細_dgv.Rows(i).Cells("A6").Value)
                    If 物料規格 = "" Then
                        物料規格 = 規格6
                    Else
                        物料規格 = 物料規格 & "、" & 規格6
                    End If
                End If
                If 明細_dgv.Rows(i).Cells("A7").Value.ToString() <> "" Then
                    規格7 = CStr(全域變數.AAA7 & "=" & 明細_dgv.Rows(i).Cells("A7").Value)
                    If 物料規格 = "" Then
                        物料規格 = 規格7
                    Else
                        物料規格 = 物料規格 & "、" & 規格7
                    End If
                End If
                If 明細_dgv.Rows(i).Cells("A8").Value.ToString() <> "" Then
                    規格8 = CStr(全域變數.AAA8 & "=" & 明細_dgv.Rows(i).Cells("A8").Value)
                    If 物料規格 = "" Then
                        物料規格 = 規格8
                    Else
                        物料規格 = 物料規格 & "、" & 規格8
                    End If
                End If
            Else
                ' This is the unlabelled branch, with the same skip-and-join rule applied to the
                ' raw cell values.
                If 明細_dgv.Rows(i).Cells("規格").Value.ToString() <> "" Then
                    規格1 = 明細_dgv.Rows(i).Cells("規格").Value.ToString()
                    物料規格 = 規格1
                End If
                If 明細_dgv.Rows(i).Cells("A2").Value.ToString() <> "" Then
                    規格2 = CStr(明細_dgv.Rows(i).Cells("A2").Value)
                    If 物料規格 = "" Then
                        物料規格 = 規格2
                    Else
                        物料規格 = 物料規格 & "、" & 規格2
                    End If
                End If
                If 明細_dgv.Rows(i).Cells("A3").Value.ToString() <> "" Then
                    規格3 = CStr(明細_dgv.Rows(i).Cells("A3").Value)
                    If 物料規格 = "" Then
                        物料規格 = 規格3
                    Else
                        物料規格 = 物料規格 & "、" & 規格3
                    End If
                End If
                If 明細_dgv.Rows(i).Cells("A4").Value.ToString() <> "" Then
                    規格4 = CStr(明細_dgv.Rows(i).Cells("A4").Value)
                    If 物料規格 = "" Then
                        物料規格 = 規格4
                    Else
                        物料規格 = 物料規格 & "、" & 規格4
                    End If
                End If
                If 明細_dgv.Rows(i).Cells("A5").Value.ToString() <> "" Then
                    規格5 = CStr(明細_dgv.Rows(i).Cells("A5").Value)
                    If 物料規格 = "" Then
                        物料規格 = 規格5
                    Else
                        物料規格 = 物料規格 & "、" & 規格5
                    End If
                End If
                If 明細_dgv.Rows(i).Cells("A6").Value.ToString() <> "" Then
                    規格6 = CStr(明細_dgv.Rows(i).Cells("A6").Value)
                    If 物料規格 = "" Then
                        物料規格 = 規格6
                    Else
                        物料規格 = 物料規格 & "、" & 規格6
                    End If
                End If
                If 明細_dgv.Rows(i).Cells("A7").Value.ToString() <> "" Then
                    規格7 = CStr(明細_dgv.Rows(i).Cells("A7").Value)
                    If 物料規格 = "" Then
                        物料規格 = 規格7
                    Else
                        物料規格 = 物料規格 & "、" & 規格7
                    End If
                End If
                ' A8 is the last part. After it, the joined text replaces the row's 規格 cell, so
                ' the cell then holds the combined specification rather than only its first part.
                If 明細_dgv.Rows(i).Cells("A8").Value.ToString() <> "" Then
                    規格8 = CStr(明細_dgv.Rows(i).Cells("A8").Value)
                    If 物料規格 = "" Then
                        物料規格 = 規格8
                    Else
                        物料規格 = 物料規格 & "、" & 規格8
                    End If
                End If
            End If
            明細_dgv.Rows(i).Cells("規格").Value = 物料規格
        Next
    End Sub

#End Region
End Class

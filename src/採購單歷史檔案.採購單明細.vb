' Loads purchase-order detail rows into 明細_dgv through the shared adapter da and connection conn,
' then formats the grid by column position: widths, hidden columns, number formats and an optional
' image column. Each row is given a two-digit sequence number in "No". Its spec cells "規格" and
' A2–A8 are merged into one text written back into "規格". In detail mode, each value in that text
' is prefixed by a header label A1–A8 read from the spec library. The header labels are read again
' only when 規格庫抬頭指定 changes from the row above. Totals are recalculated afterwards and Set_清單_1
' then runs, in that order.
Partial Public Class 採購單歷史檔案
    Inherits System.Windows.Forms.Form

    Private Sub Set_清單()
        Dim ds As New DataSet
        ' Unbinding first means the layout changes below do not act on the previous result set
        ' while the new one is prepared.
        Me.明細_dgv.DataSource = Nothing ' Clear the DataGridView's data source
        ds.Clear()
        '--------------------
        Me.明細_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.EnableResizing '設定標題高度為可調整
        Me.明細_dgv.ColumnHeadersHeight = 25
        ' With the placeholder new row turned off, Rows.Count in the numbering loop counts only
        ' real data rows.
        Me.明細_dgv.AllowUserToAddRows = False
        ' A height is applied only when exactly one of the three spacing boxes is checked. Any
        ' other combination leaves the template height as it was.
        If 小間距1_ch.Checked = False And 中間距1_ch.Checked = False And 大間距1_ch.Checked = True Then
            Me.明細_dgv.RowTemplate.Height = 75
        ElseIf 小間距1_ch.Checked = False And 中間距1_ch.Checked = True And 大間距1_ch.Checked = False Then
            Me.明細_dgv.RowTemplate.Height = 45
        ElseIf 小間距1_ch.Checked = True And 中間距1_ch.Checked = False And 大間距1_ch.Checked = False Then
            Me.明細_dgv.RowTemplate.Height = 25
        End If

        ' da.Fill runs right after this call, so the call must leave da ready to query on conn.
        SQL_請採購系統管理.SQL_建築物料採購單一覽表_明細()

        da.Fill(ds)
        ' Only the first table is bound. All column settings below are by position and depend on
        ' the query's column order.
        Me.明細_dgv.DataSource = ds.Tables(0)
        ' The connection is closed once the fill ends, so the later header lookups can each reuse
        ' conn.
        conn.Close()
        明細_dgv.Columns(0).Visible = False
        明細_dgv.Columns(1).FillWeight = 80
        明細_dgv.Columns(2).FillWeight = 80
        明細_dgv.Columns(3).FillWeight = 250
        明細_dgv.Columns(4).FillWeight = 245
        '-----------------
        Me.明細_dgv.Columns(5).FillWeight = 80

        Me.明細_dgv.Columns(6).FillWeight = 80
        Me.明細_dgv.Columns(7).FillWeight = 80
        Me.明細_dgv.Columns(8).FillWeight = 80
        Me.明細_dgv.Columns(9).FillWeight = 80
        ' Columns 10 to 24 are hidden. They stay in the bound table, so code can still read them
        ' by name, such as "規格庫抬頭指定" and A2–A8 below.
        Me.明細_dgv.Columns(10).Visible = False
        Me.明細_dgv.Columns(11).Visible = False
        Me.明細_dgv.Columns(12).Visible = False
        Me.明細_dgv.Columns(13).Visible = False
        Me.明細_dgv.Columns(14).Visible = False
        Me.明細_dgv.Columns(15).Visible = False
        Me.明細_dgv.Columns(16).Visible = False
        Me.明細_dgv.Columns(17).Visible = False
        Me.明細_dgv.Columns(18).Visible = False
        Me.明細_dgv.Columns(19).Visible = False
        Me.明細_dgv.Columns(20).Visible = False
        Me.明細_dgv.Columns(21).Visible = False
        Me.明細_dgv.Columns(22).Visible = False
        Me.明細_dgv.Columns(23).Visible = False
        Me.明細_dgv.Columns(24).Visible = False
        Me.明細_dgv.Columns(25).FillWeight = 80

        明細_dgv.Columns(6).DefaultCellStyle.Format = "#,##0" '數字干分位-資料內容
        明細_dgv.Columns(7).DefaultCellStyle.Format = "#,##0" '數字干分位-資料內容
        明細_dgv.Columns(8).DefaultCellStyle.Format = "#,##0" '數字干分位-資料內容
        明細_dgv.Columns(9).DefaultCellStyle.Format = "#,##0" '數字干分位-資料內容

        明細_dgv.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        明細_dgv.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        明細_dgv.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        明細_dgv.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        明細_dgv.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        明細_dgv.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        明細_dgv.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        明細_dgv.Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' The image column is shown only when low-speed mode is off. When it is on, the column is
        ' hidden instead.
        If 低網速模式 = False Then '開啟圖
            明細_dgv.Columns("Image").FillWeight = 80
            明細_dgv.Columns("Image").Visible = True
            ' The cast needs "Image" to be an image column. Zoom scales the picture to the cell
            ' and keeps its aspect ratio.
            Dim Img As DataGridViewImageColumn = 明細_dgv.Columns("Image")
            Img.ImageLayout = DataGridViewImageCellLayout.Zoom '不變形
        Else
            ' "Image" is hidden only when the grid has exactly 27 columns, that is positions 0–25
            ' plus the image column. Any other count leaves the columns as they are.
            If Me.明細_dgv.Columns.Count = 27 Then
                Me.明細_dgv.Columns("Image").Visible = False
            End If
        End If
        '----------------項次--------------------
        新項次 = "00"
        For i = 0 To 明細_dgv.Rows.Count - 1 ' 迴圈數為最大列數
            ' The counter is read back from the previous text: "00" gives NUM1 = 1 and "01", and
            ' "09" gives 10 and "10". Numbers below 10 get a leading zero. Later numbers are
            ' written as they are.
            NUM1 = Double.Parse(新項次) + 1 '幣值運算使用+1累加方式數值才能改變,不可使用改變幣值來進行只能NUM1=NUM1+1其中必須是整數
            If NUM1 < 10 Then '判別NUM1數字須加入1個0 例如01,02,03~09
                新項次 = "0" & NUM1
            ElseIf NUM1 > 9 Then
                新項次 = NUM1
            End If
            明細_dgv.Rows.Item(i).Cells("No").Value = 新項次
            '-----------位置--------------------規格庫
            If i = 0 Then
                AAA1 = ""
                AAA2 = ""
                AAA3 = ""
                AAA4 = ""
                AAA5 = ""
                AAA6 = ""
                AAA7 = ""
                AAA8 = ""
                ' PA3 is set just before the header query, which is followed by dr.Read. The query
                ' is therefore expected to look up this row's header key.
                PA3 = 明細_dgv.Rows.Item(i).Cells("規格庫抬頭指定").Value
                '----------規格庫挪內容--------
                SQL_倉儲系統管理.SQL_規格庫抬頭讀取()
                ' If no header row is found, AAA1–AAA8 stay empty. Detail mode then writes entries
                ' such as "=value" with no label.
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
                ' The reader's connection is closed before the next row could run another query on
                ' conn.
                conn.Close()
                '-----------------------------------
            Else
                ' Headers are cached across consecutive rows with the same key. The same key again
                ' after a different one still triggers a new read, so grouped rows save the most
                ' queries.
                If 明細_dgv.Rows.Item(i).Cells("規格庫抬頭指定").Value.ToString = 明細_dgv.Rows.Item(i - 1).Cells("規格庫抬頭指定").Value.ToString Then
                Else '從那行開始換
                    AAA1 = ""
                    AAA2 = ""
                    AAA3 = ""
                    AAA4 = ""
                    AAA5 = ""
                    AAA6 = ""
                    AAA7 = ""
                    AAA8 = ""
                    PA3 = 明細_dgv.Rows.Item(i).Cells("規格庫抬頭指定").Value
                    '----------規格庫挪內容--------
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
                    '-----------------------------------
                End If
            End If

            '---------------------規格---------------
            物料規格 = ""
            ' The merged text overwrites "規格". A second run without reloading would merge already
            ' merged text, which is why this method always fills the grid again from the database
            ' first.
            Dim 對應1, 對應2, 對應3, 對應4, 對應5, 對應6, 對應7, 對應8 As String
            ' Detail mode pairs each non-empty value with the header of the same position. For
            ' example, 規格 = "10", A2 empty and A3 = "X", with headers H1 and H3, gives
            ' "H1=10、H3=X".
            If 詳細資料2_ch.Checked = True Then
                If 明細_dgv.Rows.Item(i).Cells("規格").Value.ToString <> "" Then
                    對應1 = AAA1 & "=" & 明細_dgv.Rows.Item(i).Cells("規格").Value.ToString
                    物料規格 = 對應1
                End If
                ' This block and each one after it add "、" only when text is already there. Empty
                ' cells are skipped, so there is never a leading or doubled separator.
                If 明細_dgv.Rows.Item(i).Cells("A2").Value.ToString <> "" Then
                    對應2 = AAA2 & "=" & 明細_dgv.Rows.Item(i).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = 對應2
                    Else
                        物料規格 = 物料規格 & "、" & 對應2
                    End If
                End If
                If 明細_dgv.Rows.Item(i).Cells("A3").Value.ToString <> "" Then
                    對應3 = AAA3 & "=" & 明細_dgv.Rows.Item(i).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = 對應3
                    Else
                        物料規格 = 物料規格 & "、" & 對應3
                    End If
                End If
                If 明細_dgv.Rows.Item(i).Cells("A4").Value.ToString <> "" Then
                    對應4 = AAA4 & "=" & 明細_dgv.Rows.Item(i).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = 對應4
                    Else
                        物料規格 = 物料規格 & "、" & 對應4
                    End If
                End If
                If 明細_dgv.Rows.Item(i).Cells("A5").Value.ToString <> "" Then
                    對應5 = AAA5 & "=" & 明細_dgv.Rows.Item(i).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = 對應5
                    Else
                        物料規格 = 物料規格 & "、" & 對應5
                    End If
                End If
                If 明細_dgv.Rows.Item(i).Cells("A6").Value.ToString <> "" Then
                    對應6 = AAA6 & "=" & 明細_dgv.Rows.Item(i).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = 對應6
                    Else
                        物料規格 = 物料規格 & "、" & 對應6
                    End If
                End If
                If 明細_dgv.Rows.Item(i).Cells("A7").Value.ToString <> "" Then
                    對應7 = AAA7 & "=" & 明細_dgv.Rows.Item(i).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = 對應7
                    Else
                        物料規格 = 物料規格 & "、" & 對應7
                    End If
                End If
                If 明細_dgv.Rows.Item(i).Cells("A8").Value.ToString <> "" Then
                    對應8 = AAA8 & "=" & 明細_dgv.Rows.Item(i).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = 對應8
                    Else
                        物料規格 = 物料規格 & "、" & 對應8
                    End If
                End If
            Else
                ' Plain mode joins the same non-empty values without labels. With the values
                ' above, the result is "10、X".
                If 明細_dgv.Rows.Item(i).Cells("規格").Value.ToString <> "" Then
                    對應1 = 明細_dgv.Rows.Item(i).Cells("規格").Value.ToString
                    物料規格 = 對應1
                End If
                If 明細_dgv.Rows.Item(i).Cells("A2").Value.ToString <> "" Then
                    對應2 = 明細_dgv.Rows.Item(i).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = 對應2
                    Else
                        物料規格 = 物料規格 & "、" & 對應2
                    End If
                End If
                If 明細_dgv.Rows.Item(i).Cells("A3").Value.ToString <> "" Then
                    對應3 = 明細_dgv.Rows.Item(i).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = 對應3
                    Else
                        物料規格 = 物料規格 & "、" & 對應3
                    End If
                End If
                If 明細_dgv.Rows.Item(i).Cells("A4").Value.ToString <> "" Then
                    對應4 = 明細_dgv.Rows.Item(i).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = 對應4
                    Else
                        物料規格 = 物料規格 & "、" & 對應4
                    End If
                End If
                If 明細_dgv.Rows.Item(i).Cells("A5").Value.ToString <> "" Then
                    對應5 = 明細_dgv.Rows.Item(i).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = 對應5
                    Else
                        物料規格 = 物料規格 & "、" & 對應5
                    End If
                End If
                If 明細_dgv.Rows.Item(i).Cells("A6").Value.ToString <> "" Then
                    對應6 = 明細_dgv.Rows.Item(i).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = 對應6
                    Else
                        物料規格 = 物料規格 & "、" & 對應6
                    End If
                End If
                If 明細_dgv.Rows.Item(i).Cells("A7").Value.ToString <> "" Then
                    對應7 = 明細_dgv.Rows.Item(i).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = 對應7
                    Else
                        物料規格 = 物料規格 & "、" & 對應7
                    End If
                End If
                ' A8 is the last slot. A row whose cells are all empty ends up with an empty "規格".
                If 明細_dgv.Rows.Item(i).Cells("A8").Value.ToString <> "" Then
                    對應8 = 明細_dgv.Rows.Item(i).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = 對應8
                    Else
                        物料規格 = 物料規格 & "、" & 對應8
                    End If
                End If
            End If
            明細_dgv.Rows.Item(i).Cells("規格").Value = 物料規格
        Next
        '-----------------------------------------
        總金額計算()
        ' This runs after the totals and after every row has been renumbered and had its spec
        ' merged. It therefore sees the final contents of the grid.
        Set_清單_1()
    End Sub

End Class

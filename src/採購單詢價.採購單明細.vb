' Loads the line items of the purchase order whose number is in 採購單號_tb into 明細_dgv, lays out the
' grid, and then fills in the derived values for each row. Data moves through shared state rather
' than arguments: PA2, PA3 and PA are set just before the SQL_ and Set_ helpers that use them, the
' results are read back from da, dr and 價錢_dgv, and conn is closed after each read. For each row,
' the header names in AAA1–AAA8 are kept between rows and are reloaded only when the header set
' changes. Each row gets a line number, a combined spec text and a unit price in OUP. Once every
' row is done, Set_採購單清單1 runs, the 選擇 boxes are cleared, and 價格 runs last.
Partial Public Class 採購單詢價
    Inherits Form

    ''' <summary>
    ''' Line number of the last row numbered, as text of at least two digits; starts at "00" before
    ''' the loop.
    ''' </summary>
    Dim 新項次 As String
    ''' <summary>
    ''' Numeric value of the next line number; it is recomputed from 新項次 on each pass of the row
    ''' loop and then formatted back into 新項次.
    ''' </summary>
    Dim NUM1 As Integer

    ''' <summary>
    ''' Its text is the order number passed to the detail query through PA2.
    ''' </summary>
    Friend WithEvents 採購單號_tb As TextBox

    ''' <summary>
    ''' Rebuilds the grid from scratch on every call: a new DataSet is bound, so the 規格 and OUP
    ''' values rewritten by the loop below are always recomputed from fresh query data.
    ''' </summary>
    Private Sub Set_採購單清單()

        Dim ds As New DataSet()
        明細_dgv.DataSource = Nothing
        ds.Clear()
        明細_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        明細_dgv.ColumnHeadersHeight = 40
        明細_dgv.AllowUserToAddRows = False

        ' The template height changes only when exactly one of the three spacing boxes is checked.
        ' For example, small plus large checked, or none checked, leaves the previous height. It
        ' is set before binding because RowTemplate shapes the rows created when DataSource is
        ' assigned.
        If 小間距1_ch.Checked = False And 中間距1_ch.Checked = False And 大間距1_ch.Checked = True Then
            明細_dgv.RowTemplate.Height = 75
        ElseIf 小間距1_ch.Checked = False And 中間距1_ch.Checked = True And 大間距1_ch.Checked = False Then
            明細_dgv.RowTemplate.Height = 45
        ElseIf 小間距1_ch.Checked = True And 中間距1_ch.Checked = False And 大間距1_ch.Checked = False Then
            明細_dgv.RowTemplate.Height = 25
        End If
        ' PA2 must hold the order number before the query helper runs, since the helper takes its
        ' parameter from it.
        PA2 = 採購單號_tb.Text
        SQL_採購單詢價_明細()
        ' da is filled right after the helper call, so the helper must leave da ready with the
        ' detail query.
        da.Fill(ds)
        明細_dgv.DataSource = ds.Tables(0)
        明細_dgv.CancelEdit() ' Mono's stray editor on rebinding, see 物料資料庫.Set_清單1 (物料資料庫.群組與比對清單.vb)
        ' The connection is closed once the fill is done; later lookups in the loop reopen and
        ' close it again through their own helpers.
        conn.Close()
        明細_dgv.Columns(0).Visible = False
        明細_dgv.Columns(1).FillWeight = 60
        明細_dgv.Columns(2).Visible = False
        明細_dgv.Columns(3).FillWeight = 180
        明細_dgv.Columns(5).Visible = False
        明細_dgv.Columns(6).FillWeight = 60
        明細_dgv.Columns(7).FillWeight = 80
        明細_dgv.Columns(8).Visible = False
        明細_dgv.Columns(4).FillWeight = 250
        明細_dgv.Columns(9).Visible = False
        明細_dgv.Columns(10).Visible = False
        明細_dgv.Columns(11).Visible = False
        明細_dgv.Columns(12).FillWeight = 180
        明細_dgv.Columns(13).Visible = False
        明細_dgv.Columns(14).FillWeight = 80
        明細_dgv.Columns(15).Visible = False
        明細_dgv.Columns(16).Visible = False
        明細_dgv.Columns(17).Visible = False
        明細_dgv.Columns(18).Visible = False
        明細_dgv.Columns(19).Visible = False
        明細_dgv.Columns(20).Visible = False
        明細_dgv.Columns(21).Visible = False
        明細_dgv.Columns(22).Visible = False
        明細_dgv.Columns(23).Visible = False
        明細_dgv.Columns(24).Visible = False
        明細_dgv.Columns(25).FillWeight = 65
        明細_dgv.Columns(26).FillWeight = 65
        明細_dgv.Columns(27).FillWeight = 90
        明細_dgv.Columns("請購單號").Visible = False
        明細_dgv.Columns("OUP").FillWeight = 80

        明細_dgv.Columns("Cancel order").Visible = False

        明細_dgv.Columns(5).DefaultCellStyle.Format = "#,##0"
        明細_dgv.Columns(7).DefaultCellStyle.Format = "#,##0"
        明細_dgv.Columns(8).DefaultCellStyle.Format = "#,##0"
        明細_dgv.Columns(6).DefaultCellStyle.Format = "#,##0"
        明細_dgv.Columns(9).DefaultCellStyle.Format = "#,##0.00"
        明細_dgv.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        明細_dgv.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        明細_dgv.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        明細_dgv.Columns("OUP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        明細_dgv.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


        明細_dgv.EditMode = DataGridViewEditMode.EditOnEnter

        明細_dgv.Columns(1).ReadOnly = True
        明細_dgv.Columns(2).ReadOnly = True
        明細_dgv.Columns(3).ReadOnly = True

        明細_dgv.Columns("單位").ReadOnly = True
        明細_dgv.Columns("金額").ReadOnly = True
        明細_dgv.Columns("OUP").ReadOnly = True


        ' Column 28 is handled only when the low-speed mode is off; it is shown and the column
        ' named Image is set to zoom its pictures.
        If Not 低網速模式 Then
            明細_dgv.Columns(28).FillWeight = 80
            明細_dgv.Columns(28).Visible = True
            Dim imageColumn As DataGridViewImageColumn = 明細_dgv.Columns("Image")
            imageColumn.ImageLayout = DataGridViewImageCellLayout.Zoom
        Else
            ' The count check means column 28 is hidden only when the result has exactly 29
            ' columns.
            If 明細_dgv.Columns.Count = 29 Then 明細_dgv.Columns(28).Visible = False

        End If
        新項次 = "00"

        ' Each pass numbers the row, builds its spec text, and looks up its unit price. Header
        ' lookups and price lookups each run a query, so their cost grows with the number of rows.
        For i As Integer = 0 To 明細_dgv.Rows.Count - 1
            明細_dgv.Rows(i).Cells("Cancel order").Value = (False)
            明細_dgv.Columns("OUP").DefaultCellStyle.Format = "#,0"
            ' Example: "09" gives 10, so "10"; "03" gives 4, so "04". From 100 on the number is
            ' used as is.
            NUM1 = Double.Parse(新項次) + 1
            ' Pads one-digit numbers to two digits so the first rows read 01, 02 and so on; larger
            ' values are stored unpadded.
            If NUM1 < 10 Then
                新項次 = "0" & NUM1
            ElseIf NUM1 > 9 Then
                新項次 = NUM1
            End If
            明細_dgv.Rows(i).Cells("No").Value = (新項次)
            ' Headers are read for the first row and again only when 規格庫抬頭指定 differs from the row
            ' above. Consecutive rows with the same header set reuse AAA1–AAA8, and a failed read
            ' clears them.
            If i = 0 Then
                ' PA3 takes this row's header-set key before the header query runs.
                PA3 = 明細_dgv.Rows(i).Cells("規格庫抬頭指定").Value
                SQL_規格庫抬頭讀取()
                ' Only the first record returned is used. A1–A8 give the display names for the
                ' row's 規格 and A2–A8 cells, in that order.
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
                    ' If there is no header record, all eight names are blanked, so with details
                    ' on the parts come out as "=value".
                    AAA1 = "" : AAA2 = "" : AAA3 = "" : AAA4 = "" : AAA5 = "" : AAA6 = "" : AAA7 = "" : AAA8 = ""
                End If
                conn.Close()
            Else

                ' Rows are compared as text, so two rows whose key renders the same string share
                ' one lookup. The lookup is skipped only when the row directly above matches, so
                ' any change in key, even back to an earlier one, queries again.
                If 明細_dgv.Rows(i).Cells("規格庫抬頭指定").Value.ToString = 明細_dgv.Rows(i - 1).Cells("規格庫抬頭指定").Value.ToString Then

                Else
                    PA3 = 明細_dgv.Rows(i).Cells("規格庫抬頭指定").Value
                    SQL_規格庫抬頭讀取()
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
                        AAA1 = "" : AAA2 = "" : AAA3 = "" : AAA4 = "" : AAA5 = "" : AAA6 = "" : AAA7 = "" : AAA8 = ""
                    End If
                    conn.Close()
                End If

            End If
            物料規格 = ""
            Dim CT As String
            Dim CD As String
            Dim CA2 As String
            Dim CA3 As String
            Dim CA4 As String
            Dim CA5 As String
            Dim CA6 As String
            Dim CA7 As String
            ' Builds the spec text from 規格 and A2–A8, skipping empty cells and joining the rest
            ' with "、". With details on, each part is written as header=value, for example 規格 "M6"
            ' and A3 "SUS" with headers "Size" and "Material" give "Size=M6、Material=SUS". With
            ' details off, the same row gives "M6、SUS".
            If 詳細資料2_ch.Checked = True Then

                If Not 明細_dgv.Rows(i).Cells("規格").Value.ToString = "" Then

                    CT = AAA1 & "=" & 明細_dgv.Rows(i).Cells("規格").Value.ToString
                    物料規格 = CT


                End If

                If Not 明細_dgv.Rows(i).Cells("A2").Value.ToString = "" Then
                    CD = AAA2 & "=" & 明細_dgv.Rows(i).Cells("A2").Value
                    ' The first non-empty part starts the text and every later part is appended
                    ' after a "、"; the same rule repeats for each cell below.
                    If 物料規格 = "" Then
                        物料規格 = CD
                    Else
                        物料規格 = 物料規格 & "、" & CD
                    End If
                End If
                If Not 明細_dgv.Rows(i).Cells("A3").Value.ToString = "" Then
                    CA2 = AAA3 & "=" & 明細_dgv.Rows(i).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = CA2
                    Else
                        物料規格 = 物料規格 & "、" & CA2
                    End If
                End If
                If Not 明細_dgv.Rows(i).Cells("A4").Value.ToString = "" Then
                    CA3 = AAA4 & "=" & 明細_dgv.Rows(i).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = CA3
                    Else
                        物料規格 = 物料規格 & "、" & CA3
                    End If
                End If

                If Not 明細_dgv.Rows(i).Cells("A5").Value.ToString = "" Then
                    CA4 = AAA5 & "=" & 明細_dgv.Rows(i).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = CA4
                    Else
                        物料規格 = 物料規格 & "、" & CA4
                    End If
                End If
                If Not 明細_dgv.Rows(i).Cells("A6").Value.ToString = "" Then
                    CA5 = AAA6 & "=" & 明細_dgv.Rows(i).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = CA5
                    Else
                        物料規格 = 物料規格 & "、" & CA5
                    End If
                End If
                If Not 明細_dgv.Rows(i).Cells("A7").Value.ToString = "" Then
                    CA6 = AAA7 & "=" & 明細_dgv.Rows(i).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = CA6
                    Else
                        物料規格 = 物料規格 & "、" & CA6
                    End If
                End If
                If Not 明細_dgv.Rows(i).Cells("A8").Value.ToString = "" Then
                    CA7 = AAA8 & "=" & 明細_dgv.Rows(i).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = CA7
                    Else
                        物料規格 = 物料規格 & "、" & CA7
                    End If
                End If
            Else

                ' Plain mode uses the same order and joining rule but writes only the cell values,
                ' without header names.
                If Not 明細_dgv.Rows(i).Cells("規格").Value.ToString = "" Then

                    CT = 明細_dgv.Rows(i).Cells("規格").Value.ToString
                    物料規格 = CT


                End If

                If Not 明細_dgv.Rows(i).Cells("A2").Value.ToString = "" Then
                    CD = 明細_dgv.Rows(i).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = CD
                    Else
                        物料規格 = 物料規格 & "、" & CD
                    End If
                End If
                If Not 明細_dgv.Rows(i).Cells("A3").Value.ToString = "" Then
                    CA2 = 明細_dgv.Rows(i).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = CA2
                    Else
                        物料規格 = 物料規格 & "、" & CA2
                    End If
                End If
                If Not 明細_dgv.Rows(i).Cells("A4").Value.ToString = "" Then
                    CA3 = 明細_dgv.Rows(i).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = CA3
                    Else
                        物料規格 = 物料規格 & "、" & CA3
                    End If
                End If

                If Not 明細_dgv.Rows(i).Cells("A5").Value.ToString = "" Then
                    CA4 = 明細_dgv.Rows(i).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = CA4
                    Else
                        物料規格 = 物料規格 & "、" & CA4
                    End If
                End If
                If Not 明細_dgv.Rows(i).Cells("A6").Value.ToString = "" Then
                    CA5 = 明細_dgv.Rows(i).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = CA5
                    Else
                        物料規格 = 物料規格 & "、" & CA5
                    End If
                End If
                If Not 明細_dgv.Rows(i).Cells("A7").Value.ToString = "" Then
                    CA6 = 明細_dgv.Rows(i).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = CA6
                    Else
                        物料規格 = 物料規格 & "、" & CA6
                    End If
                End If
                If Not 明細_dgv.Rows(i).Cells("A8").Value.ToString = "" Then
                    CA7 = 明細_dgv.Rows(i).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = CA7
                    Else
                        物料規格 = 物料規格 & "、" & CA7
                    End If
                End If
            End If


            明細_dgv.Rows(i).Cells("規格").Value = (物料規格)

            ' PA takes the row's part number before Set_單價 runs, and that call refills 價錢_dgv with
            ' the prices for this part.
            PA = 明細_dgv.Rows(i).Cells("料號").Value
            Set_單價()

            ' With no price rows OUP becomes 0; otherwise OUP takes 單價 from the first row of
            ' 價錢_dgv.
            If 價錢_dgv.Rows.Count = 0 Then
                明細_dgv.Rows(i).Cells("OUP").Value = 0

            Else
                明細_dgv.Rows(i).Cells("OUP").Value = 價錢_dgv.Rows(0).Cells("單價").Value
            End If

        Next
        ' Runs only after every row has its number, spec text and OUP.
        Set_採購單清單1()
        ' Each row's 選擇 box starts unchecked after a reload.
        For i As Integer = 0 To 明細_dgv.Rows.Count - 1
            明細_dgv("選擇", i).Value = False
        Next

        價格()


    End Sub

End Class

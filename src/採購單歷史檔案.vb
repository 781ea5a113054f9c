' Shows purchase-order history in grid lists: a detail list whose spec text is assembled from
' labelled fields, an approved list that can be filtered by supplier, a voided list and a supplier
' list. Each loader calls an SQL_ routine that prepares the shared da or dr, reads the result into
' a DataSet or combo box, and then closes the shared conn. On first display a timer runs the
' initial load once, in a fixed order: the supplier grid is filled before the approved list,
' because the supplier filter looks up codes in that grid. The approved list's narrow (255) or
' wide (915) width also records whether its columns 21–27 are shown.
Partial Public Class 採購單歷史檔案
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebinds the detail grid, numbers its rows and rewrites each row's 規格 cell as one joined spec
    ''' string, using header labels read for the row's 規格庫抬頭指定 key in the language named by 系統語言_cb.
    ''' </summary>
    Private Sub Set_清單_1()
        Dim ds As New DataSet
        明細1_dgv.DataSource = Nothing
        ds.Clear()
        明細1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        明細1_dgv.ColumnHeadersHeight = 25
        明細1_dgv.AllowUserToAddRows = False
        明細1_dgv.RowTemplate.Height = 25
        ' The SQL routine prepares the shared adapter, and the connection is closed as soon as the
        ' fill is done.
        SQL_建築物料採購單一覽表_明細()
        da.Fill(ds)
        明細1_dgv.DataSource = ds.Tables(0)
        conn.Close()
        ' In low-speed mode the Image column is hidden, but only when the result has exactly 27
        ' columns; otherwise it is left as bound.
        If 低網速模式 = False Then
            明細1_dgv.Columns("Image").FillWeight = 80
            明細1_dgv.Columns("Image").Visible = True
            Dim img As DataGridViewImageColumn = 明細1_dgv.Columns("Image")
            img.ImageLayout = DataGridViewImageCellLayout.Zoom
        Else
            If 明細1_dgv.Columns.Count = 27 Then
                明細1_dgv.Columns("Image").Visible = False
            End If

        End If


        新項次 = "00"
        For x As Integer = 0 To 明細1_dgv.Rows.Count - 1
            ' The row number is kept as text of at least two digits. Row 1 becomes "01", row 9 becomes
            ' "09" and row 10 becomes "10".
            NUM1 = CDbl(新項次) + 1
            If NUM1 < 10 Then
                新項次 = "0" & NUM1
            Else
                新項次 = NUM1
            End If
            明細1_dgv.Rows(x).Cells("No").Value = 新項次


            ' The first row always loads the eight header labels; they are cleared first so that a
            ' key with no header row leaves them empty.
            If x = 0 Then
                AAA1 = ""
                AAA2 = ""
                AAA3 = ""
                AAA4 = ""
                AAA5 = ""
                AAA6 = ""
                AAA7 = ""
                AAA8 = ""
                PA3 = 明細1_dgv.Rows(x).Cells("規格庫抬頭指定").Value
                PA20 = 系統語言_cb.Text
                SQL_規格庫抬頭讀取_列印用()
                ' When no header row is found, the labels stay empty and a detailed entry reads as
                ' "=value".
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
                ' Labels are read again only when the key differs from the previous row's key, so
                ' a run of rows with the same key costs one query, while a key that comes back
                ' after another key is queried again.
                If 明細1_dgv.Rows(x).Cells("規格庫抬頭指定").Value.ToString <> 明細1_dgv.Rows(x - 1).Cells("規格庫抬頭指定").Value.ToString Then
                    AAA1 = ""
                    AAA2 = ""
                    AAA3 = ""
                    AAA4 = ""
                    AAA5 = ""
                    AAA6 = ""
                    AAA7 = ""
                    AAA8 = ""
                    PA3 = 明細1_dgv.Rows(x).Cells("規格庫抬頭指定").Value
                    PA20 = 系統語言_cb.Text
                    SQL_規格庫抬頭讀取_列印用()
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
                End If
            End If

            物料規格 = ""

            ' Detailed mode joins each non-empty field as label=value with "、". For example, with
            ' 規格 "10mm", A2 empty, A3 "steel" and labels "Size" and "Material", the result is
            ' "Size=10mm、Material=steel".
            If 詳細資料2_ch.Checked = True Then

                ' DBNull cells give empty text through ToString and are skipped like blank ones.
                If 明細1_dgv.Rows(x).Cells("規格").Value.ToString <> "" Then
                    Dim A1 As String
                    A1 = AAA1 & "=" & 明細1_dgv.Rows(x).Cells("規格").Value.ToString
                    物料規格 = A1
                End If

                If 明細1_dgv.Rows(x).Cells("A2").Value.ToString <> "" Then
                    Dim A2 As String
                    A2 = AAA2 & "=" & 明細1_dgv.Rows(x).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = A2
                    Else
                        物料規格 = 物料規格 & "、" & A2
                    End If
                End If

                If 明細1_dgv.Rows(x).Cells("A3").Value.ToString <> "" Then
                    Dim A3 As String
                    A3 = AAA3 & "=" & 明細1_dgv.Rows(x).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = A3
                    Else
                        物料規格 = 物料規格 & "、" & A3
                    End If
                End If

                If 明細1_dgv.Rows(x).Cells("A4").Value.ToString <> "" Then
                    Dim A4 As String
                    A4 = AAA4 & "=" & 明細1_dgv.Rows(x).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = A4
                    Else
                        物料規格 = 物料規格 & "、" & A4
                    End If
                End If

                If 明細1_dgv.Rows(x).Cells("A5").Value.ToString <> "" Then
                    Dim A5 As String
                    A5 = AAA5 & "=" & 明細1_dgv.Rows(x).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = A5
                    Else
                        物料規格 = 物料規格 & "、" & A5
                    End If
                End If

                If 明細1_dgv.Rows(x).Cells("A6").Value.ToString <> "" Then
                    Dim A6 As String
                    A6 = AAA6 & "=" & 明細1_dgv.Rows(x).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = A6
                    Else
                        物料規格 = 物料規格 & "、" & A6
                    End If
                End If

                If 明細1_dgv.Rows(x).Cells("A7").Value.ToString <> "" Then
                    Dim A7 As String
                    A7 = AAA7 & "=" & 明細1_dgv.Rows(x).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = A7
                    Else
                        物料規格 = 物料規格 & "、" & A7
                    End If
                End If

                If 明細1_dgv.Rows(x).Cells("A8").Value.ToString <> "" Then
                    Dim A8 As String
                    A8 = AAA8 & "=" & 明細1_dgv.Rows(x).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = A8
                    Else
                        物料規格 = 物料規格 & "、" & A8
                    End If
                End If
                明細1_dgv.Rows(x).Cells("規格").Value = 物料規格
            Else

                ' Plain mode joins only the non-empty values, so the same row becomes
                ' "10mm、steel".
                If 明細1_dgv.Rows(x).Cells("規格").Value.ToString <> "" Then
                    Dim A1 As String
                    A1 = 明細1_dgv.Rows(x).Cells("規格").Value.ToString
                    物料規格 = A1
                End If

                If 明細1_dgv.Rows(x).Cells("A2").Value.ToString <> "" Then
                    Dim A2 As String
                    A2 = 明細1_dgv.Rows(x).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = A2
                    Else
                        物料規格 = 物料規格 & "、" & A2
                    End If
                End If

                If 明細1_dgv.Rows(x).Cells("A3").Value.ToString <> "" Then
                    Dim A3 As String
                    A3 = 明細1_dgv.Rows(x).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = A3
                    Else
                        物料規格 = 物料規格 & "、" & A3
                    End If
                End If

                If 明細1_dgv.Rows(x).Cells("A4").Value.ToString <> "" Then
                    Dim A4 As String
                    A4 = 明細1_dgv.Rows(x).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = A4
                    Else
                        物料規格 = 物料規格 & "、" & A4
                    End If
                End If

                If 明細1_dgv.Rows(x).Cells("A5").Value.ToString <> "" Then
                    Dim A5 As String
                    A5 = 明細1_dgv.Rows(x).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = A5
                    Else
                        物料規格 = 物料規格 & "、" & A5
                    End If
                End If

                If 明細1_dgv.Rows(x).Cells("A6").Value.ToString <> "" Then
                    Dim A6 As String
                    A6 = 明細1_dgv.Rows(x).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = A6
                    Else
                        物料規格 = 物料規格 & "、" & A6
                    End If
                End If

                If 明細1_dgv.Rows(x).Cells("A7").Value.ToString <> "" Then
                    Dim A7 As String
                    A7 = 明細1_dgv.Rows(x).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = A7
                    Else
                        物料規格 = 物料規格 & "、" & A7
                    End If
                End If

                If 明細1_dgv.Rows(x).Cells("A8").Value.ToString <> "" Then
                    Dim A8 As String
                    A8 = 明細1_dgv.Rows(x).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = A8
                    Else
                        物料規格 = 物料規格 & "、" & A8
                    End If
                End If
                明細1_dgv.Rows(x).Cells("規格").Value = 物料規格
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebinds the approved list, filtered by the chosen supplier when 全部資料_cb is checked, then
    ''' sets icons, adjusts totals and sets column widths, visibility and editability.
    ''' </summary>
    Private Sub Set_清單1() '已核准清單 併單用
        Dim ds As New DataSet
        Dim AAAA As String
        已核准_dgv.DataSource = Nothing
        ds.Clear()
        已核准_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        已核准_dgv.ColumnHeadersHeight = 25
        已核准_dgv.RowTemplate.Height = 25
        已核准_dgv.AllowUserToAddRows = False

        ' The all-suppliers entry maps to the pattern "%%". Any other name is looked up in the
        ' supplier grid, which must already be loaded, and is turned into the code in its first
        ' column. If no name matches, AAAA stays unassigned.
        If 供應商_cb.Text = "全部的供應商" Then
            AAAA = "%%"
        Else
            For y As Integer = 0 To 供應商資料_dgv.Rows.Count - 1
                If 供應商_cb.Text = 供應商資料_dgv.Rows(y).Cells(1).Value.ToString Then
                    AAAA = 供應商資料_dgv.Rows(y).Cells(0).Value.ToString
                    Exit For
                End If
            Next
        End If

        ' The unchecked query takes no supplier argument, so the supplier choice has no effect in
        ' that mode.
        If 全部資料_cb.Checked = True Then
            SQL_建築物料採購單一覽表_已核准(AAAA)
        Else
            SQL_建築物料採購單一覽表_已核准1()
        End If

        da.Fill(ds)
        已核准_dgv.DataSource = ds.Tables(0)
        已核准_dgv.CancelEdit() ' Mono's stray editor on rebinding, see 物料資料庫.Set_清單1 (物料資料庫.群組與比對清單.vb)
        ' From here on, most columns are addressed by position, so indexes 21–29 rely on the
        ' column order the query returns.
        conn.Close()
        已核准_dgv.Columns("轉財務").FillWeight = 40
        已核准_dgv.Columns("已支付").FillWeight = 40
        已核准_dgv.Columns(25).FillWeight = 40
        已核准_dgv.Columns(21).FillWeight = 180
        已核准_dgv.Columns(26).FillWeight = 40
        已核准_dgv.Columns(27).FillWeight = 40
        已核准_dgv.Columns(22).DefaultCellStyle.Format = "#,##0"
        已核准_dgv.Columns(23).DefaultCellStyle.Format = "#,##0"
        已核准_dgv.Columns(24).DefaultCellStyle.Format = "#,##0"
        已核准_dgv.Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        已核准_dgv.Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        已核准_dgv.Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        已核准_dgv.EditMode = DataGridViewEditMode.EditOnEnter

        ' These three image columns are zoomed and filled per row below with button icons.
        Dim img1 As DataGridViewImageColumn = 已核准_dgv.Columns("Select All")
        img1.ImageLayout = DataGridViewImageCellLayout.Zoom

        Dim img2 As DataGridViewImageColumn = 已核准_dgv.Columns("To DK")
        img2.ImageLayout = DataGridViewImageCellLayout.Zoom

        Dim img3 As DataGridViewImageColumn = 已核准_dgv.Columns("Save")
        img3.ImageLayout = DataGridViewImageCellLayout.Zoom

        ' Each row's transfer amount starts at 0. The total is then raised by its PPN percentage
        ' and lowered by its DISC percentage, both taken from the original total and each rounded
        ' by CLng. For example, 1,000,000 with DISC 10 and PPN 11 gives 1,000,000 + 110,000 −
        ' 100,000 = 1,010,000.
        For x As Integer = 0 To 已核准_dgv.Rows.Count - 1
            Dim DISTinteger As Long = 0
            Dim PPNinteger As Long = 0
            已核准_dgv.Rows(x).Cells("Select All").Value = My.Resources.add_1
            已核准_dgv.Rows(x).Cells("To DK").Value = My.Resources.Money2
            已核准_dgv.Rows(x).Cells("Save").Value = My.Resources.SAVER
            已核准_dgv.Rows(x).Cells("轉財務金額").Value = 0

            ' A zero percentage skips the multiplication and leaves its part at 0.
            If 已核准_dgv.Rows(x).Cells("DISC").Value <> 0 Then
                DISTinteger = CLng(已核准_dgv.Rows(x).Cells("總金額").Value / 100 * 已核准_dgv.Rows(x).Cells("DISC").Value)
            End If

            If 已核准_dgv.Rows(x).Cells("PPN").Value <> 0 Then
                PPNinteger = CLng(已核准_dgv.Rows(x).Cells("總金額").Value / 100 * 已核准_dgv.Rows(x).Cells("PPN").Value)
            End If
            已核准_dgv.Rows(x).Cells("總金額").Value += (PPNinteger - DISTinteger)
        Next

        已核准_dgv.Columns(0).FillWeight = 125
        ' Columns 1–20 are always hidden. Only the first column and the summary columns can be
        ' seen.
        For w As Integer = 1 To 20
            已核准_dgv.Columns(w).Visible = False
        Next

        ' A width of 255 is the collapsed state set by 打開清單, so the rebuilt grid keeps whichever
        ' state the user last chose.
        If 已核准_dgv.Size.Width = 255 Then
            For e1 As Integer = 21 To 27
                已核准_dgv.Columns(e1).Visible = False
            Next
        Else
            For e1 As Integer = 21 To 27
                已核准_dgv.Columns(e1).Visible = True
            Next
        End If

        已核准_dgv.Columns(28).Visible = False
        已核准_dgv.Columns(29).Visible = False

        已核准_dgv.Columns(0).ReadOnly = True
        已核准_dgv.Columns(21).ReadOnly = True
        已核准_dgv.Columns(23).ReadOnly = True
        已核准_dgv.Columns(24).ReadOnly = True
        已核准_dgv.Columns(25).ReadOnly = True
        已核准_dgv.Columns(26).ReadOnly = True
        已核准_dgv.Columns(27).ReadOnly = True
        已核准_dgv.Columns(28).ReadOnly = True
        已核准_dgv.Columns(29).ReadOnly = True
    End Sub

    ''' <summary>
    ''' Rebuilds the supplier grid and the supplier combo. The combo lists "全部的供應商" first and then
    ''' each name from column 1, the same column Set_清單1 matches against.
    ''' </summary>
    Private Sub Set_供應商清單()
        Dim ds As New DataSet
        供應商資料_dgv.DataSource = Nothing
        ds.Clear()
        供應商資料_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        供應商資料_dgv.ColumnHeadersHeight = 40
        供應商資料_dgv.RowTemplate.Height = 30
        供應商資料_dgv.AllowUserToAddRows = False
        ' SQL2 is emptied before the SQL routine runs.
        SQL2 = ""
        SQL_採購歷史檔案_供應商清單()
        da.Fill(ds)
        供應商資料_dgv.DataSource = ds.Tables(0)
        conn.Close()
        供應商_cb.Items.Clear()
        供應商_cb.Items.Add("全部的供應商")

        ' The names are added in grid order, so the combo order follows the query's row order.
        For i As Integer = 0 To 供應商資料_dgv.Rows.Count - 1
            供應商_cb.Items.Add(供應商資料_dgv.Rows(i).Cells(1).Value.ToString)
        Next

    End Sub

    ''' <summary>
    ''' A company-type change reloads the suppliers and the voided list, but not the approved list.
    ''' </summary>
    Private Sub 公司類別_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 公司類別_cb.SelectedIndexChanged
        Set_供應商清單()
        ' The items were just rebuilt, so the text that was showing is passed back to CB選擇清單 to
        ' select it again.
        CB選擇清單(供應商_cb, 供應商_cb.Text)
        Set_清單2()
    End Sub

    ''' <summary>
    ''' Switches the approved list between 255 and 915 pixels wide, showing columns 21–27 only in
    ''' the wide state. Set_清單1 reads the width again whenever it reloads.
    ''' </summary>
    Private Sub 打開清單()
        If 已核准_dgv.Size.Width = 255 Then
            已核准_dgv.Size = New System.Drawing.Size(915, 已核准_dgv.Size.Height)
            For p2 As Integer = 21 To 27
                已核准_dgv.Columns(p2).Visible = True
            Next
        Else
            已核准_dgv.Size = New System.Drawing.Size(255, 已核准_dgv.Size.Height)
            For p2 As Integer = 21 To 27
                已核准_dgv.Columns(p2).Visible = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the voided list and hides columns 1–16, so the first column and any after 16 stay
    ''' visible.
    ''' </summary>
    Private Sub Set_清單2()
        Dim ds As New DataSet
        已作廢_dgv.DataSource = Nothing
        ds.Clear()
        已作廢_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        已作廢_dgv.ColumnHeadersHeight = 25
        已作廢_dgv.AllowUserToAddRows = False

        SQL_建築物料採購單一覽表_已作廢()

        ' The adapter was prepared by the SQL routine just called, so the fill must come before
        ' the connection is closed.
        da.Fill(ds)
        已作廢_dgv.DataSource = ds.Tables(0)
        conn.Close()
        已作廢_dgv.Columns(0).FillWeight = 125
        已作廢_dgv.Columns(1).Visible = False
        已作廢_dgv.Columns(2).Visible = False
        已作廢_dgv.Columns(3).Visible = False
        已作廢_dgv.Columns(4).Visible = False
        已作廢_dgv.Columns(5).Visible = False
        已作廢_dgv.Columns(6).Visible = False
        已作廢_dgv.Columns(7).Visible = False
        已作廢_dgv.Columns(8).Visible = False
        已作廢_dgv.Columns(9).Visible = False
        已作廢_dgv.Columns(10).Visible = False
        已作廢_dgv.Columns(11).Visible = False
        已作廢_dgv.Columns(12).Visible = False
        已作廢_dgv.Columns(13).Visible = False
        已作廢_dgv.Columns(14).Visible = False
        已作廢_dgv.Columns(15).Visible = False
        已作廢_dgv.Columns(16).Visible = False
    End Sub

    ''' <summary>
    ''' Fills the vendor combo with 公司名 from every row the shared reader returns, after clearing any
    ''' earlier items.
    ''' </summary>
    Private Sub ComboBox2下拉表單資料載入()
        SQL2 = ""
        SQL_供應商資料表_公司名_下拉用()
        廠商_cb.Items.Clear()

        ' The reader is read to its end before the connection is closed.
        While (dr.Read)
            廠商_cb.Items.Add(dr("公司名"))
        End While
        conn.Close()
    End Sub

    ''' <summary>
    ''' Recomputes each detail row's 金額 as 單價 × 數量 and sums the rows, then derives the discount, the
    ''' tax and the total. For example, a sum of 200,000 with a 5% discount and 11% tax gives a
    ''' discount of 10,000, tax of 20,900 on 190,000, and a total of 210,900.
    ''' </summary>
    Private Sub 總金額計算()
        Dim aaa As Integer = 0
        總金額_tb.Text = "0"
        ' The running sum is an Integer, so each step's result is rounded to a whole number.
        For x As Integer = 0 To 明細_dgv.Rows.Count - 1
            明細_dgv.Rows(x).Cells("金額").Value = 明細_dgv.Rows(x).Cells("單價").Value * 明細_dgv.Rows(x).Cells("數量").Value
            aaa = Val(aaa) + 明細_dgv.Rows(x).Cells("金額").Value
        Next
        折扣金額_tb.Text = Val(折扣比_tb.Text) * aaa / 100
        ' Tax is charged on the sum after discount, except when the discount rate text is exactly
        ' "0", where the full sum is taxed.
        If 稅金計算_ch.Checked = True Then
            If 折扣比_tb.Text = "0" Then
                稅金金額_tb.Text = aaa * Val(稅金比_tb.Text) / 100
            Else
                稅金金額_tb.Text = (aaa - 折扣金額_tb.Text) * Val(稅金比_tb.Text) / 100
            End If
        Else
            稅金金額_tb.Text = "0"
        End If

        總金額_tb.Text = aaa - Val(折扣金額_tb.Text) + Val(稅金金額_tb.Text)
        折扣金額_tb.Text = Format(Val(折扣金額_tb.Text), "#,##0")
        稅金金額_tb.Text = Format(Val(稅金金額_tb.Text), "#,##0")
        總金額_tb.Text = Format(Val(總金額_tb.Text), "#,##0")
    End Sub

    ''' <summary>
    ''' Opens as a maximized MDI child of FH_ERP_SYS. It hides the reviewer, inquiry and code
    ''' fields, picks Indonesian labels, the all-data mode and medium spacing, and takes the row
    ''' font size from the parent's setting.
    ''' </summary>
    Private Sub 採購單歷史檔案_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.MdiParent = FH_ERP_SYS
        Me.WindowState = FormWindowState.Maximized
        Me.AutoScroll = True
        Panel1.SendToBack()


        核對員_tb.Visible = False
        核對日期_tb.Visible = False
        詢價員_tb.Visible = False
        尋價日期_tb.Visible = False
        驗證碼1_tb.Visible = False
        供應商編碼_tb.Visible = False

        系統語言_cb.Text = "Indonesian"
        全部資料_cb.Checked = True
        小間距1_ch.Checked = False
        中間距1_ch.Checked = True
        大間距1_ch.Checked = False
        已核准_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", FH_ERP_SYS.字體_NUD.Value)
        明細_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", FH_ERP_SYS.字體_NUD.Value)
    End Sub
    ''' <summary>
    ''' Data loading is left to a timer, so it runs only after the form has been shown.
    ''' </summary>
    Private Sub 採購單一級核准_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        計算分流01.Enabled = True
    End Sub

    ''' <summary>
    ''' Disabling the timer first makes the load run once per showing.
    ''' </summary>
    Private Sub 計算分流01_Tick(sender As Object, e As EventArgs) Handles 計算分流01.Tick
        計算分流01.Enabled = False
        公司類別_cb.SelectedIndex = 0
        ' Transfer amounts are zeroed before any list is read.
        SQL_採購單控制表轉財務金額_歸零()
        ComboBox2下拉表單資料載入()
        ' The supplier grid is filled before Set_清單1, which looks up supplier codes in it, and the
        ' combo is set to all suppliers so the first approved list is unfiltered.
        Set_供應商清單()
        供應商_cb.Text = "全部的供應商"
        Set_清單1()
        Set_清單2()
    End Sub

    ''' <summary>
    ''' Reloads the supplier, approved and voided lists and then calls Set_清單, so the language in
    ''' 系統語言_cb takes effect on the next reads.
    ''' </summary>
    Private Sub 語轉扭_bt_Click(sender As Object, e As EventArgs) Handles 語轉扭_bt.Click
        Set_供應商清單()
        Set_清單1()
        Set_清單2()
        Set_清單()
    End Sub
    ''' <summary>
    ''' Any mouse movement resets the shared idle counter and restarts the parent form's Timer1 by
    ''' turning it off and on.
    ''' </summary>
    Private Sub 登入閒置控制_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Key presses reset the idle counter and restart Timer1 in the same way as mouse movement.
    ''' </summary>
    Private Sub 登入閒置控制_KeyPress(sender As Object, e As EventArgs) Handles Me.KeyPress
        timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub
End Class

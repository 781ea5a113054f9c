' Loads the purchase-order editor's grids from the database and derives the detail rows' display
' values and totals. Set_明細清單 binds the current order's detail rows and lays out their columns.
' For each row it renumbers it, rebuilds its 規格 text, looks up an OUP price through Set_單價, and
' then sums 金額 into the discount, tax and total boxes before calling 價格. Set_清單1 and Set_清單2 fill
' the requisition and order lists, and Set_清單3 loads the latest prices for the supplier code. Each
' loader first sets shared fields such as PA2, PA14 or SQL2, calls an SQL helper, fills through
' the shared da and closes the shared conn.
Partial Public Class 採購單編輯
    Inherits System.Windows.Forms.Form

    Friend WithEvents 品名_tb As System.Windows.Forms.TextBox
    Friend WithEvents 詳細資料2_ch As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents 手動號碼_tb As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents 請購資料_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents 公司類別_cb As System.Windows.Forms.ComboBox
    Friend WithEvents 計算分流01 As System.Windows.Forms.Timer
    Friend WithEvents 採購單_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents 未指定_ch As System.Windows.Forms.CheckBox
    Friend WithEvents 已指定_ch As System.Windows.Forms.CheckBox
    Private WithEvents 最新單價_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents 付款條件_tb As System.Windows.Forms.TextBox

    Private Sub Set_明細清單()
        Dim ds As New DataSet
        明細_dgv.DataSource = Nothing
        ds.Clear()

        明細_dgv.ColumnHeadersHeightSizeMode = Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.EnableResizing '設定欄位可以Resize
        明細_dgv.ColumnHeadersHeight = 40 'Resize標題大小為40
        明細_dgv.AllowUserToAddRows = False '若要隱藏最後空白行，則為False

        ' A row height is set only when exactly one spacing box is checked; for example 中間距_ch
        ' alone gives 45. Any other combination leaves RowTemplate.Height as it was.
        If 小間距_ch.Checked = False And 中間距_ch.Checked = False And 大間距_ch.Checked = True Then
            明細_dgv.RowTemplate.Height = 65
        ElseIf 小間距_ch.Checked = False And 中間距_ch.Checked = True And 大間距_ch.Checked = False Then
            明細_dgv.RowTemplate.Height = 45
        ElseIf 小間距_ch.Checked = True And 中間距_ch.Checked = False And 大間距_ch.Checked = False Then
            明細_dgv.RowTemplate.Height = 25
        End If

        PA20 = 採購選擇

        ' An empty 採購選擇 makes PA20 "B" for the query. The totals further down test 採購選擇 itself, so
        ' in that case neither total branch runs and SYME stays 0.
        If PA20 = "" Then PA20 = "B" '加此行才有選重複領貨

        ' PA1 and PA2 must be set before the helper call, which runs the detail query.
        PA1 = QQQ1
        PA2 = 採購單號_tb.Text

        SQL_請採購系統管理.SQL_建築物料採購單生成_明細()

        ' Columns are addressed by index below, so the query's column order has to match these
        ' positions.
        da.Fill(ds)
        明細_dgv.DataSource = ds.Tables(0)
        明細_dgv.CancelEdit() ' Mono's stray editor on rebinding, see 物料資料庫.Set_清單1 (物料資料庫.群組與比對清單.vb)
        conn.Close()

        明細_dgv.Columns(0).Visible = False

        明細_dgv.Columns(1).FillWeight = 52 '項次
        明細_dgv.Columns(3).FillWeight = 243 '品名
        明細_dgv.Columns(4).FillWeight = 230 '規格
        明細_dgv.Columns(5).FillWeight = 145 '單位
        明細_dgv.Columns(6).FillWeight = 80 '數量
        明細_dgv.Columns(7).FillWeight = 80 '領貨量
        明細_dgv.Columns(8).FillWeight = 80 '單價
        明細_dgv.Columns(9).FillWeight = 80 '金額

        明細_dgv.Columns(10).Visible = False '其他供應商選項

        明細_dgv.Columns(11).Visible = False '原價錢
        明細_dgv.Columns(12).Visible = False '原供應商編號
        明細_dgv.Columns(13).Visible = False '原供應商名稱
        明細_dgv.Columns(14).Visible = False '尚領貨量

        明細_dgv.Columns(15).Visible = False
        明細_dgv.Columns(16).FillWeight = 95

        明細_dgv.Columns(17).Visible = False '色號
        明細_dgv.Columns(18).Visible = False '廠牌
        明細_dgv.Columns(19).Visible = False '料號小類
        明細_dgv.Columns(20).Visible = False '採購/領貨
        明細_dgv.Columns(21).Visible = False '調撥備註
        明細_dgv.Columns(22).Visible = False '調入序號ROW
        明細_dgv.Columns(23).Visible = False '序號ROW
        明細_dgv.Columns(24).Visible = False '撥出庫ROW
        明細_dgv.Columns(25).Visible = False
        明細_dgv.Columns(26).FillWeight = 40 '領料

        明細_dgv.Columns("KEY").Visible = False
        明細_dgv.Columns("OUP").FillWeight = 80  '無折扣單價
        明細_dgv.Columns(2).FillWeight = 86  '料號
        明細_dgv.Columns(27).FillWeight = 80
        明細_dgv.Columns("SP%").FillWeight = 80
        明細_dgv.Columns(6).DefaultCellStyle.Format = "#,##0"
        明細_dgv.Columns(8).DefaultCellStyle.Format = "#,##0"
        明細_dgv.Columns(9).DefaultCellStyle.Format = "#,##0"
        明細_dgv.Columns("OUP").DefaultCellStyle.Format = "#,##0"

        明細_dgv.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        明細_dgv.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        明細_dgv.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        明細_dgv.Columns("OUP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        明細_dgv.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        明細_dgv.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        明細_dgv.Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        明細_dgv.Columns("OUP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        明細_dgv.EditMode = DataGridViewEditMode.EditOnEnter
        明細_dgv.Columns(1).ReadOnly = True
        明細_dgv.Columns(3).ReadOnly = True
        明細_dgv.Columns(4).ReadOnly = True
        明細_dgv.Columns(16).ReadOnly = True
        明細_dgv.Columns("單位").ReadOnly = True
        明細_dgv.Columns("數量").ReadOnly = True
        明細_dgv.Columns("OUP").ReadOnly = True
        明細_dgv.Columns("SP%").ReadOnly = True

        ' In normal mode column 29 and Image are shown with zoomed images. In low-speed mode Image
        ' is hidden only when the grid has 30 columns, which is when that column exists.
        If 低網速模式 = False Then

            明細_dgv.Columns(29).FillWeight = 80 '圖片

            明細_dgv.Columns("Image").Visible = True
            Dim TEST1 As DataGridViewImageColumn
            TEST1 = 明細_dgv.Columns("Image")
            TEST1.ImageLayout = DataGridViewImageCellLayout.Zoom
        Else
            If 明細_dgv.Columns.Count = 30 Then 明細_dgv.Columns("Image").Visible = False
        End If

        新項次 = "00"
        ' Row numbers have at least two digits, e.g. 1 to "01" and 12 to "12"; from 100 on the
        ' number is used as is.
        For i1 As Integer = 0 To 明細_dgv.Rows.Count - 1 '項次自動
            明細_dgv.Columns("OUP").DefaultCellStyle.Format = "#,0"
            ' 新項次 restarts at "00" on every load, so numbering follows the current row order: "09"
            ' parses to 9, becomes 10 and is stored as "10".
            NUM1 = CInt(Double.Parse(新項次) + 1)
            If NUM1 < 10 Then
                新項次 = "0" & NUM1
            ElseIf NUM1 > 9 Then
                新項次 = NUM1
            End If
            明細_dgv.Rows(i1).Cells("No").Value = 新項次

            ' Header labels for 規格庫抬頭指定 are read for the first row and read again only when that
            ' value differs from the previous row's. Consecutive rows with the same value reuse
            ' AAA1 to AAA8, and if no record is read the labels stay empty.
            If i1 = 0 Then
                AAA1 = ""
                AAA2 = ""
                AAA3 = ""
                AAA4 = ""
                AAA5 = ""
                AAA6 = ""
                AAA7 = ""
                AAA8 = ""
                PA3 = 明細_dgv.Rows(i1).Cells("規格庫抬頭指定").Value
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
                If 明細_dgv.Rows(i1).Cells("規格庫抬頭指定").Value.ToString <> 明細_dgv.Rows(i1 - 1).Cells("規格庫抬頭指定").Value.ToString Then
                    AAA1 = ""
                    AAA2 = ""
                    AAA3 = ""
                    AAA4 = ""
                    AAA5 = ""
                    AAA6 = ""
                    AAA7 = ""
                    AAA8 = ""
                    PA3 = 明細_dgv.Rows(i1).Cells("規格庫抬頭指定").Value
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
                End If
            End If
            '規格 A2,A3,A4,A5,A6,A7,A8

            物料規格 = ""
            ' In detailed mode each non-empty spec field is prefixed with its label and the parts
            ' are joined with "、". For example, 規格 "10mm" with AAA1 "厚" and A3 "白" with AAA3 "色"
            ' give "厚=10mm、色=白".
            If 詳細資料2_ch.Checked = True Then

                Dim aryStr1() As String = {"規格", "A2", "A3", "A4", "A5", "A6", "A7", "A8"}
                Dim aryStr2() As String = {AAA1, AAA2, AAA3, AAA4, AAA5, AAA6, AAA7, AAA8}
                For i2 As Integer = 0 To aryStr1.Length - 1
                    Dim nstr1 As String = 明細_dgv.Rows(i1).Cells(aryStr1(i2)).Value.ToString

                    If nstr1 <> "" Then

                        Dim AAA As String = aryStr2(i2) & "=" & nstr1

                        If 物料規格 = "" Then 物料規格 = AAA Else 物料規格 &= "、" & AAA
                    End If
                Next i2

            Else

                ' In plain mode the same fields are joined without labels, so the example above
                ' gives "10mm、白".
                If 明細_dgv.Rows(i1).Cells("規格").Value.ToString <> "" Then 物料規格 = 明細_dgv.Rows(i1).Cells("規格").Value.ToString

                For i2 As Integer = 2 To 8
                    Dim nstr1 As String = "A" & i2
                    If 明細_dgv.Rows(i1).Cells(nstr1).Value.ToString <> "" Then
                        Dim nstr2 As String = 明細_dgv.Rows(i1).Cells(nstr1).Value.ToString
                        If 物料規格 = "" Then 物料規格 = nstr2 Else 物料規格 &= "、" & nstr2
                    End If
                Next i2

            End If

            明細_dgv.Rows(i1).Cells("規格").Value = 物料規格

            ' Set_單價 reads PA and fills 價錢_dgv. The first row's 單價 becomes OUP, and 0 is used when
            ' no price row comes back.
            PA = 明細_dgv.Rows(i1).Cells("料號").Value
            Set_單價()

            If 價錢_dgv.Rows.Count = 0 Then
                明細_dgv.Rows(i1).Cells("OUP").Value = 0
            Else
                明細_dgv.Rows(i1).Cells("OUP").Value = 價錢_dgv.Rows(0).Cells("單價").Value
            End If

        Next i1
        '總金額計算
        Dim SYME As Long = 0
        總金額_tb.Text = "0"
        ' Mode A computes 金額 = 單價 × 數量 and clears 已採購. Mode B computes the same amount and ticks
        ' 選擇. SYME accumulates the raw, unformatted amounts as a Long.
        If 採購選擇 = "A" Then
            For i2 As Integer = 0 To 明細_dgv.Rows.Count - 1
                明細_dgv.Rows(i2).Cells("金額").Value = "0.0"
                明細_dgv.Rows(i2).Cells("金額").Value = 明細_dgv.Rows(i2).Cells("單價").Value * 明細_dgv.Rows(i2).Cells("數量").Value
                SYME += 明細_dgv.Rows(i2).Cells("金額").Value
                明細_dgv.Rows(i2).Cells("已採購").Value = False
            Next i2
        ElseIf 採購選擇 = "B" Then
            For i2 As Integer = 0 To 明細_dgv.Rows.Count - 1
                明細_dgv.Rows(i2).Cells("金額").Value = 明細_dgv.Rows(i2).Cells("單價").Value * 明細_dgv.Rows(i2).Cells("數量").Value
                SYME += 明細_dgv.Rows(i2).Cells("金額").Value
                明細_dgv.Rows(i2).Cells("選擇").Value = True
            Next i2
        End If

        折扣金額_tb.Text = (CLng(折扣比_tb.Text) * SYME) / 100

        If 稅金計算_ch.Checked = True AndAlso 稅金比_tb.Text <> "" Then
            ' Tax is taken on the amount after discount unless 折扣比 is exactly "0". For example,
            ' 5000 with a 500 discount and 稅金比 5 gives (4500 × 5) / 100 = 225, and the total is
            ' 5000 − 500 + 225 = 4725.
            If 折扣比_tb.Text = "0" Then
                稅金金額_tb.Text = (SYME * CLng(稅金比_tb.Text)) / 100
            Else
                稅金金額_tb.Text = ((SYME - 折扣金額_tb.Text) * CLng(稅金比_tb.Text)) / 100
            End If
        Else
            稅金金額_tb.Text = "0"
        End If

        總金額_tb.Text = SYME - CLng(折扣金額_tb.Text) + CLng(稅金金額_tb.Text)

        折扣金額_tb.Text = Format(CLng(折扣金額_tb.Text), "#,##0")
        稅金金額_tb.Text = Format(CLng(稅金金額_tb.Text), "#,##0")
        總金額_tb.Text = Format(CLng(總金額_tb.Text), "#,##0")

        ' A latest price times 數量 fills 金額 only where 金額 is still zero. The first matching 料號 wins. Which
        ' prices are used depends on the supplier Set_清單3 last loaded into 最新單價_dgv.
        For i3 As Integer = 0 To 明細_dgv.Rows.Count - 1
            ' Every row ends this loop unticked, including the rows mode B ticked above.
            If 明細_dgv.Rows(i3).Cells("選擇").Value = True Then 明細_dgv.Rows(i3).Cells("選擇").Value = False

            For i2 As Integer = 0 To 最新單價_dgv.Rows.Count - 1
                ' A row qualifies only if its 金額 text converts to 0 with CLng. The inner loop
                ' stops at the first 料號 match, so later price rows for the same 料號 are ignored.
                If 明細_dgv.Rows(i3).Cells("料號").Value.ToString = 最新單價_dgv.Rows(i2).Cells("料號").Value.ToString And CLng(明細_dgv.Rows(i3).Cells("金額").Value.ToString) = 0 Then
                    明細_dgv.Rows(i3).Cells("金額").Value = 最新單價_dgv.Rows(i2).Cells("單價").Value * 明細_dgv.Rows(i3).Cells("數量").Value
                    Exit For
                End If
            Next i2

        Next i3

        價格()
    End Sub

    ''' <summary>
    ''' Binds the requisition list. Of columns 0 to 9 only column 0 stays visible, and it carries
    ''' the extra width.
    ''' </summary>
    Private Sub Set_清單1()
        Dim ds1 As New DataSet
        請購單_dgv.DataSource = Nothing
        ds1.Clear()

        請購單_dgv.ColumnHeadersHeightSizeMode = Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.EnableResizing  '設定欄位可以Resize
        請購單_dgv.ColumnHeadersHeight = 25 'Resize標題大小為25
        請購單_dgv.AllowUserToAddRows = False '若要隱藏最後空白行，則為False

        ' The helper is expected to leave da and conn ready, because da.Fill and conn.Close follow
        ' directly.
        SQL_請採購系統管理.SQL_建築物料採購單生成_請購()

        da.Fill(ds1)
        請購單_dgv.DataSource = ds1.Tables(0)
        conn.Close()

        請購單_dgv.Columns(0).FillWeight = 125
        請購單_dgv.Columns(1).Visible = False
        請購單_dgv.Columns(2).Visible = False
        請購單_dgv.Columns(3).Visible = False
        請購單_dgv.Columns(4).Visible = False
        請購單_dgv.Columns(5).Visible = False
        請購單_dgv.Columns(6).Visible = False
        請購單_dgv.Columns(7).Visible = False
        請購單_dgv.Columns(8).Visible = False
        請購單_dgv.Columns(9).Visible = False

    End Sub

    ''' <summary>
    ''' Binds the order list, filtered by whether the order has a supplier code.
    ''' </summary>
    Private Sub Set_清單2()
        Dim ds2 As New DataSet
        採購單_dgv.DataSource = Nothing
        ds2.Clear()

        採購單_dgv.ColumnHeadersHeightSizeMode = Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.EnableResizing  '設定欄位可以Resize
        採購單_dgv.ColumnHeadersHeight = 25 'Resize標題大小為25
        採購單_dgv.AllowUserToAddRows = False '若要隱藏最後空白行，則為False

        ' SQL2 is assigned before the query call. When 未指定_ch is checked, rows whose supplier code
        ' is empty or NULL are kept; otherwise only rows with a non-empty code are kept.
        If 未指定_ch.Checked = True Then
            SQL2 = " AND (採購單控制表.供應商編號 LIKE '' OR 採購單控制表.供應商編號 IS NULL) "
        Else
            SQL2 = " AND (採購單控制表.供應商編號 NOT LIKE '') AND (採購單控制表.供應商編號 IS NOT NULL) "
        End If

        SQL_請採購系統管理.SQL_建築物料採購單生成_採購()

        da.Fill(ds2)
        採購單_dgv.DataSource = ds2.Tables(0)
        conn.Close()

        ' Columns 0 to 18 are hidden and then column 17 is shown again, so 17 is the only visible
        ' one in that range. Columns after 18 keep their default visibility.
        For i As Integer = 0 To 18
            採購單_dgv.Columns(i).Visible = False
        Next i

        採購單_dgv.Columns(17).Visible = True
    End Sub

    ''' <summary>
    ''' Loads the latest prices for the supplier code into 最新單價_dgv and fills amounts in the detail
    ''' rows already loaded.
    ''' </summary>
    Private Sub Set_清單3()
        Dim ds3 As New DataSet
        最新單價_dgv.DataSource = Nothing
        ds3.Clear()

        最新單價_dgv.ColumnHeadersHeightSizeMode = Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.EnableResizing '設定欄位可以Resize
        最新單價_dgv.ColumnHeadersHeight = 25 'Resize標題大小為25
        最新單價_dgv.AllowUserToAddRows = False '若要隱藏最後空白行，則為False

        ' PA14 carries the supplier code into the price query, so whatever 供應商編碼_tb holds at call
        ' time decides which prices are loaded.
        PA14 = 供應商編碼_tb.Text

        SQL_請採購系統管理.SQL_物料最新單價查詢()

        da.Fill(ds3)
        最新單價_dgv.DataSource = ds3.Tables(0)
        conn.Close()

        ' This is the same zero-amount fill that ends Set_明細清單, applied to the rows already bound.
        ' With no detail rows, or no price rows, nothing changes.
        For i3 As Integer = 0 To 明細_dgv.Rows.Count - 1

            For i2 As Integer = 0 To 最新單價_dgv.Rows.Count - 1
                ' As in Set_明細清單, a row whose 金額 converts to non-zero keeps its value, and the
                ' first matching 料號 sets the amount as 單價 × 數量.
                If 明細_dgv.Rows(i3).Cells("料號").Value.ToString = 最新單價_dgv.Rows(i2).Cells("料號").Value.ToString And CLng(明細_dgv.Rows(i3).Cells("金額").Value.ToString) = 0 Then
                    明細_dgv.Rows(i3).Cells("金額").Value = 最新單價_dgv.Rows(i2).Cells("單價").Value * 明細_dgv.Rows(i3).Cells("數量").Value
                    Exit For
                End If
            Next i2
        Next i3

    End Sub

End Class

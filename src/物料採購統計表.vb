' Builds a purchase statistics form: a material list with one column per purchase date, a chart of
' one material's history, and keyword search over the list. 讀取 loads 品名_dgv first, then Set_清單
' runs Set_採購日清單 to learn the date columns, fills the quantity or average-price list, and writes
' spec text into each row from 品名_dgv. Clicking a row, 查詢入圖 or 載入時繪圖 sets PA1, loads that item's
' history into 繪圖1_dgv, and calls 繪圖. 資料 and NA1 record plotted labels so a material is drawn
' once. The shared values are set before each SQL_ helper runs, and the results are read through
' da.Fill or dr.Read.
Imports System.Data.SqlClient
Imports DotNetBarcode.Constants
Imports System.IO              '記憶體用
Public Class 物料採購統計表
    ''' <summary>
    ''' 物料規格 is scratch text rebuilt for each list row. 資料 holds the labels of the plotted series,
    ''' 101 slots indexed from 0 to NA1.
    ''' </summary>
    Private 物料規格, 資料(100) As String
    Private 頁面 As String
    Private 可繪圖 As Boolean
    ''' <summary>
    ''' 關鍵字數量 holds the index of the last matching row, not a count. 移動位置 is the search cursor that
    ''' 上一筆 and 下一筆 share.
    ''' </summary>
    Private NA1, 關鍵字數量, 移動位置 As Integer
    ''' <summary>
    ''' 關鍵字位置(i) is 1 when list row i matched the keyword. 月數 is the number of purchase-date columns
    ''' found by Set_採購日清單.
    ''' </summary>
    Private 關鍵字位置(1000), 月數 As Integer
    ''' <summary>
    ''' 群組碼 is filled from index 1 to 21, matching the AP/PB_/TB_ control numbers, so slot 0 stays
    ''' unused.
    ''' </summary>
    Private 群組碼(21) As String

    Private Sub Set_群組清單()
        Dim ds As New DataSet
        Me.群組分類_dgv.DataSource = Nothing
        ds.Clear()
        Me.群組分類_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        Me.群組分類_dgv.ColumnHeadersHeight = 25
        Me.群組分類_dgv.AllowUserToAddRows = False                                '關閉最後新增列
        Me.群組分類_dgv.RowTemplate.Height = 45
        ' The SQL helper must run before Fill, and 次項變形 runs after binding because it reads the
        ' bound rows.
        SQL_請採購系統管理.SQL_物料群組()
        da.Fill(ds)
        群組分類_dgv.DataSource = ds.Tables(0)
        conn.Close()
        次項變形()
    End Sub

    Private Sub Set_清單()
        Dim ds As New DataSet
        物料清單_dgv.DataSource = Nothing
        ds.Clear()
        物料清單_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料清單_dgv.ColumnHeadersHeight = 40
        物料清單_dgv.AllowUserToAddRows = False                                '關閉最後新增列
        物料清單_dgv.RowTemplate.Height = 45
        ' PA20 takes the keyword before the list SQL runs.
        PA20 = 關鍵字查詢_tb.Text
        ' Must run first. It sets 月數, NN1 and the date values that the list query and the column
        ' loops below depend on.
        Set_採購日清單()
        ' Only one of the two boxes is meant to be checked, since their click handlers always
        ' check one and uncheck the other. The pair selects the quantity or the average-price
        ' query.
        If (採購平均單價_ch.Checked = False And 採購數量_ch.Checked = True) Then
            SQL_請採購系統管理.SQL_採購數量清單()
        ElseIf (採購平均單價_ch.Checked = True And 採購數量_ch.Checked = False) Then
            SQL_請採購系統管理.SQL_採購平均單價清單()
        End If
        da.Fill(ds)
        物料清單_dgv.DataSource = ds.Tables(0)

        conn.Close()

        物料清單_dgv.Columns(0).Visible = False
        物料清單_dgv.Columns(1).Width = 120
        物料清單_dgv.Columns(2).Width = 170

        ' For each list row, column 3 is reset to "0" and then rebuilt as the sum of the date
        ' columns further down.
        For A = 0 To 物料清單_dgv.Rows.Count - 1
            物料清單_dgv.Rows(A).Cells(3).Value = "0"

            ' Looks up the row's 料號 in 品名_dgv. The first match supplies the spec text that
            ' replaces column 2.
            For B = 0 To 品名_dgv.Rows.Count - 1
                If 物料清單_dgv.Rows(A).Cells("料號").Value.ToString = 品名_dgv.Rows(B).Cells("料號").Value.ToString Then
                    ' PA3 is set before 規格庫抬頭讀取 so the header row for this material's 規格庫抬頭指定 is
                    ' read.
                    PA3 = 品名_dgv.Rows(B).Cells("規格庫抬頭指定").Value

                    SQL_倉儲系統管理.SQL_規格庫抬頭讀取()
                    ' If no header row is read, AAA1 to AAA8 are cleared.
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

                    物料規格 = ""
                    ' Checked gives "header=value" pairs and unchecked gives bare values. Empty
                    ' A1–A8 cells are skipped and the rest are joined with "、". Example: A1="10",
                    ' A2="", A3="X" with headers H1 and H3 gives "H1=10、X" checked... more
                    ' precisely "H1=10、H3=X" when checked and "10、X" when unchecked.
                    If 詳細資料2_ch.Checked = True Then

                        If 品名_dgv.Rows(B).Cells("A1").Value.ToString <> "" Then
                            Dim 資料1 As String = AAA1 & "=" & 品名_dgv.Rows(B).Cells("A1").Value.ToString
                            物料規格 = 資料1
                        End If
                        If 品名_dgv.Rows(B).Cells("A2").Value.ToString <> "" Then
                            Dim 資料2 As String = AAA2 & "=" & (品名_dgv.Rows(B).Cells("A2").Value)
                            If 物料規格 = "" Then
                                物料規格 = 資料2
                            Else
                                物料規格 = 物料規格 & "、" & 資料2
                            End If
                        End If
                        If 品名_dgv.Rows(B).Cells("A3").Value.ToString <> "" Then
                            Dim 資料3 As String = AAA3 & "=" & (品名_dgv.Rows(B).Cells("A3").Value)
                            If 物料規格 = "" Then
                                物料規格 = 資料3
                            Else
                                物料規格 = 物料規格 & "、" & 資料3
                            End If
                        End If
                        If 品名_dgv.Rows(B).Cells("A4").Value.ToString <> "" Then
                            Dim 資料4 As String = AAA4 & "=" & (品名_dgv.Rows(B).Cells("A4").Value)
                            If 物料規格 = "" Then
                                物料規格 = 資料4
                            Else
                                物料規格 = 物料規格 & "、" & 資料4
                            End If
                        End If
                        If 品名_dgv.Rows(B).Cells("A5").Value.ToString <> "" Then
                            Dim 資料5 As String = AAA5 & "=" & (品名_dgv.Rows(B).Cells("A5").Value)
                            If 物料規格 = "" Then
                                物料規格 = 資料5
                            Else
                                物料規格 = 物料規格 & "、" & 資料5
                            End If
                        End If
                        If 品名_dgv.Rows(B).Cells("A6").Value.ToString <> "" Then
                            Dim 資料6 As String = AAA6 & "=" & (品名_dgv.Rows(B).Cells("A6").Value)
                            If 物料規格 = "" Then
                                物料規格 = 資料6
                            Else
                                物料規格 = 物料規格 & "、" & 資料6
                            End If
                        End If
                        If 品名_dgv.Rows(B).Cells("A7").Value.ToString <> "" Then
                            Dim 資料7 As String = AAA7 & "=" & (品名_dgv.Rows(B).Cells("A7").Value)
                            If 物料規格 = "" Then
                                物料規格 = 資料7
                            Else
                                物料規格 = 物料規格 & "、" & 資料7
                            End If
                        End If
                        If 品名_dgv.Rows(B).Cells("A8").Value.ToString <> "" Then
                            Dim 資料8 As String = AAA8 & "=" & (品名_dgv.Rows(B).Cells("A8").Value)
                            If 物料規格 = "" Then
                                物料規格 = 資料8
                            Else
                                物料規格 = 物料規格 & "、" & 資料8
                            End If
                        End If
                    Else
                        If 品名_dgv.Rows(B).Cells("A1").Value.ToString <> "" Then
                            Dim 資料1 As String = 品名_dgv.Rows(B).Cells("A1").Value.ToString
                            物料規格 = 資料1
                        End If
                        If 品名_dgv.Rows(B).Cells("A2").Value.ToString <> "" Then
                            Dim 資料2 As String = (品名_dgv.Rows(B).Cells("A2").Value)
                            If 物料規格 = "" Then
                                物料規格 = 資料2
                            Else
                                物料規格 = 物料規格 & "、" & 資料2
                            End If
                        End If
                        If 品名_dgv.Rows(B).Cells("A3").Value.ToString <> "" Then
                            Dim 資料3 As String = (品名_dgv.Rows(B).Cells("A3").Value)
                            If 物料規格 = "" Then
                                物料規格 = 資料3
                            Else
                                物料規格 = 物料規格 & "、" & 資料3
                            End If
                        End If
                        If 品名_dgv.Rows(B).Cells("A4").Value.ToString <> "" Then
                            Dim 資料4 As String = (品名_dgv.Rows(B).Cells("A4").Value)
                            If 物料規格 = "" Then
                                物料規格 = 資料4
                            Else
                                物料規格 = 物料規格 & "、" & 資料4
                            End If
                        End If
                        If 品名_dgv.Rows(B).Cells("A5").Value.ToString <> "" Then
                            Dim 資料5 As String = (品名_dgv.Rows(B).Cells("A5").Value)
                            If 物料規格 = "" Then
                                物料規格 = 資料5
                            Else
                                物料規格 = 物料規格 & "、" & 資料5
                            End If
                        End If
                        If 品名_dgv.Rows(B).Cells("A6").Value.ToString <> "" Then
                            Dim 資料6 As String = (品名_dgv.Rows(B).Cells("A6").Value)
                            If 物料規格 = "" Then
                                物料規格 = 資料6
                            Else
                                物料規格 = 物料規格 & "、" & 資料6
                            End If
                        End If
                        If 品名_dgv.Rows(B).Cells("A7").Value.ToString <> "" Then
                            Dim 資料7 As String = (品名_dgv.Rows(B).Cells("A7").Value)
                            If 物料規格 = "" Then
                                物料規格 = 資料7
                            Else
                                物料規格 = 物料規格 & "、" & 資料7
                            End If
                        End If
                        If 品名_dgv.Rows(B).Cells("A8").Value.ToString <> "" Then
                            Dim 資料8 As String = (品名_dgv.Rows(B).Cells("A8").Value)
                            If 物料規格 = "" Then
                                物料規格 = 資料8
                            Else
                                物料規格 = 物料規格 & "、" & 資料8
                            End If
                        End If
                    End If


                    物料清單_dgv.Rows(A).Cells(2).Value = 物料規格
                    ' Only the first 品名_dgv row with this 料號 is used.
                    Exit For
                End If
            Next

            ' Date columns start at index 4, so with 月數=3 the loop covers columns 4 to 6. Blank
            ' cells become "0" before CInt. Example: 10, blank, 5 gives 15 in column 3.
            If 月數 > 0 Then
                For B = 4 To 3 + 月數
                    If 物料清單_dgv.Rows(A).Cells(B).Value.ToString = "" Then
                        物料清單_dgv.Rows(A).Cells(B).Value = "0"
                    End If
                    物料清單_dgv.Rows(A).Cells(3).Value = CInt(物料清單_dgv.Rows(A).Cells(3).Value.ToString) + CInt(物料清單_dgv.Rows(A).Cells(B).Value.ToString)
                Next
            End If
        Next

        ' The total column is shown in quantity mode and hidden in average-price mode.
        If (採購平均單價_ch.Checked = False And 採購數量_ch.Checked = True) Then
            物料清單_dgv.Columns(3).FillWeight = 50
            物料清單_dgv.Columns(3).Visible = True
        ElseIf (採購平均單價_ch.Checked = True And 採購數量_ch.Checked = False) Then
            物料清單_dgv.Columns(3).FillWeight = 50
            物料清單_dgv.Columns(3).Visible = False
        End If

        ' NN1 is the last date index, so the loop covers columns 4 to NN1+4. With three dates,
        ' NN1=2 and columns 4 to 6 get number formatting.
        For A = 4 To NN1 + 4
            物料清單_dgv.Columns(A).FillWeight = 50
            物料清單_dgv.Columns(A).DefaultCellStyle.Format = "#,##0"
            物料清單_dgv.Columns(A).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        物料清單_dgv.Columns("總採購量").DefaultCellStyle.Format = "#,##0"
        物料清單_dgv.Columns("總採購量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料清單_dgv.Sort(物料清單_dgv.Columns(0), System.ComponentModel.ListSortDirection.Descending)
    End Sub

    Private Sub Set_採購日清單()
        Dim ds As New DataSet
        採購日_dgv.DataSource = Nothing
        ds.Clear()
        採購日_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        採購日_dgv.ColumnHeadersHeight = 25
        採購日_dgv.AllowUserToAddRows = False                                      '關閉最後新增列
        SQL_請採購系統管理.SQL_採購日清單()
        da.Fill(ds)
        採購日_dgv.DataSource = ds.Tables(0)
        conn.Close()
        採購日_dgv.Sort(採購日_dgv.Columns("採購日"), System.ComponentModel.ListSortDirection.Ascending)

        PA10 = 採購日_dgv.Rows(0).Cells("採購日").Value.ToString                        '採購起始日期
        月數 = 0

        ' Builds 清單列表 as a bracketed, comma-separated list of column-0 values. Example: d1, d2, d3
        ' gives "[d1], [d2], [d3]".
        For A = 0 To 採購日_dgv.Rows.Count - 1
            If A = 0 Then
                清單列表 = "[" & 採購日_dgv.Rows(A).Cells(0).Value.ToString
            Else
                清單列表 = 清單列表 & "], [" & 採購日_dgv.Rows(A).Cells(0).Value.ToString
            End If
            If A = 採購日_dgv.Rows.Count - 1 Then
                清單列表 = 清單列表 & "]"
            End If
            ' When the loop ends, NN1 is the last row index and 月數 is the row count. Set_清單 relies
            ' on both for its column ranges.
            NN1 = A
            PA11 = 採購日_dgv.Rows(A).Cells("採購日").Value.ToString                                    '採購結束日期
            月數 = 月數 + 1
        Next
    End Sub

    Private Sub Set_品名清單()
        Dim ds As New DataSet
        品名_dgv.DataSource = Nothing
        ds.Clear()
        品名_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        品名_dgv.ColumnHeadersHeight = 25
        品名_dgv.AllowUserToAddRows = False                                '關閉最後新增列
        ' PA2 must already be set by the caller (讀取) before this query runs.
        SQL_請採購系統管理.SQL_品名清單()
        da.Fill(ds)
        品名_dgv.DataSource = ds.Tables(0)
        conn.Close()
    End Sub

    Private Sub Set_繪圖清單()
        Dim ds As New DataSet
        繪圖1_dgv.DataSource = Nothing
        ds.Clear()
        繪圖1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        繪圖1_dgv.ColumnHeadersHeight = 25
        繪圖1_dgv.AllowUserToAddRows = False                                      '關閉最後新增列
        ' PA1 must hold the selected 料號 before this query runs.
        SQL_請採購系統管理.SQL_繪圖清單1()
        da.Fill(ds)
        繪圖1_dgv.DataSource = ds.Tables(0)
        conn.Close()

        ' Rows with a null 採購數量 get "0" for quantity and price and PA1 as 料號, so those dates plot
        ' as zero.
        For A = 0 To 繪圖1_dgv.Rows.Count - 1
            If IsDBNull(繪圖1_dgv.Rows(A).Cells("採購數量").Value) Then
                繪圖1_dgv.Rows(A).Cells("採購數量").Value = "0"
                繪圖1_dgv.Rows(A).Cells("料號").Value = PA1
                繪圖1_dgv.Rows(A).Cells("平均單價").Value = "0"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each MouseEnter handler sets the button's tooltip text when the pointer arrives.
    ''' </summary>
    Private Sub 關鍵字查詢_bt_MouseEnter(sender As Object, e As EventArgs) Handles 關鍵字查詢_bt.MouseEnter
        ToolTip1.SetToolTip(Me.關鍵字查詢_bt, "關鍵字查詢")
    End Sub

    Private Sub 上一筆_bt_MouseEnter(sender As Object, e As EventArgs) Handles 上一筆_bt.MouseEnter
        ToolTip1.SetToolTip(Me.上一筆_bt, "上一筆")
    End Sub

    Private Sub 下一筆_bt_MouseEnter(sender As Object, e As EventArgs) Handles 下一筆_bt.MouseEnter
        ToolTip1.SetToolTip(Me.下一筆_bt, "下一筆")
    End Sub

    Private Sub 查詢入圖_bt_MouseEnter(sender As Object, e As EventArgs) Handles 查詢入圖_bt.MouseEnter
        ToolTip1.SetToolTip(Me.查詢入圖_bt, "查詢資料生成圖表")
    End Sub

    Private Sub 清除查詢_bt_MouseEnter(sender As Object, e As EventArgs) Handles 清除查詢_bt.MouseEnter
        ToolTip1.SetToolTip(Me.清除查詢_bt, "清除查詢")
    End Sub

    Private Sub 清除圖表_bt_MouseEnter(sender As Object, e As EventArgs) Handles 清除圖表_bt.MouseEnter
        ToolTip1.SetToolTip(Me.清除圖表_bt, "清除圖表")
    End Sub

    Private Sub 回首頁_bt_MouseEnter(sender As Object, e As EventArgs) Handles 回首頁_bt.MouseEnter
        ToolTip1.SetToolTip(Me.回首頁_bt, "開啟物料資料庫查詢")
    End Sub

    Private Sub 物料採購統計表_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Opens as a maximized child of FH_ERP_SYS. The chart stays hidden until 讀取 loads data.
        Me.MdiParent = FH_ERP_SYS
        Me.WindowState = FormWindowState.Maximized
        Me.AutoScroll = True
        Me.Panel1.SendToBack()
        Chart1.Visible = False
        ToolTip1.ToolTipTitle = "系統說明"

        物料採購統計表_Siz()
    End Sub

    ''' <summary>
    ''' The list font size follows the main window's 字體_NUD value at load time.
    ''' </summary>
    Private Sub 物料採購統計表_Siz()
        物料清單_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", FH_ERP_SYS.字體_NUD.Value)
    End Sub

    Private Sub 登入閒置控制_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        ' Resets timeNow and restarts FH_ERP_SYS.Timer1; turning Enabled off and on restarts its
        ' interval. KeyPress below does the same.
        timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub

    Private Sub 登入閒置控制_KeyPress(sender As Object, e As EventArgs) Handles Me.KeyPress
        timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' The caller must store the new label in 資料(NA1) first. The column series is named by that
    ''' label. The line series adds "_1" and is hidden from the legend, so a material drawn both
    ''' ways shows one legend entry.
    ''' </summary>
    Private Sub 繪圖()
        If 折線圖_ch.Checked = True Then
            Chart1.Series.Add(資料(NA1) & "_1")
            Chart1.Series(資料(NA1) & "_1").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart1.Series(資料(NA1) & "_1").IsVisibleInLegend = False
        End If
        If 長條圖_ch.Checked = True Then
            Chart1.Series.Add(資料(NA1))
            Chart1.Series(資料(NA1)).ChartType = DataVisualization.Charting.SeriesChartType.Column
        End If
        Chart1.ChartAreas(0).BackColor = Color.Transparent
        Chart1.Legends(0).BackColor = Color.Transparent
        Chart1.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Arial", 8)
        Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "#,##0"
        Dim X1 As Integer
        ' X1 is the last row index to plot. A spinner value of 0, or one reaching the last index,
        ' plots every row. Example: 10 rows and a value of 3 give X1=3, which plots rows 3, 2, 1,
        ' 0 in that order.
        If 數列_NUD.Value >= (繪圖1_dgv.Rows.Count - 1) Or 數列_NUD.Value = 0 Then
            X1 = 繪圖1_dgv.Rows.Count - 1
        ElseIf 數列_NUD.Value < (繪圖1_dgv.Rows.Count - 1) Then
            X1 = 數列_NUD.Value
        End If
        For A = 0 To X1
            ' The y value comes from 採購數量 or 平均單價, whichever mode box is checked, and the x value
            ' is 採購日.
            If 採購平均單價_ch.Checked = False And 採購數量_ch.Checked = True Then
                If 長條圖_ch.Checked = True Then
                    Chart1.Series(資料(NA1)).Points.AddXY(繪圖1_dgv.Rows(X1 - (A)).Cells("採購日").Value.ToString, 繪圖1_dgv.Rows(X1 - (A)).Cells("採購數量").Value.ToString)
                End If
                If 折線圖_ch.Checked = True Then
                    Chart1.Series(資料(NA1) & "_1").Points.AddXY(繪圖1_dgv.Rows(X1 - (A)).Cells("採購日").Value.ToString, 繪圖1_dgv.Rows(X1 - (A)).Cells("採購數量").Value.ToString)
                End If
            ElseIf 採購平均單價_ch.Checked = True And 採購數量_ch.Checked = False Then
                If 長條圖_ch.Checked = True Then
                    Chart1.Series(資料(NA1)).Points.AddXY(繪圖1_dgv.Rows(X1 - (A)).Cells("採購日").Value.ToString, 繪圖1_dgv.Rows(X1 - (A)).Cells("平均單價").Value.ToString)
                End If
                If 折線圖_ch.Checked = True Then
                    Chart1.Series(資料(NA1) & "_1").Points.AddXY(繪圖1_dgv.Rows(X1 - (A)).Cells("採購日").Value.ToString, 繪圖1_dgv.Rows(X1 - (A)).Cells("平均單價").Value.ToString)
                End If
            End If
        Next
        ' Moves to the next free slot in 資料 for the next series.
        NA1 = NA1 + 1
        Chart1.Legends(0).ForeColor = Color.Black
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Black
        Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.Black
        Chart1.ChartAreas(0).AxisX.LineColor = Color.Black
        Chart1.ChartAreas(0).AxisY.LineColor = Color.Black
        Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.Black
        Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.Black
    End Sub

    Private Sub 物料清單_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料清單_dgv.CellClick
        ' A click on the header row, index -1, is ignored.
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        PA1 = 物料清單_dgv.Rows(e.RowIndex).Cells("料號").Value.ToString()
        Set_繪圖清單()

        ' Nothing is drawn if the item has no history rows.
        If 繪圖1_dgv.Rows.Count > 0 Then
            ' The label "品名 規格" is compared with every stored label from 0 to NA1. A match means
            ' the series already exists, so 可繪圖 stays False and nothing is added.
            For kk = 0 To NA1
                可繪圖 = True
                If 資料(kk) = 物料清單_dgv.Rows(e.RowIndex).Cells("品名").Value.ToString & " " & 物料清單_dgv.Rows(e.RowIndex).Cells("規格").Value.ToString Then
                    可繪圖 = False
                    Exit For
                End If
            Next
            If 可繪圖 = True Then
                Try
                    資料(NA1) = 物料清單_dgv.Rows(e.RowIndex).Cells("品名").Value.ToString & " " & 物料清單_dgv.Rows(e.RowIndex).Cells("規格").Value.ToString
                    繪圖()
                Catch ex As Exception
                    ' Chart errors, such as a series name that already exists, are shown in a
                    ' message box instead of being thrown.
                    MsgBox(ex.Message)
                End Try
            End If
        End If
    End Sub

    Private Sub 查詢入圖_bt_Click(sender As Object, e As EventArgs) Handles 查詢入圖_bt.Click
        清除圖表_bt_Click(sender, e)
        ' Clears the chart, then plots every flagged row up to the last match index. It uses the
        ' same duplicate-label check as a row click.
        For A = 0 To 關鍵字數量
            If 關鍵字位置(A) = 1 Then
                PA1 = 物料清單_dgv.Rows(A).Cells("料號").Value.ToString
                Set_繪圖清單()
                If 繪圖1_dgv.Rows.Count > 0 Then
                    For kk = 0 To NA1
                        可繪圖 = True
                        If 資料(kk) = 物料清單_dgv.Rows(A).Cells("品名").Value.ToString & " " & 物料清單_dgv.Rows(A).Cells("規格").Value.ToString Then
                            可繪圖 = False
                            Exit For
                        End If
                    Next
                    If 可繪圖 = True Then
                        Try
                            資料(NA1) = 物料清單_dgv.Rows(A).Cells("品名").Value.ToString & " " & 物料清單_dgv.Rows(A).Cells("規格").Value.ToString
                            繪圖()
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs on Click. The list is rebuilt so column 2 switches between pair and bare-value spec
    ''' text.
    ''' </summary>
    Private Sub 詳細資料2_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 詳細資料2_ch.Click
        If 詳細資料2_ch.Checked = True Then
            詳細資料2_ch.Checked = True
        Else
            詳細資料2_ch.Checked = False
        End If
        Set_清單()
    End Sub

    ''' <summary>
    ''' Makes the two mode boxes exclusive, then clears the chart because the existing series hold
    ''' the other measure, and finally reloads the list.
    ''' </summary>
    Private Sub 採購平均單價_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 採購平均單價_ch.Click
        採購平均單價_ch.Checked = True
        採購數量_ch.Checked = False
        清除圖表_bt.PerformClick()
        Set_清單()
    End Sub

    Private Sub 採購數量_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 採購數量_ch.Click
        採購平均單價_ch.Checked = False
        採購數量_ch.Checked = True
        清除圖表_bt.PerformClick()
        Set_清單()
    End Sub

    ''' <summary>
    ''' An empty keyword is rejected. 清除查詢 sets "%%" to get past this check.
    ''' </summary>
    Private Sub 關鍵字查詢_bt_Click(sender As Object, e As EventArgs) Handles 關鍵字查詢_bt.Click
        If 關鍵字查詢_tb.Text = "" Then
            MsgBox("關鍵字不可空白!!")
            Exit Sub
        End If
        ' PA2 is set to "%" before the list reloads.
        PA2 = "%"
        Set_清單()

        關鍵字數量 = 0
        ' 關鍵字位置 gets a slot for every listed row, never fewer than the 1001 that the loops here and
        ' in 清除查詢 clear.
        ReDim 關鍵字位置(Math.Max(1000, 物料清單_dgv.Rows.Count - 1))
        For A = 0 To 1000
            關鍵字位置(A) = 0
        Next
        For A = 0 To 物料清單_dgv.Rows.Count - 1
            物料清單_dgv.Rows(A).DefaultCellStyle.BackColor = Color.White
            Dim source As String = 物料清單_dgv.Rows(A).Cells("品名").Value.ToString
            Dim searchfor As String = 關鍵字查詢_tb.Text
            ' String.Contains is an ordinal, case-sensitive substring test on 品名, so wildcard
            ' characters in the keyword are matched literally.
            Dim isMatched As Boolean = source.Contains(searchfor)
            If isMatched = True Then
                物料清單_dgv.Rows(A).DefaultCellStyle.BackColor = Color.LightPink
                關鍵字位置(A) = 1
                關鍵字數量 = A
                移動位置 = 0
            End If

        Next
        ' Jumps to the first match by running 下一筆 from cursor 0.
        Call Me.下一筆_bt.PerformClick()
    End Sub

    Private Sub 長條圖_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 長條圖_ch.Click
        ' At least one chart type stays checked: clearing the last one re-checks it. The 折線圖
        ' handler below works the same way.
        If 長條圖_ch.Checked = False And 折線圖_ch.Checked = False Then
            長條圖_ch.Checked = True
        End If
    End Sub

    Private Sub 折線圖_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 折線圖_ch.Click
        If 長條圖_ch.Checked = False And 折線圖_ch.Checked = False Then
            折線圖_ch.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the flags and the chart, then runs a query with "%%" so the keyword check passes and
    ''' the list reloads. Afterwards it empties the box and removes all row highlighting.
    ''' </summary>
    Private Sub 清除查詢_bt_Click(sender As Object, e As EventArgs) Handles 清除查詢_bt.Click
        關鍵字數量 = 0
        For A = 0 To 1000
            關鍵字位置(A) = 0
        Next
        清除圖表_bt.PerformClick()
        關鍵字查詢_tb.Text = "%%"
        關鍵字查詢_bt.PerformClick()
        關鍵字查詢_tb.Text = ""
        For A = 0 To 物料清單_dgv.Rows.Count - 1
            物料清單_dgv.Rows(A).DefaultCellStyle.BackColor = Color.White
        Next
    End Sub

    Private Sub 上一筆_bt_Click(sender As Object, e As EventArgs) Handles 上一筆_bt.Click
        If 移動位置 = 0 Then
            MsgBox("已經是最前面!!")
            Exit Sub
        End If
        ' C steps down before each test, so the first row checked is 移動位置-1. If row 0 is reached
        ' without a flagged row, the cursor is set to 0.
        Dim C As Integer = 移動位置
        For B = 0 To 移動位置
            C = C - 1
            If 關鍵字位置(C) = 1 Then
                物料清單_dgv.CurrentCell = 物料清單_dgv.Rows(C).Cells(1)
                移動位置 = C
                Exit For
            End If
            If C = 0 Then
                移動位置 = 0
                Exit For
            End If
        Next
    End Sub

    Private Sub 下一筆_bt_Click(sender As Object, e As EventArgs) Handles 下一筆_bt.Click
        ' Once the cursor has passed the last match index, no further match exists.
        If 移動位置 > 關鍵字數量 Then
            MsgBox("已經是最後面!!")
            Exit Sub
        End If
        ' Selects the first flagged row at or after the cursor and leaves the cursor one row past
        ' it. Example: with matches at rows 2 and 5, clicks select 2 (cursor 3), then 5 (cursor
        ' 6), then show the message.
        For B = 移動位置 To 關鍵字數量
            If 關鍵字位置(B) = 1 Then
                物料清單_dgv.CurrentCell = 物料清單_dgv.Rows(B).Cells(1)
                移動位置 = B + 1
                Exit For
            End If
            If 移動位置 = 關鍵字數量 Then
                移動位置 = 關鍵字數量
            End If
        Next
    End Sub

    Private Sub 清除圖表_bt_Click(sender As Object, e As EventArgs) Handles 清除圖表_bt.Click
        ' Removes every series and empties the labels from 0 to NA1, so the duplicate check starts
        ' fresh at slot 0.
        Chart1.Series.Clear()
        For A = 0 To NA1
            資料(A) = ""
        Next
        NA1 = 0
    End Sub

    Private Sub 回首頁_bt_Click(sender As Object, e As EventArgs) Handles 回首頁_bt.Click
        關鍵字查詢_tb.Text = ""
        市構件分類.ShowDialog()
    End Sub

    Private Sub 讀取_bt_Click(sender As Object, e As EventArgs) Handles 讀取_bt.Click
        ' PA2 takes PA1's current value before the 品名 query.
        PA2 = PA1
        ' 品名_dgv must be loaded before Set_清單, which reads it for spec text. The chart is then
        ' reset before the first row is plotted.
        Set_品名清單()
        Chart1.Visible = True
        Set_清單()
        清除圖表_bt_Click(sender, e)
        載入時繪圖()
    End Sub

    Private Sub 次項變形()
        Dim GB As Boolean, A1 As Integer
        ' Panels AP1–AP21 are hidden, then the first min(rows, 21) are shown. Example: 25 rows
        ' show 21 panels, and 5 rows show AP1–AP5.
        For A = 1 To 21
            CType(Me.Controls.Find("AP" & A, True)(0), Panel).Visible = False
        Next

        If 群組分類_dgv.Rows.Count > 21 Then
            A1 = 21
        Else
            A1 = 群組分類_dgv.Rows.Count                 '計算筆數
        End If

        For A = 1 To A1                                 '顯示畫面
            CType(Me.Controls.Find("AP" & A, True)(0), Panel).Visible = True
        Next

        For A = 0 To A1 - 1    '控件賦值
            ' Controls.Find with True also searches nested containers, and (0) takes the first
            ' control found.
            Dim p As PictureBox = CType(Me.Controls.Find("PB_" & A + 1, True)(0), PictureBox)
            If IsDBNull(Me.群組分類_dgv.Rows(A).Cells(2).Value) Then
                GB = False
            Else
                GB = True
            End If

            ' The While runs at most once because GB is cleared inside. A non-null cell 2 is read
            ' as a byte array and decoded into the PictureBox image.
            While GB = True
                Dim buff() As Byte = {}
                Dim stream As MemoryStream
                buff = 群組分類_dgv.Rows(A).Cells(2).Value
                stream = New System.IO.MemoryStream(buff)
                p.Image = Image.FromStream(stream)
                GB = False
            End While
            conn.Close()
            p.SizeMode = PictureBoxSizeMode.Zoom

            ' TB_n gets the group's column 1 text, and 群組碼(n) stores its column 0 value for the
            ' same panel number.
            Dim x As TextBox = CType(Me.Controls.Find("TB_" & A + 1, True)(0), TextBox)
            x.Text = 群組分類_dgv.Rows(A).Cells(1).Value.ToString

            群組碼(A + 1) = 群組分類_dgv.Rows(A).Cells(0).Value.ToString
        Next A

    End Sub

    ''' <summary>
    ''' Plots row 0 of the list. After Set_清單's sort, that is the row with the highest column-0
    ''' value. It uses the same duplicate-label check as a row click.
    ''' </summary>
    Private Sub 載入時繪圖()
        Chart1.Series.Clear()
        If 物料清單_dgv.Rows.Count > 0 Then
            PA1 = 物料清單_dgv.Rows(0).Cells("料號").Value.ToString()
            Set_繪圖清單()
            If 繪圖1_dgv.Rows.Count > 0 Then
                For kk = 0 To NA1
                    可繪圖 = True
                    If 資料(kk) = 物料清單_dgv.Rows(0).Cells("品名").Value.ToString & " " & 物料清單_dgv.Rows(0).Cells("規格").Value.ToString Then
                        可繪圖 = False
                        Exit For
                    End If
                Next
                If 可繪圖 = True Then
                    Try
                        資料(NA1) = 物料清單_dgv.Rows(0).Cells("品名").Value.ToString & " " & 物料清單_dgv.Rows(0).Cells("規格").Value.ToString
                        繪圖()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End If
            End If
        End If
    End Sub
End Class

' Loads two grids on this form from database queries: a requisition list and a purchase-order
' list. Each loader sets the shared filter string SQL2 from checkboxes and calls a query routine
' in another module. It then fills a new DataSet through the shared adapter da, binds its first
' table and closes the shared connection conn. The requisition loader also lays out columns,
' mostly by position, and turns the urgent flag into an icon. It rebuilds each row's spec text
' from labels fetched through PA3 and the shared reader dr, then colors the rows. Column indexes
' and names used here must match the result sets those query routines produce.
Partial Public Class 採購單詢價
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scratch buffer for one row's combined spec text. It is reset to empty at the start of each
    ''' row and then written back into that row's 規格 cell.
    ''' </summary>
    Dim 物料規格 As String

    ''' <summary>
    ''' Filter boxes for the requisition list. ALL1 wins over HX1, and HX1 wins over PGS1. If none
    ''' is checked, SQL2 keeps whatever value it last had.
    ''' </summary>
    Friend WithEvents ALL1_ch As CheckBox
    Friend WithEvents PGS1_ch As CheckBox
    Friend WithEvents HX1_ch As CheckBox
    ''' <summary>
    ''' When checked, each spec piece is written as "label=value" using the labels AAA1..AAA8.
    ''' Otherwise only the raw values are joined.
    ''' </summary>
    Friend WithEvents 詳細資料2_ch As CheckBox
    ''' <summary>
    ''' Its text is copied into the shared PA1 just before the requisition query routine is called.
    ''' </summary>
    Friend WithEvents 倉庫編號_tb As TextBox
    ''' <summary>
    ''' Row-height boxes. A height is applied only when exactly one of the three is checked. Any
    ''' other combination leaves RowTemplate.Height at its previous value.
    ''' </summary>
    Friend WithEvents 小間距1_ch As CheckBox
    Friend WithEvents 中間距1_ch As CheckBox
    Friend WithEvents 大間距1_ch As CheckBox

    ''' <summary>
    ''' Rebuilds the requisition grid from scratch. It queries the database, binds the result and
    ''' hides or sizes columns by index. It then walks every row to set the urgency icon, compose
    ''' the spec text, number the row and clear column 27. Separate passes afterwards fill nulls and
    ''' color the rows.
    ''' </summary>
    Private Sub Set_請購單清單()
        Dim ds As New DataSet '創建一個ds
        請購_dgv.DataSource = Nothing
        ds.Clear()
        請購_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        請購_dgv.ColumnHeadersHeight = 40
        請購_dgv.AllowUserToAddRows = False '不讓DataGridView新增列

        If 小間距1_ch.Checked = False And 中間距1_ch.Checked = False And 大間距1_ch.Checked = True Then
            請購_dgv.RowTemplate.Height = 75
        ElseIf 小間距1_ch.Checked = False And 中間距1_ch.Checked = True And 大間距1_ch.Checked = False Then
            請購_dgv.RowTemplate.Height = 45
        ElseIf 小間距1_ch.Checked = True And 中間距1_ch.Checked = False And 大間距1_ch.Checked = False Then
            請購_dgv.RowTemplate.Height = 25
        End If

        ' SQL2 is shared with Set_清單2, which also writes it. With no box checked here, the
        ' requisition query can therefore receive the purchase-order prefix filter left over from
        ' that method.
        If ALL1_ch.Checked = True Then
            SQL2 = ""
        ElseIf HX1_ch.Checked = True Then
            SQL2 = " AND (請購單控制表.合約號 LIKE N'HX%') "
        ElseIf PGS1_ch.Checked = True Then
            SQL2 = " AND (請購單控制表.合約號 LIKE N'PGS%') "
        End If

        ' The warehouse number goes into the shared PA1 before the query routine runs, so it must
        ' be assigned first.
        PA1 = 倉庫編號_tb.Text
        SQL_請採購系統管理.SQL_採購單詢價_請購單清單()

        ' The DataSet is new on every call, so the grid is rebound to a fresh table each time
        ' rather than merged with earlier rows.
        da.Fill(ds) '將資料填入DataAdapter
        請購_dgv.DataSource = ds.Tables(0)
        ' The connection is closed right after filling. Each header lookup below is followed by
        ' its own conn.Close.
        conn.Close()

        請購_dgv.Columns(0).FillWeight = 30
        請購_dgv.Columns(1).Visible = False
        請購_dgv.Columns(2).Visible = False
        請購_dgv.Columns(3).FillWeight = 120
        請購_dgv.Columns(4).FillWeight = 150
        請購_dgv.Columns(5).Visible = False
        請購_dgv.Columns(6).Visible = False
        請購_dgv.Columns(7).Visible = False
        請購_dgv.Columns(8).Visible = False
        請購_dgv.Columns(9).Visible = False
        請購_dgv.Columns(10).Visible = False
        請購_dgv.Columns(11).Visible = False
        請購_dgv.Columns(12).Visible = False
        請購_dgv.Columns(13).FillWeight = 45
        請購_dgv.Columns(14).Visible = False
        請購_dgv.Columns(15).FillWeight = 70
        請購_dgv.Columns(16).Visible = False
        請購_dgv.Columns(17).FillWeight = 45
        請購_dgv.Columns(18).Visible = False
        請購_dgv.Columns(19).Visible = False
        請購_dgv.Columns(20).FillWeight = 120
        請購_dgv.Columns(21).Visible = False
        請購_dgv.Columns(22).Visible = False
        請購_dgv.Columns(23).Visible = False
        請購_dgv.Columns(24).FillWeight = 55
        請購_dgv.Columns(25).Visible = False
        請購_dgv.Columns(26).Visible = False
        請購_dgv.Columns(27).FillWeight = 35
        請購_dgv.Columns(28).Visible = False
        請購_dgv.Columns(29).FillWeight = 30

        ' In normal mode column 30 is shown as an image column zoomed to fit its cell.
        If 低網速模式 = False Then
            請購_dgv.Columns(30).FillWeight = 30
            請購_dgv.Columns(30).Visible = True
            '圖片欄設定
            Dim IMG1 As DataGridViewImageColumn
            ' The cast requires the grid to have generated a DataGridViewImageColumn for "Image".
            ' A column of any other type would make CType throw.
            IMG1 = CType(請購_dgv.Columns("Image"), DataGridViewImageColumn)
            IMG1.ImageLayout = DataGridViewImageCellLayout.Zoom
        Else
            ' In low-speed mode the result may stop at column 29, so index 30 is hidden only when
            ' a 31st column exists.
            If 請購_dgv.Columns.Count = 31 Then
                請購_dgv.Columns(30).Visible = False
            End If
        End If

        請購_dgv.Columns("數量").DefaultCellStyle.Format = "#,##0"
        請購_dgv.Columns("數量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns("數量").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(13).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(15).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(17).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(18).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        請購_dgv.Columns(20).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        請購_dgv.Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(22).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(23).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        請購_dgv.Columns(24).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        請購_dgv.Columns(0).ReadOnly = True
        請購_dgv.Columns(1).ReadOnly = True
        請購_dgv.Columns(3).ReadOnly = True
        請購_dgv.Columns(4).ReadOnly = True
        請購_dgv.Columns(12).ReadOnly = True
        請購_dgv.Columns(13).ReadOnly = True
        請購_dgv.Columns(15).ReadOnly = True
        請購_dgv.Columns(17).ReadOnly = True
        請購_dgv.Columns(18).ReadOnly = True
        請購_dgv.Columns(20).ReadOnly = True
        請購_dgv.Columns(22).ReadOnly = True
        請購_dgv.Columns(23).ReadOnly = True
        請購_dgv.Columns(24).ReadOnly = True
        Dim IMG4 As DataGridViewImageColumn
        ' "State" must also be an image column. The loop below fills it with one of two resource
        ' icons per row.
        IMG4 = CType(請購_dgv.Columns("State"), DataGridViewImageColumn)
        IMG4.ImageLayout = DataGridViewImageCellLayout.Zoom
        ' Main per-row pass. Besides the icon and spec text, it writes the 1-based row number into
        ' column 0 and sets column 27 to False for every row.
        For I As Integer = 0 To 請購_dgv.Rows.Count - 1

            ' Null urgent flags become False so that the comparison below, and the red-text check
            ' in the last loop, see a Boolean.
            If IsDBNull(請購_dgv.Rows(I).Cells("加急").Value) Then
                請購_dgv.Rows(I).Cells("加急").Value = False
            End If
            ' Urgent rows show the Fire icon and all other rows show wait.
            If 請購_dgv.Rows(I).Cells("加急").Value = True Then
                請購_dgv.Rows(I).Cells("State").Value = My.Resources.Fire
            Else
                請購_dgv.Rows(I).Cells("State").Value = My.Resources.wait
            End If

            ' Header labels AAA1..AAA8 are reloaded only for the first row and whenever 規格庫抬頭指定
            ' differs from the previous row. Rows grouped by that value therefore share one
            ' lookup. If dr.Read finds nothing, the labels are cleared.
            If I = 0 Then
                ' The raw cell value, including a possible DBNull, is handed to the lookup through
                ' the shared PA3.
                PA3 = 請購_dgv.Rows(I).Cells("規格庫抬頭指定").Value
                SQL_倉儲系統管理.SQL_規格庫抬頭讀取()
                If dr.Read Then
                    ' Labels are taken from columns A1..A8 of the first returned row only, since
                    ' dr.Read is called once per lookup.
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
                ' The labels stay in AAA1..AAA8 after the connection closes and are reused by
                ' later rows until the next lookup.
                conn.Close()
            Else
                ' The values are compared as strings, so DBNull and empty text count as equal. For
                ' header values X, X, Y, X the lookup runs at rows 0, 2 and 3: a value that comes
                ' back after a gap is fetched again.
                If 請購_dgv.Rows(I).Cells("規格庫抬頭指定").Value.ToString <> 請購_dgv.Rows(I - 1).Cells("規格庫抬頭指定").Value.ToString Then
                    PA3 = 請購_dgv.Rows(I).Cells("規格庫抬頭指定").Value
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
                        AAA1 = "" : AAA2 = "" : AAA3 = "" : AAA4 = "" : AAA5 = "" : AAA6 = "" : AAA7 = "" : AAA8 = ""
                    End If
                    conn.Close()
                End If
            End If

            物料規格 = ""
            ' Builds pieces in the fixed order 規格, A2..A8, skips empty cells and joins the rest
            ' with "、". For example, 規格="10mm", A2 empty and A3="鋼", with AAA1="尺寸" and AAA3="材質",
            ' give "尺寸=10mm、材質=鋼". An empty label still yields "=value".
            If 詳細資料2_ch.Checked = True Then
                ' 規格 is read here before the loop body overwrites that same cell with the combined
                ' text. It is the first piece, so it is assigned rather than appended.
                If 請購_dgv.Rows(I).Cells("規格").Value.ToString <> "" Then
                    Dim DR1 As String
                    DR1 = AAA1 & "=" & 請購_dgv.Rows(I).Cells("規格").Value.ToString
                    物料規格 = DR1
                End If
                ' A2 through A8 all follow this pattern: an empty cell adds nothing, the first
                ' non-empty piece starts the text, and later ones are appended after "、".
                If 請購_dgv.Rows(I).Cells("A2").Value.ToString <> "" Then
                    Dim DR2 As String
                    DR2 = AAA2 & "=" & 請購_dgv.Rows(I).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = DR2
                    Else
                        物料規格 = 物料規格 & "、" & DR2
                    End If
                End If
                If 請購_dgv.Rows(I).Cells("A3").Value.ToString <> "" Then
                    Dim DR3 As String
                    DR3 = AAA3 & "=" & 請購_dgv.Rows(I).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = DR3
                    Else
                        物料規格 = 物料規格 & "、" & DR3
                    End If
                End If
                If 請購_dgv.Rows(I).Cells("A4").Value.ToString <> "" Then
                    Dim DR4 As String
                    DR4 = AAA4 & "=" & 請購_dgv.Rows(I).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = DR4
                    Else
                        物料規格 = 物料規格 & "、" & DR4
                    End If
                End If
                If 請購_dgv.Rows(I).Cells("A5").Value.ToString <> "" Then
                    Dim DR5 As String
                    DR5 = AAA5 & "=" & 請購_dgv.Rows(I).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = DR5
                    Else
                        物料規格 = 物料規格 & "、" & DR5
                    End If
                End If
                If 請購_dgv.Rows(I).Cells("A6").Value.ToString <> "" Then
                    Dim DR6 As String
                    DR6 = AAA6 & "=" & 請購_dgv.Rows(I).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = DR6
                    Else
                        物料規格 = 物料規格 & "、" & DR6
                    End If
                End If
                If 請購_dgv.Rows(I).Cells("A7").Value.ToString <> "" Then
                    Dim DR7 As String
                    DR7 = AAA7 & "=" & 請購_dgv.Rows(I).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = DR7
                    Else
                        物料規格 = 物料規格 & "、" & DR7
                    End If
                End If
                If 請購_dgv.Rows(I).Cells("A8").Value.ToString <> "" Then
                    Dim DR8 As String
                    DR8 = AAA8 & "=" & 請購_dgv.Rows(I).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = DR8
                    Else
                        物料規格 = 物料規格 & "、" & DR8
                    End If
                End If
            Else
                ' Plain mode joins the same cells in the same order without labels. The earlier
                ' example becomes "10mm、鋼".
                If 請購_dgv.Rows(I).Cells("規格").Value.ToString <> "" Then
                    Dim DR1 As String
                    DR1 = 請購_dgv.Rows(I).Cells("規格").Value.ToString
                    物料規格 = DR1
                End If
                If 請購_dgv.Rows(I).Cells("A2").Value.ToString <> "" Then
                    Dim DR2 As String
                    DR2 = 請購_dgv.Rows(I).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = DR2
                    Else
                        物料規格 = 物料規格 & "、" & DR2
                    End If
                End If
                If 請購_dgv.Rows(I).Cells("A3").Value.ToString <> "" Then
                    Dim DR3 As String
                    DR3 = 請購_dgv.Rows(I).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = DR3
                    Else
                        物料規格 = 物料規格 & "、" & DR3
                    End If
                End If
                If 請購_dgv.Rows(I).Cells("A4").Value.ToString <> "" Then
                    Dim DR4 As String
                    DR4 = 請購_dgv.Rows(I).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = DR4
                    Else
                        物料規格 = 物料規格 & "、" & DR4
                    End If
                End If
                If 請購_dgv.Rows(I).Cells("A5").Value.ToString <> "" Then
                    Dim DR5 As String
                    DR5 = 請購_dgv.Rows(I).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = DR5
                    Else
                        物料規格 = 物料規格 & "、" & DR5
                    End If
                End If
                If 請購_dgv.Rows(I).Cells("A6").Value.ToString <> "" Then
                    Dim DR6 As String
                    DR6 = 請購_dgv.Rows(I).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = DR6
                    Else
                        物料規格 = 物料規格 & "、" & DR6
                    End If
                End If
                If 請購_dgv.Rows(I).Cells("A7").Value.ToString <> "" Then
                    Dim DR7 As String
                    DR7 = 請購_dgv.Rows(I).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = DR7
                    Else
                        物料規格 = 物料規格 & "、" & DR7
                    End If
                End If
                If 請購_dgv.Rows(I).Cells("A8").Value.ToString <> "" Then
                    Dim DR8 As String
                    DR8 = 請購_dgv.Rows(I).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = DR8
                    Else
                        物料規格 = 物料規格 & "、" & DR8
                    End If
                End If
            End If

            請購_dgv.Rows(I).Cells("規格").Value = 物料規格
            請購_dgv.Rows(I).Cells(0).Value = I + 1
            請購_dgv.Rows(I).Cells(27).Value = False
        Next

        ' Null purchased flags become False before the coloring loop compares them with True.
        For I As Integer = 0 To 請購_dgv.Rows.Count - 1
            If IsDBNull(請購_dgv.Rows(I).Cells("已採購").Value) Then
                請購_dgv.Rows(I).Cells("已採購").Value = False
            End If
        Next

        ' Null contract numbers are replaced with a single space.
        For I As Integer = 0 To 請購_dgv.Rows.Count - 1
            If IsDBNull(請購_dgv.Rows(I).Cells("合約號").Value) Then
                請購_dgv.Rows(I).Cells("合約號").Value = " "
            End If
        Next

        ' Purchased rows get a light green background and all others white. This runs after the
        ' null pass above, so every value compared is a Boolean.
        For I As Integer = 0 To 請購_dgv.Rows.Count - 1
            If 請購_dgv.Item("已採購", I).Value = True Then
                請購_dgv.Rows(I).DefaultCellStyle.BackColor = Color.LightGreen
            Else
                請購_dgv.Rows(I).DefaultCellStyle.BackColor = Color.White
            End If
            ' Urgent rows get red text whether or not they are green. Non-urgent rows keep their
            ' default text color.
            If 請購_dgv.Rows(I).Cells("加急").Value = True Then
                請購_dgv.Rows(I).DefaultCellStyle.ForeColor = Color.Red
            End If
        Next

    End Sub
    ''' <summary>
    ''' Reloads the purchase-order grid. It filters on the prefix of 採購單號 rather than the contract
    ''' number, binds the result and leaves only column 0 visible among indexes 0 to 15.
    ''' </summary>
    Private Sub Set_清單2()
        Dim ds As New DataSet '創建一個ds
        採購單_dgv.DataSource = Nothing
        ds.Clear()
        採購單_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        採購單_dgv.ColumnHeadersHeight = 40
        採購單_dgv.AllowUserToAddRows = False '不讓DataGridView新增列

        ' The precedence here is ALL, then PGS, then HX, which differs from the requisition filter
        ' where HX is checked before PGS. With none checked, SQL2 keeps its last value.
        If ALL_ch.Checked = True Then
            SQL2 = ""
        ElseIf PGS_ch.Checked = True Then
            SQL2 = " AND (採購單號 LIKE N'PGS%') "
        ElseIf HX_ch.Checked = True Then
            SQL2 = " AND (採購單號 LIKE N'HX%') "
        End If

        ' The query routine builds the command that da.Fill uses next, reading the shared SQL2 set
        ' just above.
        SQL_請採購系統管理.SQL_採購單詢價_採購()

        da.Fill(ds) '將資料填入DataAdapter
        採購單_dgv.DataSource = ds.Tables(0)
        ' The layout that follows indexes columns up to 15, so the query result must have at least
        ' sixteen columns.
        conn.Close()

        採購單_dgv.Columns(0).FillWeight = 125
        採購單_dgv.Columns(1).Visible = False
        採購單_dgv.Columns(2).Visible = False
        採購單_dgv.Columns(3).Visible = False
        採購單_dgv.Columns(4).Visible = False
        採購單_dgv.Columns(5).Visible = False
        採購單_dgv.Columns(6).Visible = False
        採購單_dgv.Columns(7).Visible = False
        採購單_dgv.Columns(8).Visible = False
        採購單_dgv.Columns(9).Visible = False
        採購單_dgv.Columns(10).Visible = False
        採購單_dgv.Columns(11).Visible = False
        採購單_dgv.Columns(12).Visible = False
        採購單_dgv.Columns(13).Visible = False
        採購單_dgv.Columns(14).Visible = False
        採購單_dgv.Columns(15).Visible = False
    End Sub
End Class

' Handles the clicks, paints, selections and file drags of the material form, copying grid rows
' into its edit boxes and turning spec header codes into "SQLB" library codes. Lookups share form
' fields with helpers outside this file: a parameter (PA, PA1 or PA3) is set, a helper such as
' SQL_群組碼_語轉_選擇 or SQL_規格庫抬頭讀取 is called, and the first row of the shared reader dr is read before
' the parameter is cleared. The group grid handlers raise BL1 and fill PA1 only for the length of
' one 物料資訊控制表 call. Row paint handlers draw a coloured line under each row whose key column
' differs from the next row's, marking where one group of rows ends. Drag handlers split a dropped
' path into a file name box and a full path box.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlClient
Imports 中英文轉換.PinYin

Partial Public Class 物料資料庫
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the three language name boxes for the clicked rule. Every row whose column 1 equals
    ''' the clicked rule is checked, and column 2 ("繁體中文", "English" or "Indonesian") picks which
    ''' box gets column 3. When several rows share a rule and language, the last one in grid order
    ''' wins, and a language with no row leaves its box unchanged.
    ''' </summary>
    Private Sub 物料品名_語轉_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料品名_語轉_dgv.CellClick
        ' Row -1 is the header row, which has no data cells.
        If e.RowIndex = -1 Then Exit Sub
        物料原則_tb.Text = 物料品名_語轉_dgv.Item(1, e.RowIndex).Value.ToString

        For X = 0 To 物料品名_語轉_dgv.Rows.Count - 1
            If 物料品名_語轉_dgv.Item(1, X).Value.ToString = 物料原則_tb.Text Then
                If 物料品名_語轉_dgv.Item(1, X).Value.ToString = 物料原則_tb.Text And 物料品名_語轉_dgv.Item(2, X).Value.ToString = "繁體中文" Then
                    品名1_tb.Text = 物料品名_語轉_dgv.Item(3, X).Value.ToString
                ElseIf 物料品名_語轉_dgv.Item(1, X).Value.ToString = 物料原則_tb.Text And 物料品名_語轉_dgv.Item(2, X).Value.ToString = "English" Then
                    品名2_tb.Text = 物料品名_語轉_dgv.Item(3, X).Value.ToString
                ElseIf 物料品名_語轉_dgv.Item(1, X).Value.ToString = 物料原則_tb.Text And 物料品名_語轉_dgv.Item(2, X).Value.ToString = "Indonesian" Then
                    品名3_tb.Text = 物料品名_語轉_dgv.Item(3, X).Value.ToString
                End If
            End If
        Next

        ' The material name comes from the code grid instead, again taking the last row whose
        ' column 1 matches the rule.
        For X = 0 To 物料編碼_dgv.Rows.Count - 1
            If 物料編碼_dgv.Item(1, X).Value.ToString = 物料原則_tb.Text Then
                物料品名_tb.Text = 物料編碼_dgv.Item(2, X).Value.ToString
            End If
        Next


    End Sub
    ''' <summary>
    ''' The clicked row index is used to read column 0 of 群組碼2_dgv, and the code is stored in slot 1
    ''' of 群組碼. Grids 3 to 5 below use slots 2 to 4 with 物料資訊控制表2 to 4.
    ''' </summary>
    Private Sub 物料群組_語言2_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料群組_語言2_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        ' BL1 and PA1 are set just before the call and reset right after, so they hold the group
        ' code only while 物料資訊控制表1 runs.
        BL1 = True
        PA1 = 群組碼2_dgv.Item(0, e.RowIndex).Value.ToString
        群組碼(1) = 群組碼2_dgv.Item(0, e.RowIndex).Value.ToString
        物料資訊控制表1()
        PA1 = ""
        BL1 = False
    End Sub
    Private Sub 物料群組_語言3_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料群組_語言3_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        BL1 = True
        PA1 = 群組碼3_dgv.Item(0, e.RowIndex).Value.ToString
        群組碼(2) = 群組碼3_dgv.Item(0, e.RowIndex).Value.ToString
        物料資訊控制表2()
        PA1 = ""
        BL1 = False
    End Sub
    Private Sub 物料群組_語言4_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料群組_語言4_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        BL1 = True
        PA1 = 群組碼4_dgv.Item(0, e.RowIndex).Value.ToString
        群組碼(3) = 群組碼4_dgv.Item(0, e.RowIndex).Value.ToString
        物料資訊控制表3()
        PA1 = ""
        BL1 = False
    End Sub
    Private Sub 物料群組_語言5_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 物料群組_語言5_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        BL1 = True
        PA1 = 群組碼5_dgv.Item(0, e.RowIndex).Value.ToString
        群組碼(4) = 群組碼5_dgv.Item(0, e.RowIndex).Value.ToString
        物料資訊控制表4()
        PA1 = ""
        BL1 = False
    End Sub
    ''' <summary>
    ''' Copies the header code from column 0, its eight column titles A1 to A8 from columns 1 to 8,
    ''' and the system language from column 9 of the clicked row.
    ''' </summary>
    Private Sub 規格表頭_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 規格表頭_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        規格庫抬頭指定_tb.Text = 規格表頭_dgv.Item(0, e.RowIndex).Value.ToString
        A1_tb.Text = 規格表頭_dgv.Item(1, e.RowIndex).Value.ToString
        A2_tb.Text = 規格表頭_dgv.Item(2, e.RowIndex).Value.ToString
        A3_tb.Text = 規格表頭_dgv.Item(3, e.RowIndex).Value.ToString
        A4_tb.Text = 規格表頭_dgv.Item(4, e.RowIndex).Value.ToString
        A5_tb.Text = 規格表頭_dgv.Item(5, e.RowIndex).Value.ToString
        A6_tb.Text = 規格表頭_dgv.Item(6, e.RowIndex).Value.ToString
        A7_tb.Text = 規格表頭_dgv.Item(7, e.RowIndex).Value.ToString
        A8_tb.Text = 規格表頭_dgv.Item(8, e.RowIndex).Value.ToString
        系統語言_cb.Text = 規格表頭_dgv.Item(9, e.RowIndex).Value.ToString

        ' Mid takes characters 3 and 4 of the header code, so a code like "XX05..." selects
        ' library "SQLB05". Only "03" to "08" are handled, and any other value leaves both library
        ' combo boxes as they were.
        If Mid(規格表頭_dgv.Item(0, e.RowIndex).Value.ToString, 3, 2) = "03" Then
            規格庫編號1_cb.Text = "SQLB03"
            規格庫抬頭指定1_cb.Text = 規格表頭_dgv.Item(0, e.RowIndex).Value.ToString

        ElseIf Mid(規格表頭_dgv.Item(0, e.RowIndex).Value.ToString, 3, 2) = "04" Then
            規格庫編號1_cb.Text = "SQLB04"
            規格庫抬頭指定1_cb.Text = 規格表頭_dgv.Item(0, e.RowIndex).Value.ToString

        ElseIf Mid(規格表頭_dgv.Item(0, e.RowIndex).Value.ToString, 3, 2) = "05" Then
            規格庫編號1_cb.Text = "SQLB05"
            規格庫抬頭指定1_cb.Text = 規格表頭_dgv.Item(0, e.RowIndex).Value.ToString

        ElseIf Mid(規格表頭_dgv.Item(0, e.RowIndex).Value.ToString, 3, 2) = "06" Then
            規格庫編號1_cb.Text = "SQLB06"
            規格庫抬頭指定1_cb.Text = 規格表頭_dgv.Item(0, e.RowIndex).Value.ToString

        ElseIf Mid(規格表頭_dgv.Item(0, e.RowIndex).Value.ToString, 3, 2) = "07" Then
            規格庫編號1_cb.Text = "SQLB07"
            規格庫抬頭指定1_cb.Text = 規格表頭_dgv.Item(0, e.RowIndex).Value.ToString

        ElseIf Mid(規格表頭_dgv.Item(0, e.RowIndex).Value.ToString, 3, 2) = "08" Then
            規格庫編號1_cb.Text = "SQLB08"
            規格庫抬頭指定1_cb.Text = 規格表頭_dgv.Item(0, e.RowIndex).Value.ToString

        End If

        BL1 = False

    End Sub
    ''' <summary>
    ''' Draws a 2-pixel separator at the bottom edge of a row when it differs from the next row:
    ''' blue when column 2 changes, otherwise red when column 3 changes, otherwise green when column
    ''' 4 changes. For rows with equal column 2 and "A" then "B" in column 3, the line is red. Rows
    ''' equal in all three columns get no line.
    ''' </summary>
    Private Sub 新群組_dgv_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles 新群組_dgv.RowPostPaint
        Dim lineColor1 As New Pen(Color.Blue, 2)
        ' The last row has no next row to compare with, and skipping it keeps e.RowIndex + 1
        ' inside the grid. The same test repeated further in is always false by then.
        If e.RowIndex = 新群組_dgv.Rows.Count - 1 Then
        Else
            If 新群組_dgv.Item(2, e.RowIndex).Value.ToString <> 新群組_dgv.Item(2, e.RowIndex + 1).Value.ToString Then
                ' The line starts after the row header when headers are shown. It ends at the
                ' width of all visible columns, shifted left by the horizontal scroll offset so it
                ' tracks the scrolled cells.
                Dim startX = IIf(新群組_dgv.RowHeadersVisible, 新群組_dgv.RowHeadersWidth, 0)
                ' Y is the last pixel row inside the row bounds, so the line sits on the row's
                ' bottom edge rather than on the next row.
                Dim Y = e.RowBounds.Top + e.RowBounds.Height - 1
                Dim stopX = startX + 新群組_dgv.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) - 新群組_dgv.HorizontalScrollingOffset
                e.Graphics.DrawLine(lineColor1, startX, Y, stopX, Y)
            Else
                Dim lineColor2 As New Pen(Color.Red, 2)
                If e.RowIndex = 新群組_dgv.Rows.Count - 1 Then
                Else
                    If 新群組_dgv.Item(3, e.RowIndex).Value.ToString <> 新群組_dgv.Item(3, e.RowIndex + 1).Value.ToString Then
                        Dim startX2 = IIf(新群組_dgv.RowHeadersVisible, 新群組_dgv.RowHeadersWidth, 0)
                        Dim Y2 = e.RowBounds.Top + e.RowBounds.Height - 1
                        Dim stopX2 = startX2 + 新群組_dgv.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) - 新群組_dgv.HorizontalScrollingOffset
                        e.Graphics.DrawLine(lineColor2, startX2, Y2, stopX2, Y2)
                    Else
                        Dim lineColor3 As New Pen(Color.Green, 2)
                        If e.RowIndex = 新群組_dgv.Rows.Count - 1 Then
                        Else
                            If 新群組_dgv.Item(4, e.RowIndex).Value.ToString <> 新群組_dgv.Item(4, e.RowIndex + 1).Value.ToString Then
                                Dim startX3 = IIf(新群組_dgv.RowHeadersVisible, 新群組_dgv.RowHeadersWidth, 0)
                                Dim Y3 = e.RowBounds.Top + e.RowBounds.Height - 1
                                Dim stopX3 = startX3 + 新群組_dgv.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) - 新群組_dgv.HorizontalScrollingOffset
                                e.Graphics.DrawLine(lineColor3, startX3, Y3, stopX3, Y3)
                            Else
                            End If
                        End If
                        ' Each pen is disposed in the branch that created it, so all pens are
                        ' released whichever colour was drawn.
                        lineColor3.Dispose()
                    End If
                End If
                lineColor2.Dispose()
            End If
        End If
        lineColor1.Dispose()
    End Sub
    ''' <summary>
    ''' Same break line as 新群組_dgv, but with only one level: a blue line under a row whose header
    ''' code in column 0 differs from the next row's.
    ''' </summary>
    Private Sub 規格表頭_dgv_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles 規格表頭_dgv.RowPostPaint
        Dim lineColor1 As New Pen(Color.Blue, 2)

        If e.RowIndex = 規格表頭_dgv.Rows.Count - 1 Then
        Else
            If 規格表頭_dgv.Item(0, e.RowIndex).Value.ToString <> 規格表頭_dgv.Item(0, e.RowIndex + 1).Value.ToString Then
                Dim startX = IIf(規格表頭_dgv.RowHeadersVisible, 規格表頭_dgv.RowHeadersWidth, 0)
                Dim Y = e.RowBounds.Top + e.RowBounds.Height - 1
                Dim stopX = startX + 規格表頭_dgv.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) - 規格表頭_dgv.HorizontalScrollingOffset
                e.Graphics.DrawLine(lineColor1, startX, Y, stopX, Y)
            Else
            End If
        End If
        lineColor1.Dispose()
    End Sub
    ''' <summary>
    ''' Copies the group code, rule and rule description from columns 0 to 2 of the clicked row.
    ''' </summary>
    Private Sub 未指定表頭_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 未指定表頭_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub

        群組碼2_tb.Text = 未指定表頭_dgv.Item(0, e.RowIndex).Value.ToString
        物料原則2_tb.Text = 未指定表頭_dgv.Item(1, e.RowIndex).Value.ToString
        原則說明_tb.Text = 未指定表頭_dgv.Item(2, e.RowIndex).Value.ToString

        ' No call sits between setting and resetting BL1 and PA1, so the handler leaves PA1 empty
        ' and BL1 False.
        BL1 = True
        PA1 = 未指定表頭_dgv.Item(0, e.RowIndex).Value.ToString
        PA1 = ""
        BL1 = False

    End Sub
    ''' <summary>
    ''' Handles 物料品名_語轉_dgv and draws a blue line under the last row of each run of equal rules in
    ''' column 1.
    ''' </summary>
    Private Sub 控制表_dgv_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles 物料品名_語轉_dgv.RowPostPaint
        Using lineColor1 As New Pen(Color.Blue, 2)
        ' Exit Sub inside Using still disposes the pen.
        If e.RowIndex = 物料品名_語轉_dgv.Rows.Count - 1 Then Exit Sub

        If 物料品名_語轉_dgv.Item(1, e.RowIndex).Value.ToString <> 物料品名_語轉_dgv.Item(1, e.RowIndex + 1).Value.ToString Then
            Dim startX = IIf(物料品名_語轉_dgv.RowHeadersVisible, 物料品名_語轉_dgv.RowHeadersWidth, 0)
            Dim Y = e.RowBounds.Top + e.RowBounds.Height - 1
            Dim stopX = startX + 物料品名_語轉_dgv.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) - 物料品名_語轉_dgv.HorizontalScrollingOffset
            e.Graphics.DrawLine(lineColor1, startX, Y, stopX, Y)
        Else
        End If
        End Using
    End Sub
    ''' <summary>
    ''' Runs on Click rather than on a selection change. CB選擇清單 gets the box and its current text,
    ''' and that text then becomes the lookup parameter PA. The first matching row's 群組碼 becomes the
    ''' new group code, and no row leaves 新群組_cb unchanged.
    ''' </summary>
    Private Sub 新群組1_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 新群組1_cb.Click
        CB選擇清單(新群組1_cb, 新群組1_cb.Text)

        PA = 新群組1_cb.Text
        SQL_群組碼_語轉_選擇()
        If dr.Read Then
            新群組_cb.Text = dr("群組碼").ToString
        End If
        ' PA is cleared so a later lookup does not reuse this text.
        PA = ""

    End Sub
    ''' <summary>
    ''' Same lookup as 新群組1_cb, writing the old group code into 舊群組_cb.
    ''' </summary>
    Private Sub 舊群組1_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 舊群組1_cb.Click
        CB選擇清單(舊群組1_cb, 舊群組1_cb.Text)
        PA = 舊群組1_cb.Text
        SQL_群組碼_語轉_選擇()
        If dr.Read Then
            舊群組_cb.Text = dr("群組碼")
        End If

        PA = ""

    End Sub
    ''' <summary>
    ''' Navigating the browser control to the chosen folder path shows that folder's contents. A
    ''' cancelled dialog changes nothing.
    ''' </summary>
    Private Sub 讀取料夾路徑_bt_Click(sender As Object, e As EventArgs) Handles 讀取料夾路徑_bt.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            本機_wb.Navigate(FolderBrowserDialog1.SelectedPath)
        End If
    End Sub
    Private Sub 讀取料夾路徑1_bt_Click(sender As Object, e As EventArgs) Handles 讀取料夾路徑1_bt.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            本機1_wb.Navigate(FolderBrowserDialog1.SelectedPath)
        End If
    End Sub
    ''' <summary>
    ''' Skipped while 首次開啟 is True, so form start-up does not change the box. After that, the rule
    ''' box is editable only while the toggle reads checked.
    ''' </summary>
    Private Sub 改料號原則_ts_ValueChanged(sender As Object, e As EventArgs) Handles 改料號原則_ts.Click
        If 首次開啟 = True Then Exit Sub
        If 改料號原則_ts.Checked = False Then
            物料原則_tb.Enabled = False
        Else
            物料原則_tb.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' The eight header names are cleared first, so a header with no row in the database shows the
    ''' default labels rather than the previous header's names.
    ''' </summary>
    Private Sub 規格庫抬頭指定2_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 規格庫抬頭指定2_cb.SelectedIndexChanged
        AAA1 = ""
        AAA2 = ""
        AAA3 = ""
        AAA4 = ""
        AAA5 = ""
        AAA6 = ""
        AAA7 = ""
        AAA8 = ""

        ' PA3 carries the chosen header to SQL_規格庫抬頭讀取, whose first row supplies A1 to A8.
        PA3 = 規格庫抬頭指定2_cb.Text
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
        End If
        ' conn is closed here, after the single read.
        conn.Close()

        ' Each label shows its header name, or the placeholder "A1" to "A8" when the name is
        ' empty. Labels run downward, from Label70 for A1 to Label63 for A8.
        If AAA1 = "" Then
            Label70.Text = "A1"
        Else
            Label70.Text = AAA1
        End If
        If AAA2 = "" Then
            Label69.Text = "A2"
        Else
            Label69.Text = AAA2
        End If
        If AAA3 = "" Then
            Label68.Text = "A3"
        Else
            Label68.Text = AAA3
        End If
        If AAA4 = "" Then
            Label67.Text = "A4"
        Else
            Label67.Text = AAA4
        End If
        If AAA5 = "" Then
            Label66.Text = "A5"
        Else
            Label66.Text = AAA5
        End If
        If AAA6 = "" Then
            Label65.Text = "A6"
        Else
            Label65.Text = AAA6
        End If
        If AAA7 = "" Then
            Label64.Text = "A7"
        Else
            Label64.Text = AAA7
        End If
        If AAA8 = "" Then
            Label63.Text = "A8"
        Else
            Label63.Text = AAA8
        End If
    End Sub
    ''' <summary>
    ''' The digits after "SQLB" give how many spec fields are editable: "SQLB03" enables AA1 to AA3,
    ''' and "SQLB08" enables all eight. Text outside SQLB03 to SQLB08 leaves the boxes' states as
    ''' they were.
    ''' </summary>
    Private Sub 規格庫編號2_ch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 規格庫編號2_ch.SelectedIndexChanged
        If 規格庫編號2_ch.Text = "SQLB03" Then
            AA1_tb.Enabled = True
            AA2_tb.Enabled = True
            AA3_tb.Enabled = True
            AA4_tb.Enabled = False
            AA5_tb.Enabled = False
            AA6_tb.Enabled = False
            AA7_tb.Enabled = False
            AA8_tb.Enabled = False
        ElseIf 規格庫編號2_ch.Text = "SQLB04" Then
            AA1_tb.Enabled = True
            AA2_tb.Enabled = True
            AA3_tb.Enabled = True
            AA4_tb.Enabled = True
            AA5_tb.Enabled = False
            AA6_tb.Enabled = False
            AA7_tb.Enabled = False
            AA8_tb.Enabled = False
        ElseIf 規格庫編號2_ch.Text = "SQLB05" Then
            AA1_tb.Enabled = True
            AA2_tb.Enabled = True
            AA3_tb.Enabled = True
            AA4_tb.Enabled = True
            AA5_tb.Enabled = True
            AA6_tb.Enabled = False
            AA7_tb.Enabled = False
            AA8_tb.Enabled = False
        ElseIf 規格庫編號2_ch.Text = "SQLB06" Then
            AA1_tb.Enabled = True
            AA2_tb.Enabled = True
            AA3_tb.Enabled = True
            AA4_tb.Enabled = True
            AA5_tb.Enabled = True
            AA6_tb.Enabled = True
            AA7_tb.Enabled = False
            AA8_tb.Enabled = False
        ElseIf 規格庫編號2_ch.Text = "SQLB07" Then
            AA1_tb.Enabled = True
            AA2_tb.Enabled = True
            AA3_tb.Enabled = True
            AA4_tb.Enabled = True
            AA5_tb.Enabled = True
            AA6_tb.Enabled = True
            AA7_tb.Enabled = True
            AA8_tb.Enabled = False
        ElseIf 規格庫編號2_ch.Text = "SQLB08" Then
            AA1_tb.Enabled = True
            AA2_tb.Enabled = True
            AA3_tb.Enabled = True
            AA4_tb.Enabled = True
            AA5_tb.Enabled = True
            AA6_tb.Enabled = True
            AA7_tb.Enabled = True
            AA8_tb.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Characters 3 and 4 of the header code give the library number, so "XX06..." becomes
    ''' "SQLB06", and text shorter than three characters gives just "SQLB". The three handlers below
    ''' do the same for combo boxes 1, 3 and 4.
    ''' </summary>
    Private Sub 規格庫抬頭指定_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 規格庫抬頭指定_cb.SelectedIndexChanged
        規格庫編號_cb.Text = "SQLB" & Mid(規格庫抬頭指定_cb.Text, 3, 2)
    End Sub
    Private Sub 規格庫抬頭指定1_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 規格庫抬頭指定1_cb.SelectedIndexChanged
        規格庫編號1_cb.Text = "SQLB" & Mid(規格庫抬頭指定1_cb.Text, 3, 2)
    End Sub
    Private Sub 規格庫抬頭指定3_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 規格庫抬頭指定3_cb.SelectedIndexChanged
        規格庫編號3_cb.Text = "SQLB" & Mid(規格庫抬頭指定3_cb.Text, 3, 2)
    End Sub
    Private Sub 規格庫抬頭指定4_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 規格庫抬頭指定4_cb.SelectedIndexChanged
        規格庫編號4_cb.Text = "SQLB" & Mid(規格庫抬頭指定4_cb.Text, 3, 2)
    End Sub
    ''' <summary>
    ''' The last path in the dropped list is used. The loop below trims characters off the end until
    ''' the text ends with a backslash or slash, and counts how many it removed. For example, "C:\a\b.txt"
    ''' loses 5 characters, so the name box keeps the right 5 characters, "b.txt".
    ''' </summary>
    Private Sub 檔案名稱_tb_DragEnter(sender As Object, e As DragEventArgs) Handles 檔案名稱_tb.DragEnter
        ' GetDataPresent limits the path handling to drags that carry files. For any other drag,
        ' the box's current text is trimmed instead.
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            Try
                Dim arrFilePath As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
                檔案名稱_tb.Text = arrFilePath(arrFilePath.Length - 1)
            Catch ex As Exception
                ' A failed read shows the error and leaves without touching the path box.
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
        End If
        ' 檔案路徑_be holds the text being trimmed, and 檢查路徑 counts the characters removed so far.
        Dim 檢查路徑 As Integer = 0
        檔案路徑_be.Text = 檔案名稱_tb.Text
        If 檔案名稱_tb.Text = "" Then Exit Sub
        ' The loop is bounded at 10000 passes, and setting X to 9999 ends it after the current
        ' pass.
        For X As Integer = 0 To 9999
            Dim LEN1 As Integer = Len(檔案路徑_be.Text)
            ' A path dropped on Linux uses "/" where Windows uses "\".
            If Microsoft.VisualBasic.Strings.Right(檔案路徑_be.Text, 1) = "\" Or Microsoft.VisualBasic.Strings.Right(檔案路徑_be.Text, 1) = "/" Then
                檔案路徑_be.Text = Microsoft.VisualBasic.Strings.Right(檔案名稱_tb.Text, 檢查路徑)
                檔案名稱_tb.Text = 檔案路徑_be.Text
                ' A path that already ends in a separator is caught on the first pass with a count
                ' of 0, so the name box ends up empty.
                X = 9999

            Else
                LEN1 = LEN1 - 1
                檢查路徑 = 檢查路徑 + 1
                ' A path with no backslash or slash is trimmed down to nothing, so both boxes are cleared.
                If LEN1 = 0 Then
                    檔案路徑_be.Text = ""
                    檔案名稱_tb.Text = ""
                    X = 9999
                Else
                    檔案路徑_be.Text = Microsoft.VisualBasic.Strings.Left(檔案路徑_be.Text, LEN1)
                End If
            End If
        Next
        '---------------------------------------------------------
        Dim arrFilePath_D As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
        ' The path box is then overwritten with the full last dropped path, so the name box holds
        ' only the file name and the path box the whole path. GetData gives Nothing for a drag
        ' without files, which leaves the trimmed text.
        If arrFilePath_D IsNot Nothing Then 檔案路徑_be.Text = arrFilePath_D(arrFilePath_D.Length - 1)

    End Sub
    ''' <summary>
    ''' Appends every dropped path on its own line, after any text already in the box.
    ''' </summary>
    Private Sub 檔案名稱_tb_DragDrop(sender As Object, e As DragEventArgs) Handles 檔案名稱_tb.DragDrop
        Dim a As Array = e.Data.GetData(DataFormats.FileDrop)

        For Each s As String In a
            檔案名稱_tb.AppendText(s + Environment.NewLine)
        Next
    End Sub
    ''' <summary>
    ''' Starts like 檔案名稱_tb_DragEnter: the last dropped path goes into 檔案名稱1_tb, and errors are
    ''' shown before leaving.
    ''' </summary>
    Private Sub 檔案名稱1_tb_DragEnter(sender As Object, e As DragEventArgs) Handles 檔案名稱1_tb.DragEnter
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            Try
                Dim arrFilePath As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
                檔案名稱1_tb.Text = arrFilePath(arrFilePath.Length - 1)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
        End If
        Dim fff1 = ""
        ' The extension is read from the reversed path: the first character is taken, then
        ' characters are added until a dot, and the result is reversed back. For "C:\p\logo.png",
        ' the reversed text "gnp.ogol..." gives "gnp", reversed to "png". With no dot in the first
        ' 10 characters, fff1 keeps those characters reversed.
        Dim TEXT1 As String = StrReverse(檔案名稱1_tb.Text)
        For X As Integer = 1 To 10 Step 1
            If X = 1 Then
                fff1 = Microsoft.VisualBasic.Strings.Left(TEXT1, X)

            Else
                If Mid(TEXT1, X, 1) = "." Then
                    fff1 = StrReverse(fff1)

                    Exit For
                Else
                    fff1 = fff1 & Mid(TEXT1, X, 1)
                End If
            End If
        Next
        ' Only all-lowercase or all-uppercase extensions match, so "Png" loads no preview.
        If fff1 = "PNG" Or fff1 = "png" Or fff1 = "GIF" Or fff1 = "gif" Or fff1 = "BMP" Or fff1 = "bmp" Or fff1 = "JPG" Or fff1 = "jpg" Or fff1 = "JPEG" Or fff1 = "jpeg" Then
            ' The old image is disposed after the new one is in place. Image.FromFile keeps its
            ' file locked until the image is disposed, so disposing the old image releases the
            ' previous file.
            Dim 舊圖 As Image = 群組圖_pb.Image
            群組圖_pb.Image = Image.FromFile(檔案名稱1_tb.Text)
            If 舊圖 IsNot Nothing Then 舊圖.Dispose()

        End If

        ' Same trimming as in 檔案名稱_tb_DragEnter, this time on 檔案路徑_tb. After a separator is found,
        ' both 檔案路徑_tb and 檔案名稱1_tb hold the file name.
        Dim 檢查路徑 As Integer = 0
        檔案路徑_tb.Text = 檔案名稱1_tb.Text
        If 檔案名稱1_tb.Text = "" Then Exit Sub
        For X As Integer = 0 To 9999
            Dim LEN1 As Integer = Len(檔案路徑_tb.Text)
            If Microsoft.VisualBasic.Strings.Right(檔案路徑_tb.Text, 1) = "\" Or Microsoft.VisualBasic.Strings.Right(檔案路徑_tb.Text, 1) = "/" Then
                檔案路徑_tb.Text = Microsoft.VisualBasic.Strings.Right(檔案名稱1_tb.Text, 檢查路徑)
                檔案名稱1_tb.Text = 檔案路徑_tb.Text
                X = 9999

            Else
                LEN1 = LEN1 - 1
                檢查路徑 = 檢查路徑 + 1
                If LEN1 = 0 Then
                    檔案路徑_tb.Text = ""
                    檔案名稱1_tb.Text = ""
                    X = 9999
                Else
                    檔案路徑_tb.Text = Microsoft.VisualBasic.Strings.Left(檔案路徑_tb.Text, LEN1)
                End If
            End If
            ' On every pass, 檔案路徑_be, not 檔案路徑_tb, receives the full last dropped path.
            Dim arrFilePath_D As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
            If arrFilePath_D IsNot Nothing Then 檔案路徑_be.Text = arrFilePath_D(arrFilePath_D.Length - 1)
        Next
    End Sub
    ''' <summary>
    ''' Appends every dropped path on its own line, after any text already in the box.
    ''' </summary>
    Private Sub 檔案名稱1_tb_DragDrop(sender As Object, e As DragEventArgs) Handles 檔案名稱1_tb.DragDrop
        Dim a As Array = e.Data.GetData(DataFormats.FileDrop)

        For Each s As String In a
            檔案名稱1_tb.AppendText(s + Environment.NewLine)
        Next
    End Sub
    ''' <summary>
    ''' Runs SQL1 as a command with no result set on the shared connection. Callers set SQL1 and
    ''' open conn first, since ExecuteNonQuery throws on a closed connection.
    ''' </summary>
    Private Sub SET_新增按鈕程式共用3()
        cmd.Connection = conn
        cmd.CommandText = SQL1
        Try
            cmd.ExecuteNonQuery()
        Finally
            conn.Close()
            dr.Close()
        End Try
    End Sub
End Class

Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports DGVPrinterHelper
Imports System.Windows.Forms.DataVisualization.Charting
Imports DotNetBarcode
Partial Public Class 物料資料庫
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the materials for the new-group grid. The WHERE text goes into SQL2 first, then the
    ''' query helper and adapter fill a new DataSet. After that, columns are sized, hidden and
    ''' locked by position, so a change in the query's column order changes which columns these
    ''' lines affect.
    ''' </summary>
    Private Sub Set_新群組清單_物料()
        Dim DataSet As New DataSet
        Dim 圖片A As DataGridViewImageColumn
        新群組_物料_dgv.DataSource = Nothing

        DataSet.Clear()
        新群組_物料_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        新群組_物料_dgv.ColumnHeadersHeight = 25
        新群組_物料_dgv.AllowUserToAddRows = False
        新群組_物料_dgv.RowTemplate.Height = 25
        ' In normal mode only materials whose new group code matches PA48 by LIKE are listed, so a
        ' % or _ inside PA48 acts as a wildcard. Otherwise only materials with an empty or NULL
        ' new group code are listed. Both branches also limit the translated rows to the system
        ' language.
        If 一般模式_cb.Checked Then
            SQL_Module.SQL2 = " WHERE  (物料編碼庫.新群組碼 LIKE '" & 全域變數.PA48 & "')  AND (物料編碼庫轉語言.語言 LIKE '" & 全域變數.系統語言 & "') "
        ElseIf Not 一般模式_cb.Checked Then
            SQL_Module.SQL2 = " WHERE  (物料編碼庫.新群組碼 LIKE '' OR 物料編碼庫.新群組碼 IS NULL)  AND (物料編碼庫轉語言.語言 LIKE '" & 全域變數.系統語言 & "') "
        End If
        SQL_倉儲系統管理.SQL_物料資料庫_物料資訊控制表_新群組()

        ' A data adapter's Fill opens a closed connection and closes it again, but it leaves an
        ' already open one open. The conn.Close after each fill in this file covers that second
        ' case.
        da.Fill(DataSet)
        新群組_物料_dgv.DataSource = DataSet.Tables(0)
        conn.Close()

        新群組_物料_dgv.Columns(0).FillWeight = 60
        新群組_物料_dgv.Columns(1).FillWeight = 80
        新群組_物料_dgv.Columns(2).FillWeight = 166
        新群組_物料_dgv.Columns(3).FillWeight = 30

        新群組_物料_dgv.Columns(4).Visible = False
        新群組_物料_dgv.Columns(5).Visible = False
        新群組_物料_dgv.Columns(6).Visible = False
        新群組_物料_dgv.Columns(0).ReadOnly = True
        新群組_物料_dgv.Columns(1).ReadOnly = True
        新群組_物料_dgv.Columns(2).ReadOnly = True
        新群組_物料_dgv.Columns(3).ReadOnly = True
        新群組_物料_dgv.Columns(4).ReadOnly = True
        新群組_物料_dgv.Columns(5).ReadOnly = True

        ' When low-speed mode is off, column 7 is shown and the column named Image is switched to
        ' Zoom, so pictures scale into the 25-pixel rows. This branch needs the result to have a
        ' column 7 and an image column named Image.
        If Not 低網速模式 Then
            新群組_物料_dgv.Columns(7).FillWeight = 50
            新群組_物料_dgv.Columns(7).Visible = True
            圖片A = DirectCast(新群組_物料_dgv.Columns("Image"), DataGridViewImageColumn)
            圖片A.ImageLayout = DataGridViewImageCellLayout.Zoom
        Else
            ' In low-speed mode column 7 is hidden only when the grid has exactly 8 columns. A
            ' result without that column then raises no index error.
            If 新群組_物料_dgv.Columns.Count = 8 Then
                新群組_物料_dgv.Columns(7).Visible = False
            End If
        End If


        ' Every row is set to a white background after binding, which replaces any colour the rows
        ' had before.
        For i As Integer = 0 To 新群組_物料_dgv.Rows.Count - 1 Step +1
            新群組_物料_dgv.Rows(i).DefaultCellStyle.BackColor = Color.White
        Next
    End Sub
    ''' <summary>
    ''' Reloads the group grid with 45-pixel rows. The add, edit and delete group handlers call this
    ''' after 式共用1, so the list shows the change they just saved.
    ''' </summary>
    Private Sub Set_群組清單()
        Dim DataSet As New DataSet
        群組分類_dgv.DataSource = Nothing

        DataSet.Clear()
        群組分類_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        群組分類_dgv.ColumnHeadersHeight = 25
        群組分類_dgv.AllowUserToAddRows = False
        群組分類_dgv.RowTemplate.Height = 45
        SQL_倉儲系統管理.SQL_物料群組_倉儲()

        da.Fill(DataSet)
        群組分類_dgv.DataSource = DataSet.Tables(0)
        conn.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the base group grid and the four numbered group grids. It sets PA49 from 主項目1_cb,
    ''' runs one query helper and binds a separately filled DataSet to each grid. Column 0 of every
    ''' grid is then made read-only.
    ''' </summary>
    Private Sub Set_物料群組()
        Dim DS1 As New DataSet
        Dim DS5 As New DataSet
        Dim DS2 As New DataSet
        Dim DS3 As New DataSet
        Dim DS4 As New DataSet

        物料群組_dgv.DataSource = Nothing
        DS1.Clear()
        群組碼2_dgv.DataSource = Nothing
        DS2.Clear()
        群組碼3_dgv.DataSource = Nothing
        DS3.Clear()
        群組碼4_dgv.DataSource = Nothing
        DS4.Clear()
        群組碼5_dgv.DataSource = Nothing
        DS5.Clear()
        物料群組_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        群組碼2_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        群組碼3_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        群組碼4_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        群組碼5_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料群組_dgv.ColumnHeadersHeight = 25
        群組碼2_dgv.ColumnHeadersHeight = 25
        群組碼3_dgv.ColumnHeadersHeight = 25
        群組碼4_dgv.ColumnHeadersHeight = 25
        群組碼5_dgv.ColumnHeadersHeight = 25
        物料群組_dgv.AllowUserToAddRows = False
        群組碼2_dgv.AllowUserToAddRows = False
        群組碼3_dgv.AllowUserToAddRows = False
        群組碼4_dgv.AllowUserToAddRows = False
        群組碼5_dgv.AllowUserToAddRows = False

        ' Index 0 clears the main item, and index n from 1 to 10 takes 物料主項(n-1); for example,
        ' index 3 gives 物料主項(2). No selection (-1) or an index above 10 leaves PA49 as the last
        ' caller set it, and the rule-add handler stores a picture path there.
        If 主項目1_cb.SelectedIndex = 0 Then
            PA49 = ""
        ElseIf 主項目1_cb.SelectedIndex = 1 Then
            PA49 = 物料主項(0)
        ElseIf 主項目1_cb.SelectedIndex = 2 Then
            PA49 = 物料主項(1)
        ElseIf 主項目1_cb.SelectedIndex = 3 Then
            PA49 = 物料主項(2)
        ElseIf 主項目1_cb.SelectedIndex = 4 Then
            PA49 = 物料主項(3)
        ElseIf 主項目1_cb.SelectedIndex = 5 Then
            PA49 = 物料主項(4)
        ElseIf 主項目1_cb.SelectedIndex = 6 Then
            PA49 = 物料主項(5)
        ElseIf 主項目1_cb.SelectedIndex = 7 Then
            PA49 = 物料主項(6)
        ElseIf 主項目1_cb.SelectedIndex = 8 Then
            PA49 = 物料主項(7)
        ElseIf 主項目1_cb.SelectedIndex = 9 Then
            PA49 = 物料主項(8)
        ElseIf 主項目1_cb.SelectedIndex = 10 Then
            PA49 = 物料主項(9)
        End If


        ' Only one query is set for all five fills below, and nothing changes the adapter's
        ' command between them. Each grid therefore gets its own DataSet filled from the same
        ' command.
        SQL_倉儲系統管理.SQL_物料資料庫_群組碼清單1()

        da.Fill(DS1)
        物料群組_dgv.DataSource = DS1.Tables(0)
        conn.Close()
        da.Fill(DS2)
        群組碼2_dgv.DataSource = DS2.Tables(0)
        conn.Close()
        da.Fill(DS3)
        群組碼3_dgv.DataSource = DS3.Tables(0)
        conn.Close()
        da.Fill(DS4)
        群組碼4_dgv.DataSource = DS4.Tables(0)
        conn.Close()
        da.Fill(DS5)
        群組碼5_dgv.DataSource = DS5.Tables(0)
        conn.Close()
        物料群組_dgv.Columns(0).ReadOnly = True
        群組碼2_dgv.Columns(0).ReadOnly = True
        群組碼3_dgv.Columns(0).ReadOnly = True
        群組碼4_dgv.Columns(0).ReadOnly = True
        群組碼5_dgv.Columns(0).ReadOnly = True

    End Sub

    ''' <summary>
    ''' Does the same as Set_物料群組 for the five translated group grids, using the language-aware
    ''' query helper. Afterwards columns 0 and 2 of each grid are hidden and column 1 is made
    ''' read-only, all by position.
    ''' </summary>
    Private Sub Set_物料群組_語轉()
        Dim DS1 As New DataSet
        Dim DS5 As New DataSet
        Dim DS2 As New DataSet
        Dim DS3 As New DataSet
        Dim DS4 As New DataSet

        物料群組_語言_dgv.DataSource = Nothing
        DS1.Clear()
        物料群組_語言2_dgv.DataSource = Nothing
        DS2.Clear()
        物料群組_語言3_dgv.DataSource = Nothing
        DS3.Clear()
        物料群組_語言4_dgv.DataSource = Nothing
        DS4.Clear()
        物料群組_語言5_dgv.DataSource = Nothing
        DS5.Clear()
        物料群組_語言_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料群組_語言2_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料群組_語言3_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料群組_語言4_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料群組_語言5_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料群組_語言_dgv.ColumnHeadersHeight = 25
        物料群組_語言2_dgv.ColumnHeadersHeight = 25
        物料群組_語言3_dgv.ColumnHeadersHeight = 25
        物料群組_語言4_dgv.ColumnHeadersHeight = 25
        物料群組_語言5_dgv.ColumnHeadersHeight = 25
        物料群組_語言_dgv.AllowUserToAddRows = False
        物料群組_語言2_dgv.AllowUserToAddRows = False
        物料群組_語言3_dgv.AllowUserToAddRows = False
        物料群組_語言4_dgv.AllowUserToAddRows = False
        物料群組_語言5_dgv.AllowUserToAddRows = False

        If 主項目1_cb.SelectedIndex = 0 Then
            PA49 = ""
        ElseIf 主項目1_cb.SelectedIndex = 1 Then
            PA49 = 物料主項(0)
        ElseIf 主項目1_cb.SelectedIndex = 2 Then
            PA49 = 物料主項(1)
        ElseIf 主項目1_cb.SelectedIndex = 3 Then
            PA49 = 物料主項(2)
        ElseIf 主項目1_cb.SelectedIndex = 4 Then
            PA49 = 物料主項(3)
        ElseIf 主項目1_cb.SelectedIndex = 5 Then
            PA49 = 物料主項(4)
        ElseIf 主項目1_cb.SelectedIndex = 6 Then
            PA49 = 物料主項(5)
        ElseIf 主項目1_cb.SelectedIndex = 7 Then
            PA49 = 物料主項(6)
        ElseIf 主項目1_cb.SelectedIndex = 8 Then
            PA49 = 物料主項(7)
        ElseIf 主項目1_cb.SelectedIndex = 9 Then
            PA49 = 物料主項(8)
        ElseIf 主項目1_cb.SelectedIndex = 10 Then
            PA49 = 物料主項(9)
        End If

        ' PA49 is set just above, before this helper runs, in the same way as in Set_物料群組.
        SQL_倉儲系統管理.SQL_物料資料庫_群組碼清單_含語言1()
        da.Fill(DS1)
        物料群組_語言_dgv.DataSource = DS1.Tables(0)
        conn.Close()
        da.Fill(DS2)
        物料群組_語言2_dgv.DataSource = DS2.Tables(0)
        conn.Close()
        da.Fill(DS3)
        物料群組_語言3_dgv.DataSource = DS3.Tables(0)
        conn.Close()
        da.Fill(DS4)
        物料群組_語言4_dgv.DataSource = DS4.Tables(0)
        conn.Close()
        da.Fill(DS5)
        物料群組_語言5_dgv.DataSource = DS5.Tables(0)
        conn.Close()


        物料群組_語言_dgv.Columns(0).Visible = False
        物料群組_語言_dgv.Columns(1).ReadOnly = True
        物料群組_語言_dgv.Columns(2).Visible = False
        物料群組_語言2_dgv.Columns(0).Visible = False
        物料群組_語言2_dgv.Columns(1).ReadOnly = True
        物料群組_語言2_dgv.Columns(2).Visible = False
        物料群組_語言3_dgv.Columns(0).Visible = False
        物料群組_語言3_dgv.Columns(1).ReadOnly = True
        物料群組_語言3_dgv.Columns(2).Visible = False
        物料群組_語言4_dgv.Columns(0).Visible = False
        物料群組_語言4_dgv.Columns(1).ReadOnly = True
        物料群組_語言4_dgv.Columns(2).Visible = False
        物料群組_語言5_dgv.Columns(0).Visible = False
        物料群組_語言5_dgv.Columns(1).ReadOnly = True
        物料群組_語言5_dgv.Columns(2).Visible = False
    End Sub

    ''' <summary>
    ''' Each of the nine compare loaders follows this same pattern: clear the binding, set the
    ''' header and 25-pixel row heights, run its own query helper, fill a new DataSet and bind its
    ''' first table. Only Set_比對3 then widens column 2.
    ''' </summary>
    Private Sub Set_比對1()
        Dim DS3 As New DataSet

        比對1_dgv.DataSource = Nothing
        DS3.Clear()
        比對1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        比對1_dgv.ColumnHeadersHeight = 25
        比對1_dgv.AllowUserToAddRows = False
        比對1_dgv.RowTemplate.Height = 25

        SQL_倉儲系統管理.SQL_比對1()
        da.Fill(DS3)
        比對1_dgv.DataSource = DS3.Tables(0)
        conn.Close()
    End Sub
    Private Sub Set_比對2()
        Dim DS3 As New DataSet

        比對2_dgv.DataSource = Nothing
        DS3.Clear()
        比對2_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        比對2_dgv.ColumnHeadersHeight = 25
        比對2_dgv.AllowUserToAddRows = False
        比對2_dgv.RowTemplate.Height = 25

        SQL_倉儲系統管理.SQL_比對2()
        da.Fill(DS3)
        比對2_dgv.DataSource = DS3.Tables(0)
        conn.Close()
    End Sub
    ''' <summary>
    ''' Unlike the other compare loaders, this one gives column 2 a fill weight of 250, so that
    ''' column takes most of the grid width.
    ''' </summary>
    Private Sub Set_比對3()
        Dim DS3 As New DataSet

        比對3_dgv.DataSource = Nothing
        DS3.Clear()
        比對3_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        比對3_dgv.ColumnHeadersHeight = 25
        比對3_dgv.AllowUserToAddRows = False
        比對3_dgv.RowTemplate.Height = 25

        SQL_倉儲系統管理.SQL_比對3()
        da.Fill(DS3)
        比對3_dgv.DataSource = DS3.Tables(0)
        conn.Close()
        比對3_dgv.Columns(2).FillWeight = 250

    End Sub
    Private Sub Set_比對4()
        Dim DS3 As New DataSet

        比對4_dgv.DataSource = Nothing
        DS3.Clear()
        比對4_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        比對4_dgv.ColumnHeadersHeight = 25
        比對4_dgv.AllowUserToAddRows = False
        比對4_dgv.RowTemplate.Height = 25

        SQL_倉儲系統管理.SQL_比對4()
        da.Fill(DS3)
        比對4_dgv.DataSource = DS3.Tables(0)
        conn.Close()
    End Sub
    Private Sub Set_比對5()
        Dim DS3 As New DataSet

        比對5_dgv.DataSource = Nothing
        DS3.Clear()
        比對5_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        比對5_dgv.ColumnHeadersHeight = 25
        比對5_dgv.AllowUserToAddRows = False
        比對5_dgv.RowTemplate.Height = 25

        SQL_倉儲系統管理.SQL_比對5()
        da.Fill(DS3)
        比對5_dgv.DataSource = DS3.Tables(0)
        conn.Close()
    End Sub
    Private Sub Set_比對6()
        Dim DS3 As New DataSet

        比對6_dgv.DataSource = Nothing
        DS3.Clear()
        比對6_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        比對6_dgv.ColumnHeadersHeight = 25
        比對6_dgv.AllowUserToAddRows = False
        比對6_dgv.RowTemplate.Height = 25

        SQL_倉儲系統管理.SQL_比對6()
        da.Fill(DS3)
        比對6_dgv.DataSource = DS3.Tables(0)
        conn.Close()
    End Sub
    Private Sub Set_比對7()
        Dim DS3 As New DataSet

        比對7_dgv.DataSource = Nothing
        DS3.Clear()
        比對7_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        比對7_dgv.ColumnHeadersHeight = 25
        比對7_dgv.AllowUserToAddRows = False
        比對7_dgv.RowTemplate.Height = 25

        SQL_倉儲系統管理.SQL_比對7()
        da.Fill(DS3)
        比對7_dgv.DataSource = DS3.Tables(0)
        conn.Close()
    End Sub
    Private Sub Set_比對8()
        Dim DS3 As New DataSet

        比對8_dgv.DataSource = Nothing
        DS3.Clear()
        比對8_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        比對8_dgv.ColumnHeadersHeight = 25
        比對8_dgv.AllowUserToAddRows = False
        比對8_dgv.RowTemplate.Height = 25
        SQL_倉儲系統管理.SQL_比對8()
        da.Fill(DS3)
        比對8_dgv.DataSource = DS3.Tables(0)
        conn.Close()
    End Sub
    Private Sub Set_比對9()
        Dim DS3 As New DataSet

        比對9_dgv.DataSource = Nothing
        DS3.Clear()
        比對9_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        比對9_dgv.ColumnHeadersHeight = 25
        比對9_dgv.AllowUserToAddRows = False
        比對9_dgv.RowTemplate.Height = 25
        SQL_倉儲系統管理.SQL_比對9()
        da.Fill(DS3)
        比對9_dgv.DataSource = DS3.Tables(0)
        conn.Close()
    End Sub

    ''' <summary>
    ''' Loads the part-number usage grid and computes how many rows have text in each of columns 1
    ''' to 4. The counts go into NUD2 to NUD5 and the percentages of all rows go into PN1 to PN4.
    ''' Column 5 is rewritten in the bound table on every load.
    ''' </summary>
    Private Sub Set_料號使用()
        Dim DS1 As New DataSet

        料號使用_dgv.DataSource = Nothing
        DS1.Clear()
        料號使用_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        料號使用_dgv.ColumnHeadersHeight = 25
        料號使用_dgv.AllowUserToAddRows = False
        料號使用_dgv.RowTemplate.Height = 25
        SQL_倉儲系統管理.SQL_料號使用()
        da.Fill(DS1)
        料號使用_dgv.DataSource = DS1.Tables(0)
        conn.Close()

        ' NUD1 holds the row count. NUD2 to NUD5 are reset to 0 here, so a repeated load does not
        ' add to the previous counts.
        NUD1.Value = 料號使用_dgv.Rows.Count
        NUD2.Value = 0
        NUD3.Value = 0
        NUD4.Value = 0
        NUD5.Value = 0

        ' Column 5 is cleared first. It is then set to the row's column 0 value when any of
        ' columns 1 to 4 has text; all four branches write the same value. A DBNull cell converts
        ' to an empty string and counts as empty.
        For i As Integer = 0 To 料號使用_dgv.Rows.Count - 1 Step +1
            料號使用_dgv(5, i).Value = ""
            If 料號使用_dgv(1, i).Value.ToString <> "" Or 料號使用_dgv(2, i).Value.ToString <> "" Or 料號使用_dgv(3, i).Value.ToString <> "" Or 料號使用_dgv(4, i).Value.ToString <> "" Then
                If 料號使用_dgv(1, i).Value.ToString <> "" Then
                    料號使用_dgv(5, i).Value = 料號使用_dgv(0, i).Value.ToString
                ElseIf 料號使用_dgv(2, i).Value.ToString <> "" Then
                    料號使用_dgv(5, i).Value = 料號使用_dgv(0, i).Value.ToString
                ElseIf 料號使用_dgv(3, i).Value.ToString <> "" Then
                    料號使用_dgv(5, i).Value = 料號使用_dgv(0, i).Value.ToString
                ElseIf 料號使用_dgv(4, i).Value.ToString <> "" Then
                    料號使用_dgv(5, i).Value = 料號使用_dgv(0, i).Value.ToString
                End If

            End If

            ' Each column is counted on its own, so a row with text in columns 1 and 3 adds 1 to
            ' both NUD2 and NUD4.
            If 料號使用_dgv(1, i).Value.ToString <> "" Then
                NUD2.Value += 1
            End If
            If 料號使用_dgv(2, i).Value.ToString <> "" Then
                NUD3.Value += 1
            End If
            If 料號使用_dgv(3, i).Value.ToString <> "" Then
                NUD4.Value += 1
            End If
            If 料號使用_dgv(4, i).Value.ToString <> "" Then
                NUD5.Value += 1
            End If

        Next

        ' With no rows all four labels show 0 % and the division below is skipped, which avoids
        ' dividing by zero.
        If NUD1.Value = 0 Then
            PN1.Text = "0" & " %"
            PN2.Text = "0" & " %"
            PN3.Text = "0" & " %"
            PN4.Text = "0" & " %"
        Else
            ' Convert.ToInt32 rounds halves to the even number. For example, 1 of 8 rows (12.5)
            ' shows 12 % and 3 of 8 rows (37.5) shows 38 %.
            PN1.Text = (Convert.ToInt32((NUD2.Value / NUD1.Value) * 100)) & " %"
            PN2.Text = (Convert.ToInt32((NUD3.Value / NUD1.Value) * 100)) & " %"
            PN3.Text = (Convert.ToInt32((NUD4.Value / NUD1.Value) * 100)) & " %"
            PN4.Text = (Convert.ToInt32((NUD5.Value / NUD1.Value) * 100)) & " %"
        End If

    End Sub
    ''' <summary>
    ''' Loads the material-coding list into the main grid and a second copy into 物料編碼_存_dgv. It then
    ''' lays out and resets the main grid's columns and finally loads the translated list. Callers
    ''' set 查詢, 精準 and BL1 beforehand to change what this one load returns.
    ''' </summary>
    Private Sub Set_清單1()
        Dim DS1 As New DataSet
        Dim DS2 As New DataSet


        物料編碼_dgv.DataSource = Nothing
        DS1.Clear()
        物料編碼_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料編碼_dgv.ColumnHeadersHeight = 25
        物料編碼_dgv.AllowUserToAddRows = False

        物料編碼_存_dgv.DataSource = Nothing
        DS2.Clear()
        物料編碼_存_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料編碼_存_dgv.ColumnHeadersHeight = 25
        物料編碼_存_dgv.AllowUserToAddRows = False

        ' The row height changes only when exactly one spacing box is ticked: large gives 95,
        ' medium 75 and small 55. Any other combination keeps the height from the last load.
        If Not 小間距_ch.Checked And Not 中間距_ch.Checked And 大間距_ch.Checked Then
            物料編碼_dgv.RowTemplate.Height = 95
        ElseIf Not 小間距_ch.Checked And 中間距_ch.Checked And Not 大間距_ch.Checked Then
            物料編碼_dgv.RowTemplate.Height = 75
        ElseIf 小間距_ch.Checked And Not 中間距_ch.Checked And Not 大間距_ch.Checked Then
            物料編碼_dgv.RowTemplate.Height = 55
        End If
        ' When 查詢 is set, PA becomes %%, so the list is not limited to the group code in 群組碼1_tb.
        ' 查詢 is cleared right after the query helper, so it lasts for one load only.
        If 查詢 Then
            PA = "%%"
        Else

            PA = 群組碼1_tb.Text
        End If

        ' The group conversion and the no-picture button set 精準 to True before calling and reset
        ' it themselves afterwards. BL1, in contrast, is reset by this method.
        SQL_倉儲系統管理.SQL_物料資料庫_物料編碼庫()
        查詢 = False
        da.Fill(DS1)
        物料編碼_dgv.DataSource = DS1.Tables(0)
        ' Mono's grid, already in EditOnEnter from the last load, begins editing cell (0,0) while it
        ' binds, before the columns below are read-only; that stray editor would take the keys (and
        ' write its old text back) instead of the 單位 cell clicked next, so the edit is cancelled.
        物料編碼_dgv.CancelEdit()
        ' The same command fills a second DataSet for 物料編碼_存_dgv, so that grid holds its own copy
        ' of the rows shown in the main grid.
        da.Fill(DS2)
        物料編碼_存_dgv.DataSource = DS2.Tables(0)
        conn.Close()

        物料編碼_dgv.Columns(0).FillWeight = 50
        物料編碼_dgv.Columns(1).FillWeight = 160
        物料編碼_dgv.Columns(2).FillWeight = 350
        物料編碼_dgv.Columns(7).Visible = False
        物料編碼_dgv.Columns(3).FillWeight = 50
        物料編碼_dgv.Columns(4).FillWeight = 50
        物料編碼_dgv.Columns(5).FillWeight = 100
        物料編碼_dgv.Columns(6).FillWeight = 100
        物料編碼_dgv.Columns("存檔").Visible = False
        物料編碼_dgv.Columns("規格庫編號").Visible = False
        物料編碼_dgv.Columns("規格庫抬頭指定").Visible = False
        物料編碼_dgv.Columns("群組碼").Visible = False
        物料編碼_dgv.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料編碼_dgv.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料編碼_dgv.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料編碼_dgv.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        物料編碼_dgv.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料編碼_dgv.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料編碼_dgv.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料編碼_dgv.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料編碼_dgv.Columns(0).ReadOnly = True
        物料編碼_dgv.Columns(1).ReadOnly = True
        物料編碼_dgv.Columns(2).ReadOnly = True
        物料編碼_dgv.Columns(4).ReadOnly = True
        物料編碼_dgv.Columns(4).ReadOnly = True
        物料編碼_dgv.Columns(5).ReadOnly = True
        物料編碼_dgv.EditMode = DataGridViewEditMode.EditOnEnter
        ' Column 0 is renumbered from 1, and both column 4 and 存檔 are cleared, so each load starts
        ' with no rows ticked. Column 4 is the cell the select-all buttons write by position;
        ' being read-only does not stop these writes from code.
        For i As Integer = 0 To 物料編碼_dgv.Rows.Count - 1 Step +1
            物料編碼_dgv(0, i).Value = i + 1
            物料編碼_dgv(4, i).Value = False
            物料編碼_dgv("存檔", i).Value = False
        Next
        ' BL1 is cleared, so a value set by 讀取無圖片資料_bt lasts for one load only. The translated
        ' list is then loaded after the base list.
        BL1 = False
        Set_清單1_語轉()
    End Sub

End Class

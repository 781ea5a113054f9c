' Fills the grid 未入庫_dgv from a query and prepares it for selection and display. The row height
' comes from the three spacing checkboxes. The data comes from da after SQL_建築物料來料驗收與指定入庫_未入庫
' runs, with PA14 set just before it. Column layout is then applied partly by fixed position and
' partly by name. A final pass rewrites each row's 規格 cell from 規格 and A2 to A8, optionally
' prefixed with header labels that SQL_規格庫抬頭讀取 loads into AAA1 to AAA8. The shared conn, da, dr
' and PA fields are used in that order, and conn is closed after each read.
Imports System.Data.SqlClient 'Imports 用來匯入命名空間，例如類別、函數、方法、模組或命名空間內的任何可用成員。
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Management
Imports System.ComponentModel
Imports System.Data
Imports System.Data.OleDb

Partial Public Class 採購單驗收
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Can be called again to reload: the grid is unbound and rebound to a fresh DataSet, so
    ''' earlier rewrites of 規格 are replaced by the new query's values.
    ''' </summary>
    Private Sub Set_準備指定入庫清單()
        Dim ds As New DataSet()
        未入庫_dgv.DataSource = Nothing 'Dgv刷新先設定為nothing 再設定原本的dt
        ds.Clear()                           'Ds清除上一次的dataset
        未入庫_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        未入庫_dgv.ColumnHeadersHeight = 25
        未入庫_dgv.AllowUserToAddRows = False
        '----------------------------------------------------判斷間距欄位並設置行高
        If 小間距_ch.Checked = False And 中間距_ch.Checked = False And 大間距_ch.Checked = True Then
            未入庫_dgv.RowTemplate.Height = 65
        ElseIf 小間距_ch.Checked = False And 中間距_ch.Checked = True And 大間距_ch.Checked = False Then
            未入庫_dgv.RowTemplate.Height = 45
        ElseIf 小間距_ch.Checked = True And 中間距_ch.Checked = False And 大間距_ch.Checked = False Then
            未入庫_dgv.RowTemplate.Height = 25
        End If
        '----------------------------------------------------
        PA14 = KKKJJ2
        ' The Fill on the next line uses da, so this call must come before it, and PA14 must
        ' already be assigned.
        SQL_建築物料來料驗收與指定入庫_未入庫()
        ' Only the first table of the result is bound, and its column order decides what the
        ' numeric indexes below refer to; for example, column 6 gets the "#,##0" format and column
        ' 29 is treated as the image column.
        da.Fill(ds)
        未入庫_dgv.DataSource = ds.Tables(0)
        ' The adapter leaves conn open if it was open before the Fill, so it is closed here
        ' explicitly.
        conn.Close()
        未入庫_dgv.Columns(0).FillWeight = 50
        未入庫_dgv.Columns(1).FillWeight = 170
        未入庫_dgv.Columns(3).FillWeight = 250
        未入庫_dgv.Columns(4).FillWeight = 250
        未入庫_dgv.Columns(5).FillWeight = 250
        未入庫_dgv.Columns(6).FillWeight = 90
        未入庫_dgv.Columns(7).FillWeight = 90
        未入庫_dgv.Columns(8).Visible = False
        未入庫_dgv.Columns(9).Visible = False
        未入庫_dgv.Columns(10).Visible = False
        未入庫_dgv.Columns(11).Visible = False
        未入庫_dgv.Columns(12).Visible = False
        未入庫_dgv.Columns(13).FillWeight = 80
        未入庫_dgv.Columns(14).Visible = False
        未入庫_dgv.Columns(15).Visible = False
        未入庫_dgv.Columns("A2").Visible = False
        未入庫_dgv.Columns("A3").Visible = False
        未入庫_dgv.Columns("A4").Visible = False
        未入庫_dgv.Columns("A5").Visible = False
        未入庫_dgv.Columns("A6").Visible = False
        未入庫_dgv.Columns("A7").Visible = False
        未入庫_dgv.Columns("A8").Visible = False
        未入庫_dgv.Columns("規格庫編號").Visible = False
        未入庫_dgv.Columns("單價").Visible = False
        未入庫_dgv.Columns("規格庫抬頭指定").Visible = False

        未入庫_dgv.Columns(2).FillWeight = 100
        未入庫_dgv.Columns("乙方").Visible = False
        未入庫_dgv.Columns("甲方").Visible = False
        未入庫_dgv.Columns("立約日").Visible = False
        未入庫_dgv.Columns("序號").Visible = False

        未入庫_dgv.Columns(1).ReadOnly = True
        未入庫_dgv.Columns(3).ReadOnly = True
        未入庫_dgv.Columns(4).ReadOnly = True
        未入庫_dgv.Columns(5).ReadOnly = False
        未入庫_dgv.Columns(6).ReadOnly = True
        未入庫_dgv.Columns(7).ReadOnly = True
        未入庫_dgv.Columns(0).ReadOnly = False
        未入庫_dgv.Columns(12).ReadOnly = True
        未入庫_dgv.Columns(13).ReadOnly = True

        未入庫_dgv.Columns(6).DefaultCellStyle.Format = "#,##0"
        未入庫_dgv.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        未入庫_dgv.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Every row starts unchecked in 選擇, so the query result must contain a column with that
        ' name or this loop fails on the first row.
        For i = 0 To 未入庫_dgv.Rows.Count - 1  '總行數
            未入庫_dgv.Rows(i).Cells("選擇").Value = False
        Next

        '------------------------------------------------------------------------低網速模式
        Dim ImageColumn As DataGridViewImageColumn
        ' In normal mode the grid needs at least 30 columns and a 圖檔 column; only the low-speed
        ' branch checks the column count.
        If 低網速模式 = False Then

            未入庫_dgv.Columns(29).FillWeight = 80
            未入庫_dgv.Columns(29).Visible = True
            ' This assignment fails at run time if 圖檔 is not bound as a DataGridViewImageColumn.
            ImageColumn = 未入庫_dgv.Columns("圖檔")
            ' Zoom scales each picture to fit the row height chosen above while keeping its
            ' proportions.
            ImageColumn.ImageLayout = DataGridViewImageCellLayout.Zoom

        Else
            ' Guarded so that a result with 29 or fewer columns does not fail when hiding column
            ' 29.
            If 未入庫_dgv.Columns.Count > 29 Then
                未入庫_dgv.Columns(29).Visible = False
            End If

        End If
        ' Header labels are fetched once per run of equal 規格庫抬頭指定 values; for the values X, X, Y
        ' the lookup runs on rows 0 and 2 only, so unsorted rows cause more queries but give the
        ' same result.
        For i = 0 To 未入庫_dgv.Rows.Count - 1  '總行數

            ' Row 0 has no previous row to compare with, so it always loads its labels.
            If i = 0 Then
                ' The labels are cleared first, so a header with no matching record leaves them
                ' empty instead of keeping the previous header's labels.
                AAA1 = ""
                AAA2 = ""
                AAA3 = ""
                AAA4 = ""
                AAA5 = ""
                AAA6 = ""
                AAA7 = ""
                AAA8 = ""
                PA3 = 未入庫_dgv.Rows(i).Cells("規格庫抬頭指定").Value
                SQL_規格庫抬頭讀取()
                ' Only the first record is used; if none is found the labels stay empty and
                ' detailed mode produces text such as "=100".
                If dr.Read Then
                    AAA1 = dr.Item("A1")
                    AAA2 = dr.Item("A2")
                    AAA3 = dr.Item("A3")
                    AAA4 = dr.Item("A4")
                    AAA5 = dr.Item("A5")
                    AAA6 = dr.Item("A6")
                    AAA7 = dr.Item("A7")
                    AAA8 = dr.Item("A8")
                End If
                ' Closed before the next row so that the connection is free for the next lookup.
                conn.Close()
            Else
                ' The values are compared as strings, so a DBNull value matches an empty one and
                ' does not trigger a new lookup.
                If 未入庫_dgv.Rows(i).Cells("規格庫抬頭指定").Value.ToString <> 未入庫_dgv.Rows(i - 1).Cells("規格庫抬頭指定").Value.ToString Then
                    AAA1 = ""
                    AAA2 = ""
                    AAA3 = ""
                    AAA4 = ""
                    AAA5 = ""
                    AAA6 = ""
                    AAA7 = ""
                    AAA8 = ""
                    PA3 = 未入庫_dgv.Rows(i).Cells("規格庫抬頭指定").Value
                    SQL_規格庫抬頭讀取()
                    If dr.Read Then
                        AAA1 = dr.Item("A1")
                        AAA2 = dr.Item("A2")
                        AAA3 = dr.Item("A3")
                        AAA4 = dr.Item("A4")
                        AAA5 = dr.Item("A5")
                        AAA6 = dr.Item("A6")
                        AAA7 = dr.Item("A7")
                        AAA8 = dr.Item("A8")
                    End If
                    conn.Close()
                End If
            End If

            物料規格 = ""
            ' Detailed mode pairs each non-empty value with its label as label=value; for example,
            ' 規格 "100" with AAA1 "L1", an empty A2, and A3 "5" with AAA3 "L3" give "L1=100、L3=5".
            If 詳細資料2_ch.Checked = True Then

                ' 規格 is taken first and needs no separator check, since 物料規格 was just reset to
                ' empty.
                If 未入庫_dgv.Rows(i).Cells("規格").Value.ToString <> "" Then
                    Dim XX1 As String = AAA1 & "=" & 未入庫_dgv.Rows(i).Cells("規格").Value.ToString
                    物料規格 = XX1
                End If
                If 未入庫_dgv.Rows(i).Cells("A2").Value.ToString <> "" Then
                    Dim XX1 As String = AAA2 & "=" & 未入庫_dgv.Rows(i).Cells("A2").Value
                    ' The 、 separator is added only between parts, so an empty 規格 does not leave a
                    ' leading separator.
                    If 物料規格 = "" Then
                        物料規格 = XX1
                    Else
                        物料規格 = 物料規格 & "、" & XX1
                    End If
                End If
                If 未入庫_dgv.Rows(i).Cells("A3").Value.ToString <> "" Then
                    Dim XX1 As String = AAA3 & "=" & 未入庫_dgv.Rows(i).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = XX1
                    Else
                        物料規格 = 物料規格 & "、" & XX1
                    End If
                End If
                If 未入庫_dgv.Rows(i).Cells("A4").Value.ToString <> "" Then
                    Dim XX1 As String = AAA4 & "=" & 未入庫_dgv.Rows(i).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = XX1
                    Else
                        物料規格 = 物料規格 & "、" & XX1
                    End If
                End If
                If 未入庫_dgv.Rows(i).Cells("A5").Value.ToString <> "" Then
                    Dim XX1 As String = AAA5 & "=" & 未入庫_dgv.Rows(i).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = XX1
                    Else
                        物料規格 = 物料規格 & "、" & XX1
                    End If
                End If
                If 未入庫_dgv.Rows(i).Cells("A6").Value.ToString <> "" Then
                    Dim XX1 As String = AAA6 & "=" & 未入庫_dgv.Rows(i).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = XX1
                    Else
                        物料規格 = 物料規格 & "、" & XX1
                    End If
                End If
                If 未入庫_dgv.Rows(i).Cells("A7").Value.ToString <> "" Then
                    Dim XX1 As String = AAA7 & "=" & 未入庫_dgv.Rows(i).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = XX1
                    Else
                        物料規格 = 物料規格 & "、" & XX1
                    End If
                End If
                ' After A8 the built text replaces the row's 規格 cell in the bound table; if all
                ' eight values are empty the cell becomes empty.
                If 未入庫_dgv.Rows(i).Cells("A8").Value.ToString <> "" Then
                    Dim XX1 As String = AAA8 & "=" & 未入庫_dgv.Rows(i).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = XX1
                    Else
                        物料規格 = 物料規格 & "、" & XX1
                    End If
                End If
            Else
                ' Plain mode joins the values without labels, so the same example row gives
                ' "100、5".
                If 未入庫_dgv.Rows(i).Cells("規格").Value.ToString <> "" Then
                    Dim XX1 As String = 未入庫_dgv.Rows(i).Cells("規格").Value.ToString
                    物料規格 = XX1
                End If
                If 未入庫_dgv.Rows(i).Cells("A2").Value.ToString <> "" Then
                    Dim XX1 As String = 未入庫_dgv.Rows(i).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = XX1
                    Else
                        物料規格 = 物料規格 & "、" & XX1
                    End If
                End If
                If 未入庫_dgv.Rows(i).Cells("A3").Value.ToString <> "" Then
                    Dim XX1 As String = 未入庫_dgv.Rows(i).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = XX1
                    Else
                        物料規格 = 物料規格 & "、" & XX1
                    End If
                End If
                If 未入庫_dgv.Rows(i).Cells("A4").Value.ToString <> "" Then
                    Dim XX1 As String = 未入庫_dgv.Rows(i).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = XX1
                    Else
                        物料規格 = 物料規格 & "、" & XX1
                    End If
                End If
                If 未入庫_dgv.Rows(i).Cells("A5").Value.ToString <> "" Then
                    Dim XX1 As String = 未入庫_dgv.Rows(i).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = XX1
                    Else
                        物料規格 = 物料規格 & "、" & XX1
                    End If
                End If
                If 未入庫_dgv.Rows(i).Cells("A6").Value.ToString <> "" Then
                    Dim XX1 As String = 未入庫_dgv.Rows(i).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = XX1
                    Else
                        物料規格 = 物料規格 & "、" & XX1
                    End If
                End If
                If 未入庫_dgv.Rows(i).Cells("A7").Value.ToString <> "" Then
                    Dim XX1 As String = 未入庫_dgv.Rows(i).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = XX1
                    Else
                        物料規格 = 物料規格 & "、" & XX1
                    End If
                End If
                ' As in detailed mode, A8 is the last part, and the joined text is written back
                ' into 規格 right after this block.
                If 未入庫_dgv.Rows(i).Cells("A8").Value.ToString <> "" Then
                    Dim XX1 As String = 未入庫_dgv.Rows(i).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = XX1
                    Else
                        物料規格 = 物料規格 & "、" & XX1
                    End If
                End If
            End If
            未入庫_dgv.Rows(i).Cells("規格").Value = 物料規格

        Next


    End Sub

End Class

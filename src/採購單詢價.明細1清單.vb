' Loads the detail lines of one purchase-order inquiry into 明細1_dgv and then rewrites two columns
' of every loaded row for display. The order number goes from 採購單號_tb into PA2, a query helper is
' run, and its adapter da fills a fresh DataSet whose first table becomes the grid source. Each
' row then gets a two-digit-style 項次 number, and its 規格 cell is rebuilt from the 規格 and A2–A8
' cells, optionally labelled with AAA1–AAA8. Those labels are read through a second helper that
' takes PA3 and PA20 and leaves its result in dr. Nothing is passed as arguments: PA2, PA3, PA20,
' da, dr, conn, 新項次 and the AAA fields are shared with the rest of the form, so values must be set
' before each helper call.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient


Partial Public Class 採購單詢價
    Inherits Form

    ''' <summary>
    ''' Has no parameters and no return value; its only outputs are the grid contents and the shared
    ''' fields it leaves behind, such as 新項次, AAA1–AAA8 and 物料規格, which still hold the last row's
    ''' values when it ends.
    ''' </summary>
    Private Sub Set_採購單清單1()
        ' A new DataSet is built on every call, and the grid is detached before filling, so rows
        ' from a previously shown order are not mixed into this one.
        Dim myData As New DataSet
        明細1_dgv.DataSource = Nothing
        myData.Clear()
        明細1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        明細1_dgv.ColumnHeadersHeight = 40 '欄位高度40
        '屏蔽增加行
        明細1_dgv.AllowUserToAddRows = False
        明細1_dgv.RowTemplate.Height = 25
        ' The order number must be in PA2 before the helper runs, and da is used right after the
        ' helper returns, so the helper has to leave da ready to fill.
        PA2 = 採購單號_tb.Text
        SQL_請採購系統管理.SQL_採購單詢價_明細()
        ' Only the first table of the filled set is bound below; any further result sets the
        ' adapter returns are ignored.
        da.Fill(myData)
        '-----------
        '請採購性能上放棄satndby_cn，改用conn
        '-----------
        明細1_dgv.DataSource = myData.Tables(0)
        ' The shared connection is closed once the detail rows are loaded; each header lookup
        ' further down closes it again after reading dr in the same way.
        conn.Close()
        ' In normal mode column index 25 is shown with a fill weight of 80 and the column named
        ' "Image" is set to zoom, which scales each picture to the cell while keeping its
        ' proportions.
        If Not 低網速模式 Then
            明細1_dgv.Columns(25).FillWeight = 80
            明細1_dgv.Columns(25).Visible = True
            ' The cast needs the "Image" column to be generated as an image column; if it were a
            ' text column the CType would throw.
            With CType(明細1_dgv.Columns("Image"), DataGridViewImageColumn)
                .ImageLayout = DataGridViewImageCellLayout.Zoom
            End With
        Else
            ' In low-speed mode column 25 is hidden only when the grid has exactly 26 columns,
            ' that is when it is the last one; with any other count it stays as generated.
            If 明細1_dgv.Columns.Count = 26 Then
                明細1_dgv.Columns(25).Visible = False
            End If
        End If
        '=====================================
        新項次 = "00"
        ' AllowUserToAddRows was turned off above, so Rows.Count holds no blank new-entry row and
        ' every index visited is a real data row. With zero rows the loop body never runs and no
        ' lookup is made.
        For myCounter = 0 To 明細1_dgv.Rows.Count - 1
            ' "00" + 1 gives 1, which becomes "01". "09" + 1 gives 10, which is stored unpadded.
            ' From the 100th row on, the number is also stored unpadded.
            NUM1 = 新項次 + 1
            ' The two branches cover every value of NUM1, so 新項次 is reassigned on each pass and
            ' the next row counts on from it.
            If NUM1 < 10 Then
                新項次 = "0" & NUM1
            ElseIf NUM1 > 9 Then
                新項次 = NUM1
            End If
            明細1_dgv.Rows(myCounter).Cells("項次").Value = 新項次
            ' Header labels are looked up for the first row and then only when the 規格庫抬頭指定 value
            ' changes from the previous row, so AAA1–AAA8 carry over between neighbouring rows
            ' that share a header.
            If myCounter = 0 Then
                ' PA3 and PA20 are the inputs the lookup helper is given, so both are set before
                ' the call. PA20 takes the current language choice, which means the labels follow
                ' 系統語言_cb.
                PA3 = 明細1_dgv.Rows(myCounter).Cells("規格庫抬頭指定").Value
                PA20 = 系統語言_cb.Text
                ' The helper leaves its reader in dr; only the first row it returns is read, and
                ' any further rows are ignored.
                SQL_請採購系統管理.SQL_規格庫抬頭讀取_列印用()
                ' If the lookup returns no row, AAA1 to AAA8 are cleared.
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
                ' Closing here pairs with the helper call above, so each lookup ends with the
                ' shared connection closed before the next row is processed.
                conn.Close()
            Else
                ' The comparison is made on ToString of both cells, so a DBNull next to an empty
                ' string counts as unchanged. For example, headers X, X, Y, X on rows 0–3 cause
                ' lookups on rows 0, 2 and 3, because only adjacency is checked.
                If 明細1_dgv.Rows(myCounter).Cells("規格庫抬頭指定").Value.ToString <> 明細1_dgv.Rows(myCounter - 1).Cells("規格庫抬頭指定").Value.ToString Then
                    PA3 = 明細1_dgv.Rows(myCounter).Cells("規格庫抬頭指定").Value
                    PA20 = 系統語言_cb.Text
                    SQL_請採購系統管理.SQL_規格庫抬頭讀取_列印用()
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
            ' Str1–Str8 are scratch pieces: each is assigned just before it is used in the same
            ' branch, so a value left from an earlier row is never appended.
            Dim Str1 As String
            Dim Str2 As String
            Dim Str3 As String
            Dim Str4 As String
            Dim Str5 As String
            Dim Str6 As String
            Dim Str7 As String
            Dim Str8 As String
            物料規格 = ""
            ' With detail checked, each non-empty field becomes "label=value" and the pieces are
            ' joined with "、". For example, 規格 "M6", A2 empty and A3 "SUS" give AAA1 & "=M6、" &
            ' AAA3 & "=SUS", with the empty A2 left out entirely.
            If 詳細資料2_ch.Checked = True Then
                ' Testing ToString against "" skips both empty strings and database nulls, because
                ' DBNull.Value.ToString returns an empty string.
                If 明細1_dgv.Rows(myCounter).Cells("規格").Value.ToString <> "" Then
                    Str1 = AAA1 & "=" & 明細1_dgv.Rows(myCounter).Cells("規格").Value.ToString
                    物料規格 = Str1
                End If
                ' Every later field follows the same rule: the first non-empty piece starts the
                ' text, and each one after it is added behind a "、", so no separator ever leads or
                ' doubles.
                If 明細1_dgv.Rows(myCounter).Cells("A2").Value.ToString <> "" Then
                    Str2 = AAA2 & "=" & 明細1_dgv.Rows(myCounter).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = Str2
                    Else
                        物料規格 = 物料規格 & "、" & Str2
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A3").Value.ToString <> "" Then
                    Str3 = AAA3 & "=" & 明細1_dgv.Rows(myCounter).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = Str3
                    Else
                        物料規格 = 物料規格 & "、" & Str3
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A4").Value.ToString <> "" Then
                    Str4 = AAA4 & "=" & 明細1_dgv.Rows(myCounter).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = Str4
                    Else
                        物料規格 = 物料規格 & "、" & Str4
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A5").Value.ToString <> "" Then
                    Str5 = AAA5 & "=" & 明細1_dgv.Rows(myCounter).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = Str5
                    Else
                        物料規格 = 物料規格 & "、" & Str5
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A6").Value.ToString <> "" Then
                    Str6 = AAA6 & "=" & 明細1_dgv.Rows(myCounter).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = Str6
                    Else
                        物料規格 = 物料規格 & "、" & Str6
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A7").Value.ToString <> "" Then
                    Str7 = AAA7 & "=" & 明細1_dgv.Rows(myCounter).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = Str7
                    Else
                        物料規格 = 物料規格 & "、" & Str7
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A8").Value.ToString <> "" Then
                    Str8 = AAA8 & "=" & 明細1_dgv.Rows(myCounter).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = Str8
                    Else
                        物料規格 = 物料規格 & "、" & Str8
                    End If
                End If
            Else
                ' Without detail, the same fields are joined by "、" as bare values with no labels.
                ' The same row as above becomes "M6、SUS".
                If 明細1_dgv.Rows(myCounter).Cells("規格").Value.ToString <> "" Then
                    Str1 = 明細1_dgv.Rows(myCounter).Cells("規格").Value.ToString
                    物料規格 = Str1
                End If
                ' The value itself is appended here, not its ToString, so the string is formed by
                ' VB's implicit conversion of the cell object.
                If 明細1_dgv.Rows(myCounter).Cells("A2").Value.ToString <> "" Then
                    Str2 = 明細1_dgv.Rows(myCounter).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = Str2
                    Else
                        物料規格 = 物料規格 & "、" & Str2
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A3").Value.ToString <> "" Then
                    Str3 = 明細1_dgv.Rows(myCounter).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = Str3
                    Else
                        物料規格 = 物料規格 & "、" & Str3
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A4").Value.ToString <> "" Then
                    Str4 = 明細1_dgv.Rows(myCounter).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = Str4
                    Else
                        物料規格 = 物料規格 & "、" & Str4
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A5").Value.ToString <> "" Then
                    Str5 = 明細1_dgv.Rows(myCounter).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = Str5
                    Else
                        物料規格 = 物料規格 & "、" & Str5
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A6").Value.ToString <> "" Then
                    Str6 = 明細1_dgv.Rows(myCounter).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = Str6
                    Else
                        物料規格 = 物料規格 & "、" & Str6
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A7").Value.ToString <> "" Then
                    Str7 = 明細1_dgv.Rows(myCounter).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = Str7
                    Else
                        物料規格 = 物料規格 & "、" & Str7
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A8").Value.ToString <> "" Then
                    Str8 = 明細1_dgv.Rows(myCounter).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = Str8
                    Else
                        物料規格 = 物料規格 & "、" & Str8
                    End If
                End If
            End If
            ' This chain runs after the detail choice above, so for these catalogues the labels
            ' appear whether or not detail is checked. The parts are joined with " - " instead of
            ' "、". For these catalogues, the text built above is replaced.
            If 明細1_dgv.Rows(myCounter).Cells("規格庫編號").Value = "SQLB03" Then
                物料規格 = ""
                ' For SQLB03 only 規格, A2 and A3 are used, so anything in A4–A8 is dropped from the
                ' text. For example, 規格 "M6", A2 empty, A3 "SUS" and A4 "X" give AAA1 & "=M6 - " &
                ' AAA3 & "=SUS".
                If 明細1_dgv.Rows(myCounter).Cells("規格").Value.ToString <> "" Then
                    Str1 = AAA1 & "=" & 明細1_dgv.Rows(myCounter).Cells("規格").Value.ToString
                    物料規格 = Str1
                End If
                ' The joining rule matches the earlier chains, where the first non-empty piece
                ' starts the text, but here the separator is " - ".
                If 明細1_dgv.Rows(myCounter).Cells("A2").Value.ToString <> "" Then
                    Str2 = AAA2 & "=" & 明細1_dgv.Rows(myCounter).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = Str2
                    Else
                        物料規格 = 物料規格 & " - " & Str2
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A3").Value.ToString <> "" Then
                    Str3 = AAA3 & "=" & 明細1_dgv.Rows(myCounter).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = Str3
                    Else
                        物料規格 = 物料規格 & " - " & Str3
                    End If
                End If
            ElseIf 明細1_dgv.Rows(myCounter).Cells("規格庫編號").Value = "SQLB04" Then
                物料規格 = ""
                ' SQLB04 takes one more field than SQLB03, running from 規格 through A4; A5–A8 are
                ' not shown.
                If 明細1_dgv.Rows(myCounter).Cells("規格").Value.ToString <> "" Then
                    Str1 = AAA1 & "=" & 明細1_dgv.Rows(myCounter).Cells("規格").Value.ToString
                    物料規格 = Str1
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A2").Value.ToString <> "" Then
                    Str2 = AAA2 & "=" & 明細1_dgv.Rows(myCounter).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = Str2
                    Else
                        物料規格 = 物料規格 & " - " & Str2
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A3").Value.ToString <> "" Then
                    Str3 = AAA3 & "=" & 明細1_dgv.Rows(myCounter).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = Str3
                    Else
                        物料規格 = 物料規格 & " - " & Str3
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A4").Value.ToString <> "" Then
                    Str4 = AAA4 & "=" & 明細1_dgv.Rows(myCounter).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = Str4
                    Else
                        物料規格 = 物料規格 & " - " & Str4
                    End If
                End If
            ElseIf 明細1_dgv.Rows(myCounter).Cells("規格庫編號").Value = "SQLB05" Then
                物料規格 = ""
                ' SQLB05 runs from 規格 through A5; A6–A8 are not shown.
                If 明細1_dgv.Rows(myCounter).Cells("規格").Value.ToString <> "" Then
                    Str1 = AAA1 & "=" & 明細1_dgv.Rows(myCounter).Cells("規格").Value.ToString
                    物料規格 = Str1
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A2").Value.ToString <> "" Then
                    Str2 = AAA2 & "=" & 明細1_dgv.Rows(myCounter).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = Str2
                    Else
                        物料規格 = 物料規格 & " - " & Str2
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A3").Value.ToString <> "" Then
                    Str3 = AAA3 & "=" & 明細1_dgv.Rows(myCounter).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = Str3
                    Else
                        物料規格 = 物料規格 & " - " & Str3
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A4").Value.ToString <> "" Then
                    Str4 = AAA4 & "=" & 明細1_dgv.Rows(myCounter).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = Str4
                    Else
                        物料規格 = 物料規格 & " - " & Str4
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A5").Value.ToString <> "" Then
                    Str5 = AAA5 & "=" & 明細1_dgv.Rows(myCounter).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = Str5
                    Else
                        物料規格 = 物料規格 & " - " & Str5
                    End If
                End If
            ElseIf 明細1_dgv.Rows(myCounter).Cells("規格庫編號").Value = "SQLB06" Then
                物料規格 = ""
                ' SQLB06 runs from 規格 through A6; A7 and A8 are not shown.
                If 明細1_dgv.Rows(myCounter).Cells("規格").Value.ToString <> "" Then
                    Str1 = AAA1 & "=" & 明細1_dgv.Rows(myCounter).Cells("規格").Value.ToString
                    物料規格 = Str1
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A2").Value.ToString <> "" Then
                    Str2 = AAA2 & "=" & 明細1_dgv.Rows(myCounter).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = Str2
                    Else
                        物料規格 = 物料規格 & " - " & Str2
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A3").Value.ToString <> "" Then
                    Str3 = AAA3 & "=" & 明細1_dgv.Rows(myCounter).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = Str3
                    Else
                        物料規格 = 物料規格 & " - " & Str3
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A4").Value.ToString <> "" Then
                    Str4 = AAA4 & "=" & 明細1_dgv.Rows(myCounter).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = Str4
                    Else
                        物料規格 = 物料規格 & " - " & Str4
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A5").Value.ToString <> "" Then
                    Str5 = AAA5 & "=" & 明細1_dgv.Rows(myCounter).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = Str5
                    Else
                        物料規格 = 物料規格 & " - " & Str5
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A6").Value.ToString <> "" Then
                    Str6 = AAA6 & "=" & 明細1_dgv.Rows(myCounter).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = Str6
                    Else
                        物料規格 = 物料規格 & " - " & Str6
                    End If
                End If
            ElseIf 明細1_dgv.Rows(myCounter).Cells("規格庫編號").Value = "SQLB07" Then
                物料規格 = ""
                ' SQLB07 runs from 規格 through A7; only A8 is left out.
                If 明細1_dgv.Rows(myCounter).Cells("規格").Value.ToString <> "" Then
                    Str1 = AAA1 & "=" & 明細1_dgv.Rows(myCounter).Cells("規格").Value.ToString
                    物料規格 = Str1
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A2").Value.ToString <> "" Then
                    Str2 = AAA2 & "=" & 明細1_dgv.Rows(myCounter).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = Str2
                    Else
                        物料規格 = 物料規格 & " - " & Str2
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A3").Value.ToString <> "" Then
                    Str3 = AAA3 & "=" & 明細1_dgv.Rows(myCounter).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = Str3
                    Else
                        物料規格 = 物料規格 & " - " & Str3
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A4").Value.ToString <> "" Then
                    Str4 = AAA4 & "=" & 明細1_dgv.Rows(myCounter).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = Str4
                    Else
                        物料規格 = 物料規格 & " - " & Str4
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A5").Value.ToString <> "" Then
                    Str5 = AAA5 & "=" & 明細1_dgv.Rows(myCounter).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = Str5
                    Else
                        物料規格 = 物料規格 & " - " & Str5
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A6").Value.ToString <> "" Then
                    Str6 = AAA6 & "=" & 明細1_dgv.Rows(myCounter).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = Str6
                    Else
                        物料規格 = 物料規格 & " - " & Str6
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A7").Value.ToString <> "" Then
                    Str7 = AAA7 & "=" & 明細1_dgv.Rows(myCounter).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = Str7
                    Else
                        物料規格 = 物料規格 & " - " & Str7
                    End If
                End If
            ElseIf 明細1_dgv.Rows(myCounter).Cells("規格庫編號").Value = "SQLB08" Then
                物料規格 = ""
                ' SQLB08 uses all eight fields, giving the same pieces as the detailed form but
                ' joined with " - ". A 規格庫編號 matching none of SQLB03–SQLB08 keeps the text built
                ' by the checked or unchecked branch.
                If 明細1_dgv.Rows(myCounter).Cells("規格").Value.ToString <> "" Then
                    Str1 = AAA1 & "=" & 明細1_dgv.Rows(myCounter).Cells("規格").Value.ToString
                    物料規格 = Str1
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A2").Value.ToString <> "" Then
                    Str2 = AAA2 & "=" & 明細1_dgv.Rows(myCounter).Cells("A2").Value
                    If 物料規格 = "" Then
                        物料規格 = Str2
                    Else
                        物料規格 = 物料規格 & " - " & Str2
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A3").Value.ToString <> "" Then
                    Str3 = AAA3 & "=" & 明細1_dgv.Rows(myCounter).Cells("A3").Value
                    If 物料規格 = "" Then
                        物料規格 = Str3
                    Else
                        物料規格 = 物料規格 & " - " & Str3
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A4").Value.ToString <> "" Then
                    Str4 = AAA4 & "=" & 明細1_dgv.Rows(myCounter).Cells("A4").Value
                    If 物料規格 = "" Then
                        物料規格 = Str4
                    Else
                        物料規格 = 物料規格 & " - " & Str4
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A5").Value.ToString <> "" Then
                    Str5 = AAA5 & "=" & 明細1_dgv.Rows(myCounter).Cells("A5").Value
                    If 物料規格 = "" Then
                        物料規格 = Str5
                    Else
                        物料規格 = 物料規格 & " - " & Str5
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A6").Value.ToString <> "" Then
                    Str6 = AAA6 & "=" & 明細1_dgv.Rows(myCounter).Cells("A6").Value
                    If 物料規格 = "" Then
                        物料規格 = Str6
                    Else
                        物料規格 = 物料規格 & " - " & Str6
                    End If
                End If
                If 明細1_dgv.Rows(myCounter).Cells("A7").Value.ToString <> "" Then
                    Str7 = AAA7 & "=" & 明細1_dgv.Rows(myCounter).Cells("A7").Value
                    If 物料規格 = "" Then
                        物料規格 = Str7
                    Else
                        物料規格 = 物料規格 & " - " & Str7
                    End If
                End If
                ' After this chain the result is written back into the row's own 規格 cell. All
                ' reads of 規格 for this row happen before that write, so the order matters. A row
                ' whose fields are all empty ends with an empty 規格, and because the grid is bound,
                ' the change also lands in the loaded table.
                If 明細1_dgv.Rows(myCounter).Cells("A8").Value.ToString <> "" Then
                    Str8 = AAA8 & "=" & 明細1_dgv.Rows(myCounter).Cells("A8").Value
                    If 物料規格 = "" Then
                        物料規格 = Str8
                    Else
                        物料規格 = 物料規格 & " - " & Str8
                    End If
                End If
            End If
            明細1_dgv.Rows(myCounter).Cells("規格").Value = 物料規格
        Next
        '==================================
    End Sub

End Class

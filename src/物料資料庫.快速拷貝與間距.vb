' Handles the material form's quick-copy button, its spacing and search toggles, its group panels
' and the bulk tick boxes of a detail grid. The copy handler checks the new material code for
' duplicates, then writes the master record, its unit, a new image serial and an info-control
' record, and finally one spec row per line of 物料明細4_dgv. The handlers pass values to the SQL
' helpers through the shared fields PA, PA1 to PA12, PA21 and PA50, and they read results through
' dr and close conn after each query. Because the same fields are reused, each block must set its
' values immediately before the call that reads them. Most spacing handlers set the BL1 flag to
' True around a refresh call and reset it and PA1 afterwards.
Imports System.ComponentModel
Imports System.Management

Partial Public Class 物料資料庫
    Inherits Form

    ''' <summary>
    ''' Copies the material on screen under the code in 料号原则5_tb. Each write step runs only after
    ''' the duplicate check finds no existing row, and every later step overwrites the PA fields
    ''' that earlier steps used.
    ''' </summary>
    Private Sub 資料複製1_bt_Click(sender As Object, e As EventArgs) Handles 資料複製1_bt.Click
        Dim 圖檔編號 As String
        Dim 後四碼數 As Integer

        ' Or evaluates both sides, so an empty code or an empty name stops the method before any
        ' database call.
        If 料號原則5_tb.Text = "" Or 物料品名2_tb.Text = "" Then
            MsgBox("資料有缺或有誤，請重新檢查!!")
            Exit Sub
        Else
            ' The duplicate-check helper reads PA. If dr.Read returns a row, the code already
            ' exists and nothing is written.
            PA = 料號原則5_tb.Text
            SQL_物料資料庫_物料編碼庫重複確認()
            If dr.Read Then
                MsgBox("資料重複，請從新輸入或檢查?")
                conn.Close()
                dr.Close()
                Exit Sub
            Else
                conn.Close()
                dr.Close()
                ' PA4 is fixed to "PCS" for the insert. The unit update that follows receives
                ' 單位_tb.Text in PA1 instead.
                PA1 = 群組碼6_tb.Text
                PA2 = 料號原則5_tb.Text
                PA3 = 物料品名2_tb.Text
                PA4 = "PCS"
                SQL_物料資料庫_物料編碼庫新增()
                ' PA1 to PA3 are reassigned in a different order for the unit update, so a
                ' leftover value from the insert would go to the wrong column.
                PA1 = 單位_tb.Text
                PA2 = 群組碼6_tb.Text
                PA3 = 料號原則5_tb.Text
                SQL_物料編碼庫_單位修改()


                圖檔編號 = 圖檔編號1_tb.Text

                ' The old image number was captured in 圖檔編號 before this query because 圖檔編號1_tb is
                ' overwritten with the new serial below. 複製圖檔 receives the old number in PA4 and
                ' the new one in PA5.
                SQL_物料資料庫_物料圖片流水號最後一筆()

                If dr.Read Then
                    ' Only the rightmost eight characters of the last serial are parsed. For
                    ' example, "PG00000042" gives 42. Double.Parse throws if those characters are
                    ' not numeric.
                    EDR = Double.Parse(Microsoft.VisualBasic.Right(dr("圖片流水號").ToString, 8))
                Else
                    ' When no serial exists yet, the count starts at 0, so the first serial
                    ' becomes PG00000001.
                    EDR = 0
                End If
                conn.Close()

                EDR += 1

                ' Pads the number to eight digits after "PG". For example, EDR 42 matches the 9 to
                ' 100 branch: "PG000000" & 42 gives "PG00000042". EDR 7 gives "PG0000000" & 7,
                ' which is "PG00000007".
                If EDR < 10 Then
                    ESTR = "PG0000000" & EDR
                ElseIf EDR > 9 And EDR < 100 Then
                    ESTR = "PG000000" & EDR
                ElseIf EDR > 99 And EDR < 1000 Then
                    ESTR = "PG00000" & EDR
                ElseIf EDR > 999 And EDR < 10000 Then
                    ESTR = "PG0000" & EDR
                ElseIf EDR > 9999 And EDR < 100000 Then
                    ESTR = "PG000" & EDR
                ElseIf EDR > 99999 And EDR < 1000000 Then
                    ESTR = "PG00" & EDR
                ElseIf EDR > 999999 And EDR < 10000000 Then
                    ESTR = "PG0" & EDR
                ElseIf EDR > 9999999 Then
                    ESTR = "PG" & EDR
                End If

                圖檔編號1_tb.Text = ESTR

                ' PA2 is set again here because the unit update changed it, and the image copy
                ' needs the material code.
                PA4 = 圖檔編號
                PA5 = 圖檔編號1_tb.Text
                PA2 = 料號原則5_tb.Text

                SQL_物料資料庫_複製圖檔()


                ' The info-control insert reads PA6 to PA10: name, group, code, spec-library
                ' number and spec-library header.
                PA6 = 物料品名2_tb.Text
                PA7 = 群組碼6_tb.Text
                PA8 = 料號原則5_tb.Text
                PA9 = 規格庫編號5_cb.Text
                PA10 = 規格庫抬頭指定5_cb.Text

                式共用2()
                SQL_物料資料庫_物料資訊控制表新增()
                SET_新增按鈕程式共用3()


                ' PA1 holds the code that becomes the prefix of every generated part number in the
                ' loop.
                PA = 料號原則5_tb.Text
                PA1 = 料號原則5_tb.Text

                ' PA3 and PA4 were last set for the image copy, so they are reset to group and
                ' code before the loop. The loop itself changes only PA2, PA5 to PA12 and PA50.
                PA3 = 群組碼6_tb.Text
                PA4 = 料號原則5_tb.Text

                資料數 = 物料明細4_dgv.Rows.Count

                ' Each grid row gets its own suffix query, so suffixes rise by one per inserted
                ' row.
                For i = 0 To 物料明細4_dgv.Rows.Count - 1
                    MyMod.進度條()

                    SQL_物料規格表_後四碼()

                    ' The next suffix is the stored 後四碼 plus one, padded to four digits. For
                    ' example, "0007" gives 8 and then "0008", and "0099" gives 100 and then
                    ' "0100". If no row exists, or Val finds no number and returns 0, the result
                    ' is "0001".
                    If dr.Read() Then
                        後四碼數 = Val(dr("後四碼")) + 1
                        If 後四碼數 < 10 Then
                            原始料號2_tb.Text = "000" & 後四碼數
                        ElseIf 後四碼數 > 9 And 後四碼數 < 100 Then
                            原始料號2_tb.Text = "00" & 後四碼數
                        ElseIf 後四碼數 > 99 And 後四碼數 < 1000 Then
                            原始料號2_tb.Text = "0" & 後四碼數
                        ElseIf 後四碼數 > 999 Then
                            原始料號2_tb.Text = 後四碼數
                        End If
                    Else
                        原始料號2_tb.Text = "0001"
                    End If
                    ' conn is closed after each read so the next helper in the same iteration can
                    ' open it again.
                    conn.Close()

                    ' PA2 takes the new suffix. Grid columns 4 to 11 map in order to PA5 to PA12.
                    PA2 = 原始料號2_tb.Text
                    PA5 = 物料明細4_dgv.Item(4, i).Value.ToString
                    PA6 = 物料明細4_dgv.Item(5, i).Value.ToString
                    PA7 = 物料明細4_dgv.Item(6, i).Value.ToString
                    PA8 = 物料明細4_dgv.Item(7, i).Value.ToString
                    PA9 = 物料明細4_dgv.Item(8, i).Value.ToString
                    PA10 = 物料明細4_dgv.Item(9, i).Value.ToString
                    PA11 = 物料明細4_dgv.Item(10, i).Value.ToString
                    PA12 = 物料明細4_dgv.Item(11, i).Value.ToString

                    ' With only 兩碼_ch ticked, code and suffix are joined by a hyphen. For example,
                    ' PA1 "AB12" and PA2 "0008" give "AB12-0008". Any other combination of the two
                    ' boxes gives "AB120008".
                    If 兩碼_ch.Checked And Not 四碼_ch.Checked Then
                        PA50 = PA1 & "-" & PA2
                    Else
                        PA50 = PA1 & PA2
                    End If


                    ' The lookup uses PA50. If a spec row with that part number already exists,
                    ' the insert is skipped.
                    SQL_物料規格表_料號查詢()
                    If dr.Read Then
                        conn.Close()
                    Else
                        SQL_物料規格表_新增()
                        conn.Close()
                    End If
                Next

                ' The progress bar is reset only after all rows are processed.
                FH_ERP_SYS.ToolStripProgressBar1.Value = 0

                最終數 = 0

                MsgBox("存檔完成!!")
                conn.Close()
                dr.Close()


                ' BL1 stays True only for the refresh of info-control list 3, which is given the
                ' group in PA1. PA1 and BL1 are cleared right after.
                BL1 = True

                PA1 = 群組碼6_tb.Text
                物料資訊控制表3()

                PA1 = ""

                BL1 = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' These handlers are attached to Click, not CheckedChanged. Setting Checked in code does not
    ''' raise Click, so the three boxes act as one radio group without the handlers calling each
    ''' other. List 1 is then reloaded.
    ''' </summary>
    Private Sub 小間距_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 小間距_ch.Click
        小間距_ch.Checked = True
        中間距_ch.Checked = False
        大間距_ch.Checked = False
        Set_清單1()
    End Sub

    Private Sub 中間距_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 中間距_ch.Click
        小間距_ch.Checked = False
        中間距_ch.Checked = True
        大間距_ch.Checked = False
        Set_清單1()
    End Sub

    Private Sub 大間距_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 大間距_ch.Click
        小間距_ch.Checked = False
        中間距_ch.Checked = False
        大間距_ch.Checked = True
        Set_清單1()
    End Sub

    ''' <summary>
    ''' The second spacing group loads PA2 and PA3 from 料號原則2_tb and 規格庫抬頭指定2_cb before both spec
    ''' reads run.
    ''' </summary>
    Private Sub 小間距1_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 小間距1_ch.Click
        小間距1_ch.Checked = True
        中間距1_ch.Checked = False
        大間距1_ch.Checked = False

        PA2 = 料號原則2_tb.Text
        PA3 = 規格庫抬頭指定2_cb.Text

        讀取料號規格_01()
        讀取料號規格_02()

    End Sub

    ''' <summary>
    ''' Same as the small-spacing handler of this group, with the middle box ticked.
    ''' </summary>
    Private Sub 中間距1_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 中間距1_ch.Click
        小間距1_ch.Checked = False
        中間距1_ch.Checked = True
        大間距1_ch.Checked = False

        PA2 = 料號原則2_tb.Text
        PA3 = 規格庫抬頭指定2_cb.Text

        讀取料號規格_01()
        讀取料號規格_02()
    End Sub

    ''' <summary>
    ''' Same reload, with the large box ticked.
    ''' </summary>
    Private Sub 大間距1_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 大間距1_ch.Click
        小間距1_ch.Checked = False
        中間距1_ch.Checked = False
        大間距1_ch.Checked = True

        PA2 = 料號原則2_tb.Text
        PA3 = 規格庫抬頭指定2_cb.Text

        讀取料號規格_01()
        讀取料號規格_02()
    End Sub
    ''' <summary>
    ''' Spacing groups 2 to 5 each refresh info-control lists 1 to 4, using 群組碼(1) to 群組碼(4) in PA1
    ''' while BL1 is True.
    ''' </summary>
    Private Sub 小間距2_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 小間距2_ch.Click
        小間距2_ch.Checked = True
        中間距2_ch.Checked = False
        大間距2_ch.Checked = False
        BL1 = True
        PA1 = 群組碼(1)
        物料資訊控制表1()
        PA1 = ""

        BL1 = False
    End Sub

    ''' <summary>
    ''' Same refresh of list 1, with the middle box ticked.
    ''' </summary>
    Private Sub 中間距2_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 中間距2_ch.Click
        小間距2_ch.Checked = False
        中間距2_ch.Checked = True
        大間距2_ch.Checked = False
        BL1 = True
        PA1 = 群組碼(1)
        物料資訊控制表1()
        PA1 = ""

        BL1 = False
    End Sub

    ''' <summary>
    ''' Same refresh of list 1, with the large box ticked.
    ''' </summary>
    Private Sub 大間距2_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 大間距2_ch.Click
        小間距2_ch.Checked = False
        中間距2_ch.Checked = False
        大間距2_ch.Checked = True
        BL1 = True
        PA1 = 群組碼(1)
        物料資訊控制表1()
        PA1 = ""

        BL1 = False
    End Sub

    ''' <summary>
    ''' Group 3 refreshes list 2, using 群組碼(2).
    ''' </summary>
    Private Sub 小間距3_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 小間距3_ch.Click
        小間距3_ch.Checked = True
        中間距3_ch.Checked = False
        大間距3_ch.Checked = False
        BL1 = True
        PA1 = 群組碼(2)
        物料資訊控制表2()
        PA1 = ""

        BL1 = False
    End Sub

    Private Sub 中間距3_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 中間距3_ch.Click
        小間距3_ch.Checked = False
        中間距3_ch.Checked = True
        大間距3_ch.Checked = False
        BL1 = True
        PA1 = 群組碼(2)
        物料資訊控制表2()
        PA1 = ""

        BL1 = False
    End Sub

    Private Sub 大間距3_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 大間距3_ch.Click
        小間距3_ch.Checked = False
        中間距3_ch.Checked = False
        大間距3_ch.Checked = True
        BL1 = True
        PA1 = 群組碼(2)
        物料資訊控制表2()
        PA1 = ""

        BL1 = False
    End Sub

    ''' <summary>
    ''' Group 4 refreshes list 3, using 群組碼(3).
    ''' </summary>
    Private Sub 小間距4_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 小間距4_ch.Click
        小間距4_ch.Checked = True
        中間距4_ch.Checked = False
        大間距4_ch.Checked = False
        BL1 = True
        PA1 = 群組碼(3)
        物料資訊控制表3()
        PA1 = ""

        BL1 = False
    End Sub

    Private Sub 中間距4_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 中間距4_ch.Click
        小間距4_ch.Checked = False
        中間距4_ch.Checked = True
        大間距4_ch.Checked = False
        BL1 = True
        PA1 = 群組碼(3)
        物料資訊控制表3()
        PA1 = ""

        BL1 = False
    End Sub

    Private Sub 大間距4_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 大間距4_ch.Click
        小間距4_ch.Checked = False
        中間距4_ch.Checked = False
        大間距4_ch.Checked = True
        BL1 = True
        PA1 = 群組碼(3)
        物料資訊控制表3()
        PA1 = ""

        BL1 = False
    End Sub
    ''' <summary>
    ''' Group 5 refreshes list 4, using 群組碼(4).
    ''' </summary>
    Private Sub 小間距5_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 小間距5_ch.Click
        小間距5_ch.Checked = True
        中間距5_ch.Checked = False
        大間距5_ch.Checked = False
        BL1 = True
        PA1 = 群組碼(4)
        物料資訊控制表4()
        PA1 = ""

        BL1 = False
    End Sub

    Private Sub 中間距5_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 中間距5_ch.Click
        小間距5_ch.Checked = False
        中間距5_ch.Checked = True
        大間距5_ch.Checked = False
        BL1 = True
        PA1 = 群組碼(4)
        物料資訊控制表4()
        PA1 = ""

        BL1 = False
    End Sub

    Private Sub 大間距5_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 大間距5_ch.Click
        小間距5_ch.Checked = False
        中間距5_ch.Checked = False
        大間距5_ch.Checked = True
        BL1 = True
        PA1 = 群組碼(4)
        物料資訊控制表4()
        PA1 = ""

        BL1 = False
    End Sub

    ''' <summary>
    ''' The 首次開啟 guard prevents column changes while the form is still opening. After that, the
    ''' switch makes columns 1 and 2 of 物料編碼_dgv editable only while it is checked.
    ''' </summary>
    Private Sub 批量選擇_ts_ValueChanged(sender As Object, e As EventArgs) Handles 批量選擇_ts.Click
        If 首次開啟 = True Then
            Exit Sub
        End If
        If 批量選擇_ts.Checked = False Then
            物料編碼_dgv.Columns(1).ReadOnly = True
            物料編碼_dgv.Columns(2).ReadOnly = True
        Else
            物料編碼_dgv.Columns(1).ReadOnly = False
            物料編碼_dgv.Columns(2).ReadOnly = False
        End If
    End Sub

    ''' <summary>
    ''' Runs the nine comparison routines in order, then Set_料號使用.
    ''' </summary>
    Private Sub Reset_bt_Click(sender As Object, e As EventArgs) Handles Reset_bt.Click
        Set_比對1()
        Set_比對2()
        Set_比對3()
        Set_比對4()
        Set_比對5()
        Set_比對6()
        Set_比對7()
        Set_比對8()
        Set_比對9()
        Set_料號使用()
    End Sub

    ''' <summary>
    ''' Toggles the group panel. On showing, it centers the panel in Panel8; for example, a width of
    ''' 800 and a panel width of 400 give x = 200.
    ''' </summary>
    Private Sub 修改群組_bt_Click(sender As Object, e As EventArgs) Handles 修改群組_bt.Click
        If 物料群組1_P.Visible = False Then
            物料群組1_P.Visible = True
            物料群組1_P.BringToFront()

            物料群組1_P.Location = New Point((Panel8.Size.Width - 物料群組1_P.Size.Width) / 2, (Panel8.Size.Height - 物料群組1_P.Size.Height) / 2)

        Else
            物料群組1_P.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Toggles the same panel without re-centering it, so it reappears at its last position.
    ''' </summary>
    Private Sub Cancel_bt_Click(sender As Object, e As EventArgs) Handles Cancel_bt.Click
        If 物料群組1_P.Visible = False Then
            物料群組1_P.Visible = True
            物料群組1_P.BringToFront()
        Else
            物料群組1_P.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The panel opens only when the entered text has exactly nine characters. Any other length,
    ''' including a cancelled box, leaves the panel hidden.
    ''' </summary>
    Private Sub 新增圖號群組_bt_Click(sender As Object, e As EventArgs) Handles 新增圖號群組_bt.Click
        If 物料群組2_P.Visible = False Then

            ' Each of the four group codes is the last three characters of a main item, a hyphen,
            ' the input and "系列". For example, "XYZ" and "123456789" give "XYZ-123456789系列".
            PA21 = InputBox("請輸入9碼的設備群組編號 例如 : FENRADEX-024001")

            If Len(PA21) = 9 Then
                物料群組2_P.Visible = True
                物料群組2_P.BringToFront()

                物料群組2_P.Location = New Point((Panel8.Size.Width - 物料群組2_P.Size.Width) / 2, (Panel8.Size.Height - 物料群組2_P.Size.Height) / 2)

                主項目2_cb.Text = 物料主項(0)
                主項目3_cb.Text = 物料主項(1)
                主項目4_cb.Text = 物料主項(2)
                主項目5_cb.Text = 物料主項(3)

                群組碼A_tb.Text = Microsoft.VisualBasic.Right(主項目2_cb.Text, 3) & "-" & PA21 & "系列"
                群組碼B_tb.Text = Microsoft.VisualBasic.Right(主項目3_cb.Text, 3) & "-" & PA21 & "系列"
                群組碼C_tb.Text = Microsoft.VisualBasic.Right(主項目4_cb.Text, 3) & "-" & PA21 & "系列"
                群組碼D_tb.Text = Microsoft.VisualBasic.Right(主項目5_cb.Text, 3) & "-" & PA21 & "系列"
            End If


        Else
            物料群組2_P.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Toggles the second group panel without re-centering it.
    ''' </summary>
    Private Sub Cancel2_bt_Click(sender As Object, e As EventArgs) Handles Cancel2_bt.Click
        If 物料群組2_P.Visible = False Then
            物料群組2_P.Visible = True
            物料群組2_P.BringToFront()
        Else
            物料群組2_P.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Copies the typed keyword into 查詢_tb and reloads list 1 with 查詢 set. 精準 is cleared only after
    ''' the reload has run.
    ''' </summary>
    Private Sub 轉換_bt_Click(sender As Object, e As EventArgs) Handles 關鍵字查詢_bt.Click
        PA1 = InputBox("請輸入物料關鍵字")
        查詢_tb.Text = PA1
        查詢 = True
        Set_清單1()
        精準 = False
    End Sub

    ''' <summary>
    ''' Reloads list 1 using whatever text is already in 查詢_tb.
    ''' </summary>
    Private Sub 關鍵字_bt_Click(sender As Object, e As EventArgs) Handles 關鍵字_bt.Click
        查詢 = True
        Set_清單1()
    End Sub


    ''' <summary>
    ''' Unlike the spacing boxes, S1 to S6 use CheckedChanged, so setting their Checked in code also
    ''' runs them.
    ''' </summary>
    Private Sub S1_ch_CheckedChanged(sender As Object, e As EventArgs) Handles S1_ch.CheckedChanged
        For i = 0 To 物料明細5_dgv.Rows.Count - 1
            ' Only rows whose columns 17 to 23 are all ticked are changed. Every other row keeps
            ' its values.
            If 物料明細5_dgv.Item(17, i).Value = True And 物料明細5_dgv.Item(18, i).Value = True And
                物料明細5_dgv.Item(19, i).Value = True And 物料明細5_dgv.Item(20, i).Value = True And 物料明細5_dgv.Item(21, i).Value = True And
                物料明細5_dgv.Item(22, i).Value = True And 物料明細5_dgv.Item(23, i).Value = True Then
                物料明細5_dgv.Item(16, i).Value = S1_ch.Checked
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each S box writes only its own column, 16 plus its number minus one. A row changes only when
    ''' the other seven of columns 16 to 23 are all True; S2, for example, needs columns 16 and 18
    ''' to 23.
    ''' </summary>
    Private Sub S2_ch_CheckedChanged(sender As Object, e As EventArgs) Handles S2_ch.CheckedChanged
        For i = 0 To 物料明細5_dgv.Rows.Count - 1
            If 物料明細5_dgv.Item(16, i).Value = True And 物料明細5_dgv.Item(18, i).Value = True And
                物料明細5_dgv.Item(19, i).Value = True And 物料明細5_dgv.Item(20, i).Value = True And 物料明細5_dgv.Item(21, i).Value = True And
                物料明細5_dgv.Item(22, i).Value = True And 物料明細5_dgv.Item(23, i).Value = True Then
                物料明細5_dgv.Item(17, i).Value = S2_ch.Checked
            End If
        Next
    End Sub

    ''' <summary>
    ''' S3 writes column 18 when 16, 17 and 19 to 23 are all True.
    ''' </summary>
    Private Sub S3_ch_CheckedChanged(sender As Object, e As EventArgs) Handles S3_ch.CheckedChanged
        For i = 0 To 物料明細5_dgv.Rows.Count - 1
            If 物料明細5_dgv.Item(16, i).Value = True And 物料明細5_dgv.Item(17, i).Value = True And
                物料明細5_dgv.Item(19, i).Value = True And 物料明細5_dgv.Item(20, i).Value = True And 物料明細5_dgv.Item(21, i).Value = True And
                物料明細5_dgv.Item(22, i).Value = True And 物料明細5_dgv.Item(23, i).Value = True Then
                物料明細5_dgv.Item(18, i).Value = S3_ch.Checked
            End If
        Next
    End Sub

    ''' <summary>
    ''' S4 writes column 19 when 16 to 18 and 20 to 23 are all True.
    ''' </summary>
    Private Sub S4_ch_CheckedChanged(sender As Object, e As EventArgs) Handles S4_ch.CheckedChanged
        For i = 0 To 物料明細5_dgv.Rows.Count - 1
            If 物料明細5_dgv.Item(16, i).Value = True And 物料明細5_dgv.Item(17, i).Value = True And 物料明細5_dgv.Item(18, i).Value = True And
                物料明細5_dgv.Item(20, i).Value = True And 物料明細5_dgv.Item(21, i).Value = True And
                物料明細5_dgv.Item(22, i).Value = True And 物料明細5_dgv.Item(23, i).Value = True Then
                物料明細5_dgv.Item(19, i).Value = S4_ch.Checked
            End If
        Next
    End Sub

    ''' <summary>
    ''' S5 writes column 20 when 16 to 19 and 21 to 23 are all True.
    ''' </summary>
    Private Sub S5_ch_CheckedChanged(sender As Object, e As EventArgs) Handles S5_ch.CheckedChanged
        For i = 0 To 物料明細5_dgv.Rows.Count - 1
            If 物料明細5_dgv.Item(16, i).Value = True And 物料明細5_dgv.Item(17, i).Value = True And 物料明細5_dgv.Item(18, i).Value = True And
                物料明細5_dgv.Item(19, i).Value = True And 物料明細5_dgv.Item(21, i).Value = True And
                物料明細5_dgv.Item(22, i).Value = True And 物料明細5_dgv.Item(23, i).Value = True Then
                物料明細5_dgv.Item(20, i).Value = S5_ch.Checked
            End If
        Next
    End Sub

    ''' <summary>
    ''' S6 writes column 21 when 16 to 20, 22 and 23 are all True.
    ''' </summary>
    Private Sub S6_ch_CheckedChanged(sender As Object, e As EventArgs) Handles S6_ch.CheckedChanged
        For i = 0 To 物料明細5_dgv.Rows.Count - 1
            If 物料明細5_dgv.Item(16, i).Value = True And 物料明細5_dgv.Item(17, i).Value = True And 物料明細5_dgv.Item(18, i).Value = True And
                物料明細5_dgv.Item(19, i).Value = True And 物料明細5_dgv.Item(20, i).Value = True And
                物料明細5_dgv.Item(22, i).Value = True And 物料明細5_dgv.Item(23, i).Value = True Then
                物料明細5_dgv.Item(21, i).Value = S6_ch.Checked
            End If
        Next
    End Sub

End Class

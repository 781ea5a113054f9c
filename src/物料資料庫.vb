' A partial Windows Forms class for the material database screen. It rebuilds the level-4 and
' level-5 group dropdowns for three languages, arranges the form inside the MDI parent, and shows
' or hides side panels by window size. Heavy list loading is deferred to a one-shot timer that
' starts once the form is shown. Every query follows the same pattern: the shared PA fields are
' set first, then the SQL_ routine is called, then the shared dr is read and conn is closed.
' 讀取料號規格_01 puts the part's spec library number into KKK2, and 讀取料號規格_02 uses KKK2 to choose which
' spec columns the detail grid shows.
Partial Public Class 物料資料庫
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refills the three level-4 combos, one language at a time. Each pass takes levels 1–3 from
    ''' the language's CA_/CB_/CC_ box and falls back to its DA_/DB_/DC_ box when that box is empty.
    ''' </summary>
    Private Sub 新群組碼4()
        ' Both the items and the typed text are cleared, so nothing from the previous level-3
        ' choice is left in the combos.
        DA_4.Items.Clear()
        DB_4.Items.Clear()
        DC_4.Items.Clear()
        DA_4.Text = ""
        DB_4.Text = ""
        DC_4.Text = ""
        PA30 = "繁體中文"
        ' The CA_ entry wins whenever it is non-empty. For example, CA_1 "" and DA_1 "X" give PA31
        ' "X", while CA_1 "Y" gives "Y" whatever DA_1 holds.
        If CA_1.Text <> "" Then
            PA31 = CA_1.Text
        Else
            PA31 = DA_1.Text
        End If
        If CA_2.Text <> "" Then
            PA32 = CA_2.Text
        Else
            PA32 = DA_2.Text
        End If
        If CA_3.Text <> "" Then
            PA33 = CA_3.Text
        Else
            PA33 = DA_3.Text
        End If

        ' The same query is called three times in this method; only PA30 and the PA31–PA33 values
        ' change between the language passes.
        SQL_新物料群組下拉4()
        Do While dr.Read
            DA_4.Items.Add(dr.Item("第四層"))
        Loop
        ' The reader's connection is closed before the next pass sets new PA values and queries
        ' again.
        conn.Close()

        ' English pass, which uses the CB_/DB_ boxes and fills DB_4.
        PA30 = "English"
        If CB_1.Text <> "" Then
            PA31 = CB_1.Text
        Else
            PA31 = DB_1.Text
        End If
        If CB_2.Text <> "" Then
            PA32 = CB_2.Text
        Else
            PA32 = DB_2.Text
        End If
        If CB_3.Text <> "" Then
            PA33 = CB_3.Text
        Else
            PA33 = DB_3.Text
        End If

        SQL_新物料群組下拉4()
        Do While dr.Read
            DB_4.Items.Add(dr.Item("第四層"))
        Loop
        conn.Close()

        ' Indonesian pass, which uses the CC_/DC_ boxes and fills DC_4.
        PA30 = "Indonesian"
        If CC_1.Text <> "" Then
            PA31 = CC_1.Text
        Else
            PA31 = DC_1.Text
        End If
        If CC_2.Text <> "" Then
            PA32 = CC_2.Text
        Else
            PA32 = DC_2.Text
        End If
        If CC_3.Text <> "" Then
            PA33 = CC_3.Text
        Else
            PA33 = DC_3.Text
        End If

        SQL_新物料群組下拉4()
        Do While dr.Read
            DC_4.Items.Add(dr.Item("第四層"))
        Loop
        conn.Close()
    End Sub

    ''' <summary>
    ''' Level-5 counterpart of 新群組碼4. It adds PA34 from level 4, so the level-4 combos that 新群組碼4
    ''' fills feed into this query. Only the level-5 combos are cleared here.
    ''' </summary>
    Private Sub 新群組碼5()
        DA_5.Items.Clear()
        DB_5.Items.Clear()
        DC_5.Items.Clear()
        DA_5.Text = ""
        DB_5.Text = ""
        DC_5.Text = ""
        PA30 = "繁體中文"
        If CA_1.Text <> "" Then
            PA31 = CA_1.Text
        Else
            PA31 = DA_1.Text
        End If
        If CA_2.Text <> "" Then
            PA32 = CA_2.Text
        Else
            PA32 = DA_2.Text
        End If
        If CA_3.Text <> "" Then
            PA33 = CA_3.Text
        Else
            PA33 = DA_3.Text
        End If
        ' DA_4.Text is the level-4 value picked from the list that 新群組碼4 built. It is used only
        ' when CA_4 is empty.
        If CA_4.Text <> "" Then
            PA34 = CA_4.Text
        Else
            PA34 = DA_4.Text
        End If

        ' The query reads four levels in PA31–PA34, and the 第五層 column of each row becomes one
        ' combo item.
        SQL_新物料群組下拉5()
        Do While dr.Read
            DA_5.Items.Add(dr.Item("第五層"))
        Loop
        conn.Close()

        PA30 = "English"
        If CB_1.Text <> "" Then
            PA31 = CB_1.Text
        Else
            PA31 = DB_1.Text
        End If
        If CB_2.Text <> "" Then
            PA32 = CB_2.Text
        Else
            PA32 = DB_2.Text
        End If
        If CB_3.Text <> "" Then
            PA33 = CB_3.Text
        Else
            PA33 = DB_3.Text
        End If
        If CB_4.Text <> "" Then
            PA34 = CB_4.Text
        Else
            PA34 = DB_4.Text
        End If

        SQL_新物料群組下拉5()
        Do While dr.Read
            DB_5.Items.Add(dr.Item("第五層"))
        Loop
        conn.Close()

        PA30 = "Indonesian"
        If CC_1.Text <> "" Then
            PA31 = CC_1.Text
        Else
            PA31 = DC_1.Text
        End If
        If CC_2.Text <> "" Then
            PA32 = CC_2.Text
        Else
            PA32 = DC_2.Text
        End If
        If CC_3.Text <> "" Then
            PA33 = CC_3.Text
        Else
            PA33 = DC_3.Text
        End If
        If CC_4.Text <> "" Then
            PA34 = CC_4.Text
        Else
            PA34 = DC_4.Text
        End If

        SQL_新物料群組下拉5()
        Do While dr.Read
            DC_5.Items.Add(dr.Item("第五層"))
        Loop
        conn.Close()
    End Sub

    ''' <summary>
    ''' Maximizes the parent, docks this form as its MDI child and maximizes it. 首次開啟 is set True
    ''' here so that SizeChanged skips the panel layout until Shown has captured the splitter width.
    ''' </summary>
    Private Sub 物料資料庫_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FH_ERP_SYS.WindowState = FormWindowState.Maximized
        Me.MdiParent = FH_ERP_SYS
        Me.WindowState = FormWindowState.Maximized

        '問題回報 AutoScroll開啟避免遺落方案
        Me.AutoScroll = True

        小間距_ch.Checked = True
        中間距2_ch.Checked = True
        中間距3_ch.Checked = True
        中間距4_ch.Checked = True

        物料群組1_P.Visible = False
        物料群組2_P.Visible = False


        物料品名_語轉_dgv.Visible = False

        中間距5_ch.Checked = True
        群組碼_tb.Enabled = False


        首次開啟 = True
        ' The SendToBack calls put Panel3 and Panel1 behind their sibling controls in z-order.
        Panel3.SendToBack()
        語言轉換讀取()
        規格表頭_P.Visible = False
        Panel1.SendToBack()
        物料群組_語言_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        物料群組_語言2_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        物料群組_語言3_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        物料群組_語言4_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        物料群組_語言5_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        物料品名_語轉_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)

        物料編碼_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)

        規格表頭_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        未指定表頭_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)

        物料資訊1_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        物料資訊4_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        物料資訊2_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        物料資訊3_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)

        物料明細1_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        物料明細2_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        物料明細3_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)

        物料資訊3_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        物料明細4_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        物料明細5_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)

        比對1_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        比對2_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        比對3_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        比對4_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        比對5_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        比對6_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        比對7_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        比對8_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        比對9_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)

        料號使用_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
    End Sub

    ''' <summary>
    ''' Runs only after Shown has cleared 首次開啟. The seven side panels are hidden only when the width
    ''' and the height are both under the limits. For example, 1600×900 hides them, but 1920×900
    ''' keeps them, because the width check fails.
    ''' </summary>
    Private Sub 物料資料庫_Size()
        If 首次開啟 = False Then
            Dim NewSize As New Drawing.Size
            NewSize = Me.Size
            Dim NowWidth As Integer = NewSize.Width
            Dim NowHeight As Integer = NewSize.Height
            If (NewSize.Width < 1900) And (NewSize.Height < 950) Then
                檔案區_P.Visible = False
                變更群組_P.Visible = False
                物料新群駔_P.Visible = False
                物料規格批量複製_P.Visible = False
                SYSTEM_P.Visible = False
                報價用規格呈現控制_P.Visible = False
                物料檔案快速拷貝_P.Visible = False
            Else
                檔案區_P.Visible = True
                變更群組_P.Visible = True
                物料新群駔_P.Visible = True
                物料規格批量複製_P.Visible = True
                SYSTEM_P.Visible = True
                報價用規格呈現控制_P.Visible = True
                物料檔案快速拷貝_P.Visible = True
            End If

            ' Every resize puts the splitter back to the Panel1 width recorded in Shown.
            SplitContainer5.SplitterDistance = initialPanel1Width
        End If
    End Sub


    ''' <summary>
    ''' Every size change, including the maximize calls in Load, comes through here. Those early
    ''' calls do nothing while 首次開啟 is True.
    ''' </summary>
    Private Sub 物料資料庫_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        物料資料庫_Size()
    End Sub


    ''' <summary>
    ''' Enabling the timer here lets the list loading run from the message loop after the form is on
    ''' screen, rather than inside Load.
    ''' </summary>
    Private Sub 物料資料庫_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        計算分流.Enabled = True

        ' Only login level "00" gets the part-number edit check and an enabled 編碼_tb. Every other
        ' level gets both switched off.
        If 登入人級別 = "00" Then
            修改料號權限_ch.Checked = True
            編碼_tb.Enabled = True
        Else
            修改料號權限_ch.Checked = False
            編碼_tb.Enabled = False
        End If
        本機_wb.Navigate(My.Computer.FileSystem.SpecialDirectories.Desktop)
        本機1_wb.Navigate(My.Computer.FileSystem.SpecialDirectories.Desktop)

        ' The width is taken after the form has been shown maximized. The flag is then cleared and
        ' the layout is applied once.
        initialPanel1Width = SplitContainer5.Panel1.Width
        首次開啟 = False
        物料資料庫_Size()
    End Sub

    ''' <summary>
    ''' The timer disables itself first, so this load sequence runs once per Shown.
    ''' </summary>
    Private Sub 計算分流_Tick(sender As Object, e As EventArgs) Handles 計算分流.Tick
        計算分流.Enabled = False

        ' The nine comparison grids and the part-usage grid are filled before the group lists and
        ' the spec library.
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
        規格庫抬頭指定_cb_下拉表單資料載入()

        ' Both group lists are set up before 新群組碼1 runs.
        Set_群組清單()
        Set_新群組清單()

        新群組碼1()

        Set_物料規格庫()
        Set_物料資訊控制表未新增()

        群組碼_cb_語轉_下拉表單資料載入()
    End Sub

    ''' <summary>
    ''' Closed is raised after the form has closed, so this query runs with the window already gone.
    ''' </summary>
    Private Sub 物料資料庫_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        SQL_物料資料庫_修正1()
    End Sub

    ''' <summary>
    ''' Only mouse moves over the form's own surface arrive here. Moves over child controls raise
    ''' the child's event instead.
    ''' </summary>
    Private Sub 登入閒置控制_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        ' Switching the parent's Timer1 off and on restarts its interval, and timeNow goes back to
        ' 0, so the idle count starts over.
        timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' KeyPress reaches the form only when the form has focus or KeyPreview is on. It resets the
    ''' same idle count.
    ''' </summary>
    Private Sub 登入閒置控制_KeyPress(sender As Object, e As EventArgs) Handles Me.KeyPress
        timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub

    Private Sub 讀取料號規格_01()
        ' Reads the first matching row only. If there is no row, KKK2–KKK4 and PA, PA1 and PA3
        ' keep whatever values they held before.
        SQL_物料資訊控制表_原則查詢()
        If dr.Read Then
            KKK2 = dr.Item("規格庫編號")
            PA = KKK2
            KKK3 = dr.Item("規格庫抬頭指定")
            PA3 = KKK3
            KKK4 = dr.Item("群組碼")
            PA1 = KKK4
        End If
        conn.Close()

        ' PA and PA3, set just above, are in place before this header query runs.
        SQL_規格庫抬頭讀取()
        ' Header columns A1–A8 are copied to both AAA1–AAA8 and PA4–PA11, so A1 goes to PA4 and A8
        ' goes to PA11.
        If dr.Read Then
            AAA1 = dr.Item("A1")
            PA4 = dr.Item("A1")
            AAA2 = dr.Item("A2")
            PA5 = dr.Item("A2")
            AAA3 = dr.Item("A3")
            PA6 = dr.Item("A3")
            AAA4 = dr.Item("A4")
            PA7 = dr.Item("A4")
            AAA5 = dr.Item("A5")
            PA8 = dr.Item("A5")
            AAA6 = dr.Item("A6")
            PA9 = dr.Item("A6")
            AAA7 = dr.Item("A7")
            PA10 = dr.Item("A7")
            AAA8 = dr.Item("A8")
            PA11 = dr.Item("A8")
        End If
        conn.Close()
    End Sub
    ''' <summary>
    ''' Rebinds 物料明細1_dgv to a new DataSet from the part-list query. It then sets column visibility
    ''' and widths, using KKK2 from 讀取料號規格_01.
    ''' </summary>
    Private Sub 讀取料號規格_02()
        Dim dtSet As New DataSet

        物料明細1_dgv.DataSource = Nothing

        ' AllowUserToAddRows is set False before binding, so Rows.Count in the numbering loop has
        ' no blank new-row entry.
        dtSet.Clear()
        物料明細1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料明細1_dgv.ColumnHeadersHeight = 25
        物料明細1_dgv.AllowUserToAddRows = False

        ' A height is applied only when exactly one spacing box is checked. Any other combination
        ' leaves RowTemplate.Height as it was.
        If 小間距1_ch.Checked = False And 中間距1_ch.Checked = False And 大間距1_ch.Checked = True Then
            物料明細1_dgv.RowTemplate.Height = 75
        ElseIf 小間距1_ch.Checked = False And 中間距1_ch.Checked = True And 大間距1_ch.Checked = False Then
            物料明細1_dgv.RowTemplate.Height = 50
        ElseIf 小間距1_ch.Checked = True And 中間距1_ch.Checked = False And 大間距1_ch.Checked = False Then
            物料明細1_dgv.RowTemplate.Height = 30
        End If

        ' Fill puts the query's result into dtSet as table 0, and that table is bound below.
        SQL_物料規格表_物料清單()
        da.Fill(dtSet)
        ' Bound out of EditOnEnter (set again below): Mono's stray editor (see Set_清單1, 物料資料庫.群組與比對清單.vb) would
        ' take the focus, and so the edit, from the 物料編碼_dgv cell just clicked.
        物料明細1_dgv.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        物料明細1_dgv.DataSource = dtSet.Tables(0)
        ' The connection is closed only after the table is bound, because the data is already in
        ' dtSet.
        conn.Close()

        ' Column 2 is the part-number column. PartNo_ch controls whether it is shown, and 兩碼_ch
        ' sets its width to 90 or 40.
        If PartNo_ch.Checked = False Then
            物料明細1_dgv.Columns(2).Visible = False
        Else
            物料明細1_dgv.Columns(2).Visible = True
        End If

        If 兩碼_ch.Checked = True Then
            物料明細1_dgv.Columns(2).Width = 90
        Else
            物料明細1_dgv.Columns(2).Width = 40
        End If

        物料明細1_dgv.Columns(0).Visible = False
        物料明細1_dgv.Columns(1).Visible = False

        物料明細1_dgv.Columns(3).Visible = False

        物料明細1_dgv.Columns(23).Visible = False
        物料明細1_dgv.Columns(12).FillWeight = 70

        物料明細1_dgv.Columns(13).Visible = False


        物料明細1_dgv.Columns(14).FillWeight = 70
        物料明細1_dgv.Columns(22).Visible = False

        物料明細1_dgv.Columns(15).FillWeight = 40

        物料明細1_dgv.Columns(16).Visible = False
        物料明細1_dgv.Columns(17).Visible = False
        物料明細1_dgv.Columns(18).Visible = False
        物料明細1_dgv.Columns(19).Visible = False
        物料明細1_dgv.Columns(20).Visible = False
        物料明細1_dgv.Columns(21).Visible = False

        物料明細1_dgv.EditMode = DataGridViewEditMode.EditOnEnter
        物料明細1_dgv.Columns(2).ReadOnly = True

        物料明細1_dgv.Columns(12).DefaultCellStyle.Format = "#,##0"
        物料明細1_dgv.Columns(14).DefaultCellStyle.Format = "#,##0"

        物料明細1_dgv.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料明細1_dgv.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        物料明細1_dgv.Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        物料明細1_dgv.Columns(14).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter


        ' KKK2 sets how many spec columns, starting at column 4, are visible: SQLB03 shows 3 (4–6)
        ' and each step up adds one, up to 8 for SQLB08 (4–11). The fill weights of the visible
        ' spec columns always add up to 640: 3×213.3, 4×160, 5×128, 6×106.7, 7×91.4 and 8×80. Any
        ' other KKK2 value leaves columns 7–11 as they are after binding.
        If KKK2 = "SQLB03" Then
            物料明細1_dgv.Columns(7).Visible = False
            物料明細1_dgv.Columns(8).Visible = False
            物料明細1_dgv.Columns(9).Visible = False
            物料明細1_dgv.Columns(10).Visible = False
            物料明細1_dgv.Columns(11).Visible = False
            物料明細1_dgv.Columns(4).FillWeight = 213
            物料明細1_dgv.Columns(5).FillWeight = 213
            物料明細1_dgv.Columns(6).FillWeight = 214

        ElseIf KKK2 = "SQLB04" Then
            物料明細1_dgv.Columns(7).Visible = True
            物料明細1_dgv.Columns(8).Visible = False
            物料明細1_dgv.Columns(9).Visible = False
            物料明細1_dgv.Columns(10).Visible = False
            物料明細1_dgv.Columns(11).Visible = False
            物料明細1_dgv.Columns(4).FillWeight = 160
            物料明細1_dgv.Columns(5).FillWeight = 160
            物料明細1_dgv.Columns(6).FillWeight = 160
            物料明細1_dgv.Columns(7).FillWeight = 160
        ElseIf KKK2 = "SQLB05" Then
            物料明細1_dgv.Columns(7).Visible = True
            物料明細1_dgv.Columns(8).Visible = True
            物料明細1_dgv.Columns(9).Visible = False
            物料明細1_dgv.Columns(10).Visible = False
            物料明細1_dgv.Columns(11).Visible = False
            物料明細1_dgv.Columns(4).FillWeight = 128
            物料明細1_dgv.Columns(5).FillWeight = 128
            物料明細1_dgv.Columns(6).FillWeight = 128
            物料明細1_dgv.Columns(7).FillWeight = 128
            物料明細1_dgv.Columns(8).FillWeight = 128
        ElseIf KKK2 = "SQLB06" Then
            ' For header HE06-03, column 8 gets weight 300 instead of 106, which makes it about
            ' 2.8 times as wide as its neighbours.
            If 規格庫抬頭指定2_cb.Text = "HE06-03" Then
                物料明細1_dgv.Columns(7).Visible = True
                物料明細1_dgv.Columns(8).Visible = True
                物料明細1_dgv.Columns(9).Visible = True
                物料明細1_dgv.Columns(10).Visible = False
                物料明細1_dgv.Columns(11).Visible = False
                物料明細1_dgv.Columns(4).FillWeight = 106
                物料明細1_dgv.Columns(5).FillWeight = 107
                物料明細1_dgv.Columns(6).FillWeight = 106
                物料明細1_dgv.Columns(7).FillWeight = 107
                物料明細1_dgv.Columns(8).FillWeight = 300 '特別
                物料明細1_dgv.Columns(9).FillWeight = 108
            Else
                物料明細1_dgv.Columns(7).Visible = True
                物料明細1_dgv.Columns(8).Visible = True
                物料明細1_dgv.Columns(9).Visible = True
                物料明細1_dgv.Columns(10).Visible = False
                物料明細1_dgv.Columns(11).Visible = False
                物料明細1_dgv.Columns(4).FillWeight = 106
                物料明細1_dgv.Columns(5).FillWeight = 107
                物料明細1_dgv.Columns(6).FillWeight = 106
                物料明細1_dgv.Columns(7).FillWeight = 107
                物料明細1_dgv.Columns(8).FillWeight = 106
                物料明細1_dgv.Columns(9).FillWeight = 108
            End If
        ElseIf KKK2 = "SQLB07" Then
            物料明細1_dgv.Columns(7).Visible = True
            物料明細1_dgv.Columns(8).Visible = True
            物料明細1_dgv.Columns(9).Visible = True
            物料明細1_dgv.Columns(10).Visible = True
            物料明細1_dgv.Columns(11).Visible = False
            物料明細1_dgv.Columns(4).FillWeight = 91
            物料明細1_dgv.Columns(5).FillWeight = 92
            物料明細1_dgv.Columns(6).FillWeight = 91
            物料明細1_dgv.Columns(7).FillWeight = 92
            物料明細1_dgv.Columns(8).FillWeight = 91
            物料明細1_dgv.Columns(9).FillWeight = 92
            物料明細1_dgv.Columns(10).FillWeight = 91
        ElseIf KKK2 = "SQLB08" Then
            物料明細1_dgv.Columns(7).Visible = True
            物料明細1_dgv.Columns(8).Visible = True
            物料明細1_dgv.Columns(9).Visible = True
            物料明細1_dgv.Columns(10).Visible = True
            物料明細1_dgv.Columns(11).Visible = True
            物料明細1_dgv.Columns(4).FillWeight = 80
            物料明細1_dgv.Columns(5).FillWeight = 80
            物料明細1_dgv.Columns(6).FillWeight = 80
            物料明細1_dgv.Columns(7).FillWeight = 80
            物料明細1_dgv.Columns(8).FillWeight = 80
            物料明細1_dgv.Columns(9).FillWeight = 80
            物料明細1_dgv.Columns(10).FillWeight = 80
            物料明細1_dgv.Columns(11).FillWeight = 80
        End If
        ' Column 15 gets a 1-based row number, so three rows read 1, 2, 3, in the order the query
        ' returned them.
        For KK As Integer = 0 To 物料明細1_dgv.Rows.Count - 1
            物料明細1_dgv(15, KK).Value = KK + 1
        Next
    End Sub

End Class

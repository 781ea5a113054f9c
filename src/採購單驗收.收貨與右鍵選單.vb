' This form's partial class handles goods receipt on a purchase order and the context-menu
' commands around it. 確定收貨_bt and 直送工地_bt both require at least one ticked 已收貨 row. They copy each
' detail row into shared fields before calling SQL routines. They then refresh the approved-order
' list, the detail grid and the pending-storage grid in a fixed order. When 切換_ts is checked, 確定收貨
' goes on to build a storage application for the first pending order without asking. The spacing
' and detail check boxes and the menu items mostly rerun the same refresh routines or delegate to
' buttons with PerformClick.
Partial Public Class 採購單驗收
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds an extra SQL condition fragment. It is set only around the single Set_準備指定入庫清單 call in
    ''' EEEToolStripMenuItem_Click and emptied right after.
    ''' </summary>
    Dim KKKJJ2 As String
    ''' <summary>
    ''' Set to True inside the receipt loops and copied into BL2 before SQL_請購單控制表_已收貨修改 runs.
    ''' </summary>
    Dim TTYY As Boolean

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents 物料驗收後指定入庫申請_tp As TabPage
    Friend WithEvents 未入庫_dgv As DataGridView
    Friend WithEvents 開立指定入庫單_bt As Button
    Friend WithEvents 選定內容加入指定入庫申請單_bt As Button
    Friend WithEvents 建築物料來料驗收單_tp As TabPage
    Friend WithEvents 確定收貨_bt As Button
    Friend WithEvents 傳真_tb As TextBox
    Friend WithEvents 明細_dgv As DataGridView
    Friend WithEvents 採購單號_tb As TextBox
    Friend WithEvents 電話_tb As TextBox
    Friend WithEvents 地址_tb As TextBox
    Friend WithEvents 郵件_tb As TextBox
    Friend WithEvents 指定入庫申請單建立完成_bt As Button
    Friend WithEvents 物料圖檔_pb As PictureBox
    Friend WithEvents 物料圖檔1_pb As PictureBox
    Friend WithEvents 採購單號1_tb As TextBox
    Friend WithEvents 大間距_ch As CheckBox
    Friend WithEvents 中間距_ch As CheckBox
    Friend WithEvents 小間距_ch As CheckBox
    Friend WithEvents 詳細資料2_ch As CheckBox
    Friend WithEvents 倉名_cb As ComboBox
    Friend WithEvents 使用地點_tb As TextBox
    Friend WithEvents 切換_ts As CheckBox

#Region "確定收貨"
    Private Sub 確定收貨_bt_Click(sender As Object, e As EventArgs) Handles 確定收貨_bt.Click
        ' A warehouse must be chosen before anything is written; this check comes before the
        ' tick-box check.
        If 倉名_cb.Text = "" Then

            MsgBox("沒有選擇倉庫!!")

            Exit Sub
        End If

        Dim aaa As Boolean

        ' Stops at the first ticked 已收貨 row. If no row is ticked, nothing is written and the else
        ' branch shows a prompt.
        For i As Integer = 0 To 明細_dgv.Rows.Count - 1

            If 明細_dgv.Rows.Item(i).Cells("已收貨").Value = True Then

                aaa = True
                Exit For
            End If

        Next
        If aaa = True Then

            資料數 = 明細_dgv.Rows.Count

            ' Every detail row is processed, ticked or not. Its 已收貨 value, 請購單號 and 項次1 are copied
            ' into BL1, PA1 and PA2 before each SQL call. 資料數 is set first, before MyMod.進度條 runs
            ' once per row.
            For i As Integer = 0 To 明細_dgv.Rows.Count - 1

                Call MyMod.進度條()

                BL1 = 明細_dgv.Rows.Item(i).Cells("已收貨").Value
                PA1 = 明細_dgv.Rows.Item(i).Cells("請購單號").Value
                PA2 = 明細_dgv.Rows.Item(i).Cells("項次1").Value

                Call SQL_採購單明細表_已收貨修改()
                conn.Close()

                If 明細_dgv.Rows.Item(i).Cells("已收貨").Value = True And 明細_dgv.Item("已收貨", i).Value = True Then

                    TTYY = True

                End If

            Next
            FH_ERP_SYS.ToolStripProgressBar1.Value = 0
            最終數 = 0

            ' Runs once per click, after all rows, and passes the order number from 採購單號_tb as
            ' PA3.
            BL2 = TTYY
            PA3 = 採購單號_tb.Text

            Call SQL_請購單控制表_已收貨修改()
            conn.Close()

            Call Set_核准採購清單()
            Call Set_準備指定入庫清單()

            ' The confirmation box is suppressed in automatic mode so the chain below runs without
            ' a pause.
            If Not 切換_ts.Checked Then
                MsgBox("驗收完成。")
            End If


            Call Sub廠商_cb_下拉表單資料載入()

            Call Set_核准採購明細()
            Call Set_核准採購清單()

            ' When the reload leaves no detail rows, the header boxes are cleared and the grid is
            ' unbound so stale supplier data does not stay on screen.
            If 明細_dgv.Rows.Count = 0 Then
                地址_tb.Text = ""
                電話_tb.Text = ""
                郵件_tb.Text = ""
                採購單號_tb.Text = ""
                使用地點_tb.Text = ""
                傳真_tb.Text = ""
                明細_dgv.DataSource = Nothing


            End If

            ' Automatic mode uses only the first row of 未入庫_dgv. It overwrites PA1 and PA2 with
            ' that row's 群組碼 and 料號原則, ticks every pending row, then runs the three
            ' storage-application steps in that order.
            If 切換_ts.Checked = True Then

                If 未入庫_dgv.Rows.Count > 0 Then
                    採購單號1_tb.Text = 未入庫_dgv.Rows(0).Cells("採購單號").Value.ToString

                    PA1 = 未入庫_dgv.Rows(0).Cells("群組碼").Value
                    PA2 = 未入庫_dgv.Rows(0).Cells("料號原則").Value
                    Call 全部選擇()
                    Call 開立指定入庫單()
                    Call 選定內容加入指定入庫申請單()
                    Call 指定入庫申請單建立完成()
                End If
            End If
        Else
            MsgBox("請勾選，已收貨欄位!!")
        End If

    End Sub
#End Region

#Region "直送工地"
    ''' <summary>
    ''' Repeats the receipt steps of 確定收貨_bt_Click without the warehouse check and without the
    ''' automatic application chain.
    ''' </summary>
    Private Sub 直送工地_bt_Click(sender As Object, e As EventArgs) Handles 直送工地_bt.Click
        Dim aaa As Boolean

        For i As Integer = 0 To 明細_dgv.Rows.Count - 1

            If 明細_dgv.Rows.Item(i).Cells("已收貨").Value = True Then

                aaa = True
                Exit For
            End If

        Next
        If aaa = True Then

            資料數 = 明細_dgv.Rows.Count

            For i As Integer = 0 To 明細_dgv.Rows.Count - 1

                Call MyMod.進度條()

                BL1 = 明細_dgv.Rows.Item(i).Cells("已收貨").Value
                PA1 = 明細_dgv.Rows.Item(i).Cells("請購單號").Value
                PA2 = 明細_dgv.Rows.Item(i).Cells("項次1").Value

                Call SQL_採購單明細表_已收貨修改()
                conn.Close()

                If 明細_dgv.Rows.Item(i).Cells("已收貨").Value = True And 明細_dgv.Item("已收貨", i).Value = True Then

                    TTYY = True

                End If

            Next


            FH_ERP_SYS.ToolStripProgressBar1.Value = 0

            最終數 = 0

            BL2 = TTYY
            PA3 = 採購單號_tb.Text

            Call SQL_請購單控制表_已收貨修改()
            conn.Close()

            Call Set_核准採購清單()
            Call Set_準備指定入庫清單()

            If 切換_ts.Checked = False Then
                MsgBox("驗收完成。")
            End If


            Call Sub廠商_cb_下拉表單資料載入()
            Call Set_核准採購明細()
            Call Set_核准採購清單()

            If 明細_dgv.Rows.Count = 0 Then

                地址_tb.Text = ""
                電話_tb.Text = ""
                郵件_tb.Text = ""
                採購單號_tb.Text = ""
                使用地點_tb.Text = ""
                傳真_tb.Text = ""

                明細_dgv.DataSource = Nothing

            End If

            ' After receipt, every row in 未入庫_dgv, not only ticked ones, has its 料號 and 採購單號
            ' copied into PA2 and PA8 for SQL_採購單明細表_已申請入庫修改. 資料數 is reassigned to the same row
            ' count on each pass.
            For i As Integer = 0 To 未入庫_dgv.Rows.Count - 1

                資料數 = 未入庫_dgv.Rows.Count

                Call MyMod.進度條()

                PA2 = 未入庫_dgv.Rows(i).Cells("料號").Value
                PA8 = 未入庫_dgv.Rows(i).Cells("採購單號").Value

                Call SQL_採購單明細表_已申請入庫修改()

            Next

            ' The lists are reloaded once after all rows so the grid is not rebound while the loop
            ' still reads it.
            Call Set_清單()
            Call Set_準備指定入庫清單()

            FH_ERP_SYS.ToolStripProgressBar1.Value = 0

            最終數 = 0

        Else
            MsgBox("請勾選，已收貨欄位!!")
        End If

    End Sub
#End Region

#Region "小間距"
    ''' <summary>
    ''' The three spacing boxes act as one exclusive choice. Setting Checked in code does not raise
    ''' Click, so the other two handlers do not fire here.
    ''' </summary>
    Private Sub 小間距_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 小間距_ch.Click

        小間距_ch.Checked = True
        中間距_ch.Checked = False
        大間距_ch.Checked = False

        Call Set_核准採購明細()
        Call Set_準備指定入庫清單()
        Call Set_清單()

    End Sub
#End Region

#Region "中間距"
    Private Sub 中間距_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 中間距_ch.Click
        小間距_ch.Checked = False
        中間距_ch.Checked = True
        大間距_ch.Checked = False

        Call Set_核准採購明細()
        Call Set_準備指定入庫清單()
        Call Set_清單()

    End Sub
#End Region

#Region "大間距"
    Private Sub 大間距_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 大間距_ch.Click

        小間距_ch.Checked = False
        中間距_ch.Checked = False
        大間距_ch.Checked = True


        Call Set_核准採購明細()
        Call Set_準備指定入庫清單()
        Call Set_清單()

    End Sub
#End Region

#Region "群組編碼_cb_SelectedIndexChanged"
    ''' <summary>
    ''' Only Set_清單5 is rerun when the group code changes.
    ''' </summary>
    Private Sub 群組編碼_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 群組編碼_cb.SelectedIndexChanged

        Call Set_清單5()

    End Sub
#End Region

#Region "選擇圖片顯示"
    Private Sub 物料圖檔_pb_Click(sender As Object, e As EventArgs) Handles 物料圖檔_pb.Click
        ' Clicks on an empty picture box are ignored. Otherwise the image goes through the shared
        ' 圖片傳遞 field and the zoom window opens modally.
        If IsNothing(物料圖檔_pb.Image) = False Then

            圖片傳遞 = 物料圖檔_pb.Image
            圖片放大視窗.ShowDialog()

        End If
    End Sub

    Private Sub 物料圖檔1_pb_Click(sender As Object, e As EventArgs) Handles 物料圖檔1_pb.Click
        If IsNothing(物料圖檔1_pb.Image) = False Then

            圖片傳遞 = 物料圖檔1_pb.Image
            圖片放大視窗.ShowDialog()

        End If
    End Sub

#End Region

#Region "全部選擇"
    ''' <summary>
    ''' Shared by 全部選擇_bt and the automatic path in 確定收貨_bt_Click. It ticks 選擇 on every pending row.
    ''' </summary>
    Private Sub 全部選擇()
        For i As Integer = 0 To 未入庫_dgv.Rows.Count - 1

            未入庫_dgv.Rows.Item(i).Cells("選擇").Value = True

        Next
    End Sub

    Private Sub 全部選擇_bt_Click(sender As Object, e As EventArgs) Handles 全部選擇_bt.Click
        Call 全部選擇()
    End Sub
#End Region

#Region "全部取消"
    Private Sub 全部取消_bt_Click(sender As Object, e As EventArgs) Handles 全部取消_bt.Click
        For i As Integer = 0 To 未入庫_dgv.Rows.Count - 1

            未入庫_dgv.Rows.Item(i).Cells("選擇").Value = False

        Next
    End Sub
#End Region

#Region "顯示詳細資料"
    ''' <summary>
    ''' The If only reassigns the box's own state, so the lasting effect is the three reloads, which
    ''' pick up the new detail setting.
    ''' </summary>
    Private Sub 詳細資料2_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 詳細資料2_ch.Click
        If 詳細資料2_ch.Checked = True Then

            詳細資料2_ch.Checked = True

        Else
            詳細資料2_ch.Checked = False
        End If

        Call Set_核准採購明細()
        Call Set_準備指定入庫清單()
        Call Set_清單()

    End Sub
#End Region

#Region "右键関数"

    ''' <summary>
    ''' Two menu items lead to each tab, so each pair of handlers is identical.
    ''' </summary>
    Private Sub AAAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AAAToolStripMenuItem.Click
        TabControl1.SelectedTab = 建築物料來料驗收單_tp
    End Sub

    Private Sub AAAToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AAAToolStripMenuItem1.Click
        TabControl1.SelectedTab = 建築物料來料驗收單_tp
    End Sub

    Private Sub BBBToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BBBToolStripMenuItem.Click
        TabControl1.SelectedTab = 物料驗收後指定入庫申請_tp
    End Sub

    Private Sub BBBToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BBBToolStripMenuItem1.Click
        TabControl1.SelectedTab = 物料驗收後指定入庫申請_tp
    End Sub

    ''' <summary>
    ''' Reloads the approved-order list and the pending-storage list without touching the detail
    ''' grid.
    ''' </summary>
    Private Sub DDDSegarkanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DDDSegarkanToolStripMenuItem.Click

        Call Set_核准採購清單()
        Call Set_準備指定入庫清單()

    End Sub

    Private Sub DDDToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DDDToolStripMenuItem1.Click

        Call Set_核准採購清單()
        Call Set_準備指定入庫清單()

    End Sub

    ''' <summary>
    ''' Ticks or clears 已收貨 on the detail grid only. 確定收貨 must still be pressed to write anything.
    ''' </summary>
    Private Sub 全部選擇PilihSemuaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 全部選擇PilihSemuaToolStripMenuItem.Click
        For i As Integer = 0 To 明細_dgv.Rows.Count - 1

            明細_dgv.Rows.Item(i).Cells("已收貨").Value = True

        Next
    End Sub

    Private Sub 全部取消BatalkanSemuaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 全部取消BatalkanSemuaToolStripMenuItem.Click
        For i As Integer = 0 To 明細_dgv.Rows.Count - 1

            明細_dgv.Rows.Item(i).Cells("已收貨").Value = False

        Next
    End Sub

    ''' <summary>
    ''' Goes through the button so the warehouse and tick checks in 確定收貨_bt_Click still apply.
    ''' </summary>
    Private Sub 確定收貨BertekadUntukMenerimaBarangToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 確定收貨BertekadUntukMenerimaBarangToolStripMenuItem.Click
        確定收貨_bt.PerformClick()
    End Sub

#End Region

#Region "GGGToolStripMenuItem"
    ''' <summary>
    ''' Same effect as 全部取消_bt: clears 選擇 on every pending row.
    ''' </summary>
    Private Sub GGGToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GGGToolStripMenuItem.Click
        For i As Integer = 0 To 未入庫_dgv.Rows.Count - 1

            未入庫_dgv.Rows.Item(i).Cells("選擇").Value = False

        Next
    End Sub
#End Region

#Region "FFFToolStripMenuItem"
    ''' <summary>
    ''' Ticks rows whose 採購單號 equals 採購單號1_tb exactly and leaves every other row's tick unchanged,
    ''' so earlier selections add up.
    ''' </summary>
    Private Sub FFFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FFFToolStripMenuItem.Click
        For i As Integer = 0 To 未入庫_dgv.Rows.Count - 1
            If 採購單號1_tb.Text = 未入庫_dgv.Rows(i).Cells("採購單號").Value.ToString Then
                未入庫_dgv.Rows.Item(i).Cells("選擇").Value = True
            End If
        Next
    End Sub
#End Region

#Region "EEEToolStripMenuItem"

    Private Sub EEEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EEEToolStripMenuItem.Click
        ' Single quotes in the typed order number are doubled and the text is wrapped in %
        ' wildcards. For example, entering 12 matches any order number that contains 12.
        PA = InputBox("請輸入要查詢的採購單號。")

        KKKJJ2 = " And (採購單明細表.採購單號 Like N'%" & Replace(PA, "'", "''") & "%') "

        Call Set_準備指定入庫清單()

        ' Clearing right after the call means later reloads show the unfiltered list again.
        KKKJJ2 = ""

        PA = ""

    End Sub
#End Region

#Region "開立指定入庫單"

    ''' <summary>
    ''' Each of these menu items only triggers the matching button, so the button's handler stays
    ''' the single place for that step.
    ''' </summary>
    Private Sub 開立指定入庫單ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 開立指定入庫單_tsm.Click


        開立指定入庫單_bt.PerformClick()
    End Sub
#End Region

#Region "選定內容加入指定入庫申請單"
    Private Sub 選定內容加入指定入庫申請單ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 選定內容加入指定入庫申請單_tsm.Click

        選定內容加入指定入庫申請單_bt.PerformClick()

    End Sub
#End Region

#Region "指定入庫申請單建立完成"
    Private Sub 指定入庫申請單建立完成ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 指定入庫申請單建立完成_tsm.Click

        指定入庫申請單建立完成_bt.PerformClick()

    End Sub

#End Region

End Class

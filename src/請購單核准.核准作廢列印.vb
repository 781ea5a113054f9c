Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Office.Interop
Partial Public Class 請購單核准
    Inherits System.Windows.Forms.Form

    Dim xlSheet As Excel.Worksheet
    ' N1: the sheet's last line row for AA (row 9 is the header, lines start at row 10). 選擇項: the clicked row of 未核准_dgv.
    Dim N1 As Integer
    Dim 選擇項 As Integer

    Friend WithEvents 請購單作廢_bt As Button
    Friend WithEvents 請購單核准_bt As Button
    Friend WithEvents 存檔_bt As Button
    Friend WithEvents 物料圖_pb As PictureBox
    Friend WithEvents 刪除請購單上點選資料_bt As Button

    Private Sub CC(ByVal myExcel As Excel.Application, ByVal xlSheet As Excel.Worksheet)
        ' Replaces whatever the user had on the clipboard.
        Clipboard.SetDataObject(PB1.Image)
        xlSheet.Range("A1").Select()
        ' The pasted picture becomes the selection, so the Select calls must stay in this order
        ' for the sizing below to reach it. The paste goes to ActiveSheet, which Range.Select
        ' requires to be xlSheet.
        myExcel.ActiveSheet.Pictures.Paste.Select() '貼上
        ' Height is in points, and width scales with it.
        myExcel.Selection.ShapeRange.Height = 93
        myExcel.Selection.ShapeRange.IncrementLeft(20)
        myExcel.Selection.ShapeRange.IncrementTop(0)
    End Sub

    Private Sub 物料圖_pb_Click(sender As Object, e As EventArgs) Handles 物料圖_pb.Click
        ' An empty picture opens no dialog.
        If IsNothing(物料圖_pb.Image) Then

        Else
            圖片傳遞 = 物料圖_pb.Image
            圖片放大視窗.ShowDialog()
        End If

    End Sub

    ' A line's click puts its material picture in 物料圖_pb (which nothing else fills), as 請購單申請 does.
    Private Sub 請購明細_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 請購明細_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        物料圖_pb.Image = Nothing
        PA1 = 請購明細_dgv.Rows(e.RowIndex).Cells("群組碼").Value.ToString
        PA2 = 請購明細_dgv.Rows(e.RowIndex).Cells("群組原則").Value.ToString
        Call SQL_倉儲系統管理.SQL_物料圖庫_圖檔讀取()
        If dr.Read AndAlso Not IsDBNull(dr("圖檔")) Then 物料圖_pb.Image = Image.FromStream(New System.IO.MemoryStream(CType(dr("圖檔"), Byte())))
        conn.Close()
    End Sub

    Private Sub 詳細資料2_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 詳細資料2_ch.CheckedChanged
        If 詳細資料2_ch.Checked = True Then
            詳細資料2_ch.Checked = True
        Else
            詳細資料2_ch.Checked = False

        End If
        Set_請購單清單()
    End Sub

    Private Sub 重新整理ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 重新整理ToolStripMenuItem.Click
        Set_清單1()
        Set_清單3()
    End Sub

    Private Sub 請購單核准SetujuiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 請購單核准SetujuiToolStripMenuItem.Click
        請購單核准_bt.PerformClick()
    End Sub

    Private Sub 請購單作廢BatalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 請購單作廢BatalToolStripMenuItem.Click
        請購單作廢_bt.PerformClick()
    End Sub

    Private Sub 刪除請購單上點選資料ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 刪除請購單上點選資料ToolStripMenuItem.Click
        刪除請購單上點選資料_bt.PerformClick()
    End Sub

    Private Sub 存檔SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 存檔SaveToolStripMenuItem.Click
        存檔_bt.PerformClick()
    End Sub

    ' The three list grids share one place; the radio buttons choose which one shows (Load checks 未審核_rb).
    Private Sub 未審核_rb_CheckedChanged(sender As Object, e As EventArgs) Handles 未審核_rb.CheckedChanged, 已審核_rb.CheckedChanged, 已作廢_rb.CheckedChanged
        未核准_dgv.Visible = 未審核_rb.Checked
        已核准_dgv.Visible = 已審核_rb.Checked
        作廢清單_dgv.Visible = 已作廢_rb.Checked
    End Sub

    Private Sub 請購單核准_bt_Click(sender As Object, e As EventArgs) Handles 請購單核准_bt.Click
        If 請購單號_tb.Text = "" Then MsgBox("沒有選擇資料!!") : Exit Sub
        Set_日期格式轉換()
        PA = 請購單號_tb.Text
        PA1 = gUserName
        SQL_請採購系統管理.SQL_建築物料請購單核准_請購單核准()
        conn.Close()
        Set_清單1()
        Set_清單2()
        Set_清單3()
    End Sub

    ' Void: the note goes in PA; the SQL clears the approval and 加急 and flags 退單 with the note.
    Private Sub 請購單作廢_bt_Click(sender As Object, e As EventArgs) Handles 請購單作廢_bt.Click
        If 請購單號_tb.Text = "" Then MsgBox("沒有選擇資料!!") : Exit Sub
        PA = InputBox("請輸入退單備註。").Replace("'", "")
        If PA = "" Then Exit Sub
        SQL_請採購系統管理.SQL_建築物料請購單核准_請購單退回(請購單號_tb.Text)
        conn.Close()
        Set_清單1()
        Set_清單2()
        Set_清單3()
    End Sub

    ' Saves the lines' 備註, 數量, 單位 and the chosen warehouse, and the need date, as 請購單申請 does.
    Private Sub 存檔_bt_Click(sender As Object, e As EventArgs) Handles 存檔_bt.Click
        If 請購單號_tb.Text = "" Then MsgBox("沒有選擇資料!!") : Exit Sub
        PA6 = 指定倉庫_cb.Text
        SQL_請採購系統管理.SQL_指定倉儲_資料讀取()
        If dr.Read Then 倉庫編號_tb.Text = dr("倉名編號") : 倉庫級別_tb.Text = dr("倉級") Else 倉庫編號_tb.Text = ""
        conn.Close()
        If 倉庫編號_tb.Text = "" Then MsgBox("請選擇使用地點!!") : Exit Sub
        For i As Integer = 0 To 請購明細_dgv.Rows.Count - 1
            PA1 = 請購明細_dgv.Rows(i).Cells("備註").Value.ToString.Replace("'", "")
            NU1 = 請購明細_dgv.Rows(i).Cells("數量").Value
            PA2 = 請購明細_dgv.Rows(i).Cells("單位").Value.ToString
            PA3 = 倉庫編號_tb.Text
            PA4 = 請購單號_tb.Text
            PA5 = 請購明細_dgv.Rows(i).Cells("項次").Value.ToString
            SQL_請採購系統管理.SQL_建築物料請購單申請_存檔()
            conn.Close()
        Next
        PA1 = 請購單號_tb.Text
        DTP = If(需求日期_dtp.Text.Trim = "", "", Format(需求日期_dtp.Value, "yyyy/MM/dd"))
        SQL_請採購系統管理.SQL_請購單需求日其修改()
        conn.Close()
        Set_請購單清單()
    End Sub

    ' Expedite: 加急 = 1 on the control row (PA) and on its lines (PA4).
    Private Sub 加急件_bt_Click(sender As Object, e As EventArgs) Handles 加急件_bt.Click
        If 請購單號_tb.Text = "" Then MsgBox("沒有選擇資料!!") : Exit Sub
        PA = 請購單號_tb.Text
        PA4 = 請購單號_tb.Text
        SQL_請採購系統管理.SQL_請購單核准_加急核准()
        SQL_請採購系統管理.SQL_請購單申請_加急存檔()
        conn.Close()
    End Sub

    ' Deletes the line selected in 請購明細_dgv (by 請購單號 and 項次).
    Private Sub 刪除請購單上點選資料_bt_Click(sender As Object, e As EventArgs) Handles 刪除請購單上點選資料_bt.Click
        If 請購單號_tb.Text = "" Or 請購明細_dgv.CurrentRow Is Nothing Then MsgBox("未選擇需要刪除的資料。!!") : Exit Sub
        If MessageBox.Show("確定要刪除該筆資料?", "請選擇", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        PA1 = 請購單號_tb.Text
        PA2 = 請購明細_dgv.CurrentRow.Cells("項次").Value.ToString
        SQL_請採購系統管理.SQL_請購單明細表_指定刪除()
        conn.Close()
        Set_請購單清單()
    End Sub

    ' Print: rows 2-3 title and number, rows 5-7 the header in B:D, row 9 the column titles,
    ' rows 10 to N1 the lines of 請購明細1_dgv (its 規格 is built in 系統語言_cb's language); AA lays it out, CC pastes PB1 at A1.
    Private Sub 確認列印_bt_Click(sender As Object, e As EventArgs) Handles 確認列印_bt.Click
        Dim myExcel As Excel.Application = CreateObject("Excel.Application")
        xlSheet = myExcel.Workbooks.Add().Worksheets(1)
        xlSheet.Range("A2").Value = "請購單"
        xlSheet.Range("A3").Value = 請購單號_tb.Text
        xlSheet.Range("B5").Value = "請購單號：" & 請購單號_tb.Text
        xlSheet.Range("C5").Value = "申請人：" & 申請人_tb.Text
        xlSheet.Range("D5").Value = "申請日期：" & Format(申請日期_dtp.Value, "yyyy/MM/dd")
        xlSheet.Range("B6").Value = "合約號：" & 合約號_tb.Text
        xlSheet.Range("C6").Value = "需求日期：" & If(需求日期_dtp.Text.Trim = "", "", Format(需求日期_dtp.Value, "yyyy/MM/dd"))
        xlSheet.Range("B7").Value = "使用地點：" & 指定倉庫_cb.Text
        xlSheet.Range("C7").Value = "核准人：" & 審核_tb.Text
        xlSheet.Range("D7").Value = "備註：" & 備註_tb.Text
        Dim 欄位() As String = {"項次", "品名", "規格", "數量", "單位", "倉名", "備註"}
        For c As Integer = 0 To 6
            xlSheet.Cells(9, c + 1).Value = 欄位(c)
            For r As Integer = 0 To 請購明細1_dgv.Rows.Count - 1
                xlSheet.Cells(10 + r, c + 1).Value = 請購明細1_dgv.Rows(r).Cells(欄位(c)).Value.ToString
            Next
        Next
        N1 = 9 + 請購明細1_dgv.Rows.Count
        Call AA(myExcel, xlSheet)
        Call CC(myExcel, xlSheet)
        xlSheet.PrintOut()
        myExcel.Quit()
    End Sub

End Class

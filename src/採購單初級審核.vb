''' <summary>
''' 採購單初級審核: 列出尚未核對的採購單 (核對員空白), 點選後帶出抬頭與明細,
''' 可存檔抬頭 (SQL_採購單控制表_編輯)、核對 (SQL_採購單控制表_核對)、審核 (SQL_建築物料採購單初級核准) 或作廢 (SQL_採購單控制表_作廢1).
''' </summary>
Public Class 採購單初級審核

    Private Sub 採購單初級審核_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Set_清單()
    End Sub

    Private Sub Set_清單()
        Dim ds As New DataSet
        採購單清單_dgv.DataSource = Nothing
        ' The filter is always "%", so this form lists orders of every supplier and has no
        ' supplier selection.
        SQL_請採購系統管理.SQL_建築物料採購單初級核准_清單("%")
        da.Fill(ds)
        採購單清單_dgv.DataSource = ds.Tables(0)
        conn.Close()
    End Sub

    Private Sub Set_明細()
        Dim ds As New DataSet
        明細_dgv.DataSource = Nothing
        ' The detail query takes the order number from the shared PA10, so it is set first.
        PA10 = 採購單號_tb.Text
        SQL_請採購系統管理.SQL_採購單明細表()
        da.Fill(ds)
        明細_dgv.DataSource = ds.Tables(0)
        conn.Close()
    End Sub

    Private Sub 採購單清單_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 採購單清單_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        Dim r As DataGridViewRow = 採購單清單_dgv.Rows(e.RowIndex)
        採購單號_tb.Text = r.Cells("採購單號").Value.ToString
        供應商編號_tb.Text = r.Cells("供應商編號").Value.ToString
        使用地點_tb.Text = r.Cells("使用地點").Value.ToString
        ' A date that IsDate rejects leaves the picker at the previous order's date.
        If IsDate(r.Cells("需求日期").Value.ToString) Then 需求日期_dtp.Value = CDate(r.Cells("需求日期").Value.ToString)
        折扣比_tb.Text = Val(r.Cells("DISC").Value.ToString)
        稅金計算_ch.Checked = (r.Cells("稅").Value.ToString = "True")
        稅金比_tb.Text = Val(r.Cells("PPN").Value.ToString)
        ' The box is cleared after the query and filled only when a row is read, so an order
        ' without a control row shows an empty 手動號碼.
        SQL_請採購系統管理.SQL_採購單控制表_手動號碼(採購單號_tb.Text)
        手動號碼_tb.Text = ""
        If dr.Read Then 手動號碼_tb.Text = dr("手動號碼").ToString
        conn.Close()
        Set_明細()
    End Sub

    '編輯與核對共用的抬頭參數
    Private Function 抬頭參數() As Boolean
        ' Returning False makes both 存檔 and 核對 exit before any query runs when no order is
        ' selected.
        If 採購單號_tb.Text = "" Then
            MsgBox("沒有選擇資料!!")
            Return False
        End If
        PA1 = 供應商編號_tb.Text
        DTP = Format(Today, "yyyy/MM/dd")
        DTP2 = Format(需求日期_dtp.Value, "yyyy/MM/dd")
        PA2 = 使用地點_tb.Text
        PA3 = Val(折扣比_tb.Text)
        BL1 = 稅金計算_ch.Checked
        PA4 = Val(稅金比_tb.Text)
        ' PA39 carries the 手動號碼 box, which the approval forms' 修改 does not set.
        PA39 = 手動號碼_tb.Text
        PA5 = 採購單號_tb.Text
        Return True
    End Function

    Private Sub 存檔_bt_Click(sender As Object, e As EventArgs) Handles 存檔_bt.Click
        If 抬頭參數() = False Then Exit Sub
        SQL_請採購系統管理.SQL_採購單控制表_編輯()
        conn.Close()
        MsgBox("存檔完成!!")
    End Sub

    Private Sub 核對_bt_Click(sender As Object, e As EventArgs) Handles 核對_bt.Click
        If 抬頭參數() = False Then Exit Sub
        ' 核對 sets the same parameters as 存檔, then clears the form and reloads the list.
        SQL_請採購系統管理.SQL_採購單控制表_核對()
        conn.Close()
        MsgBox("核對完成!!")
        清除()
    End Sub

    Private Sub 審核_bt_Click(sender As Object, e As EventArgs) Handles 審核_bt.Click
        If 採購單號_tb.Text = "" Then
            MsgBox("沒有選擇資料!!")
            Exit Sub
        End If
        ' 審核 sets none of the header parameters, only DTP, so edits in the header boxes are not
        ' passed by this button.
        DTP = Format(Today, "yyyy/MM/dd")
        SQL_請採購系統管理.SQL_建築物料採購單初級核准()
        conn.Close()
        MsgBox("審核完成!!")
        清除()
    End Sub

    '初審階段核對員仍空白, 所以用作廢1 (核對員與核准都寫成作廢)
    Private Sub 作廢_bt_Click(sender As Object, e As EventArgs) Handles 作廢_bt.Click
        If 採購單號_tb.Text = "" Then
            MsgBox("沒有選擇資料!!")
            Exit Sub
        End If
        PA11 = 採購單號_tb.Text
        SQL_請採購系統管理.SQL_採購單控制表_作廢1()
        conn.Close()
        MsgBox("作廢完成!!")
        清除()
    End Sub

    ''' <summary>
    ''' Only the order number and details are cleared, and the header boxes keep the previous
    ''' order's values.
    ''' </summary>
    Private Sub 清除()
        採購單號_tb.Text = ""
        明細_dgv.DataSource = Nothing
        Set_清單()
    End Sub
End Class

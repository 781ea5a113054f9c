''' <summary>
''' 採購單一級核准: 已核對、未核准的採購單, 依供應商列出. 總價超過 建築採購簽核級別基數 時
''' 只記一級核准 (SQL_建築物料採購單一級核准_需二級), 否則直接核准並寫入驗證碼 (_不需二級).
''' </summary>
Public Class 採購單一級核准

    ''' <summary>
    ''' 供應商 starts as "%", so the order list shows all suppliers until a supplier row is clicked. 清除
    ''' does not reset it, so after an approval or void the list stays filtered to the last clicked
    ''' supplier.
    ''' </summary>
    Dim 供應商 As String = "%"
    ''' <summary>
    ''' 總價 comes from the clicked row through Val, so an empty or non-numeric cell gives 0. 清除 sets
    ''' it back to 0, and only 核准_bt_Click reads it, to choose the approval path.
    ''' </summary>
    Dim 總價 As Double

    ''' <summary>
    ''' Set_簽名檔 runs last and sets 圖片編碼_tb, which raises 圖片編碼_tb_TextChanged and loads the signature
    ''' picture.
    ''' </summary>
    Private Sub 採購單一級核准_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Set_供應商清單()
        Set_清單()
        Set_簽名檔()
    End Sub

    Private Sub Set_供應商清單()
        Dim ds As New DataSet
        供應商清單_dgv.DataSource = Nothing
        SQL2 = ""
        SQL_請採購系統管理.SQL_採購一級核准_供應商清單()
        da.Fill(ds)
        供應商清單_dgv.DataSource = ds.Tables(0)
        conn.Close()
    End Sub

    Private Sub Set_清單()
        Dim ds As New DataSet
        採購單清單_dgv.DataSource = Nothing
        SQL_請採購系統管理.SQL_建築物料採購單一級核准_清單(供應商)
        da.Fill(ds)
        採購單清單_dgv.DataSource = ds.Tables(0)
        conn.Close()
    End Sub

    '登入者的簽名檔 (HX主管簽名檔管理), 預設第一筆
    Private Sub Set_簽名檔()
        Dim ds As New DataSet
        SQL_請採購系統管理.SQL_主管簽名檔管理()
        da.Fill(ds)
        簽名檔_dgv.DataSource = ds.Tables(0)
        conn.Close()
        ' When the grid has no rows, the text box keeps its earlier value and the picture is not
        ' reloaded.
        If 簽名檔_dgv.Rows.Count > 0 Then 圖片編碼_tb.Text = 簽名檔_dgv.Item(0, 0).Value.ToString
    End Sub

    Private Sub Set_明細()
        Dim ds As New DataSet
        明細_dgv.DataSource = Nothing
        ' The order number is passed through the shared PA10 rather than as an argument, so it has
        ' to be set before the query call.
        PA10 = 採購單號_tb.Text
        SQL_請採購系統管理.SQL_採購單明細表()
        da.Fill(ds)
        明細_dgv.DataSource = ds.Tables(0)
        conn.Close()
    End Sub

    Private Sub 供應商清單_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 供應商清單_dgv.CellClick
        ' A RowIndex of -1 is the header row, and clicking it changes nothing.
        If e.RowIndex = -1 Then Exit Sub
        供應商 = 供應商清單_dgv.Item(0, e.RowIndex).Value.ToString
        Set_清單()
    End Sub

    Private Sub 採購單清單_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 採購單清單_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        Dim r As DataGridViewRow = 採購單清單_dgv.Rows(e.RowIndex)
        採購單號_tb.Text = r.Cells("採購單號").Value.ToString
        供應商編號_tb.Text = r.Cells("供應商編號").Value.ToString
        使用地點_tb.Text = r.Cells("使用地點").Value.ToString
        ' If IsDate rejects the text, for example an empty cell, the picker keeps the date of the
        ' previously clicked order.
        If IsDate(r.Cells("需求日期").Value.ToString) Then 需求日期_dtp.Value = CDate(r.Cells("需求日期").Value.ToString)
        折扣比_tb.Text = Val(r.Cells("DISC").Value.ToString)
        稅金計算_ch.Checked = (r.Cells("稅").Value.ToString = "True")
        稅金比_tb.Text = Val(r.Cells("PPN").Value.ToString)
        總價 = Val(r.Cells("總價").Value.ToString)
        ' The box is cleared only after the query call and filled only when dr returns a row, so
        ' an order with no control row shows an empty 手動號碼.
        SQL_請採購系統管理.SQL_採購單控制表_手動號碼(採購單號_tb.Text)
        手動號碼_tb.Text = ""
        If dr.Read Then 手動號碼_tb.Text = dr("手動號碼").ToString
        conn.Close()
        Set_明細()
    End Sub

    Private Sub 簽名檔_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 簽名檔_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        圖片編碼_tb.Text = 簽名檔_dgv.Item(0, e.RowIndex).Value.ToString
    End Sub

    Private Sub 圖片編碼_tb_TextChanged(sender As Object, e As EventArgs) Handles 圖片編碼_tb.TextChanged
        簽名檔_pb.Image = Nothing
        PA1 = 圖片編碼_tb.Text
        SQL_主管簽名檔管理_圖片流水號()
        ' The picture was cleared first, so a code with no matching row leaves the box empty
        ' rather than showing the previous signature.
        If dr.Read Then 簽名檔_pb.Image = Image.FromStream(New IO.MemoryStream(CType(dr("簽名檔圖片"), Byte())))
        conn.Close()
    End Sub

    Private Sub 修改_bt_Click(sender As Object, e As EventArgs) Handles 修改_bt.Click
        If 採購單號_tb.Text = "" Then
            MsgBox("沒有選擇資料!!")
            Exit Sub
        End If
        PA1 = 供應商編號_tb.Text
        ' DTP is today's date and DTP2 is the 需求日期, both as yyyy/MM/dd text. Unlike the
        ' first-review form, PA39 (手動號碼) is not set here.
        DTP = Format(Today, "yyyy/MM/dd")
        DTP2 = Format(需求日期_dtp.Value, "yyyy/MM/dd")
        PA2 = 使用地點_tb.Text
        PA3 = Val(折扣比_tb.Text)
        BL1 = 稅金計算_ch.Checked
        PA4 = Val(稅金比_tb.Text)
        PA5 = 採購單號_tb.Text
        SQL_請採購系統管理.SQL_採購單控制表_修改()
        conn.Close()
        MsgBox("存檔完成!!")
    End Sub

    Private Sub 核准_bt_Click(sender As Object, e As EventArgs) Handles 核准_bt.Click
        If 採購單號_tb.Text = "" Then
            MsgBox("沒有選擇資料!!")
            Exit Sub
        End If
        DTP = Format(Today, "yyyy/MM/dd")
        ' Only a strictly greater total takes the 需二級 path. For example, with a base of 1000, a
        ' total of 1000 is approved directly and 1000.5 needs the second level.
        If 總價 > 建築採購簽核級別基數 Then
            SQL_請採購系統管理.SQL_建築物料採購單一級核准_需二級()
        Else
            ' The 驗證碼 check runs only on the direct-approval path, so 驗證碼_tb is not checked for
            ' totals above the base.
            If 驗證碼可用() = False Then Exit Sub
            SQL_請採購系統管理.SQL_建築物料採購單一級核准_不需二級()
        End If
        conn.Close()
        MsgBox("核准完成!!")
        清除()
    End Sub

    '驗證碼不可與其他採購單重複 (SQL_建築驗證碼; 空白也算重複, 未核准的單據驗證碼都是空白)
    Private Function 驗證碼可用() As Boolean
        PA20 = 驗證碼_tb.Text
        SQL_請採購系統管理.SQL_建築驗證碼()
        驗證碼可用 = Not dr.Read
        conn.Close()
        If 驗證碼可用 = False Then MsgBox("資料重複，請從新輸入或檢查?")
    End Function

    Private Sub 作廢_bt_Click(sender As Object, e As EventArgs) Handles 作廢_bt.Click
        If 採購單號_tb.Text = "" Then
            MsgBox("沒有選擇資料!!")
            Exit Sub
        End If
        PA11 = 採購單號_tb.Text
        SQL_請採購系統管理.SQL_採購單控制表_作廢()
        conn.Close()
        MsgBox("作廢完成!!")
        清除()
    End Sub

    ''' <summary>
    ''' Only the order number, 驗證碼 and 總價 are reset. The other header boxes and the signature
    ''' selection keep their values.
    ''' </summary>
    Private Sub 清除()
        採購單號_tb.Text = ""
        驗證碼_tb.Text = ""
        總價 = 0
        明細_dgv.DataSource = Nothing
        Set_供應商清單()
        Set_清單()
    End Sub
End Class

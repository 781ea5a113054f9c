''' <summary>
''' 採購單二級核准: 已一級核准、未核准的採購單, 依供應商列出; 核准時寫入簽名檔與驗證碼
''' (SQL_建築物料採購單二級核准_核准), 或作廢 (SQL_採購單控制表_作廢).
''' </summary>
Public Class 採購單二級核准

    ''' <summary>
    ''' Starts as "%" so all suppliers' orders are listed. 清除 does not reset it, so the list stays
    ''' filtered to the last clicked supplier.
    ''' </summary>
    Dim 供應商 As String = "%"

    Private Sub 採購單二級核准_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Set_供應商清單()
        Set_清單()
        ' Set_簽名檔 runs last because setting 圖片編碼_tb raises TextChanged, which loads the signature
        ' picture.
        Set_簽名檔()
    End Sub

    Private Sub Set_供應商清單()
        Dim ds As New DataSet
        供應商清單_dgv.DataSource = Nothing
        SQL2 = ""
        SQL_請採購系統管理.SQL_採購二級核准_供應商清單()
        da.Fill(ds)
        供應商清單_dgv.DataSource = ds.Tables(0)
        conn.Close()
    End Sub

    Private Sub Set_清單()
        Dim ds As New DataSet
        採購單清單_dgv.DataSource = Nothing
        SQL_請採購系統管理.SQL_建築物料採購單二級核准_清單(供應商)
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
        If 簽名檔_dgv.Rows.Count > 0 Then 圖片編碼_tb.Text = 簽名檔_dgv.Item(0, 0).Value.ToString
    End Sub

    Private Sub Set_明細()
        Dim ds As New DataSet
        明細_dgv.DataSource = Nothing
        ' The order number reaches the detail query through the shared PA10, so it is set before
        ' the call.
        PA10 = 採購單號_tb.Text
        SQL_請採購系統管理.SQL_採購單明細表()
        da.Fill(ds)
        明細_dgv.DataSource = ds.Tables(0)
        conn.Close()
    End Sub

    Private Sub 供應商清單_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 供應商清單_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        供應商 = 供應商清單_dgv.Item(0, e.RowIndex).Value.ToString
        Set_清單()
    End Sub

    Private Sub 採購單清單_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 採購單清單_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        採購單號_tb.Text = 採購單清單_dgv.Item(0, e.RowIndex).Value.ToString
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
        ' The picture is cleared before the lookup, so an unmatched code leaves it empty.
        If dr.Read Then 簽名檔_pb.Image = Image.FromStream(New IO.MemoryStream(CType(dr("簽名檔圖片"), Byte())))
        conn.Close()
    End Sub

    Private Sub 核准_bt_Click(sender As Object, e As EventArgs) Handles 核准_bt.Click
        If 採購單號_tb.Text = "" Then
            MsgBox("沒有選擇資料!!")
            Exit Sub
        End If
        ' The duplicate check runs before DTP is set and before the update, so a rejected code
        ' leaves the order untouched.
        If 驗證碼可用() = False Then Exit Sub
        DTP = Format(Today, "yyyy/MM/dd")
        SQL_請採購系統管理.SQL_建築物料採購單二級核准_核准()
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
    ''' 供應商 and the signature selection are kept, and the supplier and order lists are reloaded.
    ''' </summary>
    Private Sub 清除()
        採購單號_tb.Text = ""
        驗證碼_tb.Text = ""
        明細_dgv.DataSource = Nothing
        Set_供應商清單()
        Set_清單()
    End Sub
End Class

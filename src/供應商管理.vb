''' <summary>
''' 供應商管理: 供應商資料的查詢、新增、修改與刪除 (SQL_建築物料供應商資料管理_*, SQL_供應商資料表_*).
''' 銀行資料有變更時寫入 新銀行* 並設 銀行修改 = 1, 等 供應商管理銀行修改審核 核准; 另可維護供應商產品清單.
''' </summary>
Public Class 供應商管理

    ''' <summary>
    ''' Holds the bank values (支付對象, 銀行名稱, 銀行帳號, 銀行支行) as last loaded or inserted. Before any row is
    ''' clicked they are Nothing, which VB compares as equal to "", so empty boxes count as
    ''' unchanged.
    ''' </summary>
    Dim 舊銀行(3) As String

    Private Sub 供應商管理_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' dr stays open on the shared connection until conn.Close below.
        SQL_請採購系統管理.SQL_供應商類別_下拉清單()
        類別_cb.Items.Clear()
        While dr.Read
            類別_cb.Items.Add(dr("類別"))
        End While
        conn.Close()
        Set_清單()
    End Sub

    Private Sub Set_清單()
        Dim ds As New DataSet
        供應商清單_dgv.DataSource = Nothing
        ' PA is a shared global, so it must be set just before the query that reads it.
        PA = 關鍵字_tb.Text
        SQL_請採購系統管理.SQL_建築物料供應商資料管理_清單()
        da.Fill(ds)
        供應商清單_dgv.DataSource = ds.Tables(0)
        conn.Close()
    End Sub

    Private Sub Set_產品清單()
        Dim ds As New DataSet
        產品清單_dgv.DataSource = Nothing
        ' PA14 selects the supplier whose price list is shown. After a delete it is "".
        PA14 = 供應商編號_tb.Text
        SQL_請採購系統管理.SQL_物料最新單價查詢()
        da.Fill(ds)
        產品清單_dgv.DataSource = ds.Tables(0)
        conn.Close()
    End Sub

    Private Sub 查詢_bt_Click(sender As Object, e As EventArgs) Handles 查詢_bt.Click
        Set_清單()
    End Sub

    Private Sub 供應商清單_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 供應商清單_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        ' Cells are read by position, so cells 0–27 must follow the column order of
        ' SQL_建築物料供應商資料管理_清單. A DBNull cell gives "".
        Dim v As DataGridViewCellCollection = 供應商清單_dgv.Rows(e.RowIndex).Cells
        供應商編號_tb.Text = v(0).Value.ToString
        類別_cb.Text = v(1).Value.ToString
        公司名_tb.Text = v(2).Value.ToString
        地址_tb.Text = v(3).Value.ToString
        電話1_tb.Text = v(4).Value.ToString
        電話2_tb.Text = v(5).Value.ToString
        電話3_tb.Text = v(6).Value.ToString
        傳真1_tb.Text = v(7).Value.ToString
        傳真2_tb.Text = v(8).Value.ToString
        傳真3_tb.Text = v(9).Value.ToString
        聯繫人1_tb.Text = v(10).Value.ToString
        聯繫人2_tb.Text = v(11).Value.ToString
        聯繫人3_tb.Text = v(12).Value.ToString
        職稱1_tb.Text = v(13).Value.ToString
        職稱2_tb.Text = v(14).Value.ToString
        職稱3_tb.Text = v(15).Value.ToString
        聯繫電話1_tb.Text = v(16).Value.ToString
        聯繫電話2_tb.Text = v(17).Value.ToString
        聯繫電話3_tb.Text = v(18).Value.ToString
        信箱1_tb.Text = v(19).Value.ToString
        信箱2_tb.Text = v(20).Value.ToString
        信箱3_tb.Text = v(21).Value.ToString
        供應商簡稱_tb.Text = v(22).Value.ToString
        支付對象_tb.Text = v(23).Value.ToString
        銀行名稱_tb.Text = v(24).Value.ToString
        銀行帳號_tb.Text = v(25).Value.ToString
        銀行支行_tb.Text = v(26).Value.ToString
        付款條件_tb.Text = v(27).Value.ToString
        舊銀行 = {支付對象_tb.Text, 銀行名稱_tb.Text, 銀行帳號_tb.Text, 銀行支行_tb.Text}
        Set_產品清單()
    End Sub

    '類別名稱換成類別編碼, 存在 供應商簡稱
    Private Sub 類別_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 類別_cb.SelectedIndexChanged
        ' When a code is found, it replaces 供應商簡稱. When none is found, the box keeps its text.
        PA20 = 類別_cb.Text
        SQL_請採購系統管理.SQL_供應商類別管理_查詢()
        If dr.Read Then 供應商簡稱_tb.Text = dr("編碼").ToString
        conn.Close()
    End Sub

    Private Sub 新增_bt_Click(sender As Object, e As EventArgs) Handles 新增_bt.Click
        ' With no rows the default is "0000": Left gives "", and 0 + 1 formats as "0001". Example:
        ' "AB0012" becomes "AB" & "0013".
        Dim 最後編號 As String = "0000"
        SQL_請採購系統管理.SQL_建築物料供應商資料管理_最後一筆資料()
        If dr.Read Then 最後編號 = dr("供應商編碼").ToString
        conn.Close()
        ' 最後一筆編碼的末4碼加1, 前面不變 (同 供應商類別管理); 沒有資料時從 0001 起
        供應商編號_tb.Text = Microsoft.VisualBasic.Left(最後編號, Len(最後編號) - 4) & Format(Val(Microsoft.VisualBasic.Right(最後編號, 4)) + 1, "0000")
        SQL_請採購系統管理.SQL_供應商資料表_新增()
        ' 舊銀行 is reset after the insert, so a later 修改 compares against the values just saved.
        conn.Close()
        舊銀行 = {支付對象_tb.Text, 銀行名稱_tb.Text, 銀行帳號_tb.Text, 銀行支行_tb.Text}
        MsgBox("新增完成!!")
        Set_清單()
    End Sub

    Private Sub 修改_bt_Click(sender As Object, e As EventArgs) Handles 修改_bt.Click
        If 供應商編號_tb.Text = "" Then
            MsgBox("沒有選擇資料!!")
            Exit Sub
        End If
        ' Or evaluates all four tests. Any bank change goes to SQL_供應商資料表_修改_改, which holds it for
        ' approval; otherwise SQL_供應商資料表_修改 saves the record directly.
        If 支付對象_tb.Text <> 舊銀行(0) Or 銀行名稱_tb.Text <> 舊銀行(1) Or 銀行帳號_tb.Text <> 舊銀行(2) Or 銀行支行_tb.Text <> 舊銀行(3) Then
            SQL_請採購系統管理.SQL_供應商資料表_修改_改()
            conn.Close()
            MsgBox("存檔完成!!")
        Else
            SQL_請採購系統管理.SQL_供應商資料表_修改()
            conn.Close()
            MsgBox("存檔完成!!")
        End If
        Set_清單()
    End Sub

    Private Sub 刪除_bt_Click(sender As Object, e As EventArgs) Handles 刪除_bt.Click
        If 供應商編號_tb.Text = "" Then
            MsgBox("沒有選擇資料!!")
            Exit Sub
        End If
        ' After the delete, 編號 is cleared, so Set_產品清單 then queries with an empty PA14.
        SQL_請採購系統管理.SQL_供應商資料表_刪除()
        conn.Close()
        供應商編號_tb.Text = ""
        MsgBox("刪除完成!!")
        Set_清單()
        Set_產品清單()
    End Sub

    Private Sub 產品清單_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 產品清單_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        料號_tb.Text = 產品清單_dgv.Item("料號", e.RowIndex).Value.ToString
        單價_tb.Text = 產品清單_dgv.Item("單價", e.RowIndex).Value.ToString
        產品備註_tb.Text = 產品清單_dgv.Item("備註", e.RowIndex).Value.ToString
    End Sub

    '供應商產品: 已有此料號就更新單價與日期, 沒有就新增
    Private Sub 產品存檔_bt_Click(sender As Object, e As EventArgs) Handles 產品存檔_bt.Click
        If 供應商編號_tb.Text = "" Or 料號_tb.Text = "" Then
            MsgBox("沒有選擇資料!!")
            Exit Sub
        End If
        PA1 = 供應商編號_tb.Text
        PA2 = 料號_tb.Text
        ' Val reads the leading number and gives 0 for text without one. Example: "12.5元" gives
        ' 12.5.
        PA3 = Val(單價_tb.Text)
        PA4 = 產品備註_tb.Text
        PA5 = Format(Today, "yyyy/MM/dd")
        SQL_請採購系統管理.SQL_供應商商品_採購清單_查詢()
        ' An existing row for this supplier and 料號 chooses update over insert, and conn is closed
        ' once afterwards.
        If dr.Read Then
            SQL_請採購系統管理.SQL_供應商商品_採購清單_修改()
        Else
            SQL_請採購系統管理.SQL_供應商商品_採購清單_新增()
        End If
        conn.Close()
        MsgBox("存檔完成!!")
        Set_產品清單()
    End Sub
End Class

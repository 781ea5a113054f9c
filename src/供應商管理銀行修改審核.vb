''' <summary>
''' 供應商銀行資料修改審核
''' (模組說明：檢視供應商新舊銀行資料的差異（有差異的新資料以紅色標示），並執行審核通過或否決的動作，
''' 完成後發送 LINE 訊息通知結果)
''' </summary>
Public Class 供應商管理銀行修改審核
    ''' <summary>
    ''' 載入供應商清單資料
    ''' (模組說明：查詢待審核的供應商銀行資料變更，顯示舊資料與新資料以供審核比對)
    ''' </summary>
    Private Sub Set_清單()
        ' A new DataSet is made on every call, so reloading after a decision replaces the grid's
        ' rows instead of adding to the earlier ones.
        Dim ds As New DataSet

        廠商清單_dgv.DataSource = Nothing
        ds.Clear()

        廠商清單_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        廠商清單_dgv.ColumnHeadersHeight = 25
        廠商清單_dgv.AllowUserToAddRows = False
        廠商清單_dgv.RowTemplate.Height = 35
        ' The shared da is filled only after this list query runs, so this call must stay before
        ' Fill.
        SQL_請採購系統管理.SQL_供應商資料主管審核_清單()
        ' Columns 0–9 are hidden here and then read by CellClick: 0 is the supplier number, 1 the
        ' name, 2–5 the old bank fields and 6–9 the new ones. Column 1 is the only one shown.
        da.Fill(ds)
        廠商清單_dgv.DataSource = ds.Tables(0)

        廠商清單_dgv.Columns(2).Visible = False
        廠商清單_dgv.Columns(3).Visible = False
        廠商清單_dgv.Columns(4).Visible = False
        廠商清單_dgv.Columns(5).Visible = False
        廠商清單_dgv.Columns(6).Visible = False
        廠商清單_dgv.Columns(7).Visible = False
        廠商清單_dgv.Columns(8).Visible = False
        廠商清單_dgv.Columns(9).Visible = False
        廠商清單_dgv.Columns(10).Visible = False
        廠商清單_dgv.Columns(0).Visible = False

        廠商清單_dgv.Columns(1).FillWeight = 270

        廠商清單_dgv.Columns(0).ReadOnly = True
        廠商清單_dgv.Columns(1).ReadOnly = True
    End Sub
    ''' <summary>
    ''' 載入顯示提示資訊
    ''' (模組說明：設定提示訊息標題)
    ''' </summary>
    Private Sub 供應商管理銀行修改審核_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolTip1.ToolTipTitle = "系統說明"
    End Sub

    ''' <summary>
    ''' Shown runs after Load. Both staff names are read before the list is filled. If a query
    ''' returns no row, the matching variable keeps whatever value it held before.
    ''' </summary>
    Private Sub 供應商管理銀行修改審核_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        SQL_主管名稱(2, 23)
        ' Only the first row returned by the query is used.
        If dr.Read Then
            出納人員 = dr("姓名").ToString
        End If

        SQL_主管名稱(2, 25)
        If dr.Read Then
            採購主管 = dr("姓名").ToString
        End If

        ' The list is filled only once the form is on screen.
        Set_清單()
    End Sub

    Private Sub 廠商清單_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 廠商清單_dgv.CellClick
        Dim i As Integer = e.RowIndex
        ' A click on the column header gives RowIndex -1, and there is no data row to copy from.
        If i = -1 Then
            Exit Sub
        End If

        供應商編號_tb.Text = 廠商清單_dgv.Item(0, i).Value.ToString
        供應商名稱_tb.Text = 廠商清單_dgv.Item(1, i).Value.ToString

        支付對象_tb.Text = 廠商清單_dgv.Item(2, i).Value.ToString
        銀行名稱_tb.Text = 廠商清單_dgv.Item(3, i).Value.ToString
        銀行帳號_tb.Text = 廠商清單_dgv.Item(4, i).Value.ToString
        銀行支行_tb.Text = 廠商清單_dgv.Item(5, i).Value.ToString

        新支付對象_tb.Text = 廠商清單_dgv.Item(6, i).Value.ToString
        新銀行名稱_tb.Text = 廠商清單_dgv.Item(7, i).Value.ToString
        新銀行帳號_tb.Text = 廠商清單_dgv.Item(8, i).Value.ToString
        新銀行支行_tb.Text = 廠商清單_dgv.Item(9, i).Value.ToString


        ' The same text boxes are reused for every row, so the colour is set back to black when
        ' the values match. For example, old "A" and new "B" shows red; then clicking a row where
        ' both are "A" shows black again.
        If 支付對象_tb.Text <> 新支付對象_tb.Text Then
            新支付對象_tb.ForeColor = Color.Red
        Else
            新支付對象_tb.ForeColor = Color.Black
        End If

        If 銀行名稱_tb.Text <> 新銀行名稱_tb.Text Then
            新銀行名稱_tb.ForeColor = Color.Red
        Else
            新銀行名稱_tb.ForeColor = Color.Black
        End If

        If 銀行帳號_tb.Text <> 新銀行帳號_tb.Text Then
            新銀行帳號_tb.ForeColor = Color.Red
        Else
            新銀行帳號_tb.ForeColor = Color.Black
        End If

        If 銀行支行_tb.Text <> 新銀行支行_tb.Text Then
            新銀行支行_tb.ForeColor = Color.Red
        Else
            新銀行支行_tb.ForeColor = Color.Black
        End If

    End Sub
    ''' <summary>
    ''' 審核通過按鈕
    ''' (模組說明：將新銀行資料寫入供應商資料，並發送通知)
    ''' </summary>
    Private Sub 確認_bt_Click(sender As Object, e As EventArgs) Handles 確認_bt.Click
        ' The values written are the new-data text boxes, taken from the row last clicked.
        SQL_供應商資料主管審核_修改(供應商編號_tb.Text, 新支付對象_tb.Text, 新銀行名稱_tb.Text, 新銀行帳號_tb.Text, 新銀行支行_tb.Text)

        MsgBox("審核完成!")
        ' The notice reads the supplier name from its text box, so it has to be sent before the
        ' boxes are cleared below.
        SQL_LINE.LIN訊息通知("CC212", "FENRADEX-系統通知(通用)", "已通過 " & 供應商名稱_tb.Text, "")
        ' Reloading the grid makes it show the database as it stands after the decision.
        Set_清單()
        供應商編號_tb.Text = ""
        供應商名稱_tb.Text = ""
        支付對象_tb.Text = ""
        銀行名稱_tb.Text = ""
        銀行帳號_tb.Text = ""
        銀行支行_tb.Text = ""
        新支付對象_tb.Text = ""
        新銀行名稱_tb.Text = ""
        新銀行帳號_tb.Text = ""
        新銀行支行_tb.Text = ""
    End Sub
    ''' <summary>
    ''' 否決審核按鈕
    ''' (模組說明：否決變更請求，並發送通知)
    ''' </summary>
    Private Sub 取消_bt_Click(sender As Object, e As EventArgs) Handles 取消_bt.Click
        ' A rejection passes only the supplier number and sends no bank fields.
        SQL_供應商資料主管審核_否決(供應商編號_tb.Text)

        MsgBox("審核完成!")
        ' As with approval, the notice is sent while the supplier name is still in its text box,
        ' before the reset below.
        SQL_LINE.LIN訊息通知("CC212", "FENRADEX-系統通知(通用)", "已取消 " & 供應商名稱_tb.Text, "")
        Set_清單()

        供應商編號_tb.Text = ""
        供應商名稱_tb.Text = ""

        支付對象_tb.Text = ""
        銀行名稱_tb.Text = ""
        銀行帳號_tb.Text = ""
        銀行支行_tb.Text = ""
        新支付對象_tb.Text = ""
        新銀行名稱_tb.Text = ""
        新銀行帳號_tb.Text = ""
        新銀行支行_tb.Text = ""
    End Sub


End Class

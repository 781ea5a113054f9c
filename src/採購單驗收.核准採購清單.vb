' Loads the approved purchase list into the 已核准_dgv grid for the goods-receipt and
' designated-warehousing form. It also declares the WithEvents controls this part of the partial
' form uses. Set_核准採購清單 calls SQL_請採購系統管理 first, then reads the results through the shared da and
' conn, so that call must come before Fill.
Imports System.IO.Ports
Imports System.Windows.Forms.Control
Imports FH_ERP_SYS.SQL_Module
Partial Public Class 採購單驗收
    Inherits System.Windows.Forms.Form

    Friend WithEvents 指定入庫單號_lb As Label
    Friend WithEvents 指定入庫單號_tb As TextBox
    Friend WithEvents 開立指定入庫單_tsm As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents 選定內容加入指定入庫申請單_tsm As ToolStripMenuItem
    Friend WithEvents 指定入庫申請單建立完成_tsm As ToolStripMenuItem
    Friend WithEvents 入庫申請_dgv As DataGridView
    Friend WithEvents 指定入庫單號1_lb As Label
    Friend WithEvents 指定入庫單號1_tb As TextBox
    Friend WithEvents 入庫明細_dgv As DataGridView
    Friend WithEvents 採購單號_lb As Label
    Friend WithEvents 語言_dgv As DataGridView
    Friend WithEvents 語轉扭_bt As Button
    Friend WithEvents SYS_DEBUG_tp As TabPage
    Friend WithEvents 無料明細_dgv As DataGridView
    Friend WithEvents 群組編碼_lb As Label
    Friend WithEvents 群組編碼_cb As ComboBox
    Friend WithEvents 物料清單_dgv As DataGridView
    Friend WithEvents 物料規格_dgv As DataGridView
    Friend WithEvents 料號_lb As Label
    Friend WithEvents 料號_tb As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents 全部取消_bt As Button
    Friend WithEvents 全部選擇_bt As Button
    Friend WithEvents 尾_tb As TextBox
    Friend WithEvents 序_tb As TextBox
    Friend WithEvents 合約號_tb As TextBox
    Friend WithEvents 甲_tb As TextBox
    Friend WithEvents 乙_tb As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents 直送工地_bt As Button
    Friend WithEvents 切換1_ts As CheckBox

    Private Sub Set_核准採購清單()
        Dim ds As New DataSet
        已核准_dgv.DataSource = Nothing
        ds.Clear()
        已核准_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        已核准_dgv.ColumnHeadersHeight = 25

        已核准_dgv.AllowUserToAddRows = False

        ' This query must run before da.Fill, which reads its results.
        SQL_請採購系統管理.SQL_建築物料來料驗收與指定入庫_已核准()
        da.Fill(ds)
        已核准_dgv.DataSource = ds.Tables(0)
        ' The connection is closed only after Fill has copied the rows into ds.
        conn.Close()

        ' Hides columns 0 through 20, which is 21 columns, so the query must return at least 21
        ' columns or Columns(i) throws.
        For i As Integer = 0 To 20
            已核准_dgv.Columns(i).Visible = False
        Next
    End Sub
End Class

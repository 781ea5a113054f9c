''' <summary>
''' 倉儲分區控制表: the warehouse zones (倉級, 倉名編號, 倉名, CXL = voided). SQL_倉儲系統管理 reads
''' 倉級_tb, 倉名編號_tb, 倉名_tb and CXL_ch of this form's default instance.
''' </summary>
Public Class 倉儲分區控制表

    Private Sub 清單()
        Dim ds As New DataSet
        倉儲分區_dgv.DataSource = Nothing
        ds.Clear()
        倉儲分區_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        倉儲分區_dgv.ColumnHeadersHeight = 25
        倉儲分區_dgv.AllowUserToAddRows = False
        SQL_倉儲系統管理.SQL_倉儲分區控制表_清單()
        da.Fill(ds)
        倉儲分區_dgv.DataSource = ds.Tables(0)
        conn.Close()
    End Sub

    Private Sub 倉儲分區控制表_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call 清單()
    End Sub

    Private Sub 倉儲分區_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 倉儲分區_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        倉級_tb.Text = 倉儲分區_dgv.Rows(e.RowIndex).Cells("倉級").Value.ToString
        倉名編號_tb.Text = 倉儲分區_dgv.Rows(e.RowIndex).Cells("倉名編號").Value.ToString
        倉名_tb.Text = 倉儲分區_dgv.Rows(e.RowIndex).Cells("倉名").Value.ToString
        CXL_ch.Checked = (倉儲分區_dgv.Rows(e.RowIndex).Cells("CXL").Value.ToString = "True")
    End Sub

    ''' <summary>
    ''' 如無重複才可新增: a zone with the same 倉級, 倉名編號, 倉名 and CXL is refused. The new zone is
    ''' stored as not voided.
    ''' </summary>
    Private Sub 新增_bt_Click(sender As Object, e As EventArgs) Handles 新增_bt.Click
        SQL_倉儲系統管理.SQL_倉儲分區控制表_不重複查詢()
        If dr.Read Then
            conn.Close()
            MsgBox("資料重複!!")
            Exit Sub
        End If
        conn.Close()

        SQL_倉儲系統管理.SQL_倉儲分區控制表_新增()
        conn.Close()
        Call 清單()
        MsgBox("新增完成!!")
    End Sub

    ''' <summary>
    ''' Renames or voids/unvoids the zone keyed by 倉級 + 倉名編號. A name already used by a zone with
    ''' the same CXL state is refused.
    ''' </summary>
    Private Sub 修改_bt_Click(sender As Object, e As EventArgs) Handles 修改_bt.Click
        SQL_倉儲系統管理.SQL_倉儲分區控制表_倉名查詢()
        If dr.Read Then
            conn.Close()
            MsgBox("倉名重複!!")
            Exit Sub
        End If
        conn.Close()

        SQL_倉儲系統管理.SQL_倉儲分區控制表_修改()
        conn.Close()
        Call 清單()
        MsgBox("存檔完成!!")
    End Sub

    Private Sub 刪除_bt_Click(sender As Object, e As EventArgs) Handles 刪除_bt.Click
        SQL_倉儲系統管理.SQL_倉儲分區控制表_刪除()
        conn.Close()
        Call 清單()
        MsgBox("刪除完成!!")
    End Sub

    Private Sub 登入閒置控制_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        全域變數.timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub
    Private Sub 登入閒置控制_KeyPress(sender As Object, e As EventArgs) Handles Me.KeyPress
        全域變數.timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub
End Class

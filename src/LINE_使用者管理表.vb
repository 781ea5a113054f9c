''' <summary>
''' LINE 通知使用者管理 (MDI child). SQL_LINE.LINE_通知模塊 also fills and reads the two notification
''' grids of this form's default instance, shown or not, so they are plain bound grids without a
''' new row.
''' </summary>
Public Class LINE_使用者管理表

    Private Sub LINE_使用者管理表_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Set_使用者清單()
        Call Set_權限一覽()
    End Sub

    ''' <summary>
    ''' This company's LINE users with their channels and CC200–CC260 flags.
    ''' </summary>
    Private Sub Set_使用者清單()
        Dim ds As New DataSet
        LINE使用者清單_dgv.DataSource = Nothing
        SQL_LINE.SQL_LINE使用者_清單()
        da.Fill(ds)
        LINE使用者清單_dgv.DataSource = ds.Tables(0)
        conn.Close()
    End Sub

    ''' <summary>
    ''' The notification codes a new user can be given, each with a tick box 選擇 in front.
    ''' </summary>
    Private Sub Set_權限一覽()
        Dim ds As New DataSet
        If LINE權限一覽_dgv.Columns.Contains("選擇") Then
            LINE權限一覽_dgv.Columns.Remove("選擇")
        End If
        LINE權限一覽_dgv.DataSource = Nothing
        SQL_LINE.SQL_LINE權限一覽_dgv_清單()
        da.Fill(ds)
        LINE權限一覽_dgv.DataSource = ds.Tables(0)
        conn.Close()
        LINE權限一覽_dgv.Columns("權限代號").ReadOnly = True
        LINE權限一覽_dgv.Columns("權限名稱").ReadOnly = True

        Dim ch As New DataGridViewCheckBoxColumn
        ch.HeaderText = "選擇"
        ch.Name = "選擇"
        ch.FillWeight = 30
        LINE權限一覽_dgv.Columns.Insert(0, ch)
    End Sub

    Private Sub 新增_bt_Click(sender As Object, e As EventArgs) Handles 新增_bt.Click
        ' linecc(n) is the flag of column CC(200+n); a ticked code in the permission list sets it.
        For n As Integer = 0 To LINE_權限數量 - 1
            linecc(n) = False
        Next
        For i As Integer = 0 To LINE權限一覽_dgv.Rows.Count - 1
            If LINE權限一覽_dgv.Rows(i).Cells("選擇").Value = True Then
                Dim n As Integer = Val(Mid(LINE權限一覽_dgv.Rows(i).Cells("權限代號").Value.ToString, 3)) - 200
                If n >= 0 And n < LINE_權限數量 Then linecc(n) = True
            End If
        Next

        Call SQL_LINE_新增使用者資料()
        conn.Close()

        Call Set_使用者清單()
    End Sub

End Class

' Loads the BOM control rows that match the group-code combo box into the grid, filling them
' through the form-level adapter da and then closing conn.
Imports System.Data.SqlClient
Partial Public Class 請購單申請
    Inherits System.Windows.Forms.Form

    Private Sub Set_BOM表控制1()
        Dim ds As New DataSet()
        BOM表控制1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        BOM表控制1_dgv.ColumnHeadersHeight = 25
        BOM表控制1_dgv.AllowUserToAddRows = False
        BOM表控制1_dgv.RowTemplate.Height = 25
        ' Single quotes in the combo text are doubled so the text stays inside the N'...' literal.
        Dim 群組碼_SQL As String
        ' "%%" also keeps rows whose group code is NULL, which LIKE alone would drop.
        If (群組碼1_cb.Text = "%%") Then
            群組碼_SQL = " WHERE (群組碼 IS NULL) OR (群組碼 LIKE N'%%')  "
        Else
            群組碼_SQL = " WHERE (群組碼 LIKE N'" & Replace(群組碼1_cb.Text, "'", "''") & "')  "
        End If
        SQL_業務系統管理.SQL_BOM表控制(群組碼_SQL)
        da.Fill(ds)
        BOM表控制1_dgv.DataSource = ds.Tables(0)
        conn.Close()
        ' The first column is hidden but still made read-only, so the user can't edit either
        ' column.
        BOM表控制1_dgv.Columns(0).Visible = False
        BOM表控制1_dgv.Columns(1).FillWeight = 100
        BOM表控制1_dgv.Columns(0).ReadOnly = True
        BOM表控制1_dgv.Columns(1).ReadOnly = True
    End Sub

End Class

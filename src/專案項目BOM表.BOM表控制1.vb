' Fills the BOM grid with rows filtered by the group code in the combo box, then hides the first
' column and makes the first two read-only.
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class 專案項目BOM表
    Inherits System.Windows.Forms.Form

    Private Sub Set_BOM表控制1()
        Dim ds As New DataSet()
        Dim Str_SQL As String

        BOM表控制1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing '設定標題高度可變動
        BOM表控制1_dgv.ColumnHeadersHeight = 25
        BOM表控制1_dgv.AllowUserToAddRows = False '刪除最後一行空白
        BOM表控制1_dgv.RowTemplate.Height = 25
        ' The "%%" choice also takes rows whose group code is NULL, because LIKE never matches
        ' NULL.
        If 群組碼1_cb.Text = "%%" Then
            Str_SQL = " WHERE (群組碼 IS NULL) OR (群組碼 LIKE N'" & "%%" & "')  "
        Else
            ' Single quotes are doubled so the typed text stays inside the SQL string literal.
            Str_SQL = " WHERE (群組碼 LIKE N'" & Replace(群組碼1_cb.Text, "'", "''") & "')  "
        End If
        SQL_業務系統管理.SQL_BOM表控制(Str_SQL)
        da.Fill(ds)
        BOM表控制1_dgv.DataSource = ds.Tables(0)
        conn.Close()
        ' Columns are addressed by position, so this depends on the column order the query
        ' returns.
        BOM表控制1_dgv.Columns(0).Visible = False
        BOM表控制1_dgv.Columns(1).FillWeight = 100
        BOM表控制1_dgv.Columns(0).ReadOnly = True
        BOM表控制1_dgv.Columns(1).ReadOnly = True
    End Sub
End Class

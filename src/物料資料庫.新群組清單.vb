' Refills 新群組_dgv through da after SQL_新物料群组 runs, binds the first result table, closes conn, then
' sizes, hides and locks the columns.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO
Imports System.Net

Partial Public Class 物料資料庫
    Inherits System.Windows.Forms.Form

    Property Credentials As ICredentials
    Private Sub Set_新群組清單()
        Dim s_Ds As New DataSet
        新群組_dgv.DataSource = Nothing
        s_Ds.Clear()
        新群組_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        新群組_dgv.ColumnHeadersHeight = 25
        新群組_dgv.AllowUserToAddRows = False
        新群組_dgv.RowTemplate.Height = 25
        Call SQL_新物料群組()
        da.Fill(s_Ds)
        新群組_dgv.DataSource = s_Ds.Tables(0)
        ' If Fill throws, this close is skipped. The column indexes below need at least eight
        ' result columns.
        conn.Close()
        新群組_dgv.Columns(0).FillWeight = 50
        新群組_dgv.Columns(1).Visible = False
        新群組_dgv.Columns(7).FillWeight = 40
        ' Every column is made read-only, including the hidden one.
        For i As Integer = 0 To 新群組_dgv.Columns.Count - 1
            新群組_dgv.Columns(i).ReadOnly = True
        Next
    End Sub

End Class

' Shows and edits the version row of table 版本號管理, which holds the certified version number and ten
' update fields. On load, a helper query fills the shared reader dr and the form copies the first
' row into its controls. The button writes every control back, finds the row by its previous
' version number, then reads the version again to refresh the screen. Mouse and key activity
' restart the main form's idle timer.
Imports System.Data.SqlClient

Imports System.Drawing.Imaging

Public Class 系統執行檔版本管理
    Private Sub 系統執行檔版本管理_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SQL_系統認證版本號查詢()

        ' If no row comes back, the controls keep their designer text. The label then lacks the
        ' version suffix that the button later reads.
        If dr.Read Then
            資料庫版本號_lb.Text = "資料庫版本號 : " & dr("系統認證版本號")
            小更1.Text = dr("小更新1").ToString()
            小更2.Text = dr("小更新2").ToString()
            小更3.Text = dr("小更新3").ToString()
            中更1.Text = dr("中更新1").ToString()
            中更2.Text = dr("中更新2").ToString()
            版本號_tb.Text = dr("系統認證版本號")
            小更4.Text = dr("小更新4").ToString()
            小更5.Text = dr("小更新5").ToString()
            中更3.Text = dr("中更新3").ToString()
            中更4.Text = dr("中更新4").ToString()
            中更5.Text = dr("中更新5").ToString()

        End If
        conn.Close()


    End Sub

    Private Sub 登入閒置控制_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        ' Setting Enabled to False and then True restarts Timer1's interval, and timeNow goes back
        ' to zero.
        timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub

    Private Sub 登入閒置控制_KeyPress(sender As Object, e As EventArgs) Handles Me.KeyPress
        timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If conn.State = ConnectionState.Closed Then
            conn.ConnectionString = ConString
            conn.Open()
        End If
        SQL1 = "UPDATE 版本號管理 SET 系統認證版本號 = @系統認證版本號, 小更新1 = @小更新1, 小更新2 = @小更新2, 小更新3 = @小更新3, 
                小更新4 = @小更新4, 小更新5 = @小更新5, 中更新1 = @中更新1, 中更新2 = @中更新2, 中更新3 = @中更新3, 
                中更新4 = @中更新4, 中更新5 = @中更新5 WHERE (系統認證版本號 = @原系統認證版本號)"
        cmd.Connection = conn
        cmd.CommandText = SQL1
        ' cmd is shared, so parameters left from earlier use are cleared here to avoid duplicate
        ' names.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@系統認證版本號", 版本號_tb.Text)
        cmd.Parameters.AddWithValue("@小更新1", 小更1.Text)
        cmd.Parameters.AddWithValue("@小更新2", 小更2.Text)
        cmd.Parameters.AddWithValue("@小更新3", 小更3.Text)
        cmd.Parameters.AddWithValue("@小更新4", 小更4.Text)
        cmd.Parameters.AddWithValue("@小更新5", 小更5.Text)
        cmd.Parameters.AddWithValue("@中更新1", 中更1.Text)
        cmd.Parameters.AddWithValue("@中更新2", 中更2.Text)
        cmd.Parameters.AddWithValue("@中更新3", 中更3.Text)
        cmd.Parameters.AddWithValue("@中更新4", 中更4.Text)
        cmd.Parameters.AddWithValue("@中更新5", 中更5.Text)
        ' Right takes the label's last 10 characters. For example, the label "資料庫版本號 : 1234567890"
        ' yields "1234567890". So the WHERE matches the loaded row only when its version is
        ' exactly 10 characters long.
        cmd.Parameters.AddWithValue("@原系統認證版本號", Microsoft.VisualBasic.Right(資料庫版本號_lb.Text, 10))
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        conn.Close()

        If conn.State = ConnectionState.Closed Then
            conn.ConnectionString = ConString
            conn.Open()
        End If
        ' There is no WHERE clause, so the first row returned is shown.
        SQL1 = "SELECT 系統認證版本號 FROM 版本號管理 "
        cmd.CommandText = SQL1
        cmd.Connection = conn
        dr = cmd.ExecuteReader()
        If dr.Read Then
            資料庫版本號_lb.Text = "資料庫版本號 : " & dr("系統認證版本號")
            版本號_tb.Text = dr("系統認證版本號")
        End If
        conn.Close()
        MsgBox("修改完成!!")
    End Sub
End Class

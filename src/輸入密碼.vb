''' <summary>
''' Password or admin-code prompt. The caller compares the global PA with its code after
''' ShowDialog; a cancel leaves PA empty.
''' </summary>
Public Class 輸入密碼
    Private Sub 輸入密碼_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        PA = ""
        密碼_tb.Text = ""
        密碼_tb.Focus()
    End Sub

    Private Sub 確定_bt_Click(sender As Object, e As EventArgs) Handles 確定_bt.Click
        PA = 密碼_tb.Text
        Me.Close()
    End Sub
End Class

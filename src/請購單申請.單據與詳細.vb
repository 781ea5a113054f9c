' Handles two click events: 詳細資料2_ch reloads the list through Set_請購單清單, and 單據_bt brings 單據_p
' above sibling controls.
Partial Public Class 請購單申請
    Inherits System.Windows.Forms.Form

    Private Sub 詳細資料2_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 詳細資料2_ch.Click
        If 詳細資料2_ch.Checked = True Then : 詳細資料2_ch.Checked = True : Else : 詳細資料2_ch.Checked = False : End If
        ' The list is rebuilt on every click, whether the box ends up checked or unchecked.
        Call Set_請購單清單()
    End Sub

    Private Sub 單據_bt_Click(sender As Object, e As EventArgs) Handles 單據_bt.Click
        單據_p.BringToFront()
    End Sub
End Class

' Keeps the form's spacing, worker and organisation controls in step and rebuilds the user list
' when they change. The three spacing checkboxes act as one exclusive group, and the worker
' checkbox writes its state to 全域變數.工人; each of these then reruns Set_使用者清單. Each *1_cb combo
' copies its selected index to its matching *_cb combo, and 組別 is mirrored both ways. 轉換 rewrites
' a digit in QQW(FG) as a letter.
Partial Public Class 系統使用者管理
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps "1" through "9" to "A" through "I" and "0" to "J" in QQW(FG). For example, "3" becomes
    ''' "C". Any other value is left unchanged.
    ''' </summary>
    Private Sub 轉換()
        If QQW(FG) = "1" Then
            QQW(FG) = "A"
        ElseIf QQW(FG) = "2" Then
            QQW(FG) = "B"
        ElseIf QQW(FG) = "3" Then
            QQW(FG) = "C"
        ElseIf QQW(FG) = "4" Then
            QQW(FG) = "D"
        ElseIf QQW(FG) = "5" Then
            QQW(FG) = "E"
        ElseIf QQW(FG) = "6" Then
            QQW(FG) = "F"
        ElseIf QQW(FG) = "7" Then
            QQW(FG) = "G"
        ElseIf QQW(FG) = "8" Then
            QQW(FG) = "H"
        ElseIf QQW(FG) = "9" Then
            QQW(FG) = "I"
        ElseIf QQW(FG) = "0" Then
            QQW(FG) = "J"
        End If
    End Sub
    ''' <summary>
    ''' These handlers run on Click, so they set all three boxes themselves, which keeps exactly one
    ''' checked even when the clicked box was already on.
    ''' </summary>
    Private Sub 小間距1_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 小間距1_ch.Click
        小間距1_ch.Checked = True
        中間距1_ch.Checked = False
        大間距1_ch.Checked = False
        Set_使用者清單()
    End Sub
    Private Sub 中間距1_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 中間距1_ch.Click
        小間距1_ch.Checked = False
        中間距1_ch.Checked = True
        大間距1_ch.Checked = False
        Set_使用者清單()
    End Sub
    Private Sub 大間距1_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 大間距1_ch.Click
        小間距1_ch.Checked = False
        中間距1_ch.Checked = False
        大間距1_ch.Checked = True
        Set_使用者清單()
    End Sub
    Private Sub 部門1_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 部門1_cb.SelectedIndexChanged
        部門_cb.SelectedIndex = 部門1_cb.SelectedIndex
    End Sub
    Private Sub 處別1_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 處別1_cb.SelectedIndexChanged
        處別_cb.SelectedIndex = 處別1_cb.SelectedIndex
    End Sub
    Private Sub 課別1_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 課別1_cb.SelectedIndexChanged
        課別_cb.SelectedIndex = 課別1_cb.SelectedIndex
    End Sub
    Private Sub 組別1_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 組別1_cb.SelectedIndexChanged
        組別_cb.SelectedIndex = 組別1_cb.SelectedIndex
    End Sub
    Private Sub 職稱1_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 職稱1_cb.SelectedIndexChanged
        職稱_cb.SelectedIndex = 職稱1_cb.SelectedIndex
        ' While adding or editing, a title change clicks 指定預設權限_bt, which reapplies the default
        ' permissions for the newly selected title.
        If 確認新增_bt.Enabled Or 修改_bt.Enabled Then
            指定預設權限_bt.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Copying the index back does not loop, because a ComboBox raises SelectedIndexChanged only
    ''' when the index actually changes.
    ''' </summary>
    Private Sub 組別_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 組別_cb.SelectedIndexChanged
        組別1_cb.SelectedIndex = 組別_cb.SelectedIndex
    End Sub
    Private Sub 工人_ch_CheckedChanged(sender As Object, e As EventArgs) Handles 工人_ch.Click
        ' This runs on Click, after the checkbox has already toggled, so Checked holds the new
        ' state.
        If 工人_ch.Checked Then
            全域變數.工人 = True
        Else
            全域變數.工人 = False
        End If
        Set_使用者清單()
    End Sub
End Class

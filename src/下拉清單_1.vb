''' <summary>
''' Pick list for long lists (23 items or more): shows PPBB(0..NN1) and returns the choice in
''' PPAA; PPAA stays "" when the window closes without a choice.
''' </summary>
Public Class 下拉清單_1
    Private Sub 下拉清單_1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PPAA = ""
        清單_lb.Items.Clear()
        For a = 0 To NN1
            清單_lb.Items.Add(PPBB(a))
        Next
    End Sub

    Private Sub 確定_bt_Click(sender As Object, e As EventArgs) Handles 確定_bt.Click, 清單_lb.DoubleClick
        If 清單_lb.SelectedIndex >= 0 Then
            PPAA = 清單_lb.SelectedItem.ToString
        End If
        Me.Close()
    End Sub
End Class

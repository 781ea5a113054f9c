''' <summary>
''' Pick list for short lists (under 23 items): one button per entry of PPBB(0..NN1); the clicked
''' text is returned in PPAA, which stays "" when the window closes without a choice.
''' </summary>
Public Class 下拉清單_2
    Private Sub 下拉清單_2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PPAA = ""
        清單_flp.Controls.Clear()
        For a = 0 To NN1
            Dim 選項_bt As New Button With {.Text = PPBB(a), .Width = 260, .Height = 40, .Font = New Font("微軟正黑體", 10)}
            AddHandler 選項_bt.Click, AddressOf 選項_bt_Click
            清單_flp.Controls.Add(選項_bt)
        Next
    End Sub

    Private Sub 選項_bt_Click(sender As Object, e As EventArgs)
        PPAA = CType(sender, Button).Text
        Me.Close()
    End Sub
End Class

''' <summary>Shows the picture handed over in 圖片傳遞 enlarged; click to close.</summary>
Public Class 圖片放大視窗
    Private Sub 圖片放大視窗_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        圖片_pb.Image = 圖片傳遞
    End Sub

    Private Sub 圖片_pb_Click(sender As Object, e As EventArgs) Handles 圖片_pb.Click
        Me.Close()
    End Sub
End Class

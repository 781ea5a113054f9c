Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Office.Interop
Partial Public Class 請購單核准
    Inherits System.Windows.Forms.Form

    Dim xlSheet As Excel.Worksheet

    Friend WithEvents 請購單作廢_bt As Button
    Friend WithEvents 請購單核准_bt As Button
    Friend WithEvents 存檔_bt As Button
    Friend WithEvents 物料圖_pb As PictureBox
    Friend WithEvents 刪除請購單上點選資料_bt As Button

    Private Sub CC(ByVal myExcel As Excel.Application, ByVal xlSheet As Excel.Worksheet)
        ' Replaces whatever the user had on the clipboard.
        Clipboard.SetDataObject(PB1.Image)
        xlSheet.Range("A1").Select()
        ' The pasted picture becomes the selection, so the Select calls must stay in this order
        ' for the sizing below to reach it. The paste goes to ActiveSheet, which Range.Select
        ' requires to be xlSheet.
        myExcel.ActiveSheet.Pictures.Paste.Select() '貼上
        ' Height is in points, and width scales with it.
        myExcel.Selection.ShapeRange.Height = 93
        myExcel.Selection.ShapeRange.IncrementLeft(20)
        myExcel.Selection.ShapeRange.IncrementTop(0)
    End Sub

    Private Sub 物料圖_pb_Click(sender As Object, e As EventArgs)
        ' An empty picture opens no dialog.
        If IsNothing(物料圖_pb.Image) Then

        Else
            圖片傳遞 = 物料圖_pb.Image
            圖片放大視窗.ShowDialog()
        End If

    End Sub

    Private Sub 詳細資料2_ch_CheckedChanged(sender As Object, e As EventArgs)
        If 詳細資料2_ch.Checked = True Then
            詳細資料2_ch.Checked = True
        Else
            詳細資料2_ch.Checked = False

        End If
        Set_請購單清單()
    End Sub

    Private Sub 重新整理ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Set_清單1()
        Set_清單3()
    End Sub

    Private Sub 請購單核准SetujuiToolStripMenuItem_Click(sender As Object, e As EventArgs)
        請購單核准_bt.PerformClick()
    End Sub

    Private Sub 請購單作廢BatalToolStripMenuItem_Click(sender As Object, e As EventArgs)
        請購單作廢_bt.PerformClick()
    End Sub

    Private Sub 刪除請購單上點選資料ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        刪除請購單上點選資料_bt.PerformClick()
    End Sub

    Private Sub 存檔SaveToolStripMenuItem_Click(sender As Object, e As EventArgs)
        存檔_bt.PerformClick()
    End Sub

End Class

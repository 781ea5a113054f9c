''' <summary>
''' Mono's DataGridView shares a Fill grid's width out among its columns only when the grid is laid out
''' (binding, resizing), counting the columns that the code hides afterwards: a grid whose code hides
''' most columns after binding shows the rest a few pixels wide. 填滿欄寬 lays the grid out once more
''' whenever it is painted with other visible columns, other column widths (a new binding) or another
''' width, which shares the width among the visible columns as the .NET Framework does by itself
''' (there the extra layout changes nothing).
''' </summary>
Friend Module Mono填滿欄寬
    Private ReadOnly 上次 As New Runtime.CompilerServices.ConditionalWeakTable(Of DataGridView, String())

    Friend Sub 填滿欄寬(dgv As DataGridView)
        AddHandler dgv.Paint, AddressOf 畫完
    End Sub

    Private Sub 畫完(sender As Object, e As PaintEventArgs)
        Dim dgv As DataGridView = CType(sender, DataGridView)
        If dgv.AutoSizeColumnsMode <> DataGridViewAutoSizeColumnsMode.Fill Then Exit Sub
        Dim 可見 = dgv.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible)
        Dim 狀態 As String = dgv.Width & ":" & String.Join(",", 可見.Select(Function(c) c.Index & "=" & c.Width))
        Dim 記 As String() = 上次.GetValue(dgv, Function(g) {""})
        If 記(0) = 狀態 Then Exit Sub
        記(0) = 狀態
        dgv.BeginInvoke(New MethodInvoker(AddressOf dgv.PerformLayout))
    End Sub
End Module

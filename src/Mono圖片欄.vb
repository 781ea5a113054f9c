''' <summary>
''' Mono's DataGridView generates no column for a Byte() field (it skips every ICollection type), so a
''' grid bound to a query with an image field lacks the DataGridViewImageColumn that the .NET Framework
''' generates, and code that addresses the columns by position or by name ("Image") misses it.
''' 補圖片欄 puts that column where the framework does: at the field's position, bound to the field.
''' Under the .NET Framework the column is already there and nothing is added.
''' </summary>
Friend Module Mono圖片欄
    Private Const 標記 As String = "Mono圖片欄"

    ' 不綁定: the grid's picture fields are always empty (HX空白圖片) and the code puts its own Bitmap in
    ' each cell, which a Byte() field can't hold, so the column is left unbound.
    Private ReadOnly 不綁定表 As New HashSet(Of DataGridView)

    Friend Sub 補圖片欄(dgv As DataGridView, Optional 不綁定 As Boolean = False)
        If 不綁定 Then 不綁定表.Add(dgv)
        AddHandler dgv.DataBindingComplete, AddressOf 綁定完成
        AddHandler dgv.CellFormatting, AddressOf 空圖片
    End Sub

    ' A row without a picture (DBNull) is drawn as an empty cell, as the framework does; Mono's image cell
    ' would throw while painting it.
    Private Sub 空圖片(sender As Object, e As DataGridViewCellFormattingEventArgs)
        Dim dgv As DataGridView = CType(sender, DataGridView)
        If e.ColumnIndex >= 0 AndAlso 標記.Equals(dgv.Columns(e.ColumnIndex).Tag) AndAlso TypeOf e.Value Is DBNull Then
            e.Value = Nothing
            e.FormattingApplied = True
        End If
    End Sub

    Private Sub 綁定完成(sender As Object, e As DataGridViewBindingCompleteEventArgs)
        Dim dgv As DataGridView = CType(sender, DataGridView)
        Dim 表 As DataTable = TryCast(dgv.DataSource, DataTable)
        If 表 Is Nothing Then Exit Sub
        RemoveHandler 表.ColumnChanging, AddressOf 圖片轉位元組
        AddHandler 表.ColumnChanging, AddressOf 圖片轉位元組
        ' A column added for an earlier binding stays when the data source changes; it is put back in place.
        For Each 舊 In dgv.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) 標記.Equals(c.Tag)).ToList()
            dgv.Columns.Remove(舊)
        Next
        For Each 欄 As DataColumn In 表.Columns
            If 欄.DataType Is GetType(Byte()) AndAlso Not dgv.Columns.Cast(Of DataGridViewColumn)().Any(Function(c) c.DataPropertyName = 欄.ColumnName) Then
                Dim 圖片欄 As New DataGridViewImageColumn With {.Name = 欄.ColumnName, .HeaderText = 欄.ColumnName, .DataPropertyName = If(不綁定表.Contains(dgv), "", 欄.ColumnName), .Tag = 標記}
                dgv.Columns.Insert(Math.Min(欄.Ordinal, dgv.Columns.Count), 圖片欄)
            End If
        Next
    End Sub

    ' A picture written into a cell bound to a Byte() field is stored as its bytes, as the framework's grid
    ' does it (ImageConverter); Mono's grid hands the Bitmap to the field, which refuses it.
    Private Sub 圖片轉位元組(sender As Object, e As DataColumnChangeEventArgs)
        If e.Column.DataType Is GetType(Byte()) AndAlso TypeOf e.ProposedValue Is Image Then
            e.ProposedValue = New ImageConverter().ConvertTo(e.ProposedValue, GetType(Byte()))
        End If
    End Sub
End Module

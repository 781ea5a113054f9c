Partial Public Class 採購單詢價
    Inherits System.Windows.Forms.Form

    Friend WithEvents 價錢_dgv As DataGridView
    Friend WithEvents 日期_rb As RadioButton
    Friend WithEvents 單價_rb As RadioButton
    Friend WithEvents Label8 As Label
    Friend WithEvents 選擇公司_lb As Label
    Friend WithEvents 請購_dgv As DataGridView
    Friend WithEvents ALL_ch As CheckBox
    Friend WithEvents PGS_ch As CheckBox
    Friend WithEvents HX_ch As CheckBox
    Friend WithEvents 採購單_dgv As DataGridView
    Friend WithEvents 明細_dgv As DataGridView
    Friend WithEvents 分流計算01 As Timer
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label12 As Label
    Friend WithEvents SplitContainer1 As SplitContainer

    ''' <summary>
    ''' Reloads 價錢_dgv with supplier prices, as weighted averages or most recent, per the selected
    ''' radio button.
    ''' </summary>
    Private Sub Set_單價()
        '清空dgv
        Dim ds As New DataSet
        價錢_dgv.DataSource = Nothing
        ds.Clear()
        'DataGridView ，變更欄位標題列的高度
        價錢_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        '變更欄位標題列的高度
        價錢_dgv.ColumnHeadersHeight = 25
        '不顯示最後一行空白行
        價錢_dgv.AllowUserToAddRows = False

        ' If neither branch matches, da is filled with whatever command it last held, so the radio
        ' button state decides which prices are shown.
        If 日期_rb.Checked = False And 單價_rb.Checked = True Then
            SQL_請採購系統管理.SQL_加權平均()
        ElseIf 日期_rb.Checked = True And 單價_rb.Checked = False Then
            SQL_請採購系統管理.SQL_最近日期()
        End If

        da.Fill(ds)
        價錢_dgv.DataSource = (ds.Tables(0))
        conn.Close()

    End Sub


End Class

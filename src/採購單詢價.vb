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

    ' The form had no Load: default filters and spacing, then the lists load from 分流計算01 once the form shows.
    Private Sub 採購單詢價_Load(sender As Object, e As EventArgs) Handles Me.Load
        單價_rb.Checked = True
        ALL_ch.Checked = True
        ALL1_ch.Checked = True
        中間距1_ch.Checked = True
        系統語言_cb.Text = "繁體中文"
        分流計算01.Enabled = True
    End Sub

    Private Sub 分流計算01_Tick(sender As Object, e As EventArgs) Handles 分流計算01.Tick
        分流計算01.Enabled = False
        Call Set_請購單清單()
        Call Set_清單2()
    End Sub

    ' ALL, HX and PGS filter the PO list; one of them is checked at a time.
    Private Sub ALL_ch_Click(sender As Object, e As EventArgs) Handles ALL_ch.Click, HX_ch.Click, PGS_ch.Click
        ALL_ch.Checked = sender Is ALL_ch
        HX_ch.Checked = sender Is HX_ch
        PGS_ch.Checked = sender Is PGS_ch
        Call Set_清單2()
    End Sub

    ' ALL1, HX1 and PGS1 filter the requisition list the same way.
    Private Sub ALL1_ch_Click(sender As Object, e As EventArgs) Handles ALL1_ch.Click, HX1_ch.Click, PGS1_ch.Click
        ALL1_ch.Checked = sender Is ALL1_ch
        HX1_ch.Checked = sender Is HX1_ch
        PGS1_ch.Checked = sender Is PGS1_ch
        Call Set_請購單清單()
    End Sub

    Private Sub 採購單_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 採購單_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        採購單號_tb.Text = 採購單_dgv.Item(0, e.RowIndex).Value.ToString
        Call Set_採購單清單()
    End Sub

    ' A clicked requisition or PO line shows its price history (average or latest, by 單價_rb / 日期_rb) in 價錢_dgv.
    Private Sub 請購_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 請購_dgv.CellClick, 明細_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        PA = CType(sender, DataGridView).Rows(e.RowIndex).Cells("料號").Value.ToString
        Call Set_單價()
    End Sub

    Private Sub 明細_dgv_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles 明細_dgv.CellEnter
        Call 價格()
    End Sub

    ' Sums the selected 金額 cells (column 9) into the main form's status bar.
    Private Sub 明細_dgv_MouseUp(sender As Object, e As MouseEventArgs) Handles 明細_dgv.MouseUp
        Dim SUM合計 As Double = 0
        For Each cell As DataGridViewCell In 明細_dgv.SelectedCells
            If cell.ColumnIndex = 9 Then SUM合計 = SUM合計 + Val(cell.Value.ToString.Replace(",", ""))
        Next
        FH_ERP_SYS.合計_TSSL.Text = "Total : " & Format(SUM合計, "#,##0")
    End Sub

    ' A blue line under the last row of each requisition.
    Private Sub 請購_dgv_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles 請購_dgv.RowPostPaint, 明細_dgv.RowPostPaint
        Dim dgv As DataGridView = CType(sender, DataGridView)
        If e.RowIndex = dgv.Rows.Count - 1 OrElse Not dgv.Columns.Contains("請購單號") Then Exit Sub
        If dgv("請購單號", e.RowIndex).Value.ToString <> dgv("請購單號", e.RowIndex + 1).Value.ToString Then
            Dim intX As Integer = IIf(dgv.RowHeadersVisible, dgv.RowHeadersWidth, 0)
            Dim intY As Integer = e.RowBounds.Top + e.RowBounds.Height - 1
            Using p As New Pen(Color.Blue, 2)
                e.Graphics.DrawLine(p, intX, intY, intX + dgv.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) - dgv.HorizontalScrollingOffset, intY)
            End Using
        End If
    End Sub

    ' 價格 of 採購單編輯 (採購單編輯.vb:207) colours each line by its price change against OUP with the 比例1..3
    ' bands; this form's line query has no SP% column, so only the colours are set here.
    Private Sub 價格()
        Dim FE As Double
        For i = 0 To 明細_dgv.Rows.Count - 1
            If Val(明細_dgv.Rows(i).Cells("單價").Value.ToString) = 0 Then
                明細_dgv.Rows(i).DefaultCellStyle.BackColor = Color.Lavender
            ElseIf Val(明細_dgv.Rows(i).Cells("OUP").Value.ToString) <> 0 Then
                FE = Math.Abs((明細_dgv.Rows(i).Cells("單價").Value - 明細_dgv.Rows(i).Cells("OUP").Value) / 明細_dgv.Rows(i).Cells("單價").Value * 100)
                If FE < 比例1 Then
                    明細_dgv.Rows(i).DefaultCellStyle.BackColor = Color.White
                ElseIf FE >= 比例1 And FE < 比例2 Then
                    明細_dgv.Rows(i).DefaultCellStyle.BackColor = Color.LightGreen
                ElseIf FE >= 比例2 And FE < 比例3 Then
                    明細_dgv.Rows(i).DefaultCellStyle.BackColor = Color.LightBlue
                ElseIf FE >= 比例3 Then
                    明細_dgv.Rows(i).DefaultCellStyle.BackColor = Color.LightPink
                End If
            End If
        Next
    End Sub

End Class

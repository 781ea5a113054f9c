Imports System.Data.SqlClient
Public Class 供應商類別管理

    ''' <summary>
    ''' Shared by every reload; 清單1 clears it before each refill so rows from an earlier load do not
    ''' pile up.
    ''' </summary>
    Dim ds As New DataSet
    Dim RI As Integer = -1
    Dim SK As String = "要查找的 KEY"
    Dim Str As String = Application.StartupPath

    Dim 對話框(8) As String
    ''' <summary>
    ''' Reloads the grid by detaching it, emptying ds and filling ds again, then weights column 2
    ''' four times as wide as columns 0 and 1, so the query result needs at least three columns.
    ''' </summary>
    Private Sub 清單1()
        類別清單_dgv.DataSource = Nothing
        ds.Clear()
        類別清單_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.EnableResizing ' 設定欄位因文字及格式大小自動調整高度
        類別清單_dgv.ColumnHeadersHeight = 25 ' 設定好欄位標題高度
        類別清單_dgv.AllowUserToAddRows = False ' 不顯示空白列
        類別清單_dgv.RowTemplate.Height = 35
        ' Must run before da.Fill, which reads through the shared da; SQL1 is also kept in 列印用SQL
        ' after this call.
        SQL_請採購系統管理.SQL_供應商類別()
        SQL_Module.列印用SQL = SQL_Module.SQL1
        da.Fill(ds)
        類別清單_dgv.DataSource = ds.Tables(0)
        類別清單_dgv.Columns(0).FillWeight = 50
        類別清單_dgv.Columns(1).FillWeight = 50
        類別清單_dgv.Columns(2).FillWeight = 200
    End Sub
    Private Sub 新增_bt_MouseEnter(sender As Object, e As EventArgs) Handles 新增_bt.MouseEnter
        ToolTip1.SetToolTip(新增_bt, "新增")
    End Sub
    Private Sub 修改_bt_MouseEnter(sender As Object, e As EventArgs) Handles 修改_bt.MouseEnter
        ToolTip1.SetToolTip(修改_bt, "修改")
    End Sub
    Private Sub 刪除_bt_MouseEnter(sender As Object, e As EventArgs) Handles 刪除_bt.MouseEnter
        ToolTip1.SetToolTip(刪除_bt, "刪除")
    End Sub
    Private Sub PnlTitleBar_Paint(sender As Object, e As PaintEventArgs)
    End Sub
    Private Sub 供應商類別管理_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        清單1()
        ToolTip1.ToolTipTitle = "系統說明"
    End Sub
    Private Sub Cancel_bt_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Takes the code from column 0 of the clicked row, then scans every row with that code and
    ''' routes column 2 into the textbox whose label text equals column 1. Setting 類別1_tb also fires
    ''' its TextChanged, which copies into 類別2_tb and 類別3_tb, so an A1 row placed after the A2 or A3
    ''' rows overwrites their values. Boxes with no matching row keep their old text.
    ''' </summary>
    Private Sub 類別清單_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 類別清單_dgv.CellClick
        If e.RowIndex = -1 Then Exit Sub
        類別編號_tb.Text = 類別清單_dgv.Item(0, e.RowIndex).Value.ToString()
        For I As Integer = 0 To 類別清單_dgv.Rows.Count - 1
            If 類別清單_dgv.Item(0, I).Value.ToString() = 類別編號_tb.Text And 類別清單_dgv.Item(1, I).Value.ToString() = A1_lb.Text Then
                類別1_tb.Text = 類別清單_dgv.Item(2, I).Value.ToString()
            ElseIf 類別清單_dgv.Item(0, I).Value.ToString() = 類別編號_tb.Text And 類別清單_dgv.Item(1, I).Value.ToString() = A2_lb.Text Then
                類別2_tb.Text = 類別清單_dgv.Item(2, I).Value.ToString()
            ElseIf 類別清單_dgv.Item(0, I).Value.ToString() = 類別編號_tb.Text And 類別清單_dgv.Item(1, I).Value.ToString() = A3_lb.Text Then
                類別3_tb.Text = 類別清單_dgv.Item(2, I).Value.ToString()
            End If
        Next

    End Sub
    ''' <summary>
    ''' Draws a blue line under a row only when the next row has a different code in column 0, which
    ''' visually groups the rows that share a code.
    ''' </summary>
    Private Sub 類別清單_dgv_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles 類別清單_dgv.RowPostPaint
        Using p As New Pen(Color.Blue, 2) '設定畫筆
        '底線到最後一行
        If e.RowIndex = 類別清單_dgv.Rows.Count - 1 Then Exit Sub
        If 類別清單_dgv.Item(0, e.RowIndex).Value.ToString() <> 類別清單_dgv.Item(0, e.RowIndex + 1).Value.ToString() Then
            '取得列標題的寬度
            Dim leftInt As Integer = IIf(類別清單_dgv.RowHeadersVisible, 類別清單_dgv.RowHeadersWidth, 0)
            '取得列的下面y座標
            Dim bottomInt As Integer = e.RowBounds.Top + e.RowBounds.Height - 1
            '取得列的寬度
            Dim widthInt As Integer = leftInt + 類別清單_dgv.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) - 類別清單_dgv.HorizontalScrollingOffset
            e.Graphics.DrawLine(p, leftInt, bottomInt, widthInt, bottomInt)

        Else
        End If
        End Using
    End Sub
    ''' <summary>
    ''' Gets the highest existing code from dr, derives the next one, then writes three rows under
    ''' that code, one for each of the A1, A2 and A3 labels.
    ''' </summary>
    Private Sub 新增_bt_Click(sender As Object, e As EventArgs) Handles 新增_bt.Click
        Dim J, I As Integer
        SQL_請採購系統管理.SQL_供應商類別管理_最後一筆資料()
        If dr.Read Then
            類別編號_tb.Text = dr("編碼").ToString
        Else
            類別編號_tb.Text = "N0000"
        End If
        ' The reader is finished with here, so the connection is closed before the insert calls
        ' start.
        conn.Close()
        ' The next code is the last code's digits after the N plus one, zero-padded. For example,
        ' N0042 gives J = 43 and then "N0043", and an empty table starts from N0000 to give N0001.
        ' Past 9999 the code grows to five digits, as in N10000.
        J = Double.Parse(Microsoft.VisualBasic.Mid(類別編號_tb.Text, 2)) + 1
        If J < 10 Then
            類別編號_tb.Text = "N000" & J
        ElseIf J > 9 And J < 100 Then
            類別編號_tb.Text = "N00" & J
        ElseIf J > 99 And J < 1000 Then
            類別編號_tb.Text = "N0" & J
        ElseIf J > 999 Then
            類別編號_tb.Text = "N" & J
        End If


        ' PA1, PA2 and PA3 are shared values read by the SQL call, so all three are set before
        ' each call.
        For I = 0 To 2
            PA1 = 類別編號_tb.Text
            If I = 0 Then
                PA2 = A1_lb.Text
                PA3 = 類別1_tb.Text
            ElseIf I = 1 Then
                PA2 = A2_lb.Text
                PA3 = 類別2_tb.Text
            ElseIf I = 2 Then
                PA2 = A3_lb.Text
                PA3 = 類別3_tb.Text
            End If


            SQL_請採購系統管理.SQL_供應商類別管理_新增()
        Next
        MsgBox("新增完成!!")
        清單1()
    End Sub
    ''' <summary>
    ''' Uses the same three-row loop as 新增_bt_Click but updates the rows for the code in 類別編號_tb,
    ''' which must not be empty.
    ''' </summary>
    Private Sub 修改_bt_Click(sender As Object, e As EventArgs) Handles 修改_bt.Click
        Dim I As Integer
        If 類別編號_tb.Text = "" Then
            MsgBox("沒有選擇資料!!")
            Exit Sub
        End If
        For I = 0 To 2
            PA1 = 類別編號_tb.Text
            If I = 0 Then
                PA2 = A1_lb.Text
                PA3 = 類別1_tb.Text
            ElseIf I = 1 Then
                PA2 = A2_lb.Text
                PA3 = 類別2_tb.Text
            ElseIf I = 2 Then
                PA2 = A3_lb.Text
                PA3 = 類別3_tb.Text
            End If
            SQL_請採購系統管理.SQL_供應商類別管理_修改()
        Next
        清單1()
        MsgBox("存檔完成!!")
    End Sub
    Private Sub 刪除_bt_Click(sender As Object, e As EventArgs) Handles 刪除_bt.Click

        If 類別編號_tb.Text = "" Then
            MsgBox("沒有選擇資料!!")
            Exit Sub
        End If

        ' Only the code is set here, and PA2 and PA3 keep whatever values they last held.
        PA1 = 類別編號_tb.Text
        SQL_請採購系統管理.SQL_供應商類別管理_刪除()
        清單1()
        MsgBox("刪除完成!!")
    End Sub

    ''' <summary>
    ''' Typing in 類別1_tb fills the other two boxes. Later edits to 類別2_tb or 類別3_tb last until
    ''' 類別1_tb changes again.
    ''' </summary>
    Private Sub 類別1_tb_TextChanged(sender As Object, e As EventArgs) Handles 類別1_tb.TextChanged
        類別3_tb.Text = 類別1_tb.Text
        類別2_tb.Text = 類別1_tb.Text
    End Sub
End Class

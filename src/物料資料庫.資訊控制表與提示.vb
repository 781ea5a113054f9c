' Loads query results into the form's grids and drop-down lists, and sets the tooltip text shown
' when the pointer enters buttons and text boxes. Every loader follows the same order: assign
' shared fields such as PA or PA30 to PA32 where needed, call an SQL_ routine, consume the result
' with da.Fill or a dr.Read loop, then call conn.Close. The grid loaders bind each grid to the
' first table of a new DataSet and then style columns by position, so they depend on the column
' order the query returns. The 新群組碼 methods run one query per language string and pass the current
' first-level and second-level text into the next level's query.
Imports System.Data.SqlClient
Partial Public Class 物料資料庫
    Inherits Form

    ''' <summary>
    ''' Fills 物料品名_語轉_dgv with the rows returned for the text in 群組碼1_tb and makes all four styled
    ''' columns read-only. The DataSource is cleared before rebinding so the column settings below
    ''' apply to the new table's columns. The result must have at least four columns, or Columns(3)
    ''' throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub Set_清單1_語轉()
        Dim ds As New DataSet

        物料品名_語轉_dgv.DataSource = Nothing
        ds.Clear()
        物料品名_語轉_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料品名_語轉_dgv.ColumnHeadersHeight = 25

        物料品名_語轉_dgv.AllowUserToAddRows = False
        物料品名_語轉_dgv.RowTemplate.Height = 25

        ' PA takes the text before the SQL_ call and, unlike in the 物料資訊控制表 methods, is not reset
        ' afterwards, so the value stays in PA for whatever runs next.
        PA = 群組碼1_tb.Text
        Call SQL_物料資料庫_物料編碼庫_語轉()

        ' The grid binds to ds.Tables(0), so every Columns(n) index below follows that table's
        ' column order. With column 0 hidden, the visible weights are 150, 100 and 450; when the
        ' grid fills its width, column 3 gets 450/700, about 64 percent.
        da.Fill(ds)
        物料品名_語轉_dgv.DataSource = ds.Tables(0)
        conn.Close()

        物料品名_語轉_dgv.Columns(0).Visible = False
        物料品名_語轉_dgv.Columns(1).FillWeight = 150
        物料品名_語轉_dgv.Columns(2).FillWeight = 100
        物料品名_語轉_dgv.Columns(3).FillWeight = 450

        物料品名_語轉_dgv.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        物料品名_語轉_dgv.Columns(0).ReadOnly = True
        物料品名_語轉_dgv.Columns(1).ReadOnly = True
        物料品名_語轉_dgv.Columns(2).ReadOnly = True
        物料品名_語轉_dgv.Columns(3).ReadOnly = True

    End Sub

    ''' <summary>
    ''' Binds 規格表頭_dgv to the result of SQL_規格庫抬頭讀取三 without assigning PA first. The result needs at
    ''' least ten columns; columns 0 to 8 are made read-only, while column 9 gets a width but is not
    ''' set read-only here.
    ''' </summary>
    Private Sub Set_物料規格庫()
        Dim ds As New DataSet

        規格表頭_dgv.DataSource = Nothing
        ds.Clear()

        規格表頭_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        規格表頭_dgv.ColumnHeadersHeight = 25
        規格表頭_dgv.AllowUserToAddRows = False

        Call SQL_規格庫抬頭讀取三()

        ' The weights total 150 + 8 × 143.75 + 130 = 1430, so in fill mode column 0 takes about
        ' 10.5 percent of the width and each of columns 1 to 8 about 10 percent.
        da.Fill(ds)
        規格表頭_dgv.DataSource = ds.Tables(0)
        conn.Close()

        規格表頭_dgv.Columns(0).FillWeight = 150
        規格表頭_dgv.Columns(1).FillWeight = 143.75
        規格表頭_dgv.Columns(2).FillWeight = 143.75
        規格表頭_dgv.Columns(3).FillWeight = 143.75
        規格表頭_dgv.Columns(4).FillWeight = 143.75
        規格表頭_dgv.Columns(5).FillWeight = 143.75
        規格表頭_dgv.Columns(6).FillWeight = 143.75
        規格表頭_dgv.Columns(7).FillWeight = 143.75
        規格表頭_dgv.Columns(8).FillWeight = 143.75
        規格表頭_dgv.Columns(9).FillWeight = 130

        規格表頭_dgv.Columns(0).ReadOnly = True
        規格表頭_dgv.Columns(1).ReadOnly = True
        規格表頭_dgv.Columns(2).ReadOnly = True
        規格表頭_dgv.Columns(3).ReadOnly = True
        規格表頭_dgv.Columns(4).ReadOnly = True
        規格表頭_dgv.Columns(5).ReadOnly = True
        規格表頭_dgv.Columns(6).ReadOnly = True
        規格表頭_dgv.Columns(7).ReadOnly = True
        規格表頭_dgv.Columns(8).ReadOnly = True
    End Sub

    ''' <summary>
    ''' Loads 物料資訊1_dgv from SQL_物料資料庫_物料資訊控制表 using the text in 規格庫抬頭指定_tb, with the row height
    ''' picked by 小間距2_ch, 中間距2_ch and 大間距2_ch. 物料資訊控制表2 to 4 repeat this for their own grid and
    ''' check-box set, and all four read the same text box.
    ''' </summary>
    Private Sub 物料資訊控制表1()
        Dim ds As New DataSet

        物料資訊1_dgv.DataSource = Nothing
        ds.Clear()

        物料資訊1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料資訊1_dgv.ColumnHeadersHeight = 25

        物料資訊1_dgv.AllowUserToAddRows = False

        ' A height is set only when exactly one box is checked: only 大間距2_ch gives 55, only
        ' 中間距2_ch 40, only 小間距2_ch 25. With none or several checked, no branch matches and
        ' RowTemplate.Height keeps its earlier value.
        If 小間距2_ch.Checked = False And 中間距2_ch.Checked = False And 大間距2_ch.Checked = True Then
            物料資訊1_dgv.RowTemplate.Height = 55
        ElseIf 小間距2_ch.Checked = False And 中間距2_ch.Checked = True And 大間距2_ch.Checked = False Then
            物料資訊1_dgv.RowTemplate.Height = 40
        ElseIf 小間距2_ch.Checked = True And 中間距2_ch.Checked = False And 大間距2_ch.Checked = False Then
            物料資訊1_dgv.RowTemplate.Height = 25
        End If

        ' PA is reset to an empty string right after the SQL_ call, so later code that reads PA
        ' without assigning it sees "" rather than this text.
        PA = 規格庫抬頭指定_tb.Text
        Call SQL_物料資料庫_物料資訊控制表()
        PA = ""

        ' The layout needs at least eight columns: 0, 5 and 6 are hidden; 1 to 4 and 7 get weights
        ' 80, 166, 60, 60 and 60; 0 to 5 are read-only, and 6 and 7 are not set read-only here.
        da.Fill(ds)
        物料資訊1_dgv.DataSource = ds.Tables(0)
        conn.Close()

        物料資訊1_dgv.Columns(0).Visible = False
        物料資訊1_dgv.Columns(1).FillWeight = 80
        物料資訊1_dgv.Columns(2).FillWeight = 166
        物料資訊1_dgv.Columns(3).FillWeight = 60
        物料資訊1_dgv.Columns(4).FillWeight = 60
        物料資訊1_dgv.Columns(7).FillWeight = 60
        物料資訊1_dgv.Columns(5).Visible = False
        物料資訊1_dgv.Columns(6).Visible = False

        物料資訊1_dgv.Columns(0).ReadOnly = True
        物料資訊1_dgv.Columns(1).ReadOnly = True
        物料資訊1_dgv.Columns(2).ReadOnly = True
        物料資訊1_dgv.Columns(3).ReadOnly = True
        物料資訊1_dgv.Columns(4).ReadOnly = True
        物料資訊1_dgv.Columns(5).ReadOnly = True

        ' The grid must have a column named Image of type DataGridViewImageColumn; a missing name
        ' yields Nothing and the next line throws, and another column type fails the conversion.
        ' Zoom scales each image to fit its cell while keeping its aspect ratio.
        Dim Image_dgv As DataGridViewImageColumn = 物料資訊1_dgv.Columns("Image")
        Image_dgv.ImageLayout = DataGridViewImageCellLayout.Zoom

    End Sub
    ''' <summary>
    ''' Same steps as 物料資訊控制表1 for 物料資訊2_dgv, with the row height taken from 小間距3_ch, 中間距3_ch and
    ''' 大間距3_ch; the query and its text box are the same, so both grids load the same rows.
    ''' </summary>
    Private Sub 物料資訊控制表2()
        Dim ds As New DataSet

        物料資訊2_dgv.DataSource = Nothing
        ds.Clear()

        物料資訊2_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料資訊2_dgv.ColumnHeadersHeight = 25

        物料資訊2_dgv.AllowUserToAddRows = False

        If 小間距3_ch.Checked = False And 中間距3_ch.Checked = False And 大間距3_ch.Checked = True Then
            物料資訊2_dgv.RowTemplate.Height = 55
        ElseIf 小間距3_ch.Checked = False And 中間距3_ch.Checked = True And 大間距3_ch.Checked = False Then
            物料資訊2_dgv.RowTemplate.Height = 40
        ElseIf 小間距3_ch.Checked = True And 中間距3_ch.Checked = False And 大間距3_ch.Checked = False Then
            物料資訊2_dgv.RowTemplate.Height = 25
        End If

        PA = 規格庫抬頭指定_tb.Text
        Call SQL_物料資料庫_物料資訊控制表()
        PA = ""

        da.Fill(ds)
        物料資訊2_dgv.DataSource = ds.Tables(0)
        conn.Close()

        物料資訊2_dgv.Columns(0).Visible = False
        物料資訊2_dgv.Columns(1).FillWeight = 80
        物料資訊2_dgv.Columns(2).FillWeight = 166
        物料資訊2_dgv.Columns(3).FillWeight = 60
        物料資訊2_dgv.Columns(4).FillWeight = 60
        物料資訊2_dgv.Columns(7).FillWeight = 60
        物料資訊2_dgv.Columns(5).Visible = False
        物料資訊2_dgv.Columns(6).Visible = False

        物料資訊2_dgv.Columns(0).ReadOnly = True
        物料資訊2_dgv.Columns(1).ReadOnly = True
        物料資訊2_dgv.Columns(2).ReadOnly = True
        物料資訊2_dgv.Columns(3).ReadOnly = True
        物料資訊2_dgv.Columns(4).ReadOnly = True
        物料資訊2_dgv.Columns(5).ReadOnly = True

        Dim Image_dgv As DataGridViewImageColumn = 物料資訊2_dgv.Columns("Image")
        Image_dgv.ImageLayout = DataGridViewImageCellLayout.Zoom

    End Sub
    ''' <summary>
    ''' Same steps for 物料資訊3_dgv with 小間距4_ch, 中間距4_ch and 大間距4_ch, except that columns 5 and 6 stay
    ''' visible with weights 40 and 80, so columns 1 to 7 carry weights 80, 166, 60, 60, 40, 80 and
    ''' 60, a total of 546.
    ''' </summary>
    Private Sub 物料資訊控制表3()
        Dim ds As New DataSet

        物料資訊3_dgv.DataSource = Nothing
        ds.Clear()

        物料資訊3_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料資訊3_dgv.ColumnHeadersHeight = 25

        物料資訊3_dgv.AllowUserToAddRows = False

        If 小間距4_ch.Checked = False And 中間距4_ch.Checked = False And 大間距4_ch.Checked = True Then
            物料資訊3_dgv.RowTemplate.Height = 55
        ElseIf 小間距4_ch.Checked = False And 中間距4_ch.Checked = True And 大間距4_ch.Checked = False Then
            物料資訊3_dgv.RowTemplate.Height = 40
        ElseIf 小間距4_ch.Checked = True And 中間距4_ch.Checked = False And 大間距4_ch.Checked = False Then
            物料資訊3_dgv.RowTemplate.Height = 25
        End If

        PA = 規格庫抬頭指定_tb.Text
        Call SQL_物料資料庫_物料資訊控制表()
        PA = ""

        da.Fill(ds)
        物料資訊3_dgv.DataSource = ds.Tables(0)
        conn.Close()

        物料資訊3_dgv.Columns(0).Visible = False
        物料資訊3_dgv.Columns(1).FillWeight = 80
        物料資訊3_dgv.Columns(2).FillWeight = 166
        物料資訊3_dgv.Columns(3).FillWeight = 60
        物料資訊3_dgv.Columns(4).FillWeight = 60
        物料資訊3_dgv.Columns(7).FillWeight = 60
        物料資訊3_dgv.Columns(5).FillWeight = 40
        物料資訊3_dgv.Columns(6).FillWeight = 80

        物料資訊3_dgv.Columns(0).ReadOnly = True
        物料資訊3_dgv.Columns(1).ReadOnly = True
        物料資訊3_dgv.Columns(2).ReadOnly = True
        物料資訊3_dgv.Columns(3).ReadOnly = True
        物料資訊3_dgv.Columns(4).ReadOnly = True
        物料資訊3_dgv.Columns(5).ReadOnly = True

        Dim Image_dgv As DataGridViewImageColumn = 物料資訊3_dgv.Columns("Image")
        Image_dgv.ImageLayout = DataGridViewImageCellLayout.Zoom

    End Sub
    ''' <summary>
    ''' Same as 物料資訊控制表3 for 物料資訊4_dgv, driven by 小間距5_ch, 中間距5_ch and 大間距5_ch, with an identical
    ''' column layout.
    ''' </summary>
    Private Sub 物料資訊控制表4()
        Dim ds As New DataSet

        物料資訊4_dgv.DataSource = Nothing
        ds.Clear()

        物料資訊4_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        物料資訊4_dgv.ColumnHeadersHeight = 25

        物料資訊4_dgv.AllowUserToAddRows = False

        If 小間距5_ch.Checked = False And 中間距5_ch.Checked = False And 大間距5_ch.Checked = True Then
            物料資訊4_dgv.RowTemplate.Height = 55
        ElseIf 小間距5_ch.Checked = False And 中間距5_ch.Checked = True And 大間距5_ch.Checked = False Then
            物料資訊4_dgv.RowTemplate.Height = 40
        ElseIf 小間距5_ch.Checked = True And 中間距5_ch.Checked = False And 大間距5_ch.Checked = False Then
            物料資訊4_dgv.RowTemplate.Height = 25
        End If

        PA = 規格庫抬頭指定_tb.Text
        Call SQL_物料資料庫_物料資訊控制表()
        PA = ""

        da.Fill(ds)
        物料資訊4_dgv.DataSource = ds.Tables(0)
        conn.Close()

        物料資訊4_dgv.Columns(0).Visible = False
        物料資訊4_dgv.Columns(1).FillWeight = 80
        物料資訊4_dgv.Columns(2).FillWeight = 166
        物料資訊4_dgv.Columns(3).FillWeight = 60
        物料資訊4_dgv.Columns(4).FillWeight = 60
        物料資訊4_dgv.Columns(7).FillWeight = 60
        物料資訊4_dgv.Columns(5).FillWeight = 40
        物料資訊4_dgv.Columns(6).FillWeight = 80

        物料資訊4_dgv.Columns(0).ReadOnly = True
        物料資訊4_dgv.Columns(1).ReadOnly = True
        物料資訊4_dgv.Columns(2).ReadOnly = True
        物料資訊4_dgv.Columns(3).ReadOnly = True
        物料資訊4_dgv.Columns(4).ReadOnly = True
        物料資訊4_dgv.Columns(5).ReadOnly = True

        Dim Image_dgv As DataGridViewImageColumn = 物料資訊4_dgv.Columns("Image")
        Image_dgv.ImageLayout = DataGridViewImageCellLayout.Zoom

    End Sub
    ''' <summary>
    ''' Binds 未指定表頭_dgv to SQL_物料資料庫_物料資訊控制表未新增 without assigning PA. The result needs at least five
    ''' columns: 3 and 4 are hidden, 0 to 2 are read-only, and weights 150, 150 and 450 give column
    ''' 2 sixty percent of a filled width (450 of 750).
    ''' </summary>
    Private Sub Set_物料資訊控制表未新增()
        Dim ds As New DataSet

        未指定表頭_dgv.DataSource = Nothing
        ds.Clear()

        未指定表頭_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        未指定表頭_dgv.ColumnHeadersHeight = 25

        未指定表頭_dgv.AllowUserToAddRows = False

        Call SQL_物料資料庫_物料資訊控制表未新增()

        da.Fill(ds)
        未指定表頭_dgv.DataSource = ds.Tables(0)
        conn.Close()

        未指定表頭_dgv.Columns(0).FillWeight = 150
        未指定表頭_dgv.Columns(1).FillWeight = 150
        未指定表頭_dgv.Columns(2).FillWeight = 450
        未指定表頭_dgv.Columns(3).Visible = False
        未指定表頭_dgv.Columns(4).Visible = False

        未指定表頭_dgv.Columns(0).ReadOnly = True
        未指定表頭_dgv.Columns(1).ReadOnly = True
        未指定表頭_dgv.Columns(2).ReadOnly = True
    End Sub

    ''' <summary>
    ''' Sets only the title shared by every tooltip ToolTip1 shows; the MouseEnter handlers below
    ''' supply each control's text.
    ''' </summary>
    Private Sub 語言轉換讀取()
        ToolTip1.ToolTipTitle = "功能說明"

    End Sub

    ''' <summary>
    ''' Each MouseEnter handler assigns its own control's tooltip text as the pointer enters;
    ''' SetToolTip replaces the text the control already had, so entering again just rewrites the
    ''' same string.
    ''' </summary>
    Private Sub 修改物料資訊_bt_MouseEnter(sender As Object, e As EventArgs) Handles 修改物料資訊_bt.MouseEnter
        ToolTip1.SetToolTip(修改物料資訊_bt, "修改物料資訊")

    End Sub

    Private Sub 圖片修改1_bt_MouseEnter(sender As Object, e As EventArgs) Handles 圖片修改1_bt.MouseEnter
        ToolTip1.SetToolTip(圖片修改1_bt, "圖片修改")

    End Sub

    Private Sub 圖片修改_bt_MouseEnter(sender As Object, e As EventArgs) Handles 圖片修改_bt.MouseEnter
        ToolTip1.SetToolTip(圖片修改_bt, "圖片修改")

    End Sub

    Private Sub 讀取料夾路徑1_bt_MouseEnter(sender As Object, e As EventArgs) Handles 讀取料夾路徑1_bt.MouseEnter
        ToolTip1.SetToolTip(讀取料夾路徑1_bt, "讀取料夾路徑")

    End Sub

    Private Sub 讀取料夾路徑_bt_MouseEnter(sender As Object, e As EventArgs) Handles 讀取料夾路徑_bt.MouseEnter
        ToolTip1.SetToolTip(讀取料夾路徑_bt, "讀取料夾路徑")

    End Sub

    Private Sub 下載圖片_bt_MouseEnter(sender As Object, e As EventArgs) Handles 下載圖片_bt.MouseEnter
        ToolTip1.SetToolTip(下載圖片_bt, "下載圖片")

    End Sub

    Private Sub 下載圖片1_bt_MouseEnter(sender As Object, e As EventArgs) Handles 下載圖片1_bt.MouseEnter
        ToolTip1.SetToolTip(下載圖片1_bt, "下載圖片")

    End Sub

    Private Sub 刪除物料資訊_bt_MouseEnter(sender As Object, e As EventArgs) Handles 刪除物料資訊_bt.MouseEnter
        ToolTip1.SetToolTip(刪除物料資訊_bt, "刪除物料資訊")

    End Sub

    Private Sub 刪除料號_bt_MouseEnter(sender As Object, e As EventArgs) Handles 刪除料號_bt.MouseEnter
        ToolTip1.SetToolTip(刪除料號_bt, "刪除料號")

    End Sub

    Private Sub 刪除圖檔_bt_MouseEnter(sender As Object, e As EventArgs) Handles 刪除圖檔_bt.MouseEnter
        ToolTip1.SetToolTip(刪除圖檔_bt, "刪除圖檔")

    End Sub

    Private Sub 物料原則刪除_tb_MouseEnter(sender As Object, e As EventArgs) Handles 物料原則刪除_tb.MouseEnter
        ToolTip1.SetToolTip(物料原則刪除_tb, "物料原則刪除")

    End Sub

    Private Sub 物料原則新增_tb_MouseEnter(sender As Object, e As EventArgs) Handles 物料原則新增_tb.MouseEnter
        ToolTip1.SetToolTip(物料原則新增_tb, "物料原則新增")

    End Sub

    Private Sub 修改物料規格_存量存檔_bt_MouseEnter(sender As Object, e As EventArgs) Handles 修改物料規格_存量存檔_bt.MouseEnter
        ToolTip1.SetToolTip(修改物料規格_存量存檔_bt, "修改物料規格批量存檔")

    End Sub

    Private Sub 修改品名後存檔_bt_MouseEnter(sender As Object, e As EventArgs) Handles 修改品名後存檔_bt.MouseEnter
        ToolTip1.SetToolTip(修改品名後存檔_bt, "修改品名後存檔")

    End Sub

    Private Sub 規格表頭刪除_tb_MouseEnter(sender As Object, e As EventArgs) Handles 規格表頭刪除_tb.MouseEnter
        ToolTip1.SetToolTip(規格表頭刪除_tb, "規格表頭刪除")

    End Sub

    Private Sub 規格表頭修改_tb_MouseEnter(sender As Object, e As EventArgs) Handles 規格表頭修改_tb.MouseEnter
        ToolTip1.SetToolTip(規格表頭修改_tb, "規格表頭修改")

    End Sub

    Private Sub 規格表頭新增_tb_MouseEnter(sender As Object, e As EventArgs) Handles 規格表頭新增_tb.MouseEnter
        ToolTip1.SetToolTip(規格表頭新增_tb, "規格表頭新增")

    End Sub

    Private Sub 新增物料料號_bt_MouseEnter(sender As Object, e As EventArgs) Handles 新增物料料號_bt.MouseEnter
        ToolTip1.SetToolTip(新增物料料號_bt, "新增物料料號")

    End Sub

    Private Sub 新增物料資訊_bt_MouseEnter(sender As Object, e As EventArgs) Handles 新增物料資訊_bt.MouseEnter
        ToolTip1.SetToolTip(新增物料資訊_bt, "新增物料資訊")

    End Sub

    Private Sub 群組刪除_bt_MouseEnter(sender As Object, e As EventArgs) Handles 群組刪除_bt.MouseEnter
        ToolTip1.SetToolTip(群組刪除_bt, "群組刪除")

    End Sub

    Private Sub 群組修改_bt_MouseEnter(sender As Object, e As EventArgs) Handles 群組修改_bt.MouseEnter
        ToolTip1.SetToolTip(群組修改_bt, "群組修改")

    End Sub

    Private Sub 群組新增_bt_MouseEnter(sender As Object, e As EventArgs) Handles 群組新增_bt.MouseEnter
        ToolTip1.SetToolTip(群組新增_bt, "群組新增")

    End Sub

    Private Sub 圖檔入系統_bt_MouseEnter(sender As Object, e As EventArgs) Handles 圖檔入系統_bt.MouseEnter
        ToolTip1.SetToolTip(圖檔入系統_bt, "圖檔入系統")

    End Sub

    Private Sub 圖檔入系統1_bt_MouseEnter(sender As Object, e As EventArgs) Handles 圖檔入系統1_bt.MouseEnter
        ToolTip1.SetToolTip(圖檔入系統1_bt, "圖檔入系統")

    End Sub

    ''' <summary>
    ''' The handler's name refers to 轉換_bt, but its Handles clause binds it to 關鍵字查詢_bt, which is
    ''' the control whose tooltip it sets.
    ''' </summary>
    Private Sub 轉換_bt_MouseEnter(sender As Object, e As EventArgs) Handles 關鍵字查詢_bt.MouseEnter
        ToolTip1.SetToolTip(關鍵字查詢_bt, "關鍵字查詢")

    End Sub

    Private Sub 翻譯_bt_MouseEnter(sender As Object, e As EventArgs) Handles 翻譯_bt.MouseEnter
        ToolTip1.SetToolTip(翻譯_bt, "翻譯")

    End Sub

    ''' <summary>
    ''' Fills six combo boxes in a single pass over the reader: each row's 規格庫抬頭指定 value goes to all
    ''' six, so they list the same values in the same order, duplicates included.
    ''' </summary>
    Private Sub 規格庫抬頭指定_cb_下拉表單資料載入()
        Call SQL_物料資訊控制表_規格庫抬頭指定()

        規格庫抬頭指定_cb.Items.Clear()
        規格庫抬頭指定1_cb.Items.Clear()
        規格庫抬頭指定2_cb.Items.Clear()
        規格庫抬頭指定3_cb.Items.Clear()
        規格庫抬頭指定4_cb.Items.Clear()
        規格庫抬頭指定5_cb.Items.Clear()

        ' Read returns False after the last row, ending the loop before conn.Close. Values are
        ' added as objects, so each item shows its ToString text and a database null shows as an
        ' empty item.
        Do While dr.Read
            規格庫抬頭指定_cb.Items.Add(dr("規格庫抬頭指定"))
            規格庫抬頭指定2_cb.Items.Add(dr("規格庫抬頭指定"))
            規格庫抬頭指定1_cb.Items.Add(dr("規格庫抬頭指定"))
            規格庫抬頭指定3_cb.Items.Add(dr("規格庫抬頭指定"))
            規格庫抬頭指定4_cb.Items.Add(dr("規格庫抬頭指定"))
            規格庫抬頭指定5_cb.Items.Add(dr("規格庫抬頭指定"))

        Loop
        conn.Close()
    End Sub
    ''' <summary>
    ''' Loads the 群組碼 column into 舊群組_cb and 新群組_cb from one query, clearing both first so a reload
    ''' does not append to the old items.
    ''' </summary>
    Private Sub 群組碼_cb_下拉表單資料載入()
        SQL_群組碼_下拉清單()

        舊群組_cb.Items.Clear()
        新群組_cb.Items.Clear()

        Do While dr.Read
            舊群組_cb.Items.Add(dr("群組碼"))
            新群組_cb.Items.Add(dr("群組碼"))
        Loop
        conn.Close()

    End Sub

    ''' <summary>
    ''' Same pattern as 群組碼_cb_下拉表單資料載入, but from SQL_群組碼_語轉_下拉清單 and its 群組 column, filling 舊群組1_cb
    ''' and 新群組1_cb.
    ''' </summary>
    Private Sub 群組碼_cb_語轉_下拉表單資料載入()
        SQL_群組碼_語轉_下拉清單()

        舊群組1_cb.Items.Clear()
        新群組1_cb.Items.Clear()

        Do While dr.Read
            舊群組1_cb.Items.Add(dr("群組"))
            新群組1_cb.Items.Add(dr("群組"))
        Loop
        conn.Close()

    End Sub

    ''' <summary>
    ''' Runs SQL_新物料群組下拉1 three times with a different string in PA30 and sends each run's 第一層
    ''' values to its own list: 繁體中文 to DA_1, English to DB_1, Indonesian to DC_1. Each block
    ''' assigns PA30 just before its own call, so a block cannot be moved without its assignment.
    ''' </summary>
    Private Sub 新群組碼1()
        DA_1.Items.Clear()
        DB_1.Items.Clear()
        DC_1.Items.Clear()

        PA30 = "繁體中文"
        SQL_新物料群組下拉1()
        Do While dr.Read
            DA_1.Items.Add(dr("第一層"))
        Loop
        conn.Close()

        PA30 = "English"
        SQL_新物料群組下拉1()
        Do While dr.Read
            DB_1.Items.Add(dr("第一層"))
        Loop
        conn.Close()

        PA30 = "Indonesian"
        SQL_新物料群組下拉1()
        Do While dr.Read
            DC_1.Items.Add(dr("第一層"))
        Loop
        conn.Close()

    End Sub
    ''' <summary>
    ''' Empties DA_2, DB_2 and DC_2, including their text, then fills each from SQL_新物料群組下拉2 with
    ''' PA30 set to the language string and PA31 to that language's first-level value.
    ''' </summary>
    Private Sub 新群組碼2()
        DA_2.Items.Clear()
        DB_2.Items.Clear()
        DC_2.Items.Clear()
        ' After this runs, DA_2 has no text, so a following 新群組碼3 takes its second-level value
        ' from CA_2, or passes "" if CA_2 is also empty.
        DA_2.Text = ""
        DB_2.Text = ""
        DC_2.Text = ""
        PA30 = "繁體中文"
        ' Non-empty CA_1 text wins over DA_1. Example: CA_1 is "" and DA_1 shows "X", so PA31
        ' becomes "X"; if CA_1 holds "Y", PA31 is "Y" whatever DA_1 shows. The other blocks apply
        ' this rule to CB_1/DB_1 and CC_1/DC_1.
        If CA_1.Text <> "" Then
            PA31 = CA_1.Text
        Else
            PA31 = DA_1.Text
        End If

        SQL_新物料群組下拉2()
        Do While dr.Read
            DA_2.Items.Add(dr("第二層"))
        Loop
        conn.Close()

        PA30 = "English"
        If CB_1.Text <> "" Then
            PA31 = CB_1.Text
        Else
            PA31 = DB_1.Text
        End If

        SQL_新物料群組下拉2()
        Do While dr.Read
            DB_2.Items.Add(dr("第二層"))
        Loop
        conn.Close()

        PA30 = "Indonesian"
        If CC_1.Text <> "" Then
            PA31 = CC_1.Text
        Else
            PA31 = DC_1.Text
        End If

        SQL_新物料群組下拉2()
        Do While dr.Read
            DC_2.Items.Add(dr("第二層"))
        Loop
        conn.Close()

    End Sub
    ''' <summary>
    ''' Fills DA_3, DB_3 and DC_3 from SQL_新物料群組下拉3, passing for each language a first-level value
    ''' in PA31 and a second-level value in PA32. The level-2 lists are read but not cleared here,
    ''' so the query uses whatever level-2 text is current.
    ''' </summary>
    Private Sub 新群組碼3()
        DA_3.Items.Clear()
        DB_3.Items.Clear()
        DC_3.Items.Clear()
        DA_3.Text = ""
        DB_3.Text = ""
        DC_3.Text = ""
        PA30 = "繁體中文"
        If CA_1.Text <> "" Then
            PA31 = CA_1.Text
        Else
            PA31 = DA_1.Text
        End If
        ' PA32 follows the same priority as PA31. Example: CA_1 "", DA_1 "A", CA_2 "", DA_2 "B"
        ' gives PA31 = "A" and PA32 = "B" for the 繁體中文 query.
        If CA_2.Text <> "" Then
            PA32 = CA_2.Text
        Else
            PA32 = DA_2.Text
        End If

        SQL_新物料群組下拉3()
        Do While dr.Read
            DA_3.Items.Add(dr("第三層"))
        Loop
        conn.Close()

        PA30 = "English"
        If CB_1.Text <> "" Then
            PA31 = CB_1.Text
        Else
            PA31 = DB_1.Text
        End If
        If CB_2.Text <> "" Then
            PA32 = CB_2.Text
        Else
            PA32 = DB_2.Text
        End If

        SQL_新物料群組下拉3()
        Do While dr.Read
            DB_3.Items.Add(dr("第三層"))
        Loop
        conn.Close()

        PA30 = "Indonesian"
        If CC_1.Text <> "" Then
            PA31 = CC_1.Text
        Else
            PA31 = DC_1.Text
        End If
        If CC_2.Text <> "" Then
            PA32 = CC_2.Text
        Else
            PA32 = DC_2.Text
        End If

        SQL_新物料群組下拉3()
        Do While dr.Read
            DC_3.Items.Add(dr("第三層"))
        Loop
        conn.Close()

    End Sub

End Class

' Loads the user-management form's grids and drop-down lists from the database. Each loader first
' calls a routine on SQL資料庫系統管理 that prepares the shared da adapter or dr reader and the conn
' connection. It then fills a DataSet or reads rows, and closes conn afterwards. Set_使用者清單 binds
' both user grids and then calls Set_grid, which hides, sizes, masks and colours columns by index.
' Several loaders shorten display text to its first word, stopping at the first space or slash.
Imports System.Data.OleDb
Imports System.Deployment.Application
Imports System.Runtime.InteropServices.Marshal
Partial Public Class 系統使用者管理
    Inherits System.Windows.Forms.Form

    Public WithEvents CheckBox122 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Shows the default permissions for the job title currently in 職稱_cb.
    ''' </summary>
    Private Sub Set_權限清單()
        Dim ds As DataSet = New DataSet
        ds.Clear()
        With 預設權限_dgv
            ' Unbinding before the new bind makes the grid show only the fresh table.
            .DataSource = Nothing '資料先清空，以免他持續累加
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            ' ColumnHeadersHeight is ignored while the mode is AutoSize, so the mode is switched
            ' to EnableResizing before the fixed 25 is applied.
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            .ColumnHeadersHeight = 25    '直欄寬度
            .AllowUserToAddRows = False  '受否可增加行(否)
        End With

        預設權限_dgv.RowTemplate.Height = 35  '行間距

        ' The title goes into the shared PA40 before the SQL routine runs, so the routine sees the
        ' current selection.
        PA40 = 職稱_cb.Text

        Call SQL資料庫系統管理.SQL_系統權限預設表_單一讀取()

        ' da must already have been prepared by the call above; Fill uses it as it stands.
        Call da.Fill(ds)

        預設權限_dgv.DataSource = ds.Tables(0)  '將DataSet資料導入dgv.DataSource

        conn.Close()
    End Sub

    ''' <summary>
    ''' Fills 清單_dgv and 清單1_dgv from the same prepared adapter. It then shortens several text
    ''' columns of 清單1_dgv for display.
    ''' </summary>
    Private Sub Set_使用者清單()
        Dim ds As DataSet = New DataSet
        Dim ds1 As DataSet = New DataSet

        ds.Clear()
        ds1.Clear()

        With 清單_dgv
            .DataSource = Nothing '資料先清空，以免他持續累加
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            .ColumnHeadersHeight = 25    '直欄寬度
            .AllowUserToAddRows = False  '受否可增加行(否)
        End With

        清單_dgv.RowTemplate.Height = 35  '行間距

        With 清單1_dgv
            .DataSource = Nothing '資料先清空，以免他持續累加
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            .ColumnHeadersHeight = 25    '直欄寬度
            .AllowUserToAddRows = False  '受否可增加行(否)
        End With

        '設定行間距
        '-----------------------------
        If 小間距1_ch.Checked = False And 中間距1_ch.Checked = False And 大間距1_ch.Checked = True Then
            清單1_dgv.RowTemplate.Height = 75
        ElseIf 小間距1_ch.Checked = False And 中間距1_ch.Checked = True And 大間距1_ch.Checked = False Then
            清單1_dgv.RowTemplate.Height = 45
        ElseIf 小間距1_ch.Checked = True And 中間距1_ch.Checked = False And 大間距1_ch.Checked = False Then
            清單1_dgv.RowTemplate.Height = 25
        Else
            清單1_dgv.RowTemplate.Height = 35  '行間距
        End If

        Call SQL資料庫系統管理.SQL_系統使用者管理_使用者清單()

        Call da.Fill(ds)

        清單_dgv.DataSource = ds.Tables(0)  '將DataSet資料導入dgv.DataSource

        ' A second Fill into a separate DataSet gives 清單1_dgv its own table, so edits to the
        ' shortened cells below leave 清單_dgv's values intact.
        Call da.Fill(ds1)

        清單1_dgv.DataSource = ds1.Tables(0)  '將DataSet資料導入dgv.DataSource

        conn.Close()

        ' Set_grid needs the columns that exist only after binding, so it must run after both
        ' DataSource assignments.
        Set_grid()

        '工號、權限名、中文、單位、時間1、時間2
        '-----------------------------
        清單1_dgv.Columns(6).Visible = True
        Dim i1 As Integer
        ' Each pass keeps at most the first 20 characters of a cell, stopping before the first
        ' space. For example, "A123 王小明 X" becomes "A123". An empty value stays empty, because Mid
        ' past the end returns "", which is not a space.
        For i1 = 0 To 清單1_dgv.Rows.Count - 1
            Dim dd As String = ""
            Dim d As String = 清單1_dgv.Rows(i1).Cells(3).Value.ToString() '工號+姓名+單位Name

            NN1 = 0
            For j = 1 To 20
                If j = 1 Then
                    dd = Microsoft.VisualBasic.Left(d, j)
                    NN1 = NN1 + 1
                ElseIf Mid(d, j, 1) = " " Then
                    Exit For
                Else
                    dd += Mid(d, j, 1)
                    NN1 = NN1 + 1
                End If
            Next j

            清單1_dgv.Rows(i1).Cells(3).Value = dd

            d = 清單1_dgv.Rows(i1).Cells(4).Value.ToString() '權限名

            NN1 = 0
            For j = 1 To 20
                If j = 1 Then
                    dd = Microsoft.VisualBasic.Left(d, j)
                    NN1 = NN1 + 1
                ElseIf Mid(d, j, 1) = " " Then
                    Exit For
                Else
                    dd += Mid(d, j, 1)
                    NN1 = NN1 + 1
                End If
            Next j

            清單1_dgv.Rows(i1).Cells(4).Value = dd

            d = 清單1_dgv.Rows(i1).Cells(5).Value.ToString() '中文

            NN1 = 0
            For j = 1 To 20
                If j = 1 Then
                    dd = Microsoft.VisualBasic.Left(d, j)
                    NN1 = NN1 + 1
                ElseIf Mid(d, j, 1) = " " Then
                    Exit For
                Else
                    dd += Mid(d, j, 1)
                    NN1 = NN1 + 1
                End If
            Next j

            清單1_dgv.Rows(i1).Cells(5).Value = dd

            ' The unit column stops at "/" instead of a space. For example, "生產部/一課" becomes
            ' "生產部".
            d = 清單1_dgv.Rows(i1).Cells(7).Value.ToString() '單位

            NN1 = 0
            For j = 1 To 20
                If j = 1 Then
                    dd = Microsoft.VisualBasic.Left(d, j)
                    NN1 = NN1 + 1
                ElseIf Mid(d, j, 1) = "/" Then
                    Exit For
                Else
                    dd += Mid(d, j, 1)
                    NN1 = NN1 + 1
                End If
            Next j

            清單1_dgv.Rows(i1).Cells(7).Value = dd
        Next i1

    End Sub

    ''' <summary>
    ''' Column indexes assume the user-list query's column order. Columns from 12 up to 12+權限數量-1
    ''' are the permission flags, and they are hidden.
    ''' </summary>
    Private Sub Set_grid()

        清單1_dgv.Columns(0).FillWeight = 90
        清單1_dgv.Columns(1).Visible = False   '句柄與姓名欄位隱藏
        清單1_dgv.Columns(2).Visible = False

        清單1_dgv.Columns(3).FillWeight = 70
        清單1_dgv.Columns(4).FillWeight = 80
        清單1_dgv.Columns(5).FillWeight = 80
        清單1_dgv.Columns(6).FillWeight = 50
        清單1_dgv.Columns(7).FillWeight = 90
        清單1_dgv.Columns(8).Visible = False
        清單1_dgv.Columns(9).FillWeight = 25
        清單1_dgv.Columns(10).FillWeight = 55
        清單1_dgv.Columns(11).FillWeight = 35

        For i4 = 0 To 權限數量 - 1
            清單1_dgv.Columns(i4 + 12).Visible = False
        Next i4

        ' Passwords in 清單_dgv are masked only while the show button is enabled and the hide button
        ' is disabled, that is, while the list is in its hidden state.
        If 顯示密碼_bt.Enabled = True And 隱藏密碼_bt.Enabled = False Then
            For i1 = 0 To 清單1_dgv.Rows.Count - 1
                清單_dgv.Item(2, i1).Value = "**********"   '第2行密碼蓋起來
            Next i1
        End If

        '依級別顯示顏色
        '-----------------------------
        For i1 = 0 To 清單1_dgv.Rows.Count - 1
            ' Levels 01–05 each get a row colour, with 04 and 05 sharing LightBlue. Any other
            ' level keeps the default colour.
            If 清單1_dgv.Rows(i1).Cells("級別").Value.ToString = "01" Then
                清單1_dgv.Rows(i1).DefaultCellStyle.BackColor = Color.LightGoldenrodYellow '顏色
            ElseIf 清單1_dgv.Rows(i1).Cells("級別").Value.ToString = "02" Then
                清單1_dgv.Rows(i1).DefaultCellStyle.BackColor = Color.LightGreen '顏色
            ElseIf 清單1_dgv.Rows(i1).Cells("級別").Value.ToString = "03" Then
                清單1_dgv.Rows(i1).DefaultCellStyle.BackColor = Color.LightPink '顏色
            ElseIf 清單1_dgv.Rows(i1).Cells("級別").Value.ToString = "04" Then
                清單1_dgv.Rows(i1).DefaultCellStyle.BackColor = Color.LightBlue '顏色
            ElseIf 清單1_dgv.Rows(i1).Cells("級別").Value.ToString = "05" Then
                清單1_dgv.Rows(i1).DefaultCellStyle.BackColor = Color.LightBlue '顏色
            End If
        Next i1

        ' Column CC63 is shown only to a logged-in user at level "00".
        If 登入人級別 = "00" Then
            清單1_dgv.Columns("CC63").Visible = True
            清單1_dgv.Columns("CC63").FillWeight = 10
        End If

    End Sub

    ''' <summary>
    ''' Resets the form by disabling the hide-password button and unchecking CheckBox1 through
    ''' CheckBox{權限數量}. Find searches nested containers too, and taking (0) requires each numbered
    ''' checkbox to exist.
    ''' </summary>
    Private Sub Set_格式設定()

        隱藏密碼_bt.Enabled = False

        For i3 = 1 To 權限數量
            Dim ckb As CheckBox = DirectCast(Controls.Find("CheckBox" & i3.ToString, True)(0), CheckBox)

            ckb.Checked = False
        Next

    End Sub

    ''' <summary>
    ''' Reloads the title and level lists for the chosen department and division. Items are added in
    ''' step, so the same index in 職稱_cb, 級別_cb and 職稱1_cb refers to the same row.
    ''' </summary>
    Private Sub 下拉清單_職稱()

        PA47 = 部門_cb.Text
        PA48 = 處別_cb.Text

        Call SQL資料庫系統管理.SQL_系統使用者管理_下拉清單_職稱()

        級別_cb.Items.Clear()
        職稱_cb.Items.Clear()
        職稱1_cb.Items.Clear()

        Do While dr.Read
            職稱_cb.Items.Add(dr.Item("職稱"))
            級別_cb.Items.Add(dr.Item("級別"))

            Dim d As String = ""
            NN1 = 0
            Dim S As String = CStr(dr.Item("職稱"))

            ' Produces the short title by keeping text up to the first "/", with at most 20
            ' characters.
            For j = 1 To 20
                If j = 1 Then
                    d = Microsoft.VisualBasic.Left(S, j)
                    NN1 = NN1 + 1
                ElseIf Mid(S, j, 1) = "/" Then
                    Exit For
                Else
                    d += Mid(S, j, 1)
                    NN1 = NN1 + 1
                End If
            Next j

            職稱1_cb.Items.Add(d)
        Loop

        conn.Close()
    End Sub

    ''' <summary>
    ''' Fills the department lists. A blank first entry lets the user clear the selection. 部門1_cb
    ''' receives each name cut at its first space, with at most 20 characters.
    ''' </summary>
    Private Sub ComboBox1下拉表單資料載入()

        Call SQL資料庫系統管理.SQL_系統使用者管理_下拉清單_部門()

        部門_cb.Items.Clear()
        部門_cb.Items.Add("")
        部門1_cb.Items.Clear()
        部門1_cb.Items.Add("")

        Do While dr.Read
            部門_cb.Items.Add(dr.Item("部門"))

            Dim d As String = ""

            NN1 = 0
            Dim S As String = CStr(dr.Item("部門"))

            For j = 1 To 20
                If j = 1 Then
                    d = Microsoft.VisualBasic.Left(S, j)
                    NN1 = NN1 + 1
                ElseIf Mid(S, j, 1) = " " Then
                    Exit For
                Else
                    d += Mid(S, j, 1)
                    NN1 = NN1 + 1
                End If
            Next j

            部門1_cb.Items.Add(d)
        Loop

        ' The reader depends on conn staying open, so the connection is closed only after the loop
        ' has finished.
        conn.Close()
    End Sub

End Class

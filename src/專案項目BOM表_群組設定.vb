''' <summary>
''' Maintains the group list: it shows the groups in a grid, adds new groups with codes like
''' "BN0008", and saves or deletes them. Clicking a row loads its code, Chinese name and Indonesian
''' name into the boxes. Save writes either those boxes or, in batch mode, every grid row. Each
''' change reloads the grid through Set_清單. The code box stays disabled and empty until a row is
''' clicked, and the add, save and delete paths all depend on whether it is empty.
''' </summary>
Public Class 專案項目BOM表_群組設定
    Dim 對話框(20) As String
    Private Sub Set_清單()
        ' A fresh DataSet on each call means a reload replaces the old rows instead of appending
        ' to them.
        Dim Data2 As DataSet = New DataSet()
        清單_dgv.DataSource = Nothing
        Data2.Clear()

        '設定自動調整欄高

        清單_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        清單_dgv.ColumnHeadersHeight = 25

        清單_dgv.AllowUserToAddRows = False '設定使用者不能自行新增資料

        SQL_業務系統管理.SQL_工程項目BOM表_群組設定_清單()

        da.Fill(Data2)
        清單_dgv.DataSource = (Data2.Tables(0))
        conn.Close()

        清單_dgv.Columns(0).ReadOnly = True

        清單_dgv.Columns(0).Visible = False


    End Sub

    Private Sub 工程項目BOM表_群組設定_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub 工程項目BOM表_群組設定_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Set_清單()
        群組碼_tb.Enabled = False
        批改_ch.Checked = False
    End Sub

    Private Sub 新增_bt_Click(sender As Object, e As EventArgs) Handles 新增_bt.Click
        印尼文名稱_tb.Text = 中文名稱_tb.Text
        If 中文名稱_tb.Text = "" Or 印尼文名稱_tb.Text = "" Then
            MsgBox("沒有選擇資料!!")
            Exit Sub
        End If

        Dim 重複 As Boolean = False
        For i As Integer = 0 To 清單_dgv.Rows.Count - 1
            ' Compares against column 1, the Chinese name, with an exact, case-sensitive match; a
            ' duplicate ends the add without any message.
            If 中文名稱_tb.Text = 清單_dgv.Rows(i).Cells(1).Value.ToString Then
                重複 = True
                Exit For
            End If
        Next
        If 重複 Then
            Exit Sub
        End If

        SQL_業務系統管理.SQL_工程項目BOM表_群組設定_讀取最後一筆資料()
        Dim 最後一筆 As Integer
        If dr.Read Then
            最後一筆 = dr(0).ToString.Substring(2)
        Else
            最後一筆 = 0
        End If
        SQL_業務系統管理.SQL_工程項目BOM表_群組設定_新增("BN" + (最後一筆 + 1).ToString.PadLeft(4, "0"c), 中文名稱_tb.Text, 印尼文名稱_tb.Text)

        MsgBox("新增完成!!")
        Set_清單()
    End Sub

    Private Sub 存檔_bt_Click(sender As Object, e As EventArgs) Handles 存檔_bt.Click
        If 批改_ch.Checked Then
            ' Batch mode writes back each grid row's code, Chinese name and Indonesian name, so
            ' edits typed into the grid are saved.
            For i As Integer = 0 To 清單_dgv.Rows.Count - 1
                SQL_業務系統管理.SQL_工程項目BOM表_群組設定_存檔(清單_dgv.Rows(i).Cells(0).Value.ToString, 清單_dgv.Rows(i).Cells(1).Value.ToString, 清單_dgv.Rows(i).Cells(2).Value.ToString)
            Next
            MsgBox("存檔完成!!")
            Set_清單()
        Else
            If 群組碼_tb.Text = "" Then
                MsgBox("沒有選擇資料!!")
                Exit Sub
            End If
            SQL_業務系統管理.SQL_工程項目BOM表_群組設定_存檔(群組碼_tb.Text, 中文名稱_tb.Text, 印尼文名稱_tb.Text)
            MsgBox("存檔完成!!")
            Set_清單()
        End If
    End Sub

    Private Sub 刪除_bt_Click(sender As Object, e As EventArgs) Handles 刪除_bt.Click
        If 群組碼_tb.Text <> "" Then
            ' Only the exact uppercase text YES deletes; any other text, or Cancel, which returns
            ' an empty string, does nothing.
            PA = InputBox("確定要刪除該筆資料? 請輸入大寫 [YES] 來進行後續動作!!", , "")
            If PA = "YES" Then
                SQL_業務系統管理.SQL_工程項目BOM表_群組設定_刪除(群組碼_tb.Text)
                MsgBox("刪除完成!!")
                Set_清單()
                群組碼_tb.Text = ""
                中文名稱_tb.Text = ""
                印尼文名稱_tb.Text = ""
            End If
        Else
            MsgBox("沒有選擇資料!!")
        End If


    End Sub

    ''' <summary>
    ''' The group code is set first, so setting the Chinese name does not copy its text into the
    ''' Indonesian box.
    ''' </summary>
    Private Sub 清單_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 清單_dgv.CellClick
        ' Clicking the column header gives RowIndex -1, which has no data row.
        If e.RowIndex = -1 Then Exit Sub
        群組碼_tb.Text = (清單_dgv.Item(0, e.RowIndex).Value.ToString)
        中文名稱_tb.Text = (清單_dgv.Item(1, e.RowIndex).Value.ToString)
        印尼文名稱_tb.Text = (清單_dgv.Item(2, e.RowIndex).Value.ToString)
    End Sub

    ''' <summary>
    ''' The Indonesian box starts in a hidden panel, so it follows the Chinese name only while no
    ''' group is picked; 新增 gives a new group its Chinese name for both names.
    ''' </summary>
    Private Sub 中文名稱_tb_TextChanged(sender As Object, e As EventArgs) Handles 中文名稱_tb.TextChanged
        If 群組碼_tb.Text = "" Then 印尼文名稱_tb.Text = 中文名稱_tb.Text
    End Sub
End Class

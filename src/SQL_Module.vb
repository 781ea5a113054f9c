' Holds the shared ADO.NET objects and query text used for SQL Server access, plus a progress-bar
' step, keyword search over a grid, and combo-box pickers. A query runs in order: a ConnOpen
' variant reopens conn on one ConString, the caller sets SQL1 and cmd.Parameters, then
' CmdSet_For_dr executes into dr at once while CmdSet_For_DGV only wires cmd into da. conn, cmd,
' da, dr and SQL1 are single module-wide instances, so each query replaces the previous one's
' connection, text and reader. The searches keep their position in lastFoundRowIndex and
' lastFoundColIndex between calls, and the pickers pass items and the choice through PPBB, NN1 and
' PPAA.
Imports System.Data.SqlClient   '引用 SqlClient  提供對 SQL Server .NET Framework 資料提供者的存取
Imports System.Data.OleDb       '引用 OleDb  提供對 OLE DB 資料來源的存取
Imports System.IO


Module SQL_Module
    Public AccesCmd As OleDbCommand
    Public Acdr As OleDbDataReader
    Public Access1 As OleDbConnection
    ''' <summary>
    ''' conn, cmd and da are single shared instances, so only one query can use them at a time and
    ''' any helper that reconfigures them affects every caller.
    ''' </summary>
    Public conn As New SqlConnection    '創建一個新LINKS.連結資料庫的物件
    Public cmd As New SqlCommand    '創建一個新命令SQL
    Public da As New SqlDataAdapter  '創建一個新的數據橋，可用來顯示資料，查詢資料功能

    ''' <summary>
    ''' ConnOpen uses ConString, ConnOpen_工程SQL ConString1, ConnOpen_圖庫SQL ConString2 and
    ''' ConnOpenFTP ConString4; each must be set before its ConnOpen call.
    ''' </summary>
    Public ConString As String        '資料庫連結名稱
    Public ConString1 As String        '資料庫連結名稱
    Public ConString2 As String        '資料庫連結名稱
    Public ConString3 As String        '資料庫連結名稱
    Public ConString4 As String        '資料庫連結名稱
    Public AccessConString As String        '資料庫連結名稱
    ''' <summary>
    ''' SQL1 is the statement every CmdSet_* helper executes, so it must be assigned before the
    ''' CmdSet call.
    ''' </summary>
    Public SQL1 As String            '文字查詢命令預設1
    Public SQL2 As String            '文字查詢命令預設2
    Public SQL3 As String            '文字查詢命令預設3
    Public SQL4 As String            '文字查詢命令預設4
    Public SQL5 As String            '文字查詢命令預設5
    Public SQL6 As String            '文字查詢命令預設6
    Public SQL7 As String            '文字查詢命令預設7
    Public SQL8 As String            '文字查詢命令預設8
    Public SQL9 As String            '文字查詢命令預設9
    Public SQL10 As String            '文字查詢命令預設10
    Public 列印用SQL As String       ' SQL 敘述給 BT1.列印1 用的
    ''' <summary>
    ''' Matches the number of CC columns listed in 系統權限, CC01 to CC128.
    ''' </summary>
    Public 權限數量 As Integer = 128
    Public 系統權限 As String = "CC01, CC02, CC03, CC04, CC05, CC06, CC07, CC08, CC09, CC10, CC11, CC12, CC13, CC14, CC15, CC16, CC17, 
                                 CC18, CC19, CC20, CC21, CC22, CC23, CC24, CC25, CC26, CC27, CC28, CC29, CC30, CC31, CC32, CC33, CC34, CC35, CC36, CC37, CC38, CC39, CC40, CC41, CC42, CC43, 
                                 CC44, CC45, CC46, CC47, CC48, CC49, CC50, CC51, CC52, CC53, CC54, CC55, CC56, CC57, CC58, CC59, CC60, CC61, CC62, CC63, CC64, CC65, CC66, CC67, CC68, CC69, 
                                 CC70, CC71, CC72, CC73, CC74, CC75, CC76, CC77, CC78, CC79, CC80, CC81, CC82, CC83, CC84, CC85, CC86, CC87, CC88, CC89, CC90, CC91, CC92, CC93, CC94, CC95, 
                                 CC96, CC97, CC98, CC99, CC100, CC101, CC102, CC103, CC104, CC105, CC106, CC107, CC108, CC109, CC110, CC111, CC112, CC113, CC114, CC115, CC116, CC117, CC118, 
                                 CC119, CC120, CC121, CC122, CC123, CC124, CC125, CC126, CC127, CC128"
    ''' <summary>
    ''' Module fields initialise in declaration order, so 系統權限 must stay above this line; otherwise
    ''' &amp; would see Nothing and the list would end after the fixed columns with a trailing
    ''' comma.
    ''' </summary>
    Public 登入權限 As String = "姓名, 帳號, 密碼, 部門, 課別, 組別, 職稱, 密碼日期, " & 系統權限
    Public 登入權限1 As String = "姓名, 帳號, 密碼, 部門, 處別, 課別, 組別, 職稱, 密碼日期, 級別, NAS帳號, NAS密碼, " & 系統權限
    ''' <summary>
    ''' Each CmdSet_For_dr call replaces dr, so a caller must finish reading before starting another
    ''' query.
    ''' </summary>
    Public dr As SqlDataReader
    Public 平均數 As Integer

    Public 最終數 As Integer = 0    'MFRM0031_1 進度條用
    Public 資料數 As Integer = 0    'MFRM0031_1 進度條用

    '進度條
    Public Class MyMod
        '進度條
        Friend Shared Sub 進度條()
            平均數 = 10000 / 資料數
            最終數 = 最終數 + 平均數
            ' 平均數 is 10000 / 資料數 rounded to an Integer, so the total can overshoot: with 資料數 = 6
            ' each step is 1667 and six calls reach 10002, which this brings back to 10000. 最終數
            ' accumulates across calls, so it and 資料數 must be set for a new run before the first
            ' call.
            If 最終數 > 10000 Then
                最終數 = 10000
            End If
            FH_ERP_SYS.ToolStripProgressBar1.Value = 最終數
        End Sub
    End Class

    ''' <summary>
    ''' Closing first lets ConnectionString be changed, which is only allowed on a closed
    ''' connection, and releases any reader from the last query that would block a new
    ''' ExecuteReader; after Close the If always passes.
    ''' </summary>
    Friend Sub ConnOpen()
        conn.Close()    '關閉目前資料庫
        If conn.State = ConnectionState.Closed Then 'connection是關閉的
            conn.ConnectionString = ConString        '連接資料庫的連結字串
            conn.Open()     '開啟資料庫
        End If
    End Sub

    ''' <summary>
    ''' Same as ConnOpen on ConString1; whichever ConnOpen ran last decides the database every later
    ''' CmdSet call uses.
    ''' </summary>
    Friend Sub ConnOpen_工程SQL()
        conn.Close()    '關閉目前資料庫
        If conn.State = ConnectionState.Closed Then 'connection是關閉的
            conn.ConnectionString = ConString1        '連接資料庫的連結字串
            conn.Open()     '開啟資料庫
        End If
    End Sub

    Friend Sub ConnOpen_圖庫SQL()
        conn.Close()    '關閉目前資料庫
        If conn.State = ConnectionState.Closed Then 'connection是關閉的
            conn.ConnectionString = ConString2        '連接資料庫的連結字串
            conn.Open()     '開啟資料庫
        End If
    End Sub

    Friend Sub ConnOpenFTP()
        conn.Close()    '關閉目前資料庫
        If conn.State = ConnectionState.Closed Then 'connection是關閉的
            conn.ConnectionString = ConString4        '連接資料庫的連結字串
            conn.Open()     '開啟資料庫
        End If
    End Sub


    ''' <summary>
    ''' Runs nothing: the query executes only when da is later used, and cmd.Parameters is left as
    ''' it is, so the caller sets or clears parameters first.
    ''' </summary>
    Friend Sub CmdSet_For_DGV()       '設置SQLCommand 連接到DGV顯示
        cmd.Connection = conn       '將conn連接到SqlCommand的Connection
        cmd.CommandText = SQL1      '將SQl1連接到SqlCommand的CommandText
        da.SelectCommand = cmd      '將cmd連接到da
    End Sub

    ''' <summary>
    ''' Unlike CmdSet_For_DGV this executes at once; conn must already be open and the parameters on
    ''' cmd are used as they stand.
    ''' </summary>
    Friend Sub CmdSet_For_dr()       '設置SQLCommand 連接到datareader
        cmd.CommandText = SQL1      '將SQl1連接到SqlCommand的CommandText
        cmd.Connection = conn       '將conn連接到SqlCommand的Connection
        dr = cmd.ExecuteReader       '將cmd的值給dr
    End Sub


    Friend Sub CmdSet_For_dr_pic()       '設置SQLCommand 連接到datareader

        '開啟要保存的檔案
        Dim SaveStream As FileStream = File.OpenRead(全域變數.PA49)
        '建立一個byte陣列來保存圖片。

        Dim data As Byte() = New Byte(SaveStream.Length - 1) {}
        ' Read a byte array from the given file. This method requires a file stream.
        SaveStream.Read(data, 0, SaveStream.Length)
        '關閉FileStream物件
        SaveStream.Close()


        ' Clearing drops any parameters set before this call, leaving @binary_file as the only one
        ' bound.
        cmd.Parameters.Clear()
        cmd.CommandText = SQL1      '將SQl1連接到SqlCommand的CommandText

        cmd.Parameters.Add("@binary_file", SqlDbType.VarBinary).Value = data

        cmd.Connection = conn       '將conn連接到SqlCommand的Connection

        dr = cmd.ExecuteReader       '將cmd的值給dr
    End Sub


    ''' <summary>
    ''' Searches column by column, top to bottom, resuming below the last hit in its column and then
    ''' from row 0 of each later column; e.g. a hit at row 3, column 1 makes the next call start at
    ''' column 1, row 4, then column 2, row 0. Matching is case-sensitive Contains on the cell text,
    ''' empty cells read as "", so an empty keyword matches the first cell checked.
    ''' </summary>
    Public Sub 查詢DGV中的關鍵字_手動(dgv As DataGridView, txtKeyword As TextBox)
        Dim keyword As String = txtKeyword.Text '輸入的關鍵字
        Dim foundInCurrentCol As Boolean = False

        dgv.ClearSelection() '清除目前的選取

        '取得最後找到的欄位，從下一個 row 繼續找
        Dim totalColCount As Integer = dgv.Columns.Count  '欄位總數
        ' Only lastFoundRowIndex is tested: -1 means start from the top-left cell, the state left
        ' after a pass finds nothing more.
        Dim startRowForCurrentCol As Integer = If(lastFoundRowIndex = -1, 0, lastFoundRowIndex + 1)  ' 從哪個 row 開始找
        Dim startColIndex As Integer = If(lastFoundRowIndex = -1, 0, lastFoundColIndex) '從哪個欄位開始找

        For colIndex As Integer = startColIndex To totalColCount - 1
            For rowIndex As Integer = If(colIndex = startColIndex, startRowForCurrentCol, 0) To dgv.Rows.Count - 1
                Dim cellVal As String = Convert.ToString(dgv.Rows(rowIndex).Cells(colIndex).Value)

                '在欄位中依序尋找
                If cellVal.Contains(keyword) Then
                    dgv.Rows(rowIndex).Selected = True  '選擇這個欄有找到的話會將顏色亮著
                    dgv.FirstDisplayedScrollingRowIndex = rowIndex  '選擇這個欄會跳到有找到的地方
                    foundInCurrentCol = True
                    '記錄找到的欄位與 row，以便之後從下一個 row 開始找
                    lastFoundRowIndex = rowIndex    '記錄找到的 row
                    lastFoundColIndex = colIndex    '記錄欄位的位置
                    ' Leaves only the row loop; the flag checked below stops the column loop.
                    Exit For
                End If
            Next

            If foundInCurrentCol Then
                '找到了就離開
                Exit For
            End If
        Next

        ' No further hit resets the position so the next call restarts at column 0, row 0, and
        ' 重新計算 = True reports the pass ended.
        If Not foundInCurrentCol Then
            '沒有找到了
            lastFoundRowIndex = -1  '記錄的 row 歸零
            lastFoundColIndex = -1  '記錄欄位的位置歸零
            dgv.FirstDisplayedScrollingRowIndex = 0  '捲動位置歸零
            MsgBox("整個表都搜尋完了!!")
            重新計算 = True
            dgv.ClearSelection() '清除目前的選取
        Else
            重新計算 = False
        End If  '是否找到關鍵字
    End Sub

    ''' <summary>
    ''' Same search and position state as the manual version, but reaching the end shows no message,
    ''' leaving 重新計算 = True as the only signal.
    ''' </summary>
    Public Sub 查詢DGV中的關鍵字_自動(dgv As DataGridView, txtKeyword As TextBox)
        Dim keyword As String = txtKeyword.Text '輸入的關鍵字
        Dim foundInCurrentCol As Boolean = False

        dgv.ClearSelection() '清除目前的選取

        '取得最後找到的欄位，從下一個 row 繼續找
        Dim totalColCount As Integer = dgv.Columns.Count  '欄位總數
        Dim startRowForCurrentCol As Integer = If(lastFoundRowIndex = -1, 0, lastFoundRowIndex + 1)  ' 從哪個 row 開始找
        Dim startColIndex As Integer = If(lastFoundRowIndex = -1, 0, lastFoundColIndex) '從哪個欄位開始找

        For colIndex As Integer = startColIndex To totalColCount - 1
            For rowIndex As Integer = If(colIndex = startColIndex, startRowForCurrentCol, 0) To dgv.Rows.Count - 1
                Dim cellVal As String = Convert.ToString(dgv.Rows(rowIndex).Cells(colIndex).Value)

                '在欄位中依序尋找
                If cellVal.Contains(keyword) Then
                    dgv.Rows(rowIndex).Selected = True  '選擇這個欄有找到的話會將顏色亮著
                    dgv.FirstDisplayedScrollingRowIndex = rowIndex  '選擇這個欄會跳到有找到的地方
                    foundInCurrentCol = True
                    '記錄找到的欄位與 row，以便之後從下一個 row 開始找
                    lastFoundRowIndex = rowIndex    '記錄找到的 row
                    lastFoundColIndex = colIndex    '記錄欄位的位置
                    Exit For
                End If
            Next

            If foundInCurrentCol Then
                '找到了就離開
                Exit For
            End If
        Next

        If Not foundInCurrentCol Then
            '沒有找到了 (不顯示訊息)
            lastFoundRowIndex = -1  '記錄的 row 歸零
            lastFoundColIndex = -1  '記錄欄位的位置歸零
            dgv.FirstDisplayedScrollingRowIndex = 0  '捲動位置歸零
            重新計算 = True '自動搜尋關閉
            dgv.ClearSelection() '清除目前的選取
        Else
            重新計算 = False    '有找到
        End If  '是否找到關鍵字
    End Sub

    '下拉清單
    '可選空白 (選擇結果直接寫回)
    Public Sub CB選擇清單_可選空白(輸入cb As ComboBox)
        ' Blanks PPBB indices 0 to 3000 so entries from a longer earlier list do not reach the
        ' dialog.
        Dim a As Integer = 0
        Do
            PPBB(a) = ""
            a = a + 1
        Loop Until a > 3000
        ' NN1 ends at Count - 1; with no items the loop does not run and NN1 keeps its earlier
        ' value.
        For a = 0 To 輸入cb.Items.Count - 1
            PPBB(a) = 輸入cb.Items(a).ToString
            NN1 = a
        Next
        ' Fewer than 23 items opens 下拉清單_2, otherwise 下拉清單_1; ShowDialog blocks, so PPAA is read
        ' after the choice and written back even when empty, which is how a blank is chosen.
        If 輸入cb.Items.Count < 23 Then
            下拉清單_2.ShowDialog()
        Else
            下拉清單_1.ShowDialog()
        End If

        輸入cb.Text = PPAA
    End Sub

    '未選擇時保留原來值 (讓後悔機會)
    Public Sub CB選擇清單(輸入cb As ComboBox, Optional 原來值 As String = "")
        ' An empty PPAA after the dialog restores this value instead of blanking the box; with 原來值
        ' omitted it restores "".
        Dim 後悔機會 As String = 原來值
        Dim a As Integer = 0
        Do
            PPBB(a) = ""
            a = a + 1
        Loop Until a > 3000
        For a = 0 To 輸入cb.Items.Count - 1
            PPBB(a) = 輸入cb.Items(a).ToString
            NN1 = a
        Next
        If 輸入cb.Items.Count < 23 Then
            下拉清單_2.ShowDialog()
        Else
            下拉清單_1.ShowDialog()
        End If

        If PPAA = "" Then
            輸入cb.Text = 後悔機會
        Else
            輸入cb.Text = PPAA
        End If
    End Sub

End Module

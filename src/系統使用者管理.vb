Imports System.Drawing.Imaging
Imports System.Data.SqlClient

Partial Public Class 系統使用者管理
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the 處 lists from the first character of the department text, so the filter grows one
    ''' character per level: 1 here, 2 for 課 and 3 for 組. 處別_cb gets each full name and 處別1_cb gets
    ''' its short form. Both lists start with a blank item and are filled in the same order, so the
    ''' same index picks the matching entry in each list, which the SelectedIndex copies in the
    ''' change handlers rely on.
    ''' </summary>
    Private Sub ComboBox5下拉表單資料載入()
        PA20 = Microsoft.VisualBasic.Left(部門_cb.Text, 1)
        SQL_系統使用者管理_下拉清單_處別()
        處別_cb.Items.Clear()
        處別_cb.Items.Add("")
        處別1_cb.Items.Clear()
        處別1_cb.Items.Add("")
        ' Rows are read until dr.Read returns False, and each row adds one item to each list.
        Do
            If dr.Read() Then

            Else
                Exit Do
            End If

            處別_cb.Items.Add(dr("處"))

            ' The short form keeps the characters before the first space, scanning at most 20
            ' characters. For example, "12 業務處" gives "1", then "12", then stops at the space. A
            ' name with no space in its first 20 characters keeps all of those characters.
            Dim 處 As String = ""
            ' NN1 counts passes through the loop below, one per character position looked at
            ' before the exit.
            NN1 = 0
            Dim 處全名 As String = dr("處")
            For i = 1 To 20 Step 1
                If i = 1 Then
                    處 = Microsoft.VisualBasic.Left(處全名, i)
                    NN1 = NN1 + 1
                Else
                    If Microsoft.VisualBasic.Mid(處全名, i, 1) = " " Then
                        Exit For
                    End If
                    處 = 處 & Microsoft.VisualBasic.Mid(處全名, i, 1)
                    NN1 = NN1 + 1
                End If
            Next

            處別1_cb.Items.Add(處)
        Loop
        ' Closed once every row has been read from the shared dr.
        conn.Close()
    End Sub
    ''' <summary>
    ''' Same pattern as the 處 load, but filters on the first 2 characters of 處別_cb and fills the 課
    ''' pair of lists.
    ''' </summary>
    Private Sub ComboBox3下拉表單資料載入()
        PA20 = Microsoft.VisualBasic.Left(處別_cb.Text, 2)
        SQL_系統使用者管理_下拉清單_課別()
        課別_cb.Items.Clear()
        課別_cb.Items.Add("")
        課別1_cb.Items.Clear()
        課別1_cb.Items.Add("")
        Do
            If dr.Read() Then

            Else
                Exit Do
            End If

            課別_cb.Items.Add(dr("課別"))
            '----------------------------
            Dim 課 As String = ""
            ' NN1 is reset for each row, so after the loop it reflects only the current name.
            NN1 = 0
            Dim 課全名 As String = dr("課別")

            For i = 1 To 20 Step 1
                If i = 1 Then
                    課 = Microsoft.VisualBasic.Left(課全名, i)
                    NN1 = NN1 + 1
                Else
                    If Microsoft.VisualBasic.Mid(課全名, i, 1) = " " Then
                        Exit For
                    End If
                    課 = 課 & Microsoft.VisualBasic.Mid(課全名, i, 1)
                    NN1 = NN1 + 1
                End If
            Next
            '----------------------------
            課別1_cb.Items.Add(課)
        Loop
        ' Closed after the last row, so later queries can use conn and dr.
        conn.Close()
    End Sub

    ''' <summary>
    ''' Filters on the first 3 characters of 課別_cb. Both 組 lists get the same full text with no
    ''' shortening, and each starts with a blank item.
    ''' </summary>
    Private Sub ComboBox4下拉表單資料載入()
        PA20 = Microsoft.VisualBasic.Left(課別_cb.Text, 3)
        SQL_系統使用者管理_下拉清單_組別()
        組別_cb.Items.Clear()
        組別_cb.Items.Add("")
        組別1_cb.Items.Clear()
        組別1_cb.Items.Add("")
        Do
            If dr.Read() Then

            Else
                Exit Do
            End If
            組別_cb.Items.Add(dr("組別"))
            組別1_cb.Items.Add(dr("組別"))

        Loop
        conn.Close()

    End Sub
    ''' <summary>
    ''' Each MouseEnter handler below sets the hover text of its own button on the shared ToolTip1.
    ''' </summary>
    Private Sub 新增_bt_MouseEnter(sender As Object, e As EventArgs) Handles 新增_bt.MouseEnter
        ToolTip1.SetToolTip(新增_bt, "新增")
    End Sub

    Private Sub 確認新增_bt_MouseEnter(sender As Object, e As EventArgs) Handles 確認新增_bt.MouseEnter
        ToolTip1.SetToolTip(確認新增_bt, "新增存檔")
    End Sub

    Private Sub 修改1_bt_MouseEnter(sender As Object, e As EventArgs) Handles 修改1_bt.MouseEnter
        ToolTip1.SetToolTip(修改1_bt, "修改")
    End Sub

    Private Sub 修改_bt_MouseEnter(sender As Object, e As EventArgs) Handles 修改_bt.MouseEnter
        ToolTip1.SetToolTip(修改_bt, "修改存檔")
    End Sub

    Private Sub 刪除_bt_MouseEnter(sender As Object, e As EventArgs) Handles 刪除_bt.MouseEnter
        ToolTip1.SetToolTip(刪除_bt, "刪除")
    End Sub

    Private Sub 顯示密碼_bt_MouseEnter(sender As Object, e As EventArgs) Handles 顯示密碼_bt.MouseEnter
        ToolTip1.SetToolTip(顯示密碼_bt, "顯示密碼")
    End Sub
    Private Sub 隱藏密碼_bt_MouseEnter(sender As Object, e As EventArgs) Handles 隱藏密碼_bt.MouseEnter
        ToolTip1.SetToolTip(隱藏密碼_bt, "隱藏密碼")
    End Sub
    Private Sub 查詢_bt_MouseEnter(sender As Object, e As EventArgs) Handles 查詢_bt.MouseEnter
        ToolTip1.SetToolTip(查詢_bt, "查詢")
    End Sub
    Private Sub 指定預設權限_bt_MouseEnter(sender As Object, e As EventArgs) Handles 指定預設權限_bt.MouseEnter
        ToolTip1.SetToolTip(指定預設權限_bt, "指定預設權限")
    End Sub


    ''' <summary>
    ''' Makes the form a child of FH_ERP_SYS and clears PA, so the first list load has no search
    ''' text.
    ''' </summary>
    Private Sub 系統使用者管理_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MdiParent = FH_ERP_SYS
        WindowState = FormWindowState.Maximized
        AutoScroll = True
        PA = ""
        預設權限_dgv.Visible = False
        修改_bt.Enabled = False
        確認新增_bt.Enabled = False

        ' The editing buttons start disabled. 新增_bt and 修改1_bt enable them later.
        Panel1.Visible = False
        在職 = True
        清單1_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
    End Sub
    ''' <summary>
    ''' The lists are filled here, after Load, and in this order. The 課 and 組 lists are built from
    ''' the current text of 處別_cb and 課別_cb before the 處 list is refilled from 部門_cb. The user list
    ''' and grid come last.
    ''' </summary>
    Private Sub 系統使用者管理_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ComboBox1下拉表單資料載入()
        ComboBox3下拉表單資料載入()
        ComboBox4下拉表單資料載入()
        ComboBox5下拉表單資料載入()
        下拉清單_職稱()


        Set_格式設定()

        小間距1_ch.Checked = True
        中間距1_ch.Checked = False
        大間距1_ch.Checked = False


        ' PA is still empty from Load, so the list is built unfiltered.
        Set_使用者清單()
        Set_grid()

    End Sub

    ''' <summary>
    ''' Any mouse move resets the idle count. Turning the main form's Timer1 off and on again
    ''' restarts its interval.
    ''' </summary>
    Private Sub 登入閒置控制_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Key presses reset the idle timer the same way mouse moves do.
    ''' </summary>
    Private Sub 登入閒置控制_KeyPress(sender As Object, e As EventArgs) Handles Me.KeyPress
        timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps 部門1_cb on the same index and reloads the 處 lists for the new department.
    ''' </summary>
    Private Sub 部門_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 部門_cb.SelectedIndexChanged
        部門1_cb.SelectedIndex = 部門_cb.SelectedIndex
        ComboBox5下拉表單資料載入()
        下拉清單_職稱()
    End Sub

    ''' <summary>
    ''' Mirrors the index into 處別1_cb, which works only because both lists are filled in step, then
    ''' reloads the 課 lists.
    ''' </summary>
    Private Sub 處別_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 處別_cb.SelectedIndexChanged
        處別1_cb.SelectedIndex = 處別_cb.SelectedIndex
        ComboBox3下拉表單資料載入()
        下拉清單_職稱()
    End Sub

    ''' <summary>
    ''' Mirrors into 課別1_cb and reloads the 組 lists.
    ''' </summary>
    Private Sub 課別_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 課別_cb.SelectedIndexChanged
        課別1_cb.SelectedIndex = 課別_cb.SelectedIndex
        ComboBox4下拉表單資料載入()
    End Sub

    ''' <summary>
    ''' 職稱_cb, 職稱1_cb and 級別_cb are kept on one shared index. The permission list is rebuilt, then
    ''' the organisation for the title is looked up.
    ''' </summary>
    Private Sub 職稱_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 職稱_cb.SelectedIndexChanged
        職稱1_cb.SelectedIndex = 職稱_cb.SelectedIndex
        級別_cb.SelectedIndex = 職稱_cb.SelectedIndex
        Set_權限清單()

        ' PA is the query parameter only for this one call and is cleared right after.
        PA = 職稱_cb.Text
        SQL_系統使用者管理_組織帶入()
        PA = ""
        Dim 部, 處, 課, 組 As String

        ' Only the first row is used. With no row, the four locals stay Nothing.
        If dr.Read() Then
            部 = dr("部")
            處 = dr("處")
            課 = dr("課")
            組 = dr("組")
        End If
        ' The reader is finished and conn is closed before the combos are set, because the change
        ' handlers of 部門_cb, 處別_cb and 課別_cb run their own queries on the shared conn and dr.
        conn.Close()
        部門_cb.Text = 部
        處別_cb.Text = 處
        課別_cb.Text = 課
        組別_cb.Text = 組

    End Sub

    Private Sub 級別_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 級別_cb.SelectedIndexChanged
        職稱_cb.SelectedIndex = 級別_cb.SelectedIndex
        Set_權限清單()
    End Sub

    ''' <summary>
    ''' Draws a blue separator under a row whose 級別 differs from the next row's. The last row is
    ''' skipped because it has no next row to compare.
    ''' </summary>
    Private Sub 清單1_dgv_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles 清單1_dgv.RowPostPaint
        Using p As Pen = New Pen(Color.Blue, 2)
        If e.RowIndex = Me.清單1_dgv.Rows.Count - 1 Then
            Return
        End If
        If 清單1_dgv("級別", e.RowIndex).Value.ToString <> 清單1_dgv("級別", e.RowIndex + 1).Value.ToString Then
            '獲取當前行的下邊緣的座標，並畫一條與該行寬度一致的寬度為2的藍線
            Dim i As Integer = IIf(清單1_dgv.RowHeadersVisible, 清單1_dgv.RowHeadersWidth, 0)

            Dim y As Integer = e.RowBounds.Top + e.RowBounds.Height - 1
            Dim x As Integer = i + Me.清單1_dgv.Columns. _
                GetColumnsWidth(DataGridViewElementStates.Visible) _
                - 清單1_dgv.HorizontalScrollingOffset
            e.Graphics.DrawLine(p, i, y, x, y)

        Else
            ' When the level is unchanged, every row in the grid is recoloured by its level.
            ' Levels 04 and 05 share light blue, and any other level keeps its current colour.
            For 列 = 0 To 清單1_dgv.Rows.Count - 1
                If 清單1_dgv.Rows(列).Cells("級別").Value.ToString = "01" Then
                    清單1_dgv.Rows(列).DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
                ElseIf 清單1_dgv.Rows(列).Cells("級別").Value.ToString = "02" Then
                    清單1_dgv.Rows(列).DefaultCellStyle.BackColor = Color.LightGreen
                ElseIf 清單1_dgv.Rows(列).Cells("級別").Value.ToString = "03" Then
                    清單1_dgv.Rows(列).DefaultCellStyle.BackColor = Color.LightPink
                ElseIf 清單1_dgv.Rows(列).Cells("級別").Value.ToString = "04" Then
                    清單1_dgv.Rows(列).DefaultCellStyle.BackColor = Color.LightBlue
                ElseIf 清單1_dgv.Rows(列).Cells("級別").Value.ToString = "05" Then
                    清單1_dgv.Rows(列).DefaultCellStyle.BackColor = Color.LightBlue
                End If
            Next

        End If
        End Using

        Exit Sub

    End Sub
    ''' <summary>
    ''' The click index comes from 清單1_dgv but the values are read from 清單_dgv, so both grids must
    ''' list their rows in the same order.
    ''' </summary>
    Private Sub 清單1_dgv_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles 清單1_dgv.CellClick

        If e.RowIndex = -1 Then
            Exit Sub
        End If

        部門_cb.Text = ""
        處別_cb.Text = ""
        姓名_tb.Text = 清單_dgv.Rows(e.RowIndex).Cells("姓名").Value.ToString
        帳號_tb.Text = 清單_dgv.Rows(e.RowIndex).Cells("帳號").Value.ToString
        密碼_tb.Text = 清單_dgv.Rows(e.RowIndex).Cells("密碼").Value.ToString
        職稱_cb.Text = 清單_dgv.Rows(e.RowIndex).Cells("職稱").Value.ToString
        NAS帳號_tb.Text = 清單_dgv.Rows(e.RowIndex).Cells("NAS帳號").Value.ToString
        NAS密碼_tb.Text = 清單_dgv.Rows(e.RowIndex).Cells("NAS密碼").Value.ToString
        ' A disabled 顯示密碼_bt means the password is currently shown, so the real value is fetched
        ' by name and account instead of taking the grid text.
        If 顯示密碼_bt.Enabled = False Then
            PA39 = 姓名_tb.Text
            PA38 = 帳號_tb.Text
            SQL_系統使用者密碼顯示()
            If dr.Read() Then
                密碼_tb.Text = dr("密碼")
            End If
            conn.Close()
        End If

        ' Checkbox k maps to column "CC" plus a two-digit number. For example, k=7 reads CC07 and
        ' k=12 reads CC12. Each CheckBox1 to CheckBox權限數量 must exist, since indexing the Find
        ' result with (0) throws when nothing is found.
        For k = 1 To 權限數量 Step 1
            If k < 10 Then
                HH = "0" & k
            ElseIf k >= 10 Then
                HH = k
            End If

            Dim CbT_K As CheckBox = CType(Me.Controls.Find("CheckBox" & k.ToString, True)(0), CheckBox)
            CbT_K.Checked = 清單_dgv.Rows(e.RowIndex).Cells("CC" & HH).Value
        Next
        Set_權限清單()

        職稱_cb.Text = 清單_dgv.Rows(e.RowIndex).Cells("職稱").Value.ToString

    End Sub

    ''' <summary>
    ''' Copies the defaults from row 0 of 預設權限_dgv into the permission checkboxes, after the same
    ''' basic field check used by the other buttons.
    ''' </summary>
    Private Sub 指定預設權限_bt_Click_1(sender As Object, e As EventArgs) Handles 指定預設權限_bt.Click
        If 姓名_tb.Text = "" Or 帳號_tb.Text = "" Or 密碼_tb.Text = "" Then
            MsgBox("基本資料有誤，請重新確認!!")
            Exit Sub
        End If
        For j = 1 To 權限數量 Step 1
            If j < 10 Then
                HH = "0" & j
            ElseIf j >= 10 Then
                HH = j
            End If

            Dim CbT_K As CheckBox = CType(Me.Controls.Find("CheckBox" & j.ToString, True)(0), CheckBox)
            ' Number 63 is skipped, so applying defaults never changes CheckBox63, the box the
            ' delete handler sets to mark a user as resigned.
            If HH = 63 Then
                Continue For
            End If
            CbT_K.Checked = 預設權限_dgv.Rows(0).Cells("CC" & HH).Value
        Next

    End Sub

    ''' <summary>
    ''' Creating a user of level 00 to 04 requires the logged-in user to be level 00. Other levels
    ''' only need the fields cleared and the confirm button enabled.
    ''' </summary>
    Private Sub 新增_bt_Click(sender As Object, e As EventArgs) Handles 新增_bt.Click
        If 級別_cb.Text = "00" Or 級別_cb.Text = "01" Or 級別_cb.Text = "02" Or 級別_cb.Text = "03" Or 級別_cb.Text = "04" Then
            If 登入人級別 = "00" Then
                姓名_tb.Text = ""
                帳號_tb.Text = ""
                密碼_tb.Text = ""
                新增_bt.Enabled = False
                確認新增_bt.Enabled = True
                Set_格式設定()
            Else
                MsgBox("00~04級人員的帳號新增請找系統管理員!!")
            End If
        Else
            姓名_tb.Text = ""
            帳號_tb.Text = ""
            密碼_tb.Text = ""
            新增_bt.Enabled = False
            確認新增_bt.Enabled = True
            Set_格式設定()
        End If

    End Sub

    ''' <summary>
    ''' Applies the same level 00 to 04 rule as 新增_bt before saving. The default permissions are
    ''' optionally applied to the checkboxes before the insert and update run.
    ''' </summary>
    Private Sub 確認新增_bt_Click(sender As Object, e As EventArgs) Handles 確認新增_bt.Click
        If 姓名_tb.Text = "" Or 帳號_tb.Text = "" Or 密碼_tb.Text = "" Then
            MsgBox("基本資料有誤，請重新確認!!")
            Exit Sub
        End If
        If 級別_cb.Text = "00" Or 級別_cb.Text = "01" Or 級別_cb.Text = "02" Or 級別_cb.Text = "03" Or 級別_cb.Text = "04" Then
            If 登入人級別 = "00" Then
                Dim 選項權限 As DialogResult = MessageBox.Show("是否載入 [系統預設權限] ?", "請選擇", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If 選項權限 = Windows.Forms.DialogResult.Yes Then
                    指定預設權限_bt.PerformClick()
                End If
                ' DTP is today's date plus two months, as yyyy/MM/dd text.
                DTP = Format(DateAdd(DateInterval.Month, 2, Today), "yyyy/MM/dd")
                SQL_系統使用者新增()
                SQL_系統使用者修改()
                conn.Close()
                MsgBox("新增完成!!", 0)
                Set_使用者清單()
                Set_grid()
                確認新增_bt.Enabled = False
                新增_bt.Enabled = True
                顯示密碼_bt.Enabled = True
                隱藏密碼_bt.Enabled = False
            Else
                MsgBox("00~04級人員的帳號新增請找系統管理員!!")
            End If

        Else
            Dim 選項權限 As DialogResult = MessageBox.Show("是否載入 [系統預設權限] ?", "請選擇", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If 選項權限 = Windows.Forms.DialogResult.Yes Then
                指定預設權限_bt.PerformClick()
            End If
            DTP = Format(DateAdd(DateInterval.Month, 2, Today), "yyyy/MM/dd")
            SQL_系統使用者新增()
            SQL_系統使用者修改()
            conn.Close()
            MsgBox("新增完成!!", 0)
            Set_使用者清單()
            Set_grid()
            確認新增_bt.Enabled = False
            新增_bt.Enabled = True
            顯示密碼_bt.Enabled = True
            隱藏密碼_bt.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Only enables the save button after the basic fields pass the check.
    ''' </summary>
    Private Sub 修改1_bt_Click(sender As Object, e As EventArgs) Handles 修改1_bt.Click

        If 姓名_tb.Text = "" Or 帳號_tb.Text = "" Or 密碼_tb.Text = "" Then
            MsgBox("基本資料有誤，請重新確認!!")
            Exit Sub
        End If
        修改_bt.Enabled = True


    End Sub
    ''' <summary>
    ''' Saves edits. The list is reloaded at the end whether or not the fields passed the check.
    ''' </summary>
    Private Sub 修改_bt_Click(sender As Object, e As EventArgs) Handles 修改_bt.Click
        If 姓名_tb.Text = "" Or 帳號_tb.Text = "" Or 密碼_tb.Text = "" Then
            MsgBox("基本資料有誤，請重新確認!!")
        Else

            Dim 選項權限 As DialogResult = MessageBox.Show("是否載入 [系統預設權限] ?", "請選擇", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If 選項權限 = Windows.Forms.DialogResult.Yes Then
                指定預設權限_bt.PerformClick()
            End If
            '密碼顯示為遮罩時不變更密碼
            If 密碼_tb.Text = "**********" Then
                ' The masked text means the real password was never loaded, so PA9 stays empty and
                ' the password column is left unchanged.
                PA9 = ""
            Else
                ' Single quotes are doubled so the value stays inside the SQL string literal. For
                ' example, ab'c becomes ', 密碼 = 'ab''c''.
                PA9 = ", 密碼 = '" & 密碼_tb.Text.Replace("'", "''") & "'"
            End If

            SQL_系統使用者修改()

            conn.Close()
            MsgBox("修改完成!!", 0)

            修改_bt.Enabled = False

        End If
        PA = ""
        Set_使用者清單()
        Set_grid()
    End Sub
    Private Sub 刪除_bt_Click(sender As Object, e As EventArgs) Handles 刪除_bt.Click

        If 姓名_tb.Text = "" Or 帳號_tb.Text = "" Or 密碼_tb.Text = "" Then
            MsgBox("基本資料有誤，請重新確認!!")
            Exit Sub
        End If

        ' A level 00 user answering No deletes the record by account, while other users answering
        ' No change nothing. The form fields are cleared only on the level 00 path.
        If 登入人級別 = "00" Then
            Dim 選項離職 As DialogResult = MessageBox.Show("是否將該人員的在職狀態修變更成離職?", "請選擇", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If 選項離職 = Windows.Forms.DialogResult.Yes Then
                ' CheckBox63 set to checked is the resigned flag written by the update call.
                CheckBox63.Checked = True
                SQL_系統使用者修改()

                conn.Close()
                MsgBox("人員狀態已經改成離職!!", 0)
            Else
                PA37 = 帳號_tb.Text
                SQL_系統使用者刪除()
                conn.Close()
                MsgBox("該使用者資料已經刪除!!", 0)
            End If
            姓名_tb.Text = ""
            帳號_tb.Text = ""
            密碼_tb.Text = ""
            修改_bt.Enabled = False
            確認新增_bt.Enabled = False

        Else
            Dim 選項離職 As DialogResult = MessageBox.Show("是否將該人員的在職狀態修變更成離職?", "請選擇", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If 選項離職 = Windows.Forms.DialogResult.Yes Then
                CheckBox63.Checked = True
                SQL_系統使用者修改()
                conn.Close()
                MsgBox("人員狀態已經改成離職!!", 0)
            End If

            修改_bt.Enabled = False
            確認新增_bt.Enabled = False

        End If
        PA = ""
        Set_使用者清單()
        Set_grid()

    End Sub
    ''' <summary>
    ''' Only masks the text box. 修改_bt then treats the mask as "keep the current password".
    ''' </summary>
    Private Sub 隱藏密碼_bt_Click(sender As Object, e As EventArgs) Handles 隱藏密碼_bt.Click
        顯示密碼_bt.Enabled = True
        隱藏密碼_bt.Enabled = False
        密碼_tb.Text = "**********"

    End Sub
    ''' <summary>
    ''' The real password is read from the database by name and account, so it does not depend on
    ''' what the grid shows.
    ''' </summary>
    Private Sub 顯示密碼_bt_Click(sender As Object, e As EventArgs) Handles 顯示密碼_bt.Click
        顯示密碼_bt.Enabled = False
        隱藏密碼_bt.Enabled = True
        PA39 = 姓名_tb.Text
        PA38 = 帳號_tb.Text
        SQL_系統使用者密碼顯示()
        If dr.Read() Then
            密碼_tb.Text = dr("密碼")
        End If
        conn.Close()
    End Sub
    Private Sub 查詢_bt_Click(sender As Object, e As EventArgs) Handles 查詢_bt.Click
        ' InputBox returns an empty string on Cancel, so cancelling lists every user. PA is
        ' cleared afterward so later loads are unfiltered.
        PA = InputBox(對話框(13), "", "")
        Set_使用者清單()
        PA = ""

    End Sub
    ''' <summary>
    ''' The caller must set 權限代號 first. The checkbox's caption and state are returned through the
    ''' shared 權限名稱 and 權限選取.
    ''' </summary>
    Private Sub 權限名稱取得()
        '取得對應名稱
        Dim CbT_K As CheckBox = CType(Me.Controls.Find("CheckBox" & 權限代號.ToString, True)(0), CheckBox)
        權限名稱 = CbT_K.Text
        權限選取 = CbT_K.Checked
    End Sub


    Private Sub 自動生成_bt_Click(sender As Object, e As EventArgs) Handles 自動生成_bt.Click



        ' 取亂數 excludes its upper bound, so bb is 10 to 98 and always has two digits.
        Dim bb As Integer = 取亂數(10, 99)
        Dim bbb As Integer = 取亂數(0, 9)
        Dim bbbb As Integer = 取亂數(0, 9)

        Dim 亂數 As String

        ' Tries up to 1000 candidate numbers and stops at the first one the ID card query does not
        ' find.
        For j = 0 To 999 Step 1

            ' bb and the date are fixed, so these parts are rebuilt the same way on each pass, and
            ' QQ is drawn fresh each time.
            QQW(0) = bb
            QQW(1) = Microsoft.VisualBasic.Right(Year(Today), 2)
            QQW(2) = Microsoft.VisualBasic.Left(Year(Today), 2)
            ' Adding 9 to the month gives 10 to 21, so the month part always has two digits.
            QQW(3) = Month(Today) + 9


            ' Slots 4 to 11 hold the single digits of slots 0 to 3, ones digit first.
            QQW(4) = Microsoft.VisualBasic.Right((QQW(0)), 1)
            QQW(5) = Microsoft.VisualBasic.Left((QQW(0)), 1)
            QQW(6) = Microsoft.VisualBasic.Right((QQW(1)), 1)
            QQW(7) = Microsoft.VisualBasic.Left((QQW(1)), 1)
            QQW(8) = Microsoft.VisualBasic.Right((QQW(2)), 1)
            QQW(9) = Microsoft.VisualBasic.Left((QQW(2)), 1)
            QQW(10) = Microsoft.VisualBasic.Right((QQW(3)), 1)
            QQW(11) = Microsoft.VisualBasic.Left((QQW(3)), 1)


            ' Only slots 4, 5, 8 and 9 are passed to 轉換, through FG.
            For F = 4 To 11 Step 1
                If F = 9 Or F = 5 Or F = 4 Or F = 8 Then
                    FG = F
                    轉換()
                End If

            Next

            Dim QQ As Integer
            QQ = 取亂數(1, 4096) '隨機產生1~4095間的整數數字


            ' QQ is reduced in steps of 49 until it is 99 or less. For example, 250 becomes 201,
            ' 152, 103 and then 54. A value that starts at 99 or less is kept unchanged.
            For y = 0 To 4096 Step 1

                If QQ > 99 Then
                    QQ = QQ - 49
                ElseIf QQ < 99 Then
                    y = 4096
                End If

            Next

            亂數 = QQW(9) & QQW(7) & QQW(5) & QQW(11) & QQW(4) & QQW(6) & QQW(8) & QQW(10) & QQ


            ' The candidate is left in PA41, which both the lookup and later code read.
            PA41 = 亂數

            SQL_系統使用者ID卡號()
            If dr.Read() Then

            Else


                ' No matching row means the number is unused, and setting j to 999 ends the loop
                ' after this pass.
                j = 999
            End If
            conn.Close()

        Next
        ' A missing password is filled with 10 random digits, each 0 to 9 because the upper bound
        ' is excluded.
        If 密碼_tb.Text = "" Then
            Dim 初始密碼 As String = ""
            For n = 1 To 10 Step 1
                初始密碼 = 初始密碼 & 取亂數(0, 10).ToString
            Next
            密碼_tb.Text = 初始密碼
        End If
    End Sub

    ''' <summary>
    ''' Returns a value from 最小 up to 最大 minus 1, using cryptographic random bytes. Equal bounds
    ''' make 範圍 zero, and Mod by zero throws.
    ''' </summary>
    Private Function 取亂數(ByVal 最小 As Integer, ByVal 最大 As Integer) As Integer
        Dim 範圍 As UInteger = CUInt(最大 - 最小)
        ' Draws at or above 上限 are redrawn, so every remainder is equally likely. For a range of
        ' 10, UInteger.MaxValue Mod 10 is 5, so the top 5 values are rejected.
        Dim 上限 As UInteger = UInteger.MaxValue - (UInteger.MaxValue Mod 範圍)
        Dim 緩衝 As Byte() = New Byte(3) {}
        Dim 值 As UInteger
        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            Do
                rng.GetBytes(緩衝)
                值 = BitConverter.ToUInt32(緩衝, 0)
            Loop While 值 >= 上限
        End Using
        Return 最小 + CInt(值 Mod 範圍)
    End Function






End Class

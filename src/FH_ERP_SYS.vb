''' <summary>
''' 主畫面 (MDI). LoginForm1 shows it after a good login. It opens every child form from its menu,
''' carries the status strip the children write to (ToolStripProgressBar1, 合計_TSSL), the grid font
''' size 字體_NUD, and Timer1, the idle logout that every child resets on MouseMove/KeyPress.
''' </summary>
Public Class FH_ERP_SYS
    ''' <summary>Seconds without a reset before Timer1 logs the user out.</summary>
    Public Const 閒置登出秒數 As Integer = 1800

    ''' <summary>The 主項目 combos' items: "" first, then 物料主項(0..9), so index n maps to 物料主項(n−1).</summary>
    Public Shared Function 主項清單() As Object()
        ' Puts "" first and then at most the first ten entries of 物料主項, so combo index n is
        ' 物料主項(n−1); `s & ""` turns a Nothing entry into "". Example: index 1 gives 物料主項(0), which
        ' Load sets to "建築".
        Return New Object() {""}.Concat(物料主項.Take(10).Select(Function(s) CObj(s & ""))).ToArray()
    End Function

    ''' <summary>
    ''' Fills 物料主項 with the ten main categories, so 主項清單 returns these names only after this Load
    ''' has run.
    ''' </summary>
    Private Sub FH_ERP_SYS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' CopyTo at index 0 needs 物料主項 to hold at least ten elements, otherwise it throws.
        Dim 主項() As String = {"建築", "鋼構", "機電", "裝修", "D、市購件", "工具", "耗材", "設備", "行政", "其他"}
        主項.CopyTo(物料主項, 0)
        主頁開啟 = True
    End Sub

    ''' <summary>
    ''' Runs on every show, including when the form is shown again after 登出 hid it, so the status
    ''' label takes the new user and the idle count starts again from zero.
    ''' </summary>
    Private Sub FH_ERP_SYS_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            使用者_TSSL.Text = gUserName & " (" & gUser帳號 & ")"
            timeNow = 0
            Timer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each tick adds one to timeNow, and every child's MouseMove/KeyPress sets it back to 0. With
    ''' a 1000 ms interval, 1800 ticks give 30 idle minutes.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        timeNow += 1
        ' The test is >= rather than =, so a count that has already passed the limit still logs
        ' out.
        If timeNow >= 閒置登出秒數 Then
            Call 登出()
        End If
    End Sub

    ''' <summary>Closes every child, hides the main form and shows the login again.</summary>
    Friend Sub 登出()
        ' Stops the timer first so no further tick can call 登出 again. VisibleChanged turns it back
        ' on at the next show.
        Timer1.Enabled = False
        ' MdiChildren returns an array, so closing each child inside the loop does not disturb the
        ' iteration.
        For Each f As Form In Me.MdiChildren
            f.Close()
        Next
        ' Hide is used, not Close, because closing would raise FormClosed, which closes
        ' LoginForm1.
        Me.Hide()
        LoginForm1.Show()
    End Sub

    Private Sub FH_ERP_SYS_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Closes the hidden login form when the main form itself is closed.
        LoginForm1.Close()
    End Sub

    ''' <summary>舊群組開啟位置 names the active child, so 市構件分類 sends its choice back there.</summary>
    Private Sub FH_ERP_SYS_MdiChildActivate(sender As Object, e As EventArgs) Handles Me.MdiChildActivate
        ' ActiveMdiChild is Nothing after the last child closes, and the previous name is then
        ' kept.
        If Me.ActiveMdiChild IsNot Nothing Then
            舊群組開啟位置 = Me.ActiveMdiChild.Name
        End If
    End Sub

    ''' <summary>
    ''' Every MDI menu item goes through this helper with a default form instance. Choosing an item
    ''' again shows and activates the instance that is already open instead of creating a second
    ''' one.
    ''' </summary>
    Private Sub 開啟子視窗(f As Form)
        ' MdiParent must be set before Show so that the form opens inside the main window.
        f.MdiParent = Me
        f.Show()
        f.Activate()
    End Sub

    Private Sub 物料資料庫_tsm_Click(sender As Object, e As EventArgs) Handles 物料資料庫_tsm.Click
        開啟子視窗(物料資料庫)
    End Sub
    Private Sub 倉儲分區控制表_tsm_Click(sender As Object, e As EventArgs) Handles 倉儲分區控制表_tsm.Click
        開啟子視窗(倉儲分區控制表)
    End Sub
    Private Sub 物料採購統計表_tsm_Click(sender As Object, e As EventArgs) Handles 物料採購統計表_tsm.Click
        開啟子視窗(物料採購統計表)
    End Sub
    Private Sub 專案項目BOM表_tsm_Click(sender As Object, e As EventArgs) Handles 專案項目BOM表_tsm.Click
        開啟子視窗(專案項目BOM表)
    End Sub
    Private Sub 請購單申請_tsm_Click(sender As Object, e As EventArgs) Handles 請購單申請_tsm.Click
        開啟子視窗(請購單申請)
    End Sub
    Private Sub 請購單核准_tsm_Click(sender As Object, e As EventArgs) Handles 請購單核准_tsm.Click
        開啟子視窗(請購單核准)
    End Sub
    Private Sub 採購單詢價_tsm_Click(sender As Object, e As EventArgs) Handles 採購單詢價_tsm.Click
        開啟子視窗(採購單詢價)
    End Sub
    Private Sub 採購單編輯_tsm_Click(sender As Object, e As EventArgs) Handles 採購單編輯_tsm.Click
        開啟子視窗(採購單編輯)
    End Sub
    Private Sub 採購單初級審核_tsm_Click(sender As Object, e As EventArgs) Handles 採購單初級審核_tsm.Click
        開啟子視窗(採購單初級審核)
    End Sub
    Private Sub 採購單一級核准_tsm_Click(sender As Object, e As EventArgs) Handles 採購單一級核准_tsm.Click
        開啟子視窗(採購單一級核准)
    End Sub
    Private Sub 採購單二級核准_tsm_Click(sender As Object, e As EventArgs) Handles 採購單二級核准_tsm.Click
        開啟子視窗(採購單二級核准)
    End Sub
    Private Sub 採購單驗收_tsm_Click(sender As Object, e As EventArgs) Handles 採購單驗收_tsm.Click
        開啟子視窗(採購單驗收)
    End Sub
    Private Sub 採購單歷史檔案_tsm_Click(sender As Object, e As EventArgs) Handles 採購單歷史檔案_tsm.Click
        開啟子視窗(採購單歷史檔案)
    End Sub
    Private Sub 供應商管理_tsm_Click(sender As Object, e As EventArgs) Handles 供應商管理_tsm.Click
        開啟子視窗(供應商管理)
    End Sub
    ''' <summary>
    ''' ShowDialog opens these forms modally rather than as MDI children. They block the main form
    ''' until closed and are not in MdiChildren, so 登出 does not close them.
    ''' </summary>
    Private Sub 供應商類別管理_tsm_Click(sender As Object, e As EventArgs) Handles 供應商類別管理_tsm.Click
        供應商類別管理.ShowDialog()
    End Sub
    Private Sub 供應商管理銀行修改審核_tsm_Click(sender As Object, e As EventArgs) Handles 供應商管理銀行修改審核_tsm.Click
        供應商管理銀行修改審核.ShowDialog()
    End Sub
    Private Sub 公司組織結構_tsm_Click(sender As Object, e As EventArgs) Handles 公司組織結構_tsm.Click
        開啟子視窗(公司組織結構)
    End Sub
    Private Sub 系統使用者管理_tsm_Click(sender As Object, e As EventArgs) Handles 系統使用者管理_tsm.Click
        開啟子視窗(系統使用者管理)
    End Sub
    Private Sub 個人帳號管理_tsm_Click(sender As Object, e As EventArgs) Handles 個人帳號管理_tsm.Click
        個人帳號管理.ShowDialog()
    End Sub
    Private Sub 系統執行檔版本管理_tsm_Click(sender As Object, e As EventArgs) Handles 系統執行檔版本管理_tsm.Click
        系統執行檔版本管理.ShowDialog()
    End Sub
    Private Sub 系統綁定電腦資訊_tsm_Click(sender As Object, e As EventArgs) Handles 系統綁定電腦資訊_tsm.Click
        系統綁定電腦資訊.ShowDialog()
    End Sub
    Private Sub LINE_使用者管理表_tsm_Click(sender As Object, e As EventArgs) Handles LINE_使用者管理表_tsm.Click
        開啟子視窗(LINE_使用者管理表)
    End Sub
End Class

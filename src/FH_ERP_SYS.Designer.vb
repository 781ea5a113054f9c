<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FH_ERP_SYS
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.倉儲系統管理_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.物料資料庫_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.倉儲分區控制表_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.物料採購統計表_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.業務系統管理_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.專案項目BOM表_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.請採購系統管理_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.請購單申請_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.請購單核准_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.採購單詢價_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.採購單編輯_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.採購單初級審核_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.採購單一級核准_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.採購單二級核准_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.採購單驗收_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.採購單歷史檔案_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.供應商管理_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.供應商類別管理_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.供應商管理銀行修改審核_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.人事系統管理_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.公司組織結構_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.系統使用者管理_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.個人帳號管理_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.系統管理_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.系統執行檔版本管理_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.系統綁定電腦資訊_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.LINE_使用者管理表_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.視窗_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.使用者_TSSL = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.合計_TSSL = New System.Windows.Forms.ToolStripStatusLabel()
        Me.字體_TSSL = New System.Windows.Forms.ToolStripStatusLabel()
        Me.字體_NUD = New System.Windows.Forms.NumericUpDown()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.字體_NUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("微軟正黑體", 9.75!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.倉儲系統管理_tsm, Me.業務系統管理_tsm, Me.請採購系統管理_tsm, Me.人事系統管理_tsm, Me.系統管理_tsm, Me.視窗_tsm})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.MdiWindowListItem = Me.視窗_tsm
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1264, 25)
        Me.MenuStrip1.TabIndex = 0
        '
        '倉儲系統管理_tsm
        '
        Me.倉儲系統管理_tsm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.物料資料庫_tsm, Me.倉儲分區控制表_tsm, Me.物料採購統計表_tsm})
        Me.倉儲系統管理_tsm.Name = "倉儲系統管理_tsm"
        Me.倉儲系統管理_tsm.Text = "倉儲系統管理"
        Me.物料資料庫_tsm.Name = "物料資料庫_tsm"
        Me.物料資料庫_tsm.Text = "物料資料庫"
        Me.倉儲分區控制表_tsm.Name = "倉儲分區控制表_tsm"
        Me.倉儲分區控制表_tsm.Text = "倉儲分區控制表"
        Me.物料採購統計表_tsm.Name = "物料採購統計表_tsm"
        Me.物料採購統計表_tsm.Text = "物料採購統計表"
        '
        '業務系統管理_tsm
        '
        Me.業務系統管理_tsm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.專案項目BOM表_tsm})
        Me.業務系統管理_tsm.Name = "業務系統管理_tsm"
        Me.業務系統管理_tsm.Text = "業務系統管理"
        Me.專案項目BOM表_tsm.Name = "專案項目BOM表_tsm"
        Me.專案項目BOM表_tsm.Text = "專案項目BOM表"
        '
        '請採購系統管理_tsm
        '
        Me.請採購系統管理_tsm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.請購單申請_tsm, Me.請購單核准_tsm, Me.採購單詢價_tsm, Me.採購單編輯_tsm, Me.採購單初級審核_tsm, Me.採購單一級核准_tsm, Me.採購單二級核准_tsm, Me.採購單驗收_tsm, Me.採購單歷史檔案_tsm, Me.供應商管理_tsm, Me.供應商類別管理_tsm, Me.供應商管理銀行修改審核_tsm})
        Me.請採購系統管理_tsm.Name = "請採購系統管理_tsm"
        Me.請採購系統管理_tsm.Text = "請採購系統管理"
        Me.請購單申請_tsm.Name = "請購單申請_tsm"
        Me.請購單申請_tsm.Text = "請購單申請"
        Me.請購單核准_tsm.Name = "請購單核准_tsm"
        Me.請購單核准_tsm.Text = "請購單核准"
        Me.採購單詢價_tsm.Name = "採購單詢價_tsm"
        Me.採購單詢價_tsm.Text = "採購單詢價"
        Me.採購單編輯_tsm.Name = "採購單編輯_tsm"
        Me.採購單編輯_tsm.Text = "採購單編輯"
        Me.採購單初級審核_tsm.Name = "採購單初級審核_tsm"
        Me.採購單初級審核_tsm.Text = "採購單初級審核"
        Me.採購單一級核准_tsm.Name = "採購單一級核准_tsm"
        Me.採購單一級核准_tsm.Text = "採購單一級核准"
        Me.採購單二級核准_tsm.Name = "採購單二級核准_tsm"
        Me.採購單二級核准_tsm.Text = "採購單二級核准"
        Me.採購單驗收_tsm.Name = "採購單驗收_tsm"
        Me.採購單驗收_tsm.Text = "採購單驗收"
        Me.採購單歷史檔案_tsm.Name = "採購單歷史檔案_tsm"
        Me.採購單歷史檔案_tsm.Text = "採購單歷史檔案"
        Me.供應商管理_tsm.Name = "供應商管理_tsm"
        Me.供應商管理_tsm.Text = "供應商管理"
        Me.供應商類別管理_tsm.Name = "供應商類別管理_tsm"
        Me.供應商類別管理_tsm.Text = "供應商類別管理"
        Me.供應商管理銀行修改審核_tsm.Name = "供應商管理銀行修改審核_tsm"
        Me.供應商管理銀行修改審核_tsm.Text = "供應商管理銀行修改審核"
        '
        '人事系統管理_tsm
        '
        Me.人事系統管理_tsm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.公司組織結構_tsm, Me.系統使用者管理_tsm, Me.個人帳號管理_tsm})
        Me.人事系統管理_tsm.Name = "人事系統管理_tsm"
        Me.人事系統管理_tsm.Text = "人事系統管理"
        Me.公司組織結構_tsm.Name = "公司組織結構_tsm"
        Me.公司組織結構_tsm.Text = "公司組織結構"
        Me.系統使用者管理_tsm.Name = "系統使用者管理_tsm"
        Me.系統使用者管理_tsm.Text = "系統使用者管理"
        Me.個人帳號管理_tsm.Name = "個人帳號管理_tsm"
        Me.個人帳號管理_tsm.Text = "個人帳號管理"
        '
        '系統管理_tsm
        '
        Me.系統管理_tsm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.系統執行檔版本管理_tsm, Me.系統綁定電腦資訊_tsm, Me.LINE_使用者管理表_tsm})
        Me.系統管理_tsm.Name = "系統管理_tsm"
        Me.系統管理_tsm.Text = "系統管理"
        Me.系統執行檔版本管理_tsm.Name = "系統執行檔版本管理_tsm"
        Me.系統執行檔版本管理_tsm.Text = "系統執行檔版本管理"
        Me.系統綁定電腦資訊_tsm.Name = "系統綁定電腦資訊_tsm"
        Me.系統綁定電腦資訊_tsm.Text = "系統綁定電腦資訊"
        Me.LINE_使用者管理表_tsm.Name = "LINE_使用者管理表_tsm"
        Me.LINE_使用者管理表_tsm.Text = "LINE_使用者管理表"
        '
        '視窗_tsm
        '
        Me.視窗_tsm.Name = "視窗_tsm"
        Me.視窗_tsm.Text = "視窗"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("微軟正黑體", 9.0!)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.使用者_TSSL, Me.ToolStripProgressBar1, Me.合計_TSSL, Me.字體_TSSL, New System.Windows.Forms.ToolStripControlHost(Me.字體_NUD)})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 659)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1264, 26)
        Me.StatusStrip1.TabIndex = 1
        '
        '使用者_TSSL
        '
        Me.使用者_TSSL.Name = "使用者_TSSL"
        Me.使用者_TSSL.Size = New System.Drawing.Size(200, 21)
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Maximum = 10000
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(300, 20)
        '
        '合計_TSSL
        '
        Me.合計_TSSL.Name = "合計_TSSL"
        Me.合計_TSSL.Size = New System.Drawing.Size(200, 21)
        Me.合計_TSSL.Text = "Total : 0"
        '
        '字體_TSSL
        '
        Me.字體_TSSL.Name = "字體_TSSL"
        Me.字體_TSSL.Spring = True
        Me.字體_TSSL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.字體_TSSL.Text = "字體"
        '
        '字體_NUD
        '
        Me.字體_NUD.DecimalPlaces = 1
        Me.字體_NUD.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.字體_NUD.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.字體_NUD.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.字體_NUD.MinimumSize = New System.Drawing.Size(60, 21)
        Me.字體_NUD.Name = "字體_NUD"
        Me.字體_NUD.Size = New System.Drawing.Size(60, 21)
        Me.字體_NUD.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'FH_ERP_SYS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 685)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FH_ERP_SYS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FENRADEX-ERP-SYS"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.字體_NUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents 倉儲系統管理_tsm As ToolStripMenuItem
    Friend WithEvents 物料資料庫_tsm As ToolStripMenuItem
    Friend WithEvents 倉儲分區控制表_tsm As ToolStripMenuItem
    Friend WithEvents 物料採購統計表_tsm As ToolStripMenuItem
    Friend WithEvents 業務系統管理_tsm As ToolStripMenuItem
    Friend WithEvents 專案項目BOM表_tsm As ToolStripMenuItem
    Friend WithEvents 請採購系統管理_tsm As ToolStripMenuItem
    Friend WithEvents 請購單申請_tsm As ToolStripMenuItem
    Friend WithEvents 請購單核准_tsm As ToolStripMenuItem
    Friend WithEvents 採購單詢價_tsm As ToolStripMenuItem
    Friend WithEvents 採購單編輯_tsm As ToolStripMenuItem
    Friend WithEvents 採購單初級審核_tsm As ToolStripMenuItem
    Friend WithEvents 採購單一級核准_tsm As ToolStripMenuItem
    Friend WithEvents 採購單二級核准_tsm As ToolStripMenuItem
    Friend WithEvents 採購單驗收_tsm As ToolStripMenuItem
    Friend WithEvents 採購單歷史檔案_tsm As ToolStripMenuItem
    Friend WithEvents 供應商管理_tsm As ToolStripMenuItem
    Friend WithEvents 供應商類別管理_tsm As ToolStripMenuItem
    Friend WithEvents 供應商管理銀行修改審核_tsm As ToolStripMenuItem
    Friend WithEvents 人事系統管理_tsm As ToolStripMenuItem
    Friend WithEvents 公司組織結構_tsm As ToolStripMenuItem
    Friend WithEvents 系統使用者管理_tsm As ToolStripMenuItem
    Friend WithEvents 個人帳號管理_tsm As ToolStripMenuItem
    Friend WithEvents 系統管理_tsm As ToolStripMenuItem
    Friend WithEvents 系統執行檔版本管理_tsm As ToolStripMenuItem
    Friend WithEvents 系統綁定電腦資訊_tsm As ToolStripMenuItem
    Friend WithEvents LINE_使用者管理表_tsm As ToolStripMenuItem
    Friend WithEvents 視窗_tsm As ToolStripMenuItem
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents 使用者_TSSL As ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As ToolStripProgressBar
    Friend WithEvents 合計_TSSL As ToolStripStatusLabel
    Friend WithEvents 字體_TSSL As ToolStripStatusLabel
    Friend WithEvents 字體_NUD As NumericUpDown
    Friend WithEvents Timer1 As Timer
End Class

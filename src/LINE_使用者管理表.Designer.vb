<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LINE_使用者管理表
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

    '注意: 以下為 Windows Form 設計工具所需的程序
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.姓名_lb = New System.Windows.Forms.Label()
        Me.姓名_tb = New System.Windows.Forms.TextBox()
        Me.token_lb = New System.Windows.Forms.Label()
        Me.token_tb = New System.Windows.Forms.TextBox()
        Me.通知語言_lb = New System.Windows.Forms.Label()
        Me.通知語言_cb = New System.Windows.Forms.ComboBox()
        Me.電話號碼1_lb = New System.Windows.Forms.Label()
        Me.電話號碼1_tb = New System.Windows.Forms.TextBox()
        Me.電話號碼2_lb = New System.Windows.Forms.Label()
        Me.電話號碼2_tb = New System.Windows.Forms.TextBox()
        Me.電話號碼3_lb = New System.Windows.Forms.Label()
        Me.電話號碼3_tb = New System.Windows.Forms.TextBox()
        Me.Line_cb = New System.Windows.Forms.CheckBox()
        Me.WhatsApp_cb = New System.Windows.Forms.CheckBox()
        Me.Message_cb = New System.Windows.Forms.CheckBox()
        Me.新增_bt = New System.Windows.Forms.Button()
        Me.LINE權限一覽_dgv = New System.Windows.Forms.DataGridView()
        Me.LINE使用者清單_dgv = New System.Windows.Forms.DataGridView()
        Me.LINE_需通知清單_dgv = New System.Windows.Forms.DataGridView()
        Me.LINE_通知內容清單_dgv = New System.Windows.Forms.DataGridView()
        CType(Me.LINE權限一覽_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LINE使用者清單_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LINE_需通知清單_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LINE_通知內容清單_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '姓名_lb
        '
        Me.姓名_lb.AutoSize = True
        Me.姓名_lb.Location = New System.Drawing.Point(10, 14)
        Me.姓名_lb.Name = "姓名_lb"
        Me.姓名_lb.Text = "姓名"
        '
        '姓名_tb
        '
        Me.姓名_tb.Location = New System.Drawing.Point(80, 10)
        Me.姓名_tb.Name = "姓名_tb"
        Me.姓名_tb.Size = New System.Drawing.Size(150, 24)
        '
        'token_lb
        '
        Me.token_lb.AutoSize = True
        Me.token_lb.Location = New System.Drawing.Point(240, 14)
        Me.token_lb.Name = "token_lb"
        Me.token_lb.Text = "token"
        '
        'token_tb
        '
        Me.token_tb.Location = New System.Drawing.Point(300, 10)
        Me.token_tb.Name = "token_tb"
        Me.token_tb.Size = New System.Drawing.Size(400, 24)
        '
        '通知語言_lb
        '
        Me.通知語言_lb.AutoSize = True
        Me.通知語言_lb.Location = New System.Drawing.Point(710, 14)
        Me.通知語言_lb.Name = "通知語言_lb"
        Me.通知語言_lb.Text = "通知語言"
        '
        '通知語言_cb
        '
        Me.通知語言_cb.FormattingEnabled = True
        Me.通知語言_cb.Location = New System.Drawing.Point(780, 10)
        Me.通知語言_cb.Name = "通知語言_cb"
        Me.通知語言_cb.Size = New System.Drawing.Size(120, 24)
        '
        '電話號碼1_lb
        '
        Me.電話號碼1_lb.AutoSize = True
        Me.電話號碼1_lb.Location = New System.Drawing.Point(10, 46)
        Me.電話號碼1_lb.Name = "電話號碼1_lb"
        Me.電話號碼1_lb.Text = "電話號碼1"
        '
        '電話號碼1_tb
        '
        Me.電話號碼1_tb.Location = New System.Drawing.Point(80, 42)
        Me.電話號碼1_tb.Name = "電話號碼1_tb"
        Me.電話號碼1_tb.Size = New System.Drawing.Size(150, 24)
        '
        '電話號碼2_lb
        '
        Me.電話號碼2_lb.AutoSize = True
        Me.電話號碼2_lb.Location = New System.Drawing.Point(240, 46)
        Me.電話號碼2_lb.Name = "電話號碼2_lb"
        Me.電話號碼2_lb.Text = "電話號碼2"
        '
        '電話號碼2_tb
        '
        Me.電話號碼2_tb.Location = New System.Drawing.Point(310, 42)
        Me.電話號碼2_tb.Name = "電話號碼2_tb"
        Me.電話號碼2_tb.Size = New System.Drawing.Size(150, 24)
        '
        '電話號碼3_lb
        '
        Me.電話號碼3_lb.AutoSize = True
        Me.電話號碼3_lb.Location = New System.Drawing.Point(470, 46)
        Me.電話號碼3_lb.Name = "電話號碼3_lb"
        Me.電話號碼3_lb.Text = "電話號碼3"
        '
        '電話號碼3_tb
        '
        Me.電話號碼3_tb.Location = New System.Drawing.Point(540, 42)
        Me.電話號碼3_tb.Name = "電話號碼3_tb"
        Me.電話號碼3_tb.Size = New System.Drawing.Size(150, 24)
        '
        'Line_cb
        '
        Me.Line_cb.AutoSize = True
        Me.Line_cb.Location = New System.Drawing.Point(10, 78)
        Me.Line_cb.Name = "Line_cb"
        Me.Line_cb.Text = "Line"
        Me.Line_cb.UseVisualStyleBackColor = True
        '
        'WhatsApp_cb
        '
        Me.WhatsApp_cb.AutoSize = True
        Me.WhatsApp_cb.Location = New System.Drawing.Point(80, 78)
        Me.WhatsApp_cb.Name = "WhatsApp_cb"
        Me.WhatsApp_cb.Text = "WhatsApp"
        Me.WhatsApp_cb.UseVisualStyleBackColor = True
        '
        'Message_cb
        '
        Me.Message_cb.AutoSize = True
        Me.Message_cb.Location = New System.Drawing.Point(180, 78)
        Me.Message_cb.Name = "Message_cb"
        Me.Message_cb.Text = "Message"
        Me.Message_cb.UseVisualStyleBackColor = True
        '
        '新增_bt
        '
        Me.新增_bt.Location = New System.Drawing.Point(300, 72)
        Me.新增_bt.Name = "新增_bt"
        Me.新增_bt.Size = New System.Drawing.Size(100, 30)
        Me.新增_bt.Text = "新增"
        Me.新增_bt.UseVisualStyleBackColor = True
        '
        'LINE權限一覽_dgv
        '
        Me.LINE權限一覽_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LINE權限一覽_dgv.AllowUserToAddRows = False
        Me.LINE權限一覽_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.LINE權限一覽_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.LINE權限一覽_dgv.Location = New System.Drawing.Point(10, 110)
        Me.LINE權限一覽_dgv.Name = "LINE權限一覽_dgv"
        Me.LINE權限一覽_dgv.Size = New System.Drawing.Size(380, 450)
        '
        'LINE使用者清單_dgv
        '
        Me.LINE使用者清單_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LINE使用者清單_dgv.AllowUserToAddRows = False
        Me.LINE使用者清單_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.LINE使用者清單_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.LINE使用者清單_dgv.ReadOnly = True
        Me.LINE使用者清單_dgv.Location = New System.Drawing.Point(400, 110)
        Me.LINE使用者清單_dgv.Name = "LINE使用者清單_dgv"
        Me.LINE使用者清單_dgv.Size = New System.Drawing.Size(790, 450)
        '
        'LINE_需通知清單_dgv
        '
        Me.LINE_需通知清單_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LINE_需通知清單_dgv.AllowUserToAddRows = False
        Me.LINE_需通知清單_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.LINE_需通知清單_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.LINE_需通知清單_dgv.ReadOnly = True
        Me.LINE_需通知清單_dgv.Location = New System.Drawing.Point(10, 570)
        Me.LINE_需通知清單_dgv.Name = "LINE_需通知清單_dgv"
        Me.LINE_需通知清單_dgv.Size = New System.Drawing.Size(590, 180)
        '
        'LINE_通知內容清單_dgv
        '
        Me.LINE_通知內容清單_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LINE_通知內容清單_dgv.AllowUserToAddRows = False
        Me.LINE_通知內容清單_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.LINE_通知內容清單_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.LINE_通知內容清單_dgv.ReadOnly = True
        Me.LINE_通知內容清單_dgv.Location = New System.Drawing.Point(610, 570)
        Me.LINE_通知內容清單_dgv.Name = "LINE_通知內容清單_dgv"
        Me.LINE_通知內容清單_dgv.Size = New System.Drawing.Size(580, 180)
        '
        'LINE_使用者管理表
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 760)
        Me.Controls.Add(Me.姓名_lb)
        Me.Controls.Add(Me.姓名_tb)
        Me.Controls.Add(Me.token_lb)
        Me.Controls.Add(Me.token_tb)
        Me.Controls.Add(Me.通知語言_lb)
        Me.Controls.Add(Me.通知語言_cb)
        Me.Controls.Add(Me.電話號碼1_lb)
        Me.Controls.Add(Me.電話號碼1_tb)
        Me.Controls.Add(Me.電話號碼2_lb)
        Me.Controls.Add(Me.電話號碼2_tb)
        Me.Controls.Add(Me.電話號碼3_lb)
        Me.Controls.Add(Me.電話號碼3_tb)
        Me.Controls.Add(Me.Line_cb)
        Me.Controls.Add(Me.WhatsApp_cb)
        Me.Controls.Add(Me.Message_cb)
        Me.Controls.Add(Me.新增_bt)
        Me.Controls.Add(Me.LINE權限一覽_dgv)
        Me.Controls.Add(Me.LINE使用者清單_dgv)
        Me.Controls.Add(Me.LINE_需通知清單_dgv)
        Me.Controls.Add(Me.LINE_通知內容清單_dgv)
        Me.Name = "LINE_使用者管理表"
        Me.Text = "LINE使用者管理表"
        CType(Me.LINE_通知內容清單_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LINE_需通知清單_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LINE使用者清單_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LINE權限一覽_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents 姓名_lb As System.Windows.Forms.Label
    Friend WithEvents 姓名_tb As System.Windows.Forms.TextBox
    Friend WithEvents token_lb As System.Windows.Forms.Label
    Friend WithEvents token_tb As System.Windows.Forms.TextBox
    Friend WithEvents 通知語言_lb As System.Windows.Forms.Label
    Friend WithEvents 通知語言_cb As System.Windows.Forms.ComboBox
    Friend WithEvents 電話號碼1_lb As System.Windows.Forms.Label
    Friend WithEvents 電話號碼1_tb As System.Windows.Forms.TextBox
    Friend WithEvents 電話號碼2_lb As System.Windows.Forms.Label
    Friend WithEvents 電話號碼2_tb As System.Windows.Forms.TextBox
    Friend WithEvents 電話號碼3_lb As System.Windows.Forms.Label
    Friend WithEvents 電話號碼3_tb As System.Windows.Forms.TextBox
    Friend WithEvents Line_cb As System.Windows.Forms.CheckBox
    Friend WithEvents WhatsApp_cb As System.Windows.Forms.CheckBox
    Friend WithEvents Message_cb As System.Windows.Forms.CheckBox
    Friend WithEvents 新增_bt As System.Windows.Forms.Button
    Friend WithEvents LINE權限一覽_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents LINE使用者清單_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents LINE_需通知清單_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents LINE_通知內容清單_dgv As System.Windows.Forms.DataGridView
End Class

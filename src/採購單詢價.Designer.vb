<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 採購單詢價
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ALL1_ch = New System.Windows.Forms.CheckBox()
        Me.HX1_ch = New System.Windows.Forms.CheckBox()
        Me.PGS1_ch = New System.Windows.Forms.CheckBox()
        Me.倉庫編號_tb = New System.Windows.Forms.TextBox()
        Me.小間距1_ch = New System.Windows.Forms.CheckBox()
        Me.中間距1_ch = New System.Windows.Forms.CheckBox()
        Me.大間距1_ch = New System.Windows.Forms.CheckBox()
        Me.詳細資料2_ch = New System.Windows.Forms.CheckBox()
        Me.系統語言_cb = New System.Windows.Forms.ComboBox()
        Me.請購_dgv = New System.Windows.Forms.DataGridView()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ALL_ch = New System.Windows.Forms.CheckBox()
        Me.HX_ch = New System.Windows.Forms.CheckBox()
        Me.PGS_ch = New System.Windows.Forms.CheckBox()
        Me.選擇公司_lb = New System.Windows.Forms.Label()
        Me.採購單號_tb = New System.Windows.Forms.TextBox()
        Me.單價_rb = New System.Windows.Forms.RadioButton()
        Me.日期_rb = New System.Windows.Forms.RadioButton()
        Me.採購單_dgv = New System.Windows.Forms.DataGridView()
        Me.明細_dgv = New System.Windows.Forms.DataGridView()
        Me.明細1_dgv = New System.Windows.Forms.DataGridView()
        Me.價錢_dgv = New System.Windows.Forms.DataGridView()
        Me.分流計算01 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.請購_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.採購單_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.明細_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.明細1_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.價錢_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label12)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ALL1_ch)
        Me.SplitContainer1.Panel1.Controls.Add(Me.HX1_ch)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PGS1_ch)
        Me.SplitContainer1.Panel1.Controls.Add(Me.倉庫編號_tb)
        Me.SplitContainer1.Panel1.Controls.Add(Me.小間距1_ch)
        Me.SplitContainer1.Panel1.Controls.Add(Me.中間距1_ch)
        Me.SplitContainer1.Panel1.Controls.Add(Me.大間距1_ch)
        Me.SplitContainer1.Panel1.Controls.Add(Me.詳細資料2_ch)
        Me.SplitContainer1.Panel1.Controls.Add(Me.系統語言_cb)
        Me.SplitContainer1.Panel1.Controls.Add(Me.請購_dgv)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label8)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ALL_ch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.HX_ch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PGS_ch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.選擇公司_lb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.採購單號_tb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.單價_rb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.日期_rb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.採購單_dgv)
        Me.SplitContainer1.Panel2.Controls.Add(Me.明細_dgv)
        Me.SplitContainer1.Panel2.Controls.Add(Me.明細1_dgv)
        Me.SplitContainer1.Panel2.Controls.Add(Me.價錢_dgv)
        Me.SplitContainer1.Size = New System.Drawing.Size(1580, 900)
        Me.SplitContainer1.SplitterDistance = 700
        Me.SplitContainer1.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 17)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "請購單"
        '
        'ALL1_ch
        '
        Me.ALL1_ch.AutoSize = True
        Me.ALL1_ch.Location = New System.Drawing.Point(60, 6)
        Me.ALL1_ch.Name = "ALL1_ch"
        Me.ALL1_ch.Size = New System.Drawing.Size(50, 21)
        Me.ALL1_ch.TabIndex = 1
        Me.ALL1_ch.Text = "ALL"
        '
        'HX1_ch
        '
        Me.HX1_ch.AutoSize = True
        Me.HX1_ch.Location = New System.Drawing.Point(115, 6)
        Me.HX1_ch.Name = "HX1_ch"
        Me.HX1_ch.Size = New System.Drawing.Size(45, 21)
        Me.HX1_ch.TabIndex = 2
        Me.HX1_ch.Text = "HX"
        '
        'PGS1_ch
        '
        Me.PGS1_ch.AutoSize = True
        Me.PGS1_ch.Location = New System.Drawing.Point(165, 6)
        Me.PGS1_ch.Name = "PGS1_ch"
        Me.PGS1_ch.Size = New System.Drawing.Size(50, 21)
        Me.PGS1_ch.TabIndex = 3
        Me.PGS1_ch.Text = "PGS"
        '
        '倉庫編號_tb
        '
        Me.倉庫編號_tb.Location = New System.Drawing.Point(225, 4)
        Me.倉庫編號_tb.Name = "倉庫編號_tb"
        Me.倉庫編號_tb.Size = New System.Drawing.Size(80, 25)
        Me.倉庫編號_tb.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.倉庫編號_tb, "倉庫編號")
        '
        '小間距1_ch
        '
        Me.小間距1_ch.AutoSize = True
        Me.小間距1_ch.Location = New System.Drawing.Point(315, 6)
        Me.小間距1_ch.Name = "小間距1_ch"
        Me.小間距1_ch.Size = New System.Drawing.Size(66, 21)
        Me.小間距1_ch.TabIndex = 5
        Me.小間距1_ch.Text = "小間距"
        '
        '中間距1_ch
        '
        Me.中間距1_ch.AutoSize = True
        Me.中間距1_ch.Location = New System.Drawing.Point(385, 6)
        Me.中間距1_ch.Name = "中間距1_ch"
        Me.中間距1_ch.Size = New System.Drawing.Size(66, 21)
        Me.中間距1_ch.TabIndex = 6
        Me.中間距1_ch.Text = "中間距"
        '
        '大間距1_ch
        '
        Me.大間距1_ch.AutoSize = True
        Me.大間距1_ch.Location = New System.Drawing.Point(455, 6)
        Me.大間距1_ch.Name = "大間距1_ch"
        Me.大間距1_ch.Size = New System.Drawing.Size(66, 21)
        Me.大間距1_ch.TabIndex = 7
        Me.大間距1_ch.Text = "大間距"
        '
        '詳細資料2_ch
        '
        Me.詳細資料2_ch.AutoSize = True
        Me.詳細資料2_ch.Location = New System.Drawing.Point(525, 6)
        Me.詳細資料2_ch.Name = "詳細資料2_ch"
        Me.詳細資料2_ch.Size = New System.Drawing.Size(80, 21)
        Me.詳細資料2_ch.TabIndex = 8
        Me.詳細資料2_ch.Text = "詳細資料"
        '
        '系統語言_cb
        '
        Me.系統語言_cb.FormattingEnabled = True
        Me.系統語言_cb.Items.AddRange(New Object() {"繁體中文", "English", "Indonesian"})
        Me.系統語言_cb.Location = New System.Drawing.Point(610, 4)
        Me.系統語言_cb.Name = "系統語言_cb"
        Me.系統語言_cb.Size = New System.Drawing.Size(85, 25)
        Me.系統語言_cb.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.系統語言_cb, "詢價單語言")
        '
        '請購_dgv
        '
        Me.請購_dgv.AllowUserToAddRows = False
        Me.請購_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.請購_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.請購_dgv.Location = New System.Drawing.Point(3, 35)
        Me.請購_dgv.Name = "請購_dgv"
        Me.請購_dgv.RowTemplate.Height = 45
        Me.請購_dgv.Size = New System.Drawing.Size(694, 862)
        Me.請購_dgv.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 17)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "採購單"
        '
        'ALL_ch
        '
        Me.ALL_ch.AutoSize = True
        Me.ALL_ch.Location = New System.Drawing.Point(60, 6)
        Me.ALL_ch.Name = "ALL_ch"
        Me.ALL_ch.Size = New System.Drawing.Size(50, 21)
        Me.ALL_ch.TabIndex = 1
        Me.ALL_ch.Text = "ALL"
        '
        'HX_ch
        '
        Me.HX_ch.AutoSize = True
        Me.HX_ch.Location = New System.Drawing.Point(115, 6)
        Me.HX_ch.Name = "HX_ch"
        Me.HX_ch.Size = New System.Drawing.Size(45, 21)
        Me.HX_ch.TabIndex = 2
        Me.HX_ch.Text = "HX"
        '
        'PGS_ch
        '
        Me.PGS_ch.AutoSize = True
        Me.PGS_ch.Location = New System.Drawing.Point(165, 6)
        Me.PGS_ch.Name = "PGS_ch"
        Me.PGS_ch.Size = New System.Drawing.Size(50, 21)
        Me.PGS_ch.TabIndex = 3
        Me.PGS_ch.Text = "PGS"
        '
        '選擇公司_lb
        '
        Me.選擇公司_lb.AutoSize = True
        Me.選擇公司_lb.Location = New System.Drawing.Point(225, 8)
        Me.選擇公司_lb.Name = "選擇公司_lb"
        Me.選擇公司_lb.Size = New System.Drawing.Size(50, 17)
        Me.選擇公司_lb.TabIndex = 4
        Me.選擇公司_lb.Text = "採購單號"
        '
        '採購單號_tb
        '
        Me.採購單號_tb.Location = New System.Drawing.Point(290, 4)
        Me.採購單號_tb.Name = "採購單號_tb"
        Me.採購單號_tb.ReadOnly = True
        Me.採購單號_tb.Size = New System.Drawing.Size(200, 25)
        Me.採購單號_tb.TabIndex = 5
        '
        '單價_rb
        '
        Me.單價_rb.AutoSize = True
        Me.單價_rb.Location = New System.Drawing.Point(500, 6)
        Me.單價_rb.Name = "單價_rb"
        Me.單價_rb.Size = New System.Drawing.Size(80, 21)
        Me.單價_rb.TabIndex = 6
        Me.單價_rb.Text = "加權平均"
        '
        '日期_rb
        '
        Me.日期_rb.AutoSize = True
        Me.日期_rb.Location = New System.Drawing.Point(590, 6)
        Me.日期_rb.Name = "日期_rb"
        Me.日期_rb.Size = New System.Drawing.Size(80, 21)
        Me.日期_rb.TabIndex = 7
        Me.日期_rb.Text = "最近日期"
        '
        '採購單_dgv
        '
        Me.採購單_dgv.AllowUserToAddRows = False
        Me.採購單_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.採購單_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.採購單_dgv.Location = New System.Drawing.Point(3, 35)
        Me.採購單_dgv.Name = "採購單_dgv"
        Me.採購單_dgv.ReadOnly = True
        Me.採購單_dgv.Size = New System.Drawing.Size(200, 862)
        Me.採購單_dgv.TabIndex = 8
        '
        '明細_dgv
        '
        Me.明細_dgv.AllowUserToAddRows = False
        Me.明細_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.明細_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.明細_dgv.Location = New System.Drawing.Point(209, 35)
        Me.明細_dgv.Name = "明細_dgv"
        Me.明細_dgv.Size = New System.Drawing.Size(663, 560)
        Me.明細_dgv.TabIndex = 9
        '
        '明細1_dgv
        '
        Me.明細1_dgv.AllowUserToAddRows = False
        Me.明細1_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.明細1_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.明細1_dgv.Location = New System.Drawing.Point(209, 601)
        Me.明細1_dgv.Name = "明細1_dgv"
        Me.明細1_dgv.ReadOnly = True
        Me.明細1_dgv.Size = New System.Drawing.Size(447, 296)
        Me.明細1_dgv.TabIndex = 10
        '
        '價錢_dgv
        '
        Me.價錢_dgv.AllowUserToAddRows = False
        Me.價錢_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.價錢_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.價錢_dgv.Location = New System.Drawing.Point(662, 601)
        Me.價錢_dgv.Name = "價錢_dgv"
        Me.價錢_dgv.ReadOnly = True
        Me.價錢_dgv.Size = New System.Drawing.Size(210, 296)
        Me.價錢_dgv.TabIndex = 11
        '
        '分流計算01
        '
        Me.分流計算01.Interval = 300
        '
        '採購單詢價
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1580, 900)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Name = "採購單詢價"
        Me.Text = "採購單詢價"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.請購_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.採購單_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.明細_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.明細1_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.價錢_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        ' The grids whose queries carry a picture field get its image column under Mono too
        Mono圖片欄.補圖片欄(請購_dgv)
        Mono圖片欄.補圖片欄(明細_dgv)
        Mono圖片欄.補圖片欄(明細1_dgv)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents 明細1_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents 系統語言_cb As System.Windows.Forms.ComboBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 請購單核准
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
        Me.未審核_rb = New System.Windows.Forms.RadioButton()
        Me.已審核_rb = New System.Windows.Forms.RadioButton()
        Me.已作廢_rb = New System.Windows.Forms.RadioButton()
        Me.未核准_dgv = New System.Windows.Forms.DataGridView()
        Me.已核准_dgv = New System.Windows.Forms.DataGridView()
        Me.作廢清單_dgv = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.重新整理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.請購單核准SetujuiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.請購單作廢BatalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.刪除請購單上點選資料ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.存檔SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.請購單號_tb = New System.Windows.Forms.TextBox()
        Me.申請人_tb = New System.Windows.Forms.TextBox()
        Me.申請日期_dtp = New System.Windows.Forms.DateTimePicker()
        Me.需求日期_dtp = New System.Windows.Forms.DateTimePicker()
        Me.合約號_tb = New System.Windows.Forms.TextBox()
        Me.審核_tb = New System.Windows.Forms.TextBox()
        Me.備註_tb = New System.Windows.Forms.TextBox()
        Me.申請人部門_tb = New System.Windows.Forms.TextBox()
        Me.申請人課別_tb = New System.Windows.Forms.TextBox()
        Me.申請人組別_tb = New System.Windows.Forms.TextBox()
        Me.申請人級別_tb = New System.Windows.Forms.TextBox()
        Me.指定倉庫_cb = New System.Windows.Forms.ComboBox()
        Me.倉庫編號_tb = New System.Windows.Forms.TextBox()
        Me.倉庫級別_tb = New System.Windows.Forms.TextBox()
        Me.系統語言_cb = New System.Windows.Forms.ComboBox()
        Me.小間距_ch = New System.Windows.Forms.CheckBox()
        Me.中間距_ch = New System.Windows.Forms.CheckBox()
        Me.大間距_ch = New System.Windows.Forms.CheckBox()
        Me.詳細資料2_ch = New System.Windows.Forms.CheckBox()
        Me.請購單核准_bt = New System.Windows.Forms.Button()
        Me.請購單作廢_bt = New System.Windows.Forms.Button()
        Me.存檔_bt = New System.Windows.Forms.Button()
        Me.加急件_bt = New System.Windows.Forms.Button()
        Me.刪除請購單上點選資料_bt = New System.Windows.Forms.Button()
        Me.確認列印_bt = New System.Windows.Forms.Button()
        Me.請購明細_dgv = New System.Windows.Forms.DataGridView()
        Me.物料圖_pb = New System.Windows.Forms.PictureBox()
        Me.PB1 = New System.Windows.Forms.PictureBox()
        Me.請購明細1_dgv = New System.Windows.Forms.DataGridView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.未核准_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.已核准_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.作廢清單_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.請購明細_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.物料圖_pb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.請購明細1_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '未審核_rb
        '
        Me.未審核_rb.AutoSize = True
        Me.未審核_rb.Location = New System.Drawing.Point(6, 6)
        Me.未審核_rb.Name = "未審核_rb"
        Me.未審核_rb.Size = New System.Drawing.Size(70, 20)
        Me.未審核_rb.TabIndex = 0
        Me.未審核_rb.Text = "未審核"
        '
        '已審核_rb
        '
        Me.已審核_rb.AutoSize = True
        Me.已審核_rb.Location = New System.Drawing.Point(86, 6)
        Me.已審核_rb.Name = "已審核_rb"
        Me.已審核_rb.Size = New System.Drawing.Size(70, 20)
        Me.已審核_rb.TabIndex = 1
        Me.已審核_rb.Text = "已審核"
        '
        '已作廢_rb
        '
        Me.已作廢_rb.AutoSize = True
        Me.已作廢_rb.Location = New System.Drawing.Point(166, 6)
        Me.已作廢_rb.Name = "已作廢_rb"
        Me.已作廢_rb.Size = New System.Drawing.Size(70, 20)
        Me.已作廢_rb.TabIndex = 2
        Me.已作廢_rb.Text = "已作廢"
        '
        '未核准_dgv
        '
        Me.未核准_dgv.AllowUserToAddRows = False
        Me.未核准_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.未核准_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.未核准_dgv.ContextMenuStrip = Me.ContextMenuStrip1
        Me.未核准_dgv.Location = New System.Drawing.Point(3, 32)
        Me.未核准_dgv.Name = "未核准_dgv"
        Me.未核准_dgv.ReadOnly = True
        Me.未核准_dgv.RowTemplate.Height = 24
        Me.未核准_dgv.Size = New System.Drawing.Size(440, 865)
        Me.未核准_dgv.TabIndex = 3
        '
        '已核准_dgv
        '
        Me.已核准_dgv.AllowUserToAddRows = False
        Me.已核准_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.已核准_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.已核准_dgv.ContextMenuStrip = Me.ContextMenuStrip1
        Me.已核准_dgv.Location = New System.Drawing.Point(3, 32)
        Me.已核准_dgv.Name = "已核准_dgv"
        Me.已核准_dgv.ReadOnly = True
        Me.已核准_dgv.RowTemplate.Height = 24
        Me.已核准_dgv.Size = New System.Drawing.Size(440, 865)
        Me.已核准_dgv.TabIndex = 4
        '
        '作廢清單_dgv
        '
        Me.作廢清單_dgv.AllowUserToAddRows = False
        Me.作廢清單_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.作廢清單_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.作廢清單_dgv.ContextMenuStrip = Me.ContextMenuStrip1
        Me.作廢清單_dgv.Location = New System.Drawing.Point(3, 32)
        Me.作廢清單_dgv.Name = "作廢清單_dgv"
        Me.作廢清單_dgv.ReadOnly = True
        Me.作廢清單_dgv.RowTemplate.Height = 24
        Me.作廢清單_dgv.Size = New System.Drawing.Size(440, 865)
        Me.作廢清單_dgv.TabIndex = 5
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("微軟正黑體", 9.75!)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.重新整理ToolStripMenuItem, Me.請購單核准SetujuiToolStripMenuItem, Me.請購單作廢BatalToolStripMenuItem, Me.刪除請購單上點選資料ToolStripMenuItem, Me.存檔SaveToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(220, 114)
        '
        '重新整理ToolStripMenuItem
        '
        Me.重新整理ToolStripMenuItem.Name = "重新整理ToolStripMenuItem"
        Me.重新整理ToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.重新整理ToolStripMenuItem.Text = "重新整理"
        '
        '請購單核准SetujuiToolStripMenuItem
        '
        Me.請購單核准SetujuiToolStripMenuItem.Name = "請購單核准SetujuiToolStripMenuItem"
        Me.請購單核准SetujuiToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.請購單核准SetujuiToolStripMenuItem.Text = "請購單核准 Setujui"
        '
        '請購單作廢BatalToolStripMenuItem
        '
        Me.請購單作廢BatalToolStripMenuItem.Name = "請購單作廢BatalToolStripMenuItem"
        Me.請購單作廢BatalToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.請購單作廢BatalToolStripMenuItem.Text = "請購單作廢 Batal"
        '
        '刪除請購單上點選資料ToolStripMenuItem
        '
        Me.刪除請購單上點選資料ToolStripMenuItem.Name = "刪除請購單上點選資料ToolStripMenuItem"
        Me.刪除請購單上點選資料ToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.刪除請購單上點選資料ToolStripMenuItem.Text = "刪除請購單上點選資料"
        '
        '存檔SaveToolStripMenuItem
        '
        Me.存檔SaveToolStripMenuItem.Name = "存檔SaveToolStripMenuItem"
        Me.存檔SaveToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.存檔SaveToolStripMenuItem.Text = "存檔 Save"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.請購單號_tb)
        Me.Panel1.Controls.Add(Me.申請人_tb)
        Me.Panel1.Controls.Add(Me.申請日期_dtp)
        Me.Panel1.Controls.Add(Me.需求日期_dtp)
        Me.Panel1.Controls.Add(Me.合約號_tb)
        Me.Panel1.Controls.Add(Me.審核_tb)
        Me.Panel1.Controls.Add(Me.備註_tb)
        Me.Panel1.Controls.Add(Me.申請人部門_tb)
        Me.Panel1.Controls.Add(Me.申請人課別_tb)
        Me.Panel1.Controls.Add(Me.申請人組別_tb)
        Me.Panel1.Controls.Add(Me.申請人級別_tb)
        Me.Panel1.Controls.Add(Me.指定倉庫_cb)
        Me.Panel1.Controls.Add(Me.倉庫編號_tb)
        Me.Panel1.Controls.Add(Me.倉庫級別_tb)
        Me.Panel1.Controls.Add(Me.系統語言_cb)
        Me.Panel1.Controls.Add(Me.小間距_ch)
        Me.Panel1.Controls.Add(Me.中間距_ch)
        Me.Panel1.Controls.Add(Me.大間距_ch)
        Me.Panel1.Controls.Add(Me.詳細資料2_ch)
        Me.Panel1.Controls.Add(Me.請購單核准_bt)
        Me.Panel1.Controls.Add(Me.請購單作廢_bt)
        Me.Panel1.Controls.Add(Me.存檔_bt)
        Me.Panel1.Controls.Add(Me.加急件_bt)
        Me.Panel1.Controls.Add(Me.刪除請購單上點選資料_bt)
        Me.Panel1.Controls.Add(Me.確認列印_bt)
        Me.Panel1.Location = New System.Drawing.Point(450, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1127, 132)
        Me.Panel1.TabIndex = 6
        '
        '請購單號_tb
        '
        Me.請購單號_tb.Location = New System.Drawing.Point(3, 6)
        Me.請購單號_tb.Name = "請購單號_tb"
        Me.請購單號_tb.ReadOnly = True
        Me.請購單號_tb.Size = New System.Drawing.Size(150, 23)
        Me.請購單號_tb.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.請購單號_tb, "請購單號")
        '
        '申請人_tb
        '
        Me.申請人_tb.Location = New System.Drawing.Point(159, 6)
        Me.申請人_tb.Name = "申請人_tb"
        Me.申請人_tb.ReadOnly = True
        Me.申請人_tb.Size = New System.Drawing.Size(110, 23)
        Me.申請人_tb.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.申請人_tb, "申請人")
        '
        '申請日期_dtp
        '
        Me.申請日期_dtp.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.申請日期_dtp.Location = New System.Drawing.Point(275, 6)
        Me.申請日期_dtp.Name = "申請日期_dtp"
        Me.申請日期_dtp.Size = New System.Drawing.Size(120, 23)
        Me.申請日期_dtp.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.申請日期_dtp, "申請日期")
        '
        '需求日期_dtp
        '
        Me.需求日期_dtp.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.需求日期_dtp.Location = New System.Drawing.Point(401, 6)
        Me.需求日期_dtp.Name = "需求日期_dtp"
        Me.需求日期_dtp.Size = New System.Drawing.Size(120, 23)
        Me.需求日期_dtp.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.需求日期_dtp, "需求日期")
        '
        '合約號_tb
        '
        Me.合約號_tb.Location = New System.Drawing.Point(527, 6)
        Me.合約號_tb.Name = "合約號_tb"
        Me.合約號_tb.ReadOnly = True
        Me.合約號_tb.Size = New System.Drawing.Size(150, 23)
        Me.合約號_tb.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.合約號_tb, "合約號")
        '
        '審核_tb
        '
        Me.審核_tb.Location = New System.Drawing.Point(683, 6)
        Me.審核_tb.Name = "審核_tb"
        Me.審核_tb.ReadOnly = True
        Me.審核_tb.Size = New System.Drawing.Size(110, 23)
        Me.審核_tb.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.審核_tb, "核准人")
        '
        '備註_tb
        '
        Me.備註_tb.Location = New System.Drawing.Point(799, 6)
        Me.備註_tb.Name = "備註_tb"
        Me.備註_tb.ReadOnly = True
        Me.備註_tb.Size = New System.Drawing.Size(320, 23)
        Me.備註_tb.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.備註_tb, "備註")
        '
        '申請人部門_tb
        '
        Me.申請人部門_tb.Location = New System.Drawing.Point(3, 36)
        Me.申請人部門_tb.Name = "申請人部門_tb"
        Me.申請人部門_tb.ReadOnly = True
        Me.申請人部門_tb.Size = New System.Drawing.Size(150, 23)
        Me.申請人部門_tb.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.申請人部門_tb, "申請人部門")
        '
        '申請人課別_tb
        '
        Me.申請人課別_tb.Location = New System.Drawing.Point(159, 36)
        Me.申請人課別_tb.Name = "申請人課別_tb"
        Me.申請人課別_tb.ReadOnly = True
        Me.申請人課別_tb.Size = New System.Drawing.Size(110, 23)
        Me.申請人課別_tb.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.申請人課別_tb, "申請人課別")
        '
        '申請人組別_tb
        '
        Me.申請人組別_tb.Location = New System.Drawing.Point(275, 36)
        Me.申請人組別_tb.Name = "申請人組別_tb"
        Me.申請人組別_tb.ReadOnly = True
        Me.申請人組別_tb.Size = New System.Drawing.Size(120, 23)
        Me.申請人組別_tb.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.申請人組別_tb, "申請人組別")
        '
        '申請人級別_tb
        '
        Me.申請人級別_tb.Location = New System.Drawing.Point(401, 36)
        Me.申請人級別_tb.Name = "申請人級別_tb"
        Me.申請人級別_tb.ReadOnly = True
        Me.申請人級別_tb.Size = New System.Drawing.Size(60, 23)
        Me.申請人級別_tb.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.申請人級別_tb, "申請人級別")
        '
        '指定倉庫_cb
        '
        Me.指定倉庫_cb.FormattingEnabled = True
        Me.指定倉庫_cb.Location = New System.Drawing.Point(527, 36)
        Me.指定倉庫_cb.Name = "指定倉庫_cb"
        Me.指定倉庫_cb.Size = New System.Drawing.Size(150, 24)
        Me.指定倉庫_cb.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.指定倉庫_cb, "指定倉庫")
        '
        '倉庫編號_tb
        '
        Me.倉庫編號_tb.Location = New System.Drawing.Point(683, 36)
        Me.倉庫編號_tb.Name = "倉庫編號_tb"
        Me.倉庫編號_tb.ReadOnly = True
        Me.倉庫編號_tb.Size = New System.Drawing.Size(110, 23)
        Me.倉庫編號_tb.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.倉庫編號_tb, "倉庫編號")
        '
        '倉庫級別_tb
        '
        Me.倉庫級別_tb.Location = New System.Drawing.Point(799, 36)
        Me.倉庫級別_tb.Name = "倉庫級別_tb"
        Me.倉庫級別_tb.ReadOnly = True
        Me.倉庫級別_tb.Size = New System.Drawing.Size(60, 23)
        Me.倉庫級別_tb.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.倉庫級別_tb, "倉庫級別")
        '
        '系統語言_cb
        '
        Me.系統語言_cb.FormattingEnabled = True
        Me.系統語言_cb.Items.AddRange(New Object() {"繁體中文", "English", "Indonesian"})
        Me.系統語言_cb.Location = New System.Drawing.Point(3, 66)
        Me.系統語言_cb.Name = "系統語言_cb"
        Me.系統語言_cb.Size = New System.Drawing.Size(150, 24)
        Me.系統語言_cb.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.系統語言_cb, "列印語言")
        '
        '小間距_ch
        '
        Me.小間距_ch.AutoSize = True
        Me.小間距_ch.Location = New System.Drawing.Point(159, 68)
        Me.小間距_ch.Name = "小間距_ch"
        Me.小間距_ch.Size = New System.Drawing.Size(70, 20)
        Me.小間距_ch.TabIndex = 15
        Me.小間距_ch.Text = "小間距"
        '
        '中間距_ch
        '
        Me.中間距_ch.AutoSize = True
        Me.中間距_ch.Location = New System.Drawing.Point(235, 68)
        Me.中間距_ch.Name = "中間距_ch"
        Me.中間距_ch.Size = New System.Drawing.Size(70, 20)
        Me.中間距_ch.TabIndex = 16
        Me.中間距_ch.Text = "中間距"
        '
        '大間距_ch
        '
        Me.大間距_ch.AutoSize = True
        Me.大間距_ch.Location = New System.Drawing.Point(311, 68)
        Me.大間距_ch.Name = "大間距_ch"
        Me.大間距_ch.Size = New System.Drawing.Size(70, 20)
        Me.大間距_ch.TabIndex = 17
        Me.大間距_ch.Text = "大間距"
        '
        '詳細資料2_ch
        '
        Me.詳細資料2_ch.AutoSize = True
        Me.詳細資料2_ch.Location = New System.Drawing.Point(401, 68)
        Me.詳細資料2_ch.Name = "詳細資料2_ch"
        Me.詳細資料2_ch.Size = New System.Drawing.Size(80, 20)
        Me.詳細資料2_ch.TabIndex = 18
        Me.詳細資料2_ch.Text = "詳細資料"
        '
        '請購單核准_bt
        '
        Me.請購單核准_bt.Enabled = False
        Me.請購單核准_bt.Location = New System.Drawing.Point(3, 96)
        Me.請購單核准_bt.Name = "請購單核准_bt"
        Me.請購單核准_bt.Size = New System.Drawing.Size(150, 30)
        Me.請購單核准_bt.TabIndex = 19
        Me.請購單核准_bt.Text = "請購單核准"
        '
        '請購單作廢_bt
        '
        Me.請購單作廢_bt.Enabled = False
        Me.請購單作廢_bt.Location = New System.Drawing.Point(159, 96)
        Me.請購單作廢_bt.Name = "請購單作廢_bt"
        Me.請購單作廢_bt.Size = New System.Drawing.Size(110, 30)
        Me.請購單作廢_bt.TabIndex = 20
        Me.請購單作廢_bt.Text = "請購單作廢"
        '
        '存檔_bt
        '
        Me.存檔_bt.Location = New System.Drawing.Point(275, 96)
        Me.存檔_bt.Name = "存檔_bt"
        Me.存檔_bt.Size = New System.Drawing.Size(120, 30)
        Me.存檔_bt.TabIndex = 21
        Me.存檔_bt.Text = "存檔"
        '
        '加急件_bt
        '
        Me.加急件_bt.Location = New System.Drawing.Point(401, 96)
        Me.加急件_bt.Name = "加急件_bt"
        Me.加急件_bt.Size = New System.Drawing.Size(120, 30)
        Me.加急件_bt.TabIndex = 22
        Me.加急件_bt.Text = "加急件"
        '
        '刪除請購單上點選資料_bt
        '
        Me.刪除請購單上點選資料_bt.Enabled = False
        Me.刪除請購單上點選資料_bt.Location = New System.Drawing.Point(527, 96)
        Me.刪除請購單上點選資料_bt.Name = "刪除請購單上點選資料_bt"
        Me.刪除請購單上點選資料_bt.Size = New System.Drawing.Size(150, 30)
        Me.刪除請購單上點選資料_bt.TabIndex = 23
        Me.刪除請購單上點選資料_bt.Text = "刪除點選資料"
        '
        '確認列印_bt
        '
        Me.確認列印_bt.Location = New System.Drawing.Point(683, 96)
        Me.確認列印_bt.Name = "確認列印_bt"
        Me.確認列印_bt.Size = New System.Drawing.Size(110, 30)
        Me.確認列印_bt.TabIndex = 24
        Me.確認列印_bt.Text = "確認列印"
        '
        '請購明細_dgv
        '
        Me.請購明細_dgv.AllowUserToAddRows = False
        Me.請購明細_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.請購明細_dgv.ContextMenuStrip = Me.ContextMenuStrip1
        Me.請購明細_dgv.Location = New System.Drawing.Point(450, 138)
        Me.請購明細_dgv.Name = "請購明細_dgv"
        Me.請購明細_dgv.RowTemplate.Height = 35
        Me.請購明細_dgv.Size = New System.Drawing.Size(965, 480)
        Me.請購明細_dgv.TabIndex = 7
        '
        '物料圖_pb
        '
        Me.物料圖_pb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.物料圖_pb.Location = New System.Drawing.Point(1421, 138)
        Me.物料圖_pb.Name = "物料圖_pb"
        Me.物料圖_pb.Size = New System.Drawing.Size(156, 156)
        Me.物料圖_pb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.物料圖_pb.TabIndex = 8
        Me.物料圖_pb.TabStop = False
        '
        'PB1
        '
        Me.PB1.Image = My.Resources.Resources.FHLOG01
        Me.PB1.Location = New System.Drawing.Point(1421, 300)
        Me.PB1.Name = "PB1"
        Me.PB1.Size = New System.Drawing.Size(156, 80)
        Me.PB1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB1.TabIndex = 9
        Me.PB1.TabStop = False
        Me.PB1.Visible = False
        '
        '請購明細1_dgv
        '
        Me.請購明細1_dgv.AllowUserToAddRows = False
        Me.請購明細1_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.請購明細1_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.請購明細1_dgv.Location = New System.Drawing.Point(450, 624)
        Me.請購明細1_dgv.Name = "請購明細1_dgv"
        Me.請購明細1_dgv.ReadOnly = True
        Me.請購明細1_dgv.RowTemplate.Height = 35
        Me.請購明細1_dgv.Size = New System.Drawing.Size(1127, 273)
        Me.請購明細1_dgv.TabIndex = 10
        '
        '請購單核准
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1580, 900)
        Me.Controls.Add(Me.未審核_rb)
        Me.Controls.Add(Me.已審核_rb)
        Me.Controls.Add(Me.已作廢_rb)
        Me.Controls.Add(Me.未核准_dgv)
        Me.Controls.Add(Me.已核准_dgv)
        Me.Controls.Add(Me.作廢清單_dgv)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.請購明細_dgv)
        Me.Controls.Add(Me.物料圖_pb)
        Me.Controls.Add(Me.PB1)
        Me.Controls.Add(Me.請購明細1_dgv)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Name = "請購單核准"
        Me.Text = "請購單核准"
        CType(Me.未核准_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.已核准_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.作廢清單_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.請購明細_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料圖_pb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.請購明細1_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
        ' The grids whose queries carry a picture field get its image column under Mono too
        Mono圖片欄.補圖片欄(Me.請購明細_dgv)
        Mono圖片欄.補圖片欄(Me.請購明細1_dgv)
        ' and the grids whose code hides columns share their width among the visible ones
        Mono填滿欄寬.填滿欄寬(Me.未核准_dgv)
        Mono填滿欄寬.填滿欄寬(Me.已核准_dgv)
        Mono填滿欄寬.填滿欄寬(Me.作廢清單_dgv)
        Mono填滿欄寬.填滿欄寬(Me.請購明細_dgv)

    End Sub

    Friend WithEvents 未審核_rb As System.Windows.Forms.RadioButton
    Friend WithEvents 已審核_rb As System.Windows.Forms.RadioButton
    Friend WithEvents 已作廢_rb As System.Windows.Forms.RadioButton
    Friend WithEvents 未核准_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents 已核准_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents 作廢清單_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 重新整理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 請購單核准SetujuiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 請購單作廢BatalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 刪除請購單上點選資料ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 存檔SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents 請購單號_tb As System.Windows.Forms.TextBox
    Friend WithEvents 申請人_tb As System.Windows.Forms.TextBox
    Friend WithEvents 申請日期_dtp As System.Windows.Forms.DateTimePicker
    Friend WithEvents 需求日期_dtp As System.Windows.Forms.DateTimePicker
    Friend WithEvents 合約號_tb As System.Windows.Forms.TextBox
    Friend WithEvents 審核_tb As System.Windows.Forms.TextBox
    Friend WithEvents 備註_tb As System.Windows.Forms.TextBox
    Friend WithEvents 申請人部門_tb As System.Windows.Forms.TextBox
    Friend WithEvents 申請人課別_tb As System.Windows.Forms.TextBox
    Friend WithEvents 申請人組別_tb As System.Windows.Forms.TextBox
    Friend WithEvents 申請人級別_tb As System.Windows.Forms.TextBox
    Friend WithEvents 指定倉庫_cb As System.Windows.Forms.ComboBox
    Friend WithEvents 倉庫編號_tb As System.Windows.Forms.TextBox
    Friend WithEvents 倉庫級別_tb As System.Windows.Forms.TextBox
    Friend WithEvents 系統語言_cb As System.Windows.Forms.ComboBox
    Friend WithEvents 加急件_bt As System.Windows.Forms.Button
    Friend WithEvents 確認列印_bt As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class

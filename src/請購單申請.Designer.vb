Partial Class 請購單申請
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

    '注意: 以下為 Windows Form 設計工具所需的程序
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.計算分流1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.單據_bt = New System.Windows.Forms.Button()
        Me.搜尋1_bt = New System.Windows.Forms.Button()
        Me.縮放3_bt = New System.Windows.Forms.Button()
        Me.系統說明_bt = New System.Windows.Forms.Button()
        Me.甲方_lb = New System.Windows.Forms.Label()
        Me.合約編號1_cb = New System.Windows.Forms.ComboBox()
        Me.操作_lb = New System.Windows.Forms.Label()
        Me.等待_lb = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.主項目_cb = New System.Windows.Forms.ComboBox()
        Me.群組編碼_lb = New System.Windows.Forms.Label()
        Me.新群組1_cb = New System.Windows.Forms.ComboBox()
        Me.市構件_bt = New System.Windows.Forms.Button()
        Me.關鍵字_bt = New System.Windows.Forms.Button()
        Me.物料清單1_dgv = New System.Windows.Forms.DataGridView()
        Me.物料_p = New System.Windows.Forms.Panel()
        Me.物料規格1_dgv = New System.Windows.Forms.DataGridView()
        Me.物料圖1_pb = New System.Windows.Forms.PictureBox()
        Me.料號1_lb = New System.Windows.Forms.Label()
        Me.料號1_tb = New System.Windows.Forms.TextBox()
        Me.最大庫存量1_lb = New System.Windows.Forms.Label()
        Me.最大庫存量1_tb = New System.Windows.Forms.TextBox()
        Me.庫存量1_lb = New System.Windows.Forms.Label()
        Me.庫存量1_tb = New System.Windows.Forms.TextBox()
        Me.可申請1_lb = New System.Windows.Forms.Label()
        Me.可申請1_tb = New System.Windows.Forms.TextBox()
        Me.申請數1_lb = New System.Windows.Forms.Label()
        Me.申請數1_nud = New System.Windows.Forms.NumericUpDown()
        Me.新增1_bt = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.群組碼中1_cb = New System.Windows.Forms.ComboBox()
        Me.BOM表控制1_dgv = New System.Windows.Forms.DataGridView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.合約編號_tb = New System.Windows.Forms.TextBox()
        Me.全部選擇_bt = New System.Windows.Forms.Button()
        Me.全部取消_bt = New System.Windows.Forms.Button()
        Me.新增資料1_bt = New System.Windows.Forms.Button()
        Me.小間距_ch = New System.Windows.Forms.CheckBox()
        Me.中間距_ch = New System.Windows.Forms.CheckBox()
        Me.大間距_ch = New System.Windows.Forms.CheckBox()
        Me.BOM表明細1_dgv = New System.Windows.Forms.DataGridView()
        Me.群組分類_dgv = New System.Windows.Forms.DataGridView()
        Me.主管_dgv = New System.Windows.Forms.DataGridView()
        Me.請購單號_lb = New System.Windows.Forms.Label()
        Me.請購單號_tb = New System.Windows.Forms.TextBox()
        Me.申請人_lb = New System.Windows.Forms.Label()
        Me.申請人_tb = New System.Windows.Forms.TextBox()
        Me.申請日期_lb = New System.Windows.Forms.Label()
        Me.申請日期_dtp = New System.Windows.Forms.DateTimePicker()
        Me.需求日期_lb = New System.Windows.Forms.Label()
        Me.需求日期_dtp = New System.Windows.Forms.DateTimePicker()
        Me.指定倉庫_lb = New System.Windows.Forms.Label()
        Me.指定倉庫_cb = New System.Windows.Forms.ComboBox()
        Me.倉庫編號_lb = New System.Windows.Forms.Label()
        Me.倉庫編號_tb = New System.Windows.Forms.TextBox()
        Me.倉庫級別_lb = New System.Windows.Forms.Label()
        Me.倉庫級別_tb = New System.Windows.Forms.TextBox()
        Me.項次_lb = New System.Windows.Forms.Label()
        Me.項次_tb = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.備註_tb = New System.Windows.Forms.TextBox()
        Me.開立建築物料請購單_bt = New System.Windows.Forms.Button()
        Me.申請完成_bt = New System.Windows.Forms.Button()
        Me.送出_bt = New System.Windows.Forms.Button()
        Me.刪除_bt = New System.Windows.Forms.Button()
        Me.刪除請購單上點選資料_bt = New System.Windows.Forms.Button()
        Me.複製_bt = New System.Windows.Forms.Button()
        Me.重新整理_bt = New System.Windows.Forms.Button()
        Me.單據_p = New System.Windows.Forms.Panel()
        Me.選擇_lb = New System.Windows.Forms.Label()
        Me.未審核1_rb = New System.Windows.Forms.RadioButton()
        Me.已作廢1_rb = New System.Windows.Forms.RadioButton()
        Me.已審核1_rb = New System.Windows.Forms.RadioButton()
        Me.未核准1_dgv = New System.Windows.Forms.DataGridView()
        Me.已核准1_dgv = New System.Windows.Forms.DataGridView()
        Me.作廢清單1_dgv = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.搜尋_lb = New System.Windows.Forms.Label()
        Me.關鍵字搜尋_tb = New System.Windows.Forms.TextBox()
        Me.料號原則_lb = New System.Windows.Forms.Label()
        Me.群組碼_tb = New System.Windows.Forms.TextBox()
        Me.群組編碼_cb = New System.Windows.Forms.ComboBox()
        Me.物料原則一_cb = New System.Windows.Forms.ComboBox()
        Me.物料原則二_cb = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.合約號_tb = New System.Windows.Forms.TextBox()
        Me.項目流水1_tb = New System.Windows.Forms.TextBox()
        Me.群組碼_cb = New System.Windows.Forms.ComboBox()
        Me.群組碼中_cb = New System.Windows.Forms.ComboBox()
        Me.群組碼印_cb = New System.Windows.Forms.ComboBox()
        Me.群組碼1_cb = New System.Windows.Forms.ComboBox()
        Me.群組碼印1_cb = New System.Windows.Forms.ComboBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.小間距1_ch = New System.Windows.Forms.CheckBox()
        Me.中間距1_ch = New System.Windows.Forms.CheckBox()
        Me.大間距1_ch = New System.Windows.Forms.CheckBox()
        Me.詳細資料2_ch = New System.Windows.Forms.CheckBox()
        Me.請購明細_dgv = New System.Windows.Forms.DataGridView()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.物料清單1_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.物料規格1_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.物料圖1_pb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.申請數1_nud, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BOM表控制1_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BOM表明細1_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.群組分類_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.主管_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.未核准1_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.已核准1_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.作廢清單1_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.請購明細_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.物料_p.SuspendLayout()
        Me.單據_p.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        '計算分流1
        '
        Me.計算分流1.Interval = 100
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.單據_bt)
        Me.Panel3.Controls.Add(Me.搜尋1_bt)
        Me.Panel3.Controls.Add(Me.縮放3_bt)
        Me.Panel3.Controls.Add(Me.系統說明_bt)
        Me.Panel3.Controls.Add(Me.甲方_lb)
        Me.Panel3.Controls.Add(Me.合約編號1_cb)
        Me.Panel3.Controls.Add(Me.操作_lb)
        Me.Panel3.Controls.Add(Me.等待_lb)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1580, 44)
        '
        '單據_bt
        '
        Me.單據_bt.Location = New System.Drawing.Point(6, 6)
        Me.單據_bt.Name = "單據_bt"
        Me.單據_bt.Size = New System.Drawing.Size(80, 32)
        Me.單據_bt.Text = "單據"
        Me.單據_bt.UseVisualStyleBackColor = True
        '
        '搜尋1_bt
        '
        Me.搜尋1_bt.Location = New System.Drawing.Point(92, 6)
        Me.搜尋1_bt.Name = "搜尋1_bt"
        Me.搜尋1_bt.Size = New System.Drawing.Size(80, 32)
        Me.搜尋1_bt.Text = "搜尋"
        Me.搜尋1_bt.UseVisualStyleBackColor = True
        '
        '縮放3_bt
        '
        Me.縮放3_bt.Location = New System.Drawing.Point(178, 6)
        Me.縮放3_bt.Name = "縮放3_bt"
        Me.縮放3_bt.Size = New System.Drawing.Size(80, 32)
        Me.縮放3_bt.Text = "縮放"
        Me.縮放3_bt.UseVisualStyleBackColor = True
        '
        '系統說明_bt
        '
        Me.系統說明_bt.Location = New System.Drawing.Point(264, 6)
        Me.系統說明_bt.Name = "系統說明_bt"
        Me.系統說明_bt.Size = New System.Drawing.Size(90, 32)
        Me.系統說明_bt.Text = "系統說明"
        Me.系統說明_bt.UseVisualStyleBackColor = True
        '
        '甲方_lb
        '
        Me.甲方_lb.AutoSize = True
        Me.甲方_lb.Location = New System.Drawing.Point(370, 14)
        Me.甲方_lb.Name = "甲方_lb"
        Me.甲方_lb.Text = "甲方"
        '
        '合約編號1_cb
        '
        Me.合約編號1_cb.FormattingEnabled = True
        Me.合約編號1_cb.Location = New System.Drawing.Point(410, 10)
        Me.合約編號1_cb.Name = "合約編號1_cb"
        Me.合約編號1_cb.Size = New System.Drawing.Size(200, 24)
        '
        '操作_lb
        '
        Me.操作_lb.AutoSize = True
        Me.操作_lb.Location = New System.Drawing.Point(630, 14)
        Me.操作_lb.Name = "操作_lb"
        Me.操作_lb.Text = "操作"
        '
        '等待_lb
        '
        Me.等待_lb.AutoSize = True
        Me.等待_lb.ForeColor = System.Drawing.Color.Red
        Me.等待_lb.Location = New System.Drawing.Point(680, 14)
        Me.等待_lb.Name = "等待_lb"
        Me.等待_lb.Text = "資料載入中，請稍候..."
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.請購單號_lb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.請購單號_tb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.申請人_lb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.申請人_tb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.申請日期_lb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.申請日期_dtp)
        Me.SplitContainer1.Panel2.Controls.Add(Me.需求日期_lb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.需求日期_dtp)
        Me.SplitContainer1.Panel2.Controls.Add(Me.指定倉庫_lb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.指定倉庫_cb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.倉庫編號_lb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.倉庫編號_tb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.倉庫級別_lb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.倉庫級別_tb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.項次_lb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.項次_tb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.備註_tb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label40)
        Me.SplitContainer1.Panel2.Controls.Add(Me.合約號_tb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.開立建築物料請購單_bt)
        Me.SplitContainer1.Panel2.Controls.Add(Me.申請完成_bt)
        Me.SplitContainer1.Panel2.Controls.Add(Me.送出_bt)
        Me.SplitContainer1.Panel2.Controls.Add(Me.刪除_bt)
        Me.SplitContainer1.Panel2.Controls.Add(Me.刪除請購單上點選資料_bt)
        Me.SplitContainer1.Panel2.Controls.Add(Me.複製_bt)
        Me.SplitContainer1.Panel2.Controls.Add(Me.重新整理_bt)
        Me.SplitContainer1.Panel2.Controls.Add(Me.單據_p)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.小間距1_ch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.中間距1_ch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.大間距1_ch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.詳細資料2_ch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.請購明細_dgv)
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 44)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Size = New System.Drawing.Size(1580, 816)
        Me.SplitContainer1.SplitterDistance = 640
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(640, 816)
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.主項目_cb)
        Me.TabPage1.Controls.Add(Me.群組編碼_lb)
        Me.TabPage1.Controls.Add(Me.新群組1_cb)
        Me.TabPage1.Controls.Add(Me.市構件_bt)
        Me.TabPage1.Controls.Add(Me.關鍵字_bt)
        Me.TabPage1.Controls.Add(Me.物料清單1_dgv)
        Me.TabPage1.Controls.Add(Me.物料_p)
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(632, 790)
        Me.TabPage1.Text = "物料庫"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.群組碼中1_cb)
        Me.TabPage2.Controls.Add(Me.BOM表控制1_dgv)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.合約編號_tb)
        Me.TabPage2.Controls.Add(Me.全部選擇_bt)
        Me.TabPage2.Controls.Add(Me.全部取消_bt)
        Me.TabPage2.Controls.Add(Me.新增資料1_bt)
        Me.TabPage2.Controls.Add(Me.小間距_ch)
        Me.TabPage2.Controls.Add(Me.中間距_ch)
        Me.TabPage2.Controls.Add(Me.大間距_ch)
        Me.TabPage2.Controls.Add(Me.BOM表明細1_dgv)
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(632, 790)
        Me.TabPage2.Text = "BOM表"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.群組分類_dgv)
        Me.TabPage3.Controls.Add(Me.主管_dgv)
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(632, 790)
        Me.TabPage3.Text = "群組/主管"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "主項目"
        '
        '主項目_cb
        '
        Me.主項目_cb.FormattingEnabled = True
        Me.主項目_cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.主項目_cb.Items.AddRange(FH_ERP_SYS.主項清單())
        Me.主項目_cb.Location = New System.Drawing.Point(60, 6)
        Me.主項目_cb.Name = "主項目_cb"
        Me.主項目_cb.Size = New System.Drawing.Size(120, 24)
        '
        '群組編碼_lb
        '
        Me.群組編碼_lb.AutoSize = True
        Me.群組編碼_lb.Location = New System.Drawing.Point(190, 10)
        Me.群組編碼_lb.Name = "群組編碼_lb"
        Me.群組編碼_lb.Text = "群組"
        '
        '新群組1_cb
        '
        Me.新群組1_cb.FormattingEnabled = True
        Me.新群組1_cb.Location = New System.Drawing.Point(228, 6)
        Me.新群組1_cb.Name = "新群組1_cb"
        Me.新群組1_cb.Size = New System.Drawing.Size(200, 24)
        '
        '市構件_bt
        '
        Me.市構件_bt.Location = New System.Drawing.Point(436, 4)
        Me.市構件_bt.Name = "市構件_bt"
        Me.市構件_bt.Size = New System.Drawing.Size(80, 28)
        Me.市構件_bt.Text = "市構件"
        Me.市構件_bt.UseVisualStyleBackColor = True
        '
        '關鍵字_bt
        '
        Me.關鍵字_bt.Location = New System.Drawing.Point(522, 4)
        Me.關鍵字_bt.Name = "關鍵字_bt"
        Me.關鍵字_bt.Size = New System.Drawing.Size(100, 28)
        Me.關鍵字_bt.Text = "關鍵字搜尋"
        Me.關鍵字_bt.UseVisualStyleBackColor = True
        '
        '物料清單1_dgv
        '
        Me.物料清單1_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.物料清單1_dgv.AllowUserToAddRows = False
        Me.物料清單1_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.物料清單1_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.物料清單1_dgv.Location = New System.Drawing.Point(6, 36)
        Me.物料清單1_dgv.Name = "物料清單1_dgv"
        Me.物料清單1_dgv.Size = New System.Drawing.Size(620, 200)
        '
        '物料_p
        '
        Me.物料_p.Controls.Add(Me.物料規格1_dgv)
        Me.物料_p.Controls.Add(Me.物料圖1_pb)
        Me.物料_p.Controls.Add(Me.料號1_lb)
        Me.物料_p.Controls.Add(Me.料號1_tb)
        Me.物料_p.Controls.Add(Me.最大庫存量1_lb)
        Me.物料_p.Controls.Add(Me.最大庫存量1_tb)
        Me.物料_p.Controls.Add(Me.庫存量1_lb)
        Me.物料_p.Controls.Add(Me.庫存量1_tb)
        Me.物料_p.Controls.Add(Me.可申請1_lb)
        Me.物料_p.Controls.Add(Me.可申請1_tb)
        Me.物料_p.Controls.Add(Me.申請數1_lb)
        Me.物料_p.Controls.Add(Me.申請數1_nud)
        Me.物料_p.Controls.Add(Me.新增1_bt)
        Me.物料_p.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.物料_p.Location = New System.Drawing.Point(6, 240)
        Me.物料_p.Name = "物料_p"
        Me.物料_p.Size = New System.Drawing.Size(620, 544)
        '
        '物料規格1_dgv
        '
        Me.物料規格1_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.物料規格1_dgv.AllowUserToAddRows = False
        Me.物料規格1_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.物料規格1_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.物料規格1_dgv.Location = New System.Drawing.Point(0, 152)
        Me.物料規格1_dgv.Name = "物料規格1_dgv"
        Me.物料規格1_dgv.Size = New System.Drawing.Size(620, 392)
        '
        '物料圖1_pb
        '
        Me.物料圖1_pb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.物料圖1_pb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.物料圖1_pb.TabStop = False
        Me.物料圖1_pb.Location = New System.Drawing.Point(0, 0)
        Me.物料圖1_pb.Name = "物料圖1_pb"
        Me.物料圖1_pb.Size = New System.Drawing.Size(160, 146)
        '
        '料號1_lb
        '
        Me.料號1_lb.AutoSize = True
        Me.料號1_lb.Location = New System.Drawing.Point(170, 4)
        Me.料號1_lb.Name = "料號1_lb"
        Me.料號1_lb.Text = "料號"
        '
        '料號1_tb
        '
        Me.料號1_tb.ReadOnly = True
        Me.料號1_tb.Location = New System.Drawing.Point(250, 0)
        Me.料號1_tb.Name = "料號1_tb"
        Me.料號1_tb.Size = New System.Drawing.Size(200, 24)
        '
        '最大庫存量1_lb
        '
        Me.最大庫存量1_lb.AutoSize = True
        Me.最大庫存量1_lb.Location = New System.Drawing.Point(170, 34)
        Me.最大庫存量1_lb.Name = "最大庫存量1_lb"
        Me.最大庫存量1_lb.Text = "最大庫存量"
        '
        '最大庫存量1_tb
        '
        Me.最大庫存量1_tb.ReadOnly = True
        Me.最大庫存量1_tb.Location = New System.Drawing.Point(250, 30)
        Me.最大庫存量1_tb.Name = "最大庫存量1_tb"
        Me.最大庫存量1_tb.Size = New System.Drawing.Size(100, 24)
        Me.最大庫存量1_tb.Text = "0"
        '
        '庫存量1_lb
        '
        Me.庫存量1_lb.AutoSize = True
        Me.庫存量1_lb.Location = New System.Drawing.Point(170, 64)
        Me.庫存量1_lb.Name = "庫存量1_lb"
        Me.庫存量1_lb.Text = "庫存量"
        '
        '庫存量1_tb
        '
        Me.庫存量1_tb.ReadOnly = True
        Me.庫存量1_tb.Location = New System.Drawing.Point(250, 60)
        Me.庫存量1_tb.Name = "庫存量1_tb"
        Me.庫存量1_tb.Size = New System.Drawing.Size(100, 24)
        Me.庫存量1_tb.Text = "0"
        '
        '可申請1_lb
        '
        Me.可申請1_lb.AutoSize = True
        Me.可申請1_lb.Location = New System.Drawing.Point(170, 94)
        Me.可申請1_lb.Name = "可申請1_lb"
        Me.可申請1_lb.Text = "可申請"
        '
        '可申請1_tb
        '
        Me.可申請1_tb.ReadOnly = True
        Me.可申請1_tb.Location = New System.Drawing.Point(250, 90)
        Me.可申請1_tb.Name = "可申請1_tb"
        Me.可申請1_tb.Size = New System.Drawing.Size(100, 24)
        Me.可申請1_tb.Text = "0"
        '
        '申請數1_lb
        '
        Me.申請數1_lb.AutoSize = True
        Me.申請數1_lb.Location = New System.Drawing.Point(170, 124)
        Me.申請數1_lb.Name = "申請數1_lb"
        Me.申請數1_lb.Text = "申請數"
        '
        '申請數1_nud
        '
        Me.申請數1_nud.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.申請數1_nud.Location = New System.Drawing.Point(250, 120)
        Me.申請數1_nud.Name = "申請數1_nud"
        Me.申請數1_nud.Size = New System.Drawing.Size(100, 24)
        '
        '新增1_bt
        '
        Me.新增1_bt.Location = New System.Drawing.Point(360, 117)
        Me.新增1_bt.Name = "新增1_bt"
        Me.新增1_bt.Size = New System.Drawing.Size(110, 30)
        Me.新增1_bt.Text = "加入請購單"
        Me.新增1_bt.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "群組"
        '
        '群組碼中1_cb
        '
        Me.群組碼中1_cb.FormattingEnabled = True
        Me.群組碼中1_cb.Location = New System.Drawing.Point(50, 6)
        Me.群組碼中1_cb.Name = "群組碼中1_cb"
        Me.群組碼中1_cb.Size = New System.Drawing.Size(220, 24)
        '
        'BOM表控制1_dgv
        '
        Me.BOM表控制1_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BOM表控制1_dgv.AllowUserToAddRows = False
        Me.BOM表控制1_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.BOM表控制1_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.BOM表控制1_dgv.Location = New System.Drawing.Point(6, 36)
        Me.BOM表控制1_dgv.Name = "BOM表控制1_dgv"
        Me.BOM表控制1_dgv.Size = New System.Drawing.Size(620, 200)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 246)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "項目"
        '
        '合約編號_tb
        '
        Me.合約編號_tb.ReadOnly = True
        Me.合約編號_tb.Location = New System.Drawing.Point(50, 242)
        Me.合約編號_tb.Name = "合約編號_tb"
        Me.合約編號_tb.Size = New System.Drawing.Size(400, 24)
        '
        '全部選擇_bt
        '
        Me.全部選擇_bt.Location = New System.Drawing.Point(6, 272)
        Me.全部選擇_bt.Name = "全部選擇_bt"
        Me.全部選擇_bt.Size = New System.Drawing.Size(80, 28)
        Me.全部選擇_bt.Text = "全部選擇"
        Me.全部選擇_bt.UseVisualStyleBackColor = True
        '
        '全部取消_bt
        '
        Me.全部取消_bt.Location = New System.Drawing.Point(92, 272)
        Me.全部取消_bt.Name = "全部取消_bt"
        Me.全部取消_bt.Size = New System.Drawing.Size(80, 28)
        Me.全部取消_bt.Text = "全部取消"
        Me.全部取消_bt.UseVisualStyleBackColor = True
        '
        '新增資料1_bt
        '
        Me.新增資料1_bt.Location = New System.Drawing.Point(178, 272)
        Me.新增資料1_bt.Name = "新增資料1_bt"
        Me.新增資料1_bt.Size = New System.Drawing.Size(130, 28)
        Me.新增資料1_bt.Text = "新增到請購單"
        Me.新增資料1_bt.UseVisualStyleBackColor = True
        '
        '小間距_ch
        '
        Me.小間距_ch.AutoSize = True
        Me.小間距_ch.Location = New System.Drawing.Point(330, 277)
        Me.小間距_ch.Name = "小間距_ch"
        Me.小間距_ch.Text = "小間距"
        Me.小間距_ch.UseVisualStyleBackColor = True
        '
        '中間距_ch
        '
        Me.中間距_ch.AutoSize = True
        Me.中間距_ch.Location = New System.Drawing.Point(400, 277)
        Me.中間距_ch.Name = "中間距_ch"
        Me.中間距_ch.Text = "中間距"
        Me.中間距_ch.UseVisualStyleBackColor = True
        '
        '大間距_ch
        '
        Me.大間距_ch.AutoSize = True
        Me.大間距_ch.Location = New System.Drawing.Point(470, 277)
        Me.大間距_ch.Name = "大間距_ch"
        Me.大間距_ch.Text = "大間距"
        Me.大間距_ch.UseVisualStyleBackColor = True
        '
        'BOM表明細1_dgv
        '
        Me.BOM表明細1_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BOM表明細1_dgv.AllowUserToAddRows = False
        Me.BOM表明細1_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.BOM表明細1_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.BOM表明細1_dgv.Location = New System.Drawing.Point(6, 306)
        Me.BOM表明細1_dgv.Name = "BOM表明細1_dgv"
        Me.BOM表明細1_dgv.Size = New System.Drawing.Size(620, 478)
        '
        '群組分類_dgv
        '
        Me.群組分類_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.群組分類_dgv.AllowUserToAddRows = False
        Me.群組分類_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.群組分類_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.群組分類_dgv.Location = New System.Drawing.Point(6, 6)
        Me.群組分類_dgv.Name = "群組分類_dgv"
        Me.群組分類_dgv.Size = New System.Drawing.Size(306, 778)
        '
        '主管_dgv
        '
        Me.主管_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.主管_dgv.AllowUserToAddRows = False
        Me.主管_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.主管_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.主管_dgv.Location = New System.Drawing.Point(318, 6)
        Me.主管_dgv.Name = "主管_dgv"
        Me.主管_dgv.Size = New System.Drawing.Size(308, 778)
        '
        '請購單號_lb
        '
        Me.請購單號_lb.AutoSize = True
        Me.請購單號_lb.Location = New System.Drawing.Point(6, 10)
        Me.請購單號_lb.Name = "請購單號_lb"
        Me.請購單號_lb.Text = "請購單號"
        '
        '請購單號_tb
        '
        Me.請購單號_tb.ReadOnly = True
        Me.請購單號_tb.Location = New System.Drawing.Point(70, 6)
        Me.請購單號_tb.Name = "請購單號_tb"
        Me.請購單號_tb.Size = New System.Drawing.Size(150, 24)
        '
        '申請人_lb
        '
        Me.申請人_lb.AutoSize = True
        Me.申請人_lb.Location = New System.Drawing.Point(228, 10)
        Me.申請人_lb.Name = "申請人_lb"
        Me.申請人_lb.Text = "申請人"
        '
        '申請人_tb
        '
        Me.申請人_tb.ReadOnly = True
        Me.申請人_tb.Location = New System.Drawing.Point(274, 6)
        Me.申請人_tb.Name = "申請人_tb"
        Me.申請人_tb.Size = New System.Drawing.Size(100, 24)
        '
        '申請日期_lb
        '
        Me.申請日期_lb.AutoSize = True
        Me.申請日期_lb.Location = New System.Drawing.Point(382, 10)
        Me.申請日期_lb.Name = "申請日期_lb"
        Me.申請日期_lb.Text = "申請日期"
        '
        '申請日期_dtp
        '
        Me.申請日期_dtp.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.申請日期_dtp.Location = New System.Drawing.Point(440, 6)
        Me.申請日期_dtp.Name = "申請日期_dtp"
        Me.申請日期_dtp.Size = New System.Drawing.Size(120, 24)
        '
        '需求日期_lb
        '
        Me.需求日期_lb.AutoSize = True
        Me.需求日期_lb.Location = New System.Drawing.Point(568, 10)
        Me.需求日期_lb.Name = "需求日期_lb"
        Me.需求日期_lb.Text = "需求日期"
        '
        '需求日期_dtp
        '
        Me.需求日期_dtp.Location = New System.Drawing.Point(626, 6)
        Me.需求日期_dtp.Name = "需求日期_dtp"
        Me.需求日期_dtp.Size = New System.Drawing.Size(110, 24)
        '
        '指定倉庫_lb
        '
        Me.指定倉庫_lb.AutoSize = True
        Me.指定倉庫_lb.Location = New System.Drawing.Point(6, 42)
        Me.指定倉庫_lb.Name = "指定倉庫_lb"
        Me.指定倉庫_lb.Text = "使用地點"
        '
        '指定倉庫_cb
        '
        Me.指定倉庫_cb.FormattingEnabled = True
        Me.指定倉庫_cb.Location = New System.Drawing.Point(70, 38)
        Me.指定倉庫_cb.Name = "指定倉庫_cb"
        Me.指定倉庫_cb.Size = New System.Drawing.Size(150, 24)
        '
        '倉庫編號_lb
        '
        Me.倉庫編號_lb.AutoSize = True
        Me.倉庫編號_lb.Location = New System.Drawing.Point(228, 42)
        Me.倉庫編號_lb.Name = "倉庫編號_lb"
        Me.倉庫編號_lb.Text = "倉庫編號"
        '
        '倉庫編號_tb
        '
        Me.倉庫編號_tb.ReadOnly = True
        Me.倉庫編號_tb.Location = New System.Drawing.Point(286, 38)
        Me.倉庫編號_tb.Name = "倉庫編號_tb"
        Me.倉庫編號_tb.Size = New System.Drawing.Size(88, 24)
        '
        '倉庫級別_lb
        '
        Me.倉庫級別_lb.AutoSize = True
        Me.倉庫級別_lb.Location = New System.Drawing.Point(382, 42)
        Me.倉庫級別_lb.Name = "倉庫級別_lb"
        Me.倉庫級別_lb.Text = "倉庫級別"
        '
        '倉庫級別_tb
        '
        Me.倉庫級別_tb.ReadOnly = True
        Me.倉庫級別_tb.Location = New System.Drawing.Point(440, 38)
        Me.倉庫級別_tb.Name = "倉庫級別_tb"
        Me.倉庫級別_tb.Size = New System.Drawing.Size(50, 24)
        '
        '項次_lb
        '
        Me.項次_lb.AutoSize = True
        Me.項次_lb.Location = New System.Drawing.Point(500, 42)
        Me.項次_lb.Name = "項次_lb"
        Me.項次_lb.Text = "項次"
        '
        '項次_tb
        '
        Me.項次_tb.ReadOnly = True
        Me.項次_tb.Location = New System.Drawing.Point(536, 38)
        Me.項次_tb.Name = "項次_tb"
        Me.項次_tb.Size = New System.Drawing.Size(50, 24)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "備註"
        '
        '備註_tb
        '
        Me.備註_tb.Location = New System.Drawing.Point(70, 70)
        Me.備註_tb.Name = "備註_tb"
        Me.備註_tb.Size = New System.Drawing.Size(460, 24)
        '
        '開立建築物料請購單_bt
        '
        Me.開立建築物料請購單_bt.Location = New System.Drawing.Point(6, 102)
        Me.開立建築物料請購單_bt.Name = "開立建築物料請購單_bt"
        Me.開立建築物料請購單_bt.Size = New System.Drawing.Size(110, 30)
        Me.開立建築物料請購單_bt.Text = "開立請購單"
        Me.開立建築物料請購單_bt.UseVisualStyleBackColor = True
        '
        '申請完成_bt
        '
        Me.申請完成_bt.Location = New System.Drawing.Point(122, 102)
        Me.申請完成_bt.Name = "申請完成_bt"
        Me.申請完成_bt.Size = New System.Drawing.Size(80, 30)
        Me.申請完成_bt.Text = "存檔"
        Me.申請完成_bt.UseVisualStyleBackColor = True
        '
        '送出_bt
        '
        Me.送出_bt.Location = New System.Drawing.Point(208, 102)
        Me.送出_bt.Name = "送出_bt"
        Me.送出_bt.Size = New System.Drawing.Size(80, 30)
        Me.送出_bt.Text = "送出"
        Me.送出_bt.UseVisualStyleBackColor = True
        '
        '刪除_bt
        '
        Me.刪除_bt.Location = New System.Drawing.Point(294, 102)
        Me.刪除_bt.Name = "刪除_bt"
        Me.刪除_bt.Size = New System.Drawing.Size(100, 30)
        Me.刪除_bt.Text = "刪除請購單"
        Me.刪除_bt.UseVisualStyleBackColor = True
        '
        '刪除請購單上點選資料_bt
        '
        Me.刪除請購單上點選資料_bt.Location = New System.Drawing.Point(400, 102)
        Me.刪除請購單上點選資料_bt.Name = "刪除請購單上點選資料_bt"
        Me.刪除請購單上點選資料_bt.Size = New System.Drawing.Size(120, 30)
        Me.刪除請購單上點選資料_bt.Text = "刪除點選資料"
        Me.刪除請購單上點選資料_bt.UseVisualStyleBackColor = True
        '
        '複製_bt
        '
        Me.複製_bt.Location = New System.Drawing.Point(526, 102)
        Me.複製_bt.Name = "複製_bt"
        Me.複製_bt.Size = New System.Drawing.Size(100, 30)
        Me.複製_bt.Text = "複製請購單"
        Me.複製_bt.UseVisualStyleBackColor = True
        '
        '重新整理_bt
        '
        Me.重新整理_bt.Location = New System.Drawing.Point(632, 102)
        Me.重新整理_bt.Name = "重新整理_bt"
        Me.重新整理_bt.Size = New System.Drawing.Size(90, 30)
        Me.重新整理_bt.Text = "重新整理"
        Me.重新整理_bt.UseVisualStyleBackColor = True
        '
        '單據_p
        '
        Me.單據_p.Controls.Add(Me.選擇_lb)
        Me.單據_p.Controls.Add(Me.未審核1_rb)
        Me.單據_p.Controls.Add(Me.已作廢1_rb)
        Me.單據_p.Controls.Add(Me.已審核1_rb)
        Me.單據_p.Controls.Add(Me.未核准1_dgv)
        Me.單據_p.Controls.Add(Me.已核准1_dgv)
        Me.單據_p.Controls.Add(Me.作廢清單1_dgv)
        Me.單據_p.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.單據_p.Location = New System.Drawing.Point(6, 140)
        Me.單據_p.Name = "單據_p"
        Me.單據_p.Size = New System.Drawing.Size(330, 672)
        '
        '選擇_lb
        '
        Me.選擇_lb.AutoSize = True
        Me.選擇_lb.Location = New System.Drawing.Point(2, 8)
        Me.選擇_lb.Name = "選擇_lb"
        Me.選擇_lb.Text = "狀態"
        '
        '未審核1_rb
        '
        Me.未審核1_rb.Location = New System.Drawing.Point(40, 4)
        Me.未審核1_rb.Name = "未審核1_rb"
        Me.未審核1_rb.Size = New System.Drawing.Size(80, 24)
        Me.未審核1_rb.Text = "未審核"
        Me.未審核1_rb.UseVisualStyleBackColor = True
        '
        '已作廢1_rb
        '
        Me.已作廢1_rb.Location = New System.Drawing.Point(125, 4)
        Me.已作廢1_rb.Name = "已作廢1_rb"
        Me.已作廢1_rb.Size = New System.Drawing.Size(80, 24)
        Me.已作廢1_rb.Text = "已作廢"
        Me.已作廢1_rb.UseVisualStyleBackColor = True
        '
        '已審核1_rb
        '
        Me.已審核1_rb.Location = New System.Drawing.Point(210, 4)
        Me.已審核1_rb.Name = "已審核1_rb"
        Me.已審核1_rb.Size = New System.Drawing.Size(80, 24)
        Me.已審核1_rb.Text = "已審核"
        Me.已審核1_rb.UseVisualStyleBackColor = True
        '
        '未核准1_dgv
        '
        Me.未核准1_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.未核准1_dgv.AllowUserToAddRows = False
        Me.未核准1_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.未核准1_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.未核准1_dgv.Location = New System.Drawing.Point(0, 32)
        Me.未核准1_dgv.Name = "未核准1_dgv"
        Me.未核准1_dgv.Size = New System.Drawing.Size(330, 640)
        '
        '已核准1_dgv
        '
        Me.已核准1_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.已核准1_dgv.AllowUserToAddRows = False
        Me.已核准1_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.已核准1_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.已核准1_dgv.Visible = False
        Me.已核准1_dgv.Location = New System.Drawing.Point(0, 32)
        Me.已核准1_dgv.Name = "已核准1_dgv"
        Me.已核准1_dgv.Size = New System.Drawing.Size(330, 640)
        '
        '作廢清單1_dgv
        '
        Me.作廢清單1_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.作廢清單1_dgv.AllowUserToAddRows = False
        Me.作廢清單1_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.作廢清單1_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.作廢清單1_dgv.Visible = False
        Me.作廢清單1_dgv.Location = New System.Drawing.Point(0, 32)
        Me.作廢清單1_dgv.Name = "作廢清單1_dgv"
        Me.作廢清單1_dgv.Size = New System.Drawing.Size(330, 640)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.搜尋_lb)
        Me.Panel1.Controls.Add(Me.關鍵字搜尋_tb)
        Me.Panel1.Controls.Add(Me.料號原則_lb)
        Me.Panel1.Controls.Add(Me.群組碼_tb)
        Me.Panel1.Controls.Add(Me.群組編碼_cb)
        Me.Panel1.Controls.Add(Me.物料原則一_cb)
        Me.Panel1.Controls.Add(Me.物料原則二_cb)
        Me.Panel1.Controls.Add(Me.項目流水1_tb)
        Me.Panel1.Controls.Add(Me.群組碼_cb)
        Me.Panel1.Controls.Add(Me.群組碼中_cb)
        Me.Panel1.Controls.Add(Me.群組碼印_cb)
        Me.Panel1.Controls.Add(Me.群組碼1_cb)
        Me.Panel1.Controls.Add(Me.群組碼印1_cb)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Location = New System.Drawing.Point(6, 140)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(330, 672)
        '
        '搜尋_lb
        '
        Me.搜尋_lb.AutoSize = True
        Me.搜尋_lb.Location = New System.Drawing.Point(4, 8)
        Me.搜尋_lb.Name = "搜尋_lb"
        Me.搜尋_lb.Text = "搜尋"
        '
        '關鍵字搜尋_tb
        '
        Me.關鍵字搜尋_tb.Location = New System.Drawing.Point(70, 4)
        Me.關鍵字搜尋_tb.Name = "關鍵字搜尋_tb"
        Me.關鍵字搜尋_tb.Size = New System.Drawing.Size(250, 24)
        '
        '料號原則_lb
        '
        Me.料號原則_lb.AutoSize = True
        Me.料號原則_lb.Location = New System.Drawing.Point(4, 38)
        Me.料號原則_lb.Name = "料號原則_lb"
        Me.料號原則_lb.Text = "料號原則"
        '
        '群組碼_tb
        '
        Me.群組碼_tb.Location = New System.Drawing.Point(70, 34)
        Me.群組碼_tb.Name = "群組碼_tb"
        Me.群組碼_tb.Size = New System.Drawing.Size(120, 24)
        '
        '群組編碼_cb
        '
        Me.群組編碼_cb.FormattingEnabled = True
        Me.群組編碼_cb.Location = New System.Drawing.Point(196, 34)
        Me.群組編碼_cb.Name = "群組編碼_cb"
        Me.群組編碼_cb.Size = New System.Drawing.Size(124, 24)
        '
        '物料原則一_cb
        '
        Me.物料原則一_cb.FormattingEnabled = True
        Me.物料原則一_cb.Location = New System.Drawing.Point(70, 64)
        Me.物料原則一_cb.Name = "物料原則一_cb"
        Me.物料原則一_cb.Size = New System.Drawing.Size(120, 24)
        '
        '物料原則二_cb
        '
        Me.物料原則二_cb.FormattingEnabled = True
        Me.物料原則二_cb.Location = New System.Drawing.Point(196, 64)
        Me.物料原則二_cb.Name = "物料原則二_cb"
        Me.物料原則二_cb.Size = New System.Drawing.Size(124, 24)
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(540, 74)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "合約號"
        '
        '合約號_tb
        '
        Me.合約號_tb.Location = New System.Drawing.Point(590, 70)
        Me.合約號_tb.Name = "合約號_tb"
        Me.合約號_tb.Size = New System.Drawing.Size(140, 24)
        '
        '項目流水1_tb
        '
        Me.項目流水1_tb.Location = New System.Drawing.Point(196, 94)
        Me.項目流水1_tb.Name = "項目流水1_tb"
        Me.項目流水1_tb.Size = New System.Drawing.Size(124, 24)
        '
        '群組碼_cb
        '
        Me.群組碼_cb.FormattingEnabled = True
        Me.群組碼_cb.Location = New System.Drawing.Point(4, 124)
        Me.群組碼_cb.Name = "群組碼_cb"
        Me.群組碼_cb.Size = New System.Drawing.Size(100, 24)
        '
        '群組碼中_cb
        '
        Me.群組碼中_cb.FormattingEnabled = True
        Me.群組碼中_cb.Location = New System.Drawing.Point(110, 124)
        Me.群組碼中_cb.Name = "群組碼中_cb"
        Me.群組碼中_cb.Size = New System.Drawing.Size(100, 24)
        '
        '群組碼印_cb
        '
        Me.群組碼印_cb.FormattingEnabled = True
        Me.群組碼印_cb.Location = New System.Drawing.Point(216, 124)
        Me.群組碼印_cb.Name = "群組碼印_cb"
        Me.群組碼印_cb.Size = New System.Drawing.Size(104, 24)
        '
        '群組碼1_cb
        '
        Me.群組碼1_cb.FormattingEnabled = True
        Me.群組碼1_cb.Location = New System.Drawing.Point(4, 154)
        Me.群組碼1_cb.Name = "群組碼1_cb"
        Me.群組碼1_cb.Size = New System.Drawing.Size(100, 24)
        '
        '群組碼印1_cb
        '
        Me.群組碼印1_cb.FormattingEnabled = True
        Me.群組碼印1_cb.Location = New System.Drawing.Point(216, 154)
        Me.群組碼印1_cb.Name = "群組碼印1_cb"
        Me.群組碼印1_cb.Size = New System.Drawing.Size(104, 24)
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(4, 184)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 24)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(342, 146)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "列高"
        '
        '小間距1_ch
        '
        Me.小間距1_ch.AutoSize = True
        Me.小間距1_ch.Location = New System.Drawing.Point(380, 144)
        Me.小間距1_ch.Name = "小間距1_ch"
        Me.小間距1_ch.Text = "小間距"
        Me.小間距1_ch.UseVisualStyleBackColor = True
        '
        '中間距1_ch
        '
        Me.中間距1_ch.AutoSize = True
        Me.中間距1_ch.Location = New System.Drawing.Point(450, 144)
        Me.中間距1_ch.Name = "中間距1_ch"
        Me.中間距1_ch.Text = "中間距"
        Me.中間距1_ch.UseVisualStyleBackColor = True
        '
        '大間距1_ch
        '
        Me.大間距1_ch.AutoSize = True
        Me.大間距1_ch.Location = New System.Drawing.Point(520, 144)
        Me.大間距1_ch.Name = "大間距1_ch"
        Me.大間距1_ch.Text = "大間距"
        Me.大間距1_ch.UseVisualStyleBackColor = True
        '
        '詳細資料2_ch
        '
        Me.詳細資料2_ch.AutoSize = True
        Me.詳細資料2_ch.Location = New System.Drawing.Point(600, 144)
        Me.詳細資料2_ch.Name = "詳細資料2_ch"
        Me.詳細資料2_ch.Text = "詳細資料"
        Me.詳細資料2_ch.UseVisualStyleBackColor = True
        '
        '請購明細_dgv
        '
        Me.請購明細_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.請購明細_dgv.AllowUserToAddRows = False
        Me.請購明細_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.請購明細_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.請購明細_dgv.Location = New System.Drawing.Point(342, 170)
        Me.請購明細_dgv.Name = "請購明細_dgv"
        Me.請購明細_dgv.Size = New System.Drawing.Size(588, 642)
        Mono圖片欄.補圖片欄(Me.物料清單1_dgv)
        Mono圖片欄.補圖片欄(Me.請購明細_dgv)
        '
        '請購單申請
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1580, 860)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel3)
        Me.Name = "請購單申請"
        Me.Text = "請購單申請"
        CType(Me.請購明細_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.作廢清單1_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.已核准1_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.未核准1_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.主管_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.群組分類_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BOM表明細1_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BOM表控制1_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.申請數1_nud, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料圖1_pb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料規格1_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料清單1_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.單據_p.ResumeLayout(False)
        Me.單據_p.PerformLayout()
        Me.物料_p.ResumeLayout(False)
        Me.物料_p.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents 計算分流1 As System.Windows.Forms.Timer
    Friend WithEvents 操作_lb As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents 甲方_lb As System.Windows.Forms.Label
    Friend WithEvents 合約編號1_cb As System.Windows.Forms.ComboBox
    Friend WithEvents 縮放3_bt As System.Windows.Forms.Button
    Friend WithEvents 搜尋1_bt As System.Windows.Forms.Button
    Friend WithEvents 單據_bt As System.Windows.Forms.Button
    Friend WithEvents 單據_p As System.Windows.Forms.Panel
    Friend WithEvents 未審核1_rb As System.Windows.Forms.RadioButton
    Friend WithEvents 已作廢1_rb As System.Windows.Forms.RadioButton
    Friend WithEvents 已審核1_rb As System.Windows.Forms.RadioButton
    Friend WithEvents 未核准1_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents 已核准1_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents 作廢清單1_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents 物料_p As System.Windows.Forms.Panel
    Friend WithEvents 物料圖1_pb As System.Windows.Forms.PictureBox
    Friend WithEvents 可申請1_lb As System.Windows.Forms.Label
    Friend WithEvents 最大庫存量1_lb As System.Windows.Forms.Label
    Friend WithEvents 庫存量1_lb As System.Windows.Forms.Label
    Friend WithEvents 料號1_tb As System.Windows.Forms.TextBox
    Friend WithEvents 料號1_lb As System.Windows.Forms.Label
    Friend WithEvents 申請數1_nud As System.Windows.Forms.NumericUpDown
    Friend WithEvents 新增1_bt As System.Windows.Forms.Button
    Friend WithEvents 可申請1_tb As System.Windows.Forms.TextBox
    Friend WithEvents 庫存量1_tb As System.Windows.Forms.TextBox
    Friend WithEvents 最大庫存量1_tb As System.Windows.Forms.TextBox
    Friend WithEvents 申請數1_lb As System.Windows.Forms.Label
    Friend WithEvents 物料規格1_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents 物料清單1_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents 大間距_ch As System.Windows.Forms.CheckBox
    Friend WithEvents 中間距_ch As System.Windows.Forms.CheckBox
    Friend WithEvents 小間距_ch As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents 系統說明_bt As System.Windows.Forms.Button
    Friend WithEvents 等待_lb As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents 備註_tb As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents 搜尋_lb As System.Windows.Forms.Label
    Friend WithEvents 關鍵字搜尋_tb As System.Windows.Forms.TextBox
    Friend WithEvents 群組分類_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents 主管_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents 群組碼_tb As System.Windows.Forms.TextBox
    Friend WithEvents 料號原則_lb As System.Windows.Forms.Label
    Friend WithEvents 群組編碼_cb As System.Windows.Forms.ComboBox
    Friend WithEvents 物料原則一_cb As System.Windows.Forms.ComboBox
    Friend WithEvents 物料原則二_cb As System.Windows.Forms.ComboBox
    Friend WithEvents 合約號_tb As System.Windows.Forms.TextBox
    Friend WithEvents 倉庫級別_tb As System.Windows.Forms.TextBox
    Friend WithEvents 倉庫級別_lb As System.Windows.Forms.Label
    Friend WithEvents 倉庫編號_tb As System.Windows.Forms.TextBox
    Friend WithEvents 倉庫編號_lb As System.Windows.Forms.Label
    Friend WithEvents 重新整理_bt As System.Windows.Forms.Button
    Friend WithEvents 需求日期_dtp As System.Windows.Forms.DateTimePicker
    Friend WithEvents 需求日期_lb As System.Windows.Forms.Label
    Friend WithEvents 刪除請購單上點選資料_bt As System.Windows.Forms.Button
    Friend WithEvents 複製_bt As System.Windows.Forms.Button
End Class

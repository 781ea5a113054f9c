Partial Class 專案項目BOM表
    Inherits System.Windows.Forms.Form

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        空間1 = New System.Windows.Forms.Panel()
        查詢_bt = New System.Windows.Forms.Button()
        市構件_bt = New System.Windows.Forms.Button()
        物料清單_dgv = New System.Windows.Forms.DataGridView()
        大間距_ch = New System.Windows.Forms.CheckBox()
        主項目_cb = New System.Windows.Forms.ComboBox()
        群組編碼_lb = New System.Windows.Forms.Label()
        料號1_tb = New System.Windows.Forms.TextBox()
        搜尋_bt = New System.Windows.Forms.Button()
        小間距_ch = New System.Windows.Forms.CheckBox()
        中間距_ch = New System.Windows.Forms.CheckBox()
        新群組1_cb = New System.Windows.Forms.ComboBox()
        料號_lb = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        物料規格_dgv = New System.Windows.Forms.DataGridView()
        查詢_tb = New System.Windows.Forms.TextBox()
        Panel1 = New System.Windows.Forms.Panel()
        明細流水_tb = New System.Windows.Forms.TextBox()
        選擇項1_tb = New System.Windows.Forms.TextBox()
        項目流水_tb = New System.Windows.Forms.TextBox()
        選擇項3_tb = New System.Windows.Forms.TextBox()
        選擇項2_tb = New System.Windows.Forms.TextBox()
        DGV位置2 = New System.Windows.Forms.NumericUpDown()
        DGV位置1 = New System.Windows.Forms.NumericUpDown()
        Y_2_tb = New System.Windows.Forms.TextBox()
        Y_3_tb = New System.Windows.Forms.TextBox()
        群組編碼_cb = New System.Windows.Forms.ComboBox()
        X_2_tb = New System.Windows.Forms.TextBox()
        X_3_tb = New System.Windows.Forms.TextBox()
        群組碼_tb = New System.Windows.Forms.TextBox()
        BOM表控制_dgv = New System.Windows.Forms.DataGridView()
        BOM表明細_dgv = New System.Windows.Forms.DataGridView()
        群組碼中1_cb = New System.Windows.Forms.ComboBox()
        選取主項_tb = New System.Windows.Forms.TextBox()
        BOM表控制1_dgv = New System.Windows.Forms.DataGridView()
        合約編號_tb = New System.Windows.Forms.TextBox()
        Label7 = New System.Windows.Forms.Label()
        關鍵字搜尋_tb = New System.Windows.Forms.TextBox()
        Label40 = New System.Windows.Forms.Label()
        BOM表明細1_dgv = New System.Windows.Forms.DataGridView()
        詳細資料2_ch = New System.Windows.Forms.CheckBox()
        Label32 = New System.Windows.Forms.Label()
        料號_tb = New System.Windows.Forms.TextBox()
        修改明細表上的材料指定_bt = New System.Windows.Forms.Button()
        選擇材料新增到明細表_bt = New System.Windows.Forms.Button()
        新增資料2_bt = New System.Windows.Forms.Button()
        總表選擇刪除1_bt = New System.Windows.Forms.Button()
        排序2_bt = New System.Windows.Forms.Button()
        主項目_tb = New System.Windows.Forms.TextBox()
        項目_tb = New System.Windows.Forms.TextBox()
        刪除專案_bt = New System.Windows.Forms.Button()
        存檔_bt = New System.Windows.Forms.Button()
        新建_bt = New System.Windows.Forms.Button()
        Label1 = New System.Windows.Forms.Label()
        群組設定_bt = New System.Windows.Forms.Button()
        群組碼中_cb = New System.Windows.Forms.ComboBox()
        Label5 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        群組碼印_cb = New System.Windows.Forms.ComboBox()
        申請數_nud = New System.Windows.Forms.NumericUpDown()
        申請數_lb = New System.Windows.Forms.Label()
        等待翻譯_tim = New System.Windows.Forms.Timer(components)
        等待翻譯1_tim = New System.Windows.Forms.Timer(components)
        ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Panel2 = New System.Windows.Forms.Panel()
        關鍵字_bt = New System.Windows.Forms.Button()
        項目流水1_tb = New System.Windows.Forms.TextBox()
        群組碼1_cb = New System.Windows.Forms.ComboBox()
        群組碼印1_cb = New System.Windows.Forms.ComboBox()
        項6_tb = New System.Windows.Forms.TextBox()
        項5_tb = New System.Windows.Forms.TextBox()
        項4_tb = New System.Windows.Forms.TextBox()
        項3_tb = New System.Windows.Forms.TextBox()
        項2_tb = New System.Windows.Forms.TextBox()
        項1_tb = New System.Windows.Forms.TextBox()
        群組碼_cb = New System.Windows.Forms.ComboBox()
        物料圖1_pb = New System.Windows.Forms.PictureBox()
        TabControl2 = New System.Windows.Forms.TabControl()
        TabPage1 = New System.Windows.Forms.TabPage()
        TabPage2 = New System.Windows.Forms.TabPage()
        全部取消_bt = New System.Windows.Forms.Button()
        全部選擇_bt = New System.Windows.Forms.Button()
        新增資料1_bt = New System.Windows.Forms.Button()
        SplitContainer1 = New System.Windows.Forms.SplitContainer()
        物料群組1_P = New System.Windows.Forms.Panel()
        物料群組_Panel = New System.Windows.Forms.Panel()
        說明_tb = New System.Windows.Forms.TextBox()
        不存入系統_ch = New System.Windows.Forms.CheckBox()
        主項目2_tb = New System.Windows.Forms.TextBox()
        Label4 = New System.Windows.Forms.Label()
        選路徑1_bt = New System.Windows.Forms.Button()
        Label3 = New System.Windows.Forms.Label()
        路徑1_tb = New System.Windows.Forms.TextBox()
        Label37 = New System.Windows.Forms.Label()
        Cancel_bt = New System.Windows.Forms.Button()
        檔案導入_ch = New System.Windows.Forms.CheckBox()
        手工建立_ch = New System.Windows.Forms.CheckBox()
        開啟檔案 = New System.Windows.Forms.OpenFileDialog()
        空間1.SuspendLayout()
        CType(物料清單_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(物料規格_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel1.SuspendLayout()
        CType(DGV位置2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(DGV位置1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(BOM表控制_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(BOM表明細_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(BOM表控制1_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(BOM表明細1_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(申請數_nud, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel2.SuspendLayout()
        CType(物料圖1_pb, System.ComponentModel.ISupportInitialize).BeginInit()
        TabControl2.SuspendLayout()
        TabPage1.SuspendLayout()
        TabPage2.SuspendLayout()
        CType(SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer1.Panel1.SuspendLayout()
        SplitContainer1.Panel2.SuspendLayout()
        SplitContainer1.SuspendLayout()
        物料群組1_P.SuspendLayout()
        物料群組_Panel.SuspendLayout()
        Me.SuspendLayout()
        ' 
        ' 空間1
        ' 
        空間1.BackColor = Color.White
        空間1.BorderStyle = BorderStyle.FixedSingle
        空間1.Controls.Add(查詢_bt)
        空間1.Controls.Add(市構件_bt)
        空間1.Controls.Add(物料清單_dgv)
        空間1.Controls.Add(大間距_ch)
        空間1.Controls.Add(主項目_cb)
        空間1.Controls.Add(群組編碼_lb)
        空間1.Controls.Add(料號1_tb)
        空間1.Controls.Add(搜尋_bt)
        空間1.Controls.Add(小間距_ch)
        空間1.Controls.Add(中間距_ch)
        空間1.Controls.Add(新群組1_cb)
        空間1.Controls.Add(料號_lb)
        空間1.Controls.Add(Label8)
        空間1.Controls.Add(物料規格_dgv)
        空間1.Controls.Add(查詢_tb)
        空間1.Dock = DockStyle.Fill
        空間1.Location = New Point(3, 3)
        空間1.Name = "空間1"
        空間1.Size = New Size(469, 637)
        空間1.TabIndex = 1415
        ' 
        ' 查詢_bt
        ' 
        查詢_bt.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        查詢_bt.BackColor = Color.White
        查詢_bt.BackgroundImage = My.Resources.Resources.Search
        查詢_bt.BackgroundImageLayout = ImageLayout.Zoom
        查詢_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        查詢_bt.ForeColor = Color.Blue
        查詢_bt.Location = New Point(438, 372)
        查詢_bt.Name = "查詢_bt"
        查詢_bt.Size = New Size(25, 25)
        查詢_bt.TabIndex = 1875
        查詢_bt.UseVisualStyleBackColor = False
        ' 
        ' 市構件_bt
        ' 
        市構件_bt.BackColor = Color.White
        市構件_bt.BackgroundImage = My.Resources.Resources.buy1
        市構件_bt.BackgroundImageLayout = ImageLayout.Zoom
        市構件_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        市構件_bt.ForeColor = Color.Blue
        市構件_bt.Location = New Point(360, 3)
        市構件_bt.Name = "市構件_bt"
        市構件_bt.Size = New Size(49, 49)
        市構件_bt.TabIndex = 1873
        市構件_bt.UseVisualStyleBackColor = False
        ' 
        ' 物料清單_dgv
        ' 
        DataGridViewCellStyle1.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(255))
        物料清單_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        物料清單_dgv.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        物料清單_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        物料清單_dgv.BackgroundColor = Color.White
        物料清單_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料清單_dgv.Location = New Point(2, 53)
        物料清單_dgv.Name = "物料清單_dgv"
        物料清單_dgv.RowHeadersWidth = 5
        DataGridViewCellStyle2.Font = New Font("微軟正黑體", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        DataGridViewCellStyle2.WrapMode = DataGridViewTriState.True
        物料清單_dgv.RowsDefaultCellStyle = DataGridViewCellStyle2
        物料清單_dgv.RowTemplate.Height = 24
        物料清單_dgv.Size = New Size(463, 317)
        物料清單_dgv.TabIndex = 1338
        ' Its query carries the picture field 圖檔: the image column is made under Mono too
        Mono圖片欄.補圖片欄(物料清單_dgv)
        ' 
        ' 大間距_ch
        ' 
        大間距_ch.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        大間距_ch.AutoSize = True
        大間距_ch.Location = New Point(398, 375)
        大間距_ch.Name = "大間距_ch"
        大間距_ch.Size = New Size(39, 20)
        大間距_ch.TabIndex = 1348
        大間距_ch.Text = "L3"
        大間距_ch.UseVisualStyleBackColor = True
        ' 
        ' 主項目_cb
        ' 
        主項目_cb.DropDownStyle = ComboBoxStyle.DropDownList
        主項目_cb.FormattingEnabled = True
        主項目_cb.Items.AddRange(FH_ERP_SYS.主項清單())
        主項目_cb.Location = New Point(67, 3)
        主項目_cb.Name = "主項目_cb"
        主項目_cb.Size = New Size(236, 24)
        主項目_cb.TabIndex = 1418
        ' 
        ' 群組編碼_lb
        ' 
        群組編碼_lb.AutoSize = True
        群組編碼_lb.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(192))
        群組編碼_lb.Location = New Point(3, 32)
        群組編碼_lb.Name = "群組編碼_lb"
        群組編碼_lb.Size = New Size(64, 16)
        群組編碼_lb.TabIndex = 1341
        群組編碼_lb.Text = "群 組 編 碼"
        群組編碼_lb.TextAlign = ContentAlignment.TopRight
        ' 
        ' 料號1_tb
        ' 
        料號1_tb.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        料號1_tb.Location = New Point(71, 373)
        料號1_tb.Name = "料號1_tb"
        料號1_tb.Size = New Size(175, 23)
        料號1_tb.TabIndex = 1416
        ' 
        ' 搜尋_bt
        ' 
        搜尋_bt.BackgroundImage = My.Resources.Resources.Search
        搜尋_bt.BackgroundImageLayout = ImageLayout.Zoom
        搜尋_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        搜尋_bt.ForeColor = Color.Black
        搜尋_bt.Location = New Point(309, 3)
        搜尋_bt.Name = "搜尋_bt"
        搜尋_bt.Size = New Size(49, 49)
        搜尋_bt.TabIndex = 1344
        搜尋_bt.UseVisualStyleBackColor = True
        ' 
        ' 小間距_ch
        ' 
        小間距_ch.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        小間距_ch.AutoSize = True
        小間距_ch.Checked = True
        小間距_ch.CheckState = CheckState.Checked
        小間距_ch.Location = New Point(308, 375)
        小間距_ch.Name = "小間距_ch"
        小間距_ch.Size = New Size(39, 20)
        小間距_ch.TabIndex = 1346
        小間距_ch.Text = "L1"
        小間距_ch.UseVisualStyleBackColor = True
        ' 
        ' 中間距_ch
        ' 
        中間距_ch.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        中間距_ch.AutoSize = True
        中間距_ch.Location = New Point(353, 375)
        中間距_ch.Name = "中間距_ch"
        中間距_ch.Size = New Size(39, 20)
        中間距_ch.TabIndex = 1347
        中間距_ch.Text = "L2"
        中間距_ch.UseVisualStyleBackColor = True
        ' 
        ' 新群組1_cb
        ' 
        新群組1_cb.DropDownStyle = ComboBoxStyle.Simple
        新群組1_cb.FormattingEnabled = True
        新群組1_cb.Items.AddRange(New Object() {"2019"})
        新群組1_cb.Location = New Point(68, 28)
        新群組1_cb.Name = "新群組1_cb"
        新群組1_cb.Size = New Size(235, 24)
        新群組1_cb.TabIndex = 1358
        ' 
        ' 料號_lb
        ' 
        料號_lb.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        料號_lb.Location = New Point(4, 376)
        料號_lb.Name = "料號_lb"
        料號_lb.Size = New Size(68, 16)
        料號_lb.TabIndex = 1417
        料號_lb.Text = "Bagian No"
        料號_lb.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(192))
        Label8.Location = New Point(3, 7)
        Label8.Name = "Label8"
        Label8.Size = New Size(64, 16)
        Label8.TabIndex = 1419
        Label8.Text = "主   項    目"
        Label8.TextAlign = ContentAlignment.TopRight
        ' 
        ' 物料規格_dgv
        ' 
        DataGridViewCellStyle3.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        物料規格_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        物料規格_dgv.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        物料規格_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        物料規格_dgv.BackgroundColor = Color.White
        物料規格_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料規格_dgv.Location = New Point(2, 397)
        物料規格_dgv.Name = "物料規格_dgv"
        物料規格_dgv.RowHeadersWidth = 5
        DataGridViewCellStyle4.Font = New Font("微軟正黑體", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        DataGridViewCellStyle4.WrapMode = DataGridViewTriState.True
        物料規格_dgv.RowsDefaultCellStyle = DataGridViewCellStyle4
        物料規格_dgv.RowTemplate.Height = 24
        物料規格_dgv.Size = New Size(463, 237)
        物料規格_dgv.TabIndex = 1339
        ' 
        ' 查詢_tb
        ' 
        查詢_tb.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        查詢_tb.Location = New Point(319, 406)
        查詢_tb.Name = "查詢_tb"
        查詢_tb.Size = New Size(115, 23)
        查詢_tb.TabIndex = 1874
        ' 
        ' Panel1
        ' 
        Panel1.BackColor = Color.Gainsboro
        Panel1.BorderStyle = BorderStyle.FixedSingle
        Panel1.Controls.Add(明細流水_tb)
        Panel1.Controls.Add(選擇項1_tb)
        Panel1.Controls.Add(項目流水_tb)
        Panel1.Controls.Add(選擇項3_tb)
        Panel1.Controls.Add(選擇項2_tb)
        Panel1.Controls.Add(DGV位置2)
        Panel1.Controls.Add(DGV位置1)
        Panel1.Controls.Add(Y_2_tb)
        Panel1.Controls.Add(Y_3_tb)
        Panel1.Controls.Add(群組編碼_cb)
        Panel1.Controls.Add(X_2_tb)
        Panel1.Controls.Add(X_3_tb)
        Panel1.Controls.Add(群組碼_tb)
        Panel1.Location = New Point(4, 173)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(422, 88)
        Panel1.TabIndex = 1398
        ' 
        ' 明細流水_tb
        ' 
        明細流水_tb.Location = New Point(309, 29)
        明細流水_tb.Name = "明細流水_tb"
        明細流水_tb.Size = New Size(101, 23)
        明細流水_tb.TabIndex = 1436
        ' 
        ' 選擇項1_tb
        ' 
        選擇項1_tb.Enabled = False
        選擇項1_tb.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        選擇項1_tb.Location = New Point(251, 55)
        選擇項1_tb.Name = "選擇項1_tb"
        選擇項1_tb.Size = New Size(50, 23)
        選擇項1_tb.TabIndex = 1435
        選擇項1_tb.TextAlign = HorizontalAlignment.Center
        ' 
        ' 項目流水_tb
        ' 
        項目流水_tb.Location = New Point(309, 3)
        項目流水_tb.Name = "項目流水_tb"
        項目流水_tb.Size = New Size(101, 23)
        項目流水_tb.TabIndex = 1434
        ' 
        ' 選擇項3_tb
        ' 
        選擇項3_tb.Enabled = False
        選擇項3_tb.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        選擇項3_tb.Location = New Point(170, 29)
        選擇項3_tb.Name = "選擇項3_tb"
        選擇項3_tb.Size = New Size(50, 23)
        選擇項3_tb.TabIndex = 1433
        選擇項3_tb.TextAlign = HorizontalAlignment.Center
        ' 
        ' 選擇項2_tb
        ' 
        選擇項2_tb.Enabled = False
        選擇項2_tb.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        選擇項2_tb.Location = New Point(253, 2)
        選擇項2_tb.Name = "選擇項2_tb"
        選擇項2_tb.Size = New Size(50, 23)
        選擇項2_tb.TabIndex = 1430
        選擇項2_tb.TextAlign = HorizontalAlignment.Center
        ' 
        ' DGV位置2
        ' 
        DGV位置2.Location = New Point(212, 3)
        DGV位置2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        DGV位置2.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        DGV位置2.Name = "DGV位置2"
        DGV位置2.Size = New Size(40, 23)
        DGV位置2.TabIndex = 1355
        DGV位置2.TextAlign = HorizontalAlignment.Right
        DGV位置2.ThousandsSeparator = True
        ' 
        ' DGV位置1
        ' 
        DGV位置1.Location = New Point(170, 3)
        DGV位置1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        DGV位置1.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        DGV位置1.Name = "DGV位置1"
        DGV位置1.Size = New Size(40, 23)
        DGV位置1.TabIndex = 1354
        DGV位置1.TextAlign = HorizontalAlignment.Right
        DGV位置1.ThousandsSeparator = True
        ' 
        ' Y_2_tb
        ' 
        Y_2_tb.Enabled = False
        Y_2_tb.ForeColor = Color.Red
        Y_2_tb.Location = New Point(211, 55)
        Y_2_tb.Name = "Y_2_tb"
        Y_2_tb.Size = New Size(35, 23)
        Y_2_tb.TabIndex = 1375
        Y_2_tb.TextAlign = HorizontalAlignment.Center
        ' 
        ' Y_3_tb
        ' 
        Y_3_tb.Enabled = False
        Y_3_tb.Location = New Point(266, 29)
        Y_3_tb.Name = "Y_3_tb"
        Y_3_tb.Size = New Size(35, 23)
        Y_3_tb.TabIndex = 1375
        Y_3_tb.TextAlign = HorizontalAlignment.Center
        ' 
        ' 群組編碼_cb
        ' 
        群組編碼_cb.DropDownStyle = ComboBoxStyle.DropDownList
        群組編碼_cb.FormattingEnabled = True
        群組編碼_cb.Items.AddRange(New Object() {"2019"})
        群組編碼_cb.Location = New Point(1, 2)
        群組編碼_cb.Name = "群組編碼_cb"
        群組編碼_cb.Size = New Size(81, 24)
        群組編碼_cb.TabIndex = 1340
        ' 
        ' X_2_tb
        ' 
        X_2_tb.Enabled = False
        X_2_tb.ForeColor = Color.Red
        X_2_tb.Location = New Point(170, 55)
        X_2_tb.Name = "X_2_tb"
        X_2_tb.Size = New Size(35, 23)
        X_2_tb.TabIndex = 1374
        X_2_tb.TextAlign = HorizontalAlignment.Center
        ' 
        ' X_3_tb
        ' 
        X_3_tb.Enabled = False
        X_3_tb.Location = New Point(225, 29)
        X_3_tb.Name = "X_3_tb"
        X_3_tb.Size = New Size(35, 23)
        X_3_tb.TabIndex = 1374
        X_3_tb.TextAlign = HorizontalAlignment.Center
        ' 
        ' 群組碼_tb
        ' 
        群組碼_tb.Location = New Point(85, 3)
        群組碼_tb.Name = "群組碼_tb"
        群組碼_tb.Size = New Size(82, 23)
        群組碼_tb.TabIndex = 1349
        ' 
        ' BOM表控制_dgv
        ' 
        DataGridViewCellStyle5.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(255))
        BOM表控制_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        BOM表控制_dgv.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        BOM表控制_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        BOM表控制_dgv.BackgroundColor = Color.White
        BOM表控制_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        BOM表控制_dgv.Location = New Point(1, 126)
        BOM表控制_dgv.Name = "BOM表控制_dgv"
        BOM表控制_dgv.RowHeadersWidth = 5
        DataGridViewCellStyle6.Font = New Font("微軟正黑體", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        DataGridViewCellStyle6.WrapMode = DataGridViewTriState.True
        BOM表控制_dgv.RowsDefaultCellStyle = DataGridViewCellStyle6
        BOM表控制_dgv.RowTemplate.Height = 24
        BOM表控制_dgv.Size = New Size(203, 553)
        BOM表控制_dgv.TabIndex = 1339
        ' 
        ' BOM表明細_dgv
        ' 
        BOM表明細_dgv.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        BOM表明細_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        BOM表明細_dgv.BackgroundColor = Color.White
        BOM表明細_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        BOM表明細_dgv.Location = New Point(203, 126)
        BOM表明細_dgv.Name = "BOM表明細_dgv"
        BOM表明細_dgv.RowHeadersWidth = 5
        DataGridViewCellStyle7.Font = New Font("微軟正黑體", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        DataGridViewCellStyle7.WrapMode = DataGridViewTriState.True
        BOM表明細_dgv.RowsDefaultCellStyle = DataGridViewCellStyle7
        BOM表明細_dgv.RowTemplate.Height = 24
        BOM表明細_dgv.Size = New Size(649, 553)
        BOM表明細_dgv.TabIndex = 1340
        ' 
        ' 群組碼中1_cb
        ' 
        群組碼中1_cb.DropDownStyle = ComboBoxStyle.Simple
        群組碼中1_cb.ForeColor = Color.Blue
        群組碼中1_cb.FormattingEnabled = True
        群組碼中1_cb.Items.AddRange(New Object() {"", "第一期", "第二期", "第三期", "第四期", "第五期", "第六期", "第七期", "第八期", "第九期", "第十期"})
        群組碼中1_cb.Location = New Point(40, 2)
        群組碼中1_cb.Name = "群組碼中1_cb"
        群組碼中1_cb.Size = New Size(196, 24)
        群組碼中1_cb.TabIndex = 1822
        ' 
        ' 選取主項_tb
        ' 
        選取主項_tb.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        選取主項_tb.BackColor = Color.Peru
        選取主項_tb.Location = New Point(204, 30)
        選取主項_tb.Multiline = True
        選取主項_tb.Name = "選取主項_tb"
        選取主項_tb.Size = New Size(211, 32)
        選取主項_tb.TabIndex = 1681
        ' 
        ' BOM表控制1_dgv
        ' 
        DataGridViewCellStyle8.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        BOM表控制1_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        BOM表控制1_dgv.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        BOM表控制1_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        BOM表控制1_dgv.BackgroundColor = Color.White
        BOM表控制1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        BOM表控制1_dgv.Location = New Point(241, 1)
        BOM表控制1_dgv.Name = "BOM表控制1_dgv"
        BOM表控制1_dgv.RowHeadersWidth = 5
        BOM表控制1_dgv.RowTemplate.Height = 24
        BOM表控制1_dgv.Size = New Size(233, 119)
        BOM表控制1_dgv.TabIndex = 1675
        ' 
        ' 合約編號_tb
        ' 
        合約編號_tb.BorderStyle = BorderStyle.FixedSingle
        合約編號_tb.Enabled = False
        合約編號_tb.Location = New Point(40, 28)
        合約編號_tb.Multiline = True
        合約編號_tb.Name = "合約編號_tb"
        合約編號_tb.Size = New Size(196, 46)
        合約編號_tb.TabIndex = 1678
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        Label7.Location = New Point(3, 30)
        Label7.Name = "Label7"
        Label7.Size = New Size(31, 16)
        Label7.TabIndex = 1419
        Label7.Text = "項目"
        Label7.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' 關鍵字搜尋_tb
        ' 
        關鍵字搜尋_tb.Location = New Point(169, 172)
        關鍵字搜尋_tb.Name = "關鍵字搜尋_tb"
        關鍵字搜尋_tb.Size = New Size(104, 23)
        關鍵字搜尋_tb.TabIndex = 1418
        ' 
        ' Label40
        ' 
        Label40.AutoSize = True
        Label40.BackColor = SystemColors.Control
        Label40.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        Label40.Location = New Point(3, 6)
        Label40.Name = "Label40"
        Label40.Size = New Size(31, 16)
        Label40.TabIndex = 1823
        Label40.Text = "群組"
        Label40.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' BOM表明細1_dgv
        ' 
        BOM表明細1_dgv.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        BOM表明細1_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        BOM表明細1_dgv.BackgroundColor = Color.White
        BOM表明細1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        BOM表明細1_dgv.Location = New Point(2, 121)
        BOM表明細1_dgv.Name = "BOM表明細1_dgv"
        BOM表明細1_dgv.RowHeadersWidth = 5
        DataGridViewCellStyle9.Font = New Font("微軟正黑體", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        DataGridViewCellStyle9.WrapMode = DataGridViewTriState.True
        BOM表明細1_dgv.RowsDefaultCellStyle = DataGridViewCellStyle9
        BOM表明細1_dgv.RowTemplate.Height = 24
        BOM表明細1_dgv.Size = New Size(472, 520)
        BOM表明細1_dgv.TabIndex = 1677
        ' 
        ' 詳細資料2_ch
        ' 
        詳細資料2_ch.AutoSize = True
        詳細資料2_ch.Location = New Point(438, 53)
        詳細資料2_ch.Name = "詳細資料2_ch"
        詳細資料2_ch.Size = New Size(74, 20)
        詳細資料2_ch.TabIndex = 1835
        詳細資料2_ch.Text = "詳細資料"
        詳細資料2_ch.UseVisualStyleBackColor = True
        ' 
        ' Label32
        ' 
        Label32.ImageAlign = ContentAlignment.MiddleRight
        Label32.Location = New Point(518, 55)
        Label32.Name = "Label32"
        Label32.Size = New Size(32, 16)
        Label32.TabIndex = 1822
        Label32.Text = "料號"
        ' 
        ' 料號_tb
        ' 
        料號_tb.BorderStyle = BorderStyle.FixedSingle
        料號_tb.Enabled = False
        料號_tb.Location = New Point(551, 51)
        料號_tb.Name = "料號_tb"
        料號_tb.ReadOnly = True
        料號_tb.Size = New Size(165, 23)
        料號_tb.TabIndex = 1821
        ' 
        ' 修改明細表上的材料指定_bt
        ' 
        修改明細表上的材料指定_bt.BackgroundImage = My.Resources.Resources.Shipping3
        修改明細表上的材料指定_bt.BackgroundImageLayout = ImageLayout.Zoom
        修改明細表上的材料指定_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        修改明細表上的材料指定_bt.ForeColor = Color.Purple
        修改明細表上的材料指定_bt.Location = New Point(418, 3)
        修改明細表上的材料指定_bt.Name = "修改明細表上的材料指定_bt"
        修改明細表上的材料指定_bt.Size = New Size(120, 45)
        修改明細表上的材料指定_bt.TabIndex = 1820
        修改明細表上的材料指定_bt.UseVisualStyleBackColor = True
        ' 
        ' 選擇材料新增到明細表_bt
        ' 
        選擇材料新增到明細表_bt.BackgroundImage = My.Resources.Resources.Shipping4
        選擇材料新增到明細表_bt.BackgroundImageLayout = ImageLayout.Zoom
        選擇材料新增到明細表_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        選擇材料新增到明細表_bt.ForeColor = Color.Purple
        選擇材料新增到明細表_bt.Location = New Point(298, 3)
        選擇材料新增到明細表_bt.Name = "選擇材料新增到明細表_bt"
        選擇材料新增到明細表_bt.Size = New Size(120, 45)
        選擇材料新增到明細表_bt.TabIndex = 1819
        選擇材料新增到明細表_bt.UseVisualStyleBackColor = True
        ' 
        ' 新增資料2_bt
        ' 
        新增資料2_bt.BackgroundImage = My.Resources.Resources.add_2
        新增資料2_bt.BackgroundImageLayout = ImageLayout.Zoom
        新增資料2_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        新增資料2_bt.ForeColor = Color.Blue
        新增資料2_bt.Location = New Point(252, 3)
        新增資料2_bt.Name = "新增資料2_bt"
        新增資料2_bt.Size = New Size(45, 45)
        新增資料2_bt.TabIndex = 1817
        新增資料2_bt.UseVisualStyleBackColor = True
        ' 
        ' 總表選擇刪除1_bt
        ' 
        總表選擇刪除1_bt.BackgroundImage = My.Resources.Resources.Close
        總表選擇刪除1_bt.BackgroundImageLayout = ImageLayout.Zoom
        總表選擇刪除1_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        總表選擇刪除1_bt.ForeColor = Color.Red
        總表選擇刪除1_bt.Location = New Point(673, 3)
        總表選擇刪除1_bt.Name = "總表選擇刪除1_bt"
        總表選擇刪除1_bt.Size = New Size(45, 45)
        總表選擇刪除1_bt.TabIndex = 1818
        總表選擇刪除1_bt.UseVisualStyleBackColor = True
        ' 
        ' 排序2_bt
        ' 
        排序2_bt.BackgroundImage = My.Resources.Resources.Filter_List
        排序2_bt.BackgroundImageLayout = ImageLayout.Zoom
        排序2_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        排序2_bt.ForeColor = Color.Green
        排序2_bt.Location = New Point(583, 3)
        排序2_bt.Name = "排序2_bt"
        排序2_bt.Size = New Size(45, 45)
        排序2_bt.TabIndex = 1816
        排序2_bt.UseVisualStyleBackColor = True
        ' 
        ' 主項目_tb
        ' 
        主項目_tb.BorderStyle = BorderStyle.FixedSingle
        主項目_tb.Location = New Point(32, 78)
        主項目_tb.Multiline = True
        主項目_tb.Name = "主項目_tb"
        主項目_tb.Size = New Size(196, 46)
        主項目_tb.TabIndex = 1814
        ' 
        ' 項目_tb
        ' 
        項目_tb.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        項目_tb.BorderStyle = BorderStyle.FixedSingle
        項目_tb.Location = New Point(231, 75)
        項目_tb.Margin = New Padding(3, 4, 3, 4)
        項目_tb.Multiline = True
        項目_tb.Name = "項目_tb"
        項目_tb.Size = New Size(487, 49)
        項目_tb.TabIndex = 1813
        ' 
        ' 刪除專案_bt
        ' 
        刪除專案_bt.BackgroundImage = My.Resources.Resources.GarbageEmpty
        刪除專案_bt.BackgroundImageLayout = ImageLayout.Zoom
        刪除專案_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        刪除專案_bt.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        刪除專案_bt.Location = New Point(176, 3)
        刪除專案_bt.Name = "刪除專案_bt"
        刪除專案_bt.Size = New Size(45, 45)
        刪除專案_bt.TabIndex = 1811
        刪除專案_bt.UseVisualStyleBackColor = True
        ' 
        ' 存檔_bt
        ' 
        存檔_bt.BackgroundImage = My.Resources.Resources.SAVER
        存檔_bt.BackgroundImageLayout = ImageLayout.Zoom
        存檔_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        存檔_bt.ForeColor = Color.Green
        存檔_bt.Location = New Point(628, 3)
        存檔_bt.Name = "存檔_bt"
        存檔_bt.Size = New Size(45, 45)
        存檔_bt.TabIndex = 1809
        存檔_bt.UseVisualStyleBackColor = True
        ' 
        ' 新建_bt
        ' 
        新建_bt.BackgroundImage = My.Resources.Resources.New_Folder
        新建_bt.BackgroundImageLayout = ImageLayout.Zoom
        新建_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        新建_bt.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        新建_bt.Location = New Point(131, 3)
        新建_bt.Name = "新建_bt"
        新建_bt.Size = New Size(45, 45)
        新建_bt.TabIndex = 1808
        新建_bt.UseVisualStyleBackColor = True
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(1, 79)
        Label1.Name = "Label1"
        Label1.Size = New Size(31, 16)
        Label1.TabIndex = 1815
        Label1.Text = "項目"
        Label1.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' 群組設定_bt
        ' 
        群組設定_bt.BackgroundImage = My.Resources.Resources.setup
        群組設定_bt.BackgroundImageLayout = ImageLayout.Zoom
        群組設定_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        群組設定_bt.ForeColor = Color.Blue
        群組設定_bt.Location = New Point(3, 3)
        群組設定_bt.Name = "群組設定_bt"
        群組設定_bt.Size = New Size(45, 45)
        群組設定_bt.TabIndex = 1833
        群組設定_bt.UseVisualStyleBackColor = True
        ' 
        ' 群組碼中_cb
        ' 
        群組碼中_cb.DropDownStyle = ComboBoxStyle.Simple
        群組碼中_cb.FormattingEnabled = True
        群組碼中_cb.Items.AddRange(New Object() {"2019"})
        群組碼中_cb.Location = New Point(32, 53)
        群組碼中_cb.Name = "群組碼中_cb"
        群組碼中_cb.Size = New Size(196, 24)
        群組碼中_cb.TabIndex = 1830
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Location = New Point(1, 56)
        Label5.Name = "Label5"
        Label5.Size = New Size(31, 16)
        Label5.TabIndex = 1829
        Label5.Text = "群組"
        Label5.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(234, 56)
        Label2.Name = "Label2"
        Label2.Size = New Size(60, 16)
        Label2.TabIndex = 1825
        Label2.Text = "物料/名稱"
        Label2.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' 群組碼印_cb
        ' 
        群組碼印_cb.FormattingEnabled = True
        群組碼印_cb.Items.AddRange(New Object() {"2019"})
        群組碼印_cb.Location = New Point(82, 84)
        群組碼印_cb.Name = "群組碼印_cb"
        群組碼印_cb.Size = New Size(115, 24)
        群組碼印_cb.TabIndex = 1832
        ' 
        ' 申請數_nud
        ' 
        申請數_nud.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        申請數_nud.Location = New Point(323, 4)
        申請數_nud.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        申請數_nud.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        申請數_nud.Name = "申請數_nud"
        申請數_nud.Size = New Size(78, 23)
        申請數_nud.TabIndex = 1824
        申請數_nud.TextAlign = HorizontalAlignment.Center
        ' 
        ' 申請數_lb
        ' 
        申請數_lb.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        申請數_lb.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(192))
        申請數_lb.Location = New Point(261, 7)
        申請數_lb.Name = "申請數_lb"
        申請數_lb.Size = New Size(59, 16)
        申請數_lb.TabIndex = 1823
        申請數_lb.Text = "Kuantitas"
        申請數_lb.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' 等待翻譯_tim
        ' 
        等待翻譯_tim.Interval = 500
        ' 
        ' 等待翻譯1_tim
        ' 
        等待翻譯1_tim.Interval = 500
        ' 
        ' ToolTip1
        ' 
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 500
        ToolTip1.IsBalloon = True
        ToolTip1.ReshowDelay = 100
        ToolTip1.ToolTipTitle = "illustrate"
        ' 
        ' Panel2
        ' 
        Panel2.Controls.Add(關鍵字_bt)
        Panel2.Controls.Add(項目流水1_tb)
        Panel2.Controls.Add(群組碼1_cb)
        Panel2.Controls.Add(群組碼印1_cb)
        Panel2.Controls.Add(選取主項_tb)
        Panel2.Controls.Add(項6_tb)
        Panel2.Controls.Add(項5_tb)
        Panel2.Controls.Add(項4_tb)
        Panel2.Controls.Add(項3_tb)
        Panel2.Controls.Add(Panel1)
        Panel2.Controls.Add(項2_tb)
        Panel2.Controls.Add(項1_tb)
        Panel2.Controls.Add(群組碼_cb)
        Panel2.Controls.Add(申請數_nud)
        Panel2.Controls.Add(申請數_lb)
        Panel2.Controls.Add(群組碼印_cb)
        Panel2.Location = New Point(649, 170)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(443, 388)
        Panel2.TabIndex = 1837
        ' 
        ' 關鍵字_bt
        ' 
        關鍵字_bt.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        關鍵字_bt.BackColor = Color.White
        關鍵字_bt.BackgroundImage = My.Resources.Resources.Search
        關鍵字_bt.BackgroundImageLayout = ImageLayout.Zoom
        關鍵字_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        關鍵字_bt.ForeColor = Color.Blue
        關鍵字_bt.Location = New Point(6, 7)
        關鍵字_bt.Name = "關鍵字_bt"
        關鍵字_bt.Size = New Size(54, 48)
        關鍵字_bt.TabIndex = 1849
        關鍵字_bt.UseVisualStyleBackColor = False
        ' 
        ' 項目流水1_tb
        ' 
        項目流水1_tb.Location = New Point(200, 142)
        項目流水1_tb.Name = "項目流水1_tb"
        項目流水1_tb.Size = New Size(101, 23)
        項目流水1_tb.TabIndex = 1846
        ' 
        ' 群組碼1_cb
        ' 
        群組碼1_cb.FormattingEnabled = True
        群組碼1_cb.Items.AddRange(New Object() {"2019"})
        群組碼1_cb.Location = New Point(19, 142)
        群組碼1_cb.Name = "群組碼1_cb"
        群組碼1_cb.Size = New Size(57, 24)
        群組碼1_cb.TabIndex = 1845
        ' 
        ' 群組碼印1_cb
        ' 
        群組碼印1_cb.FormattingEnabled = True
        群組碼印1_cb.Items.AddRange(New Object() {"2019"})
        群組碼印1_cb.Location = New Point(82, 142)
        群組碼印1_cb.Name = "群組碼印1_cb"
        群組碼印1_cb.Size = New Size(115, 24)
        群組碼印1_cb.TabIndex = 1844
        ' 
        ' 項6_tb
        ' 
        項6_tb.BorderStyle = BorderStyle.FixedSingle
        項6_tb.Enabled = False
        項6_tb.Location = New Point(334, 113)
        項6_tb.Name = "項6_tb"
        項6_tb.ReadOnly = True
        項6_tb.Size = New Size(57, 23)
        項6_tb.TabIndex = 1843
        ' 
        ' 項5_tb
        ' 
        項5_tb.BorderStyle = BorderStyle.FixedSingle
        項5_tb.Enabled = False
        項5_tb.Location = New Point(271, 113)
        項5_tb.Name = "項5_tb"
        項5_tb.ReadOnly = True
        項5_tb.Size = New Size(57, 23)
        項5_tb.TabIndex = 1842
        ' 
        ' 項4_tb
        ' 
        項4_tb.BorderStyle = BorderStyle.FixedSingle
        項4_tb.Enabled = False
        項4_tb.Location = New Point(208, 113)
        項4_tb.Name = "項4_tb"
        項4_tb.ReadOnly = True
        項4_tb.Size = New Size(57, 23)
        項4_tb.TabIndex = 1841
        ' 
        ' 項3_tb
        ' 
        項3_tb.BorderStyle = BorderStyle.FixedSingle
        項3_tb.Enabled = False
        項3_tb.Location = New Point(145, 113)
        項3_tb.Name = "項3_tb"
        項3_tb.ReadOnly = True
        項3_tb.Size = New Size(57, 23)
        項3_tb.TabIndex = 1840
        ' 
        ' 項2_tb
        ' 
        項2_tb.BorderStyle = BorderStyle.FixedSingle
        項2_tb.Enabled = False
        項2_tb.Location = New Point(82, 113)
        項2_tb.Name = "項2_tb"
        項2_tb.ReadOnly = True
        項2_tb.Size = New Size(57, 23)
        項2_tb.TabIndex = 1839
        ' 
        ' 項1_tb
        ' 
        項1_tb.BorderStyle = BorderStyle.FixedSingle
        項1_tb.Enabled = False
        項1_tb.Location = New Point(19, 113)
        項1_tb.Name = "項1_tb"
        項1_tb.ReadOnly = True
        項1_tb.Size = New Size(57, 23)
        項1_tb.TabIndex = 1838
        ' 
        ' 群組碼_cb
        ' 
        群組碼_cb.FormattingEnabled = True
        群組碼_cb.Items.AddRange(New Object() {"2019"})
        群組碼_cb.Location = New Point(19, 84)
        群組碼_cb.Name = "群組碼_cb"
        群組碼_cb.Size = New Size(57, 24)
        群組碼_cb.TabIndex = 1837
        ' 
        ' 物料圖1_pb
        ' 
        物料圖1_pb.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        物料圖1_pb.BackColor = Color.White
        物料圖1_pb.BackgroundImageLayout = ImageLayout.Stretch
        物料圖1_pb.BorderStyle = BorderStyle.Fixed3D
        物料圖1_pb.Location = New Point(1215, 2)
        物料圖1_pb.Margin = New Padding(3, 4, 3, 4)
        物料圖1_pb.Name = "物料圖1_pb"
        物料圖1_pb.Size = New Size(131, 123)
        物料圖1_pb.TabIndex = 1416
        物料圖1_pb.TabStop = False
        ' 
        ' TabControl2
        ' 
        TabControl2.Appearance = TabAppearance.Buttons
        TabControl2.Controls.Add(TabPage1)
        TabControl2.Controls.Add(TabPage2)
        TabControl2.Dock = DockStyle.Fill
        TabControl2.Location = New Point(0, 0)
        TabControl2.Name = "TabControl2"
        TabControl2.SelectedIndex = 0
        TabControl2.Size = New Size(487, 679)
        TabControl2.TabIndex = 1838
        ' 
        ' TabPage1
        ' 
        TabPage1.BorderStyle = BorderStyle.Fixed3D
        TabPage1.Controls.Add(空間1)
        TabPage1.Location = New Point(4, 28)
        TabPage1.Name = "TabPage1"
        TabPage1.Padding = New Padding(3)
        TabPage1.Size = New Size(479, 647)
        TabPage1.TabIndex = 0
        TabPage1.Text = "物料庫"
        TabPage1.UseVisualStyleBackColor = True
        ' 
        ' TabPage2
        ' 
        TabPage2.BorderStyle = BorderStyle.Fixed3D
        TabPage2.Controls.Add(全部取消_bt)
        TabPage2.Controls.Add(全部選擇_bt)
        TabPage2.Controls.Add(新增資料1_bt)
        TabPage2.Controls.Add(群組碼中1_cb)
        TabPage2.Controls.Add(Label7)
        TabPage2.Controls.Add(BOM表控制1_dgv)
        TabPage2.Controls.Add(合約編號_tb)
        TabPage2.Controls.Add(BOM表明細1_dgv)
        TabPage2.Controls.Add(關鍵字搜尋_tb)
        TabPage2.Controls.Add(Label40)
        TabPage2.Location = New Point(4, 28)
        TabPage2.Name = "TabPage2"
        TabPage2.Padding = New Padding(3)
        TabPage2.Size = New Size(479, 647)
        TabPage2.TabIndex = 1
        TabPage2.Text = "BOM表"
        TabPage2.UseVisualStyleBackColor = True
        ' 
        ' 全部取消_bt
        ' 
        全部取消_bt.Location = New Point(2, 97)
        全部取消_bt.Name = "全部取消_bt"
        全部取消_bt.Size = New Size(105, 23)
        全部取消_bt.TabIndex = 1826
        全部取消_bt.Text = "全部取消"
        全部取消_bt.UseVisualStyleBackColor = True
        ' 
        ' 全部選擇_bt
        ' 
        全部選擇_bt.Location = New Point(2, 75)
        全部選擇_bt.Name = "全部選擇_bt"
        全部選擇_bt.Size = New Size(105, 23)
        全部選擇_bt.TabIndex = 1825
        全部選擇_bt.Text = "全部選擇"
        全部選擇_bt.UseVisualStyleBackColor = True
        ' 
        ' 新增資料1_bt
        ' 
        新增資料1_bt.BackgroundImage = My.Resources.Resources.Shipping4
        新增資料1_bt.BackgroundImageLayout = ImageLayout.Zoom
        新增資料1_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        新增資料1_bt.ForeColor = Color.Purple
        新增資料1_bt.Location = New Point(106, 75)
        新增資料1_bt.Name = "新增資料1_bt"
        新增資料1_bt.Size = New Size(130, 45)
        新增資料1_bt.TabIndex = 1824
        新增資料1_bt.UseVisualStyleBackColor = True
        ' 
        ' SplitContainer1
        ' 
        SplitContainer1.BorderStyle = BorderStyle.FixedSingle
        SplitContainer1.Dock = DockStyle.Fill
        SplitContainer1.Location = New Point(0, 0)
        SplitContainer1.Name = "SplitContainer1"
        ' 
        ' SplitContainer1.Panel1
        ' 
        SplitContainer1.Panel1.Controls.Add(TabControl2)
        ' 
        ' SplitContainer1.Panel2
        ' 
        SplitContainer1.Panel2.Controls.Add(物料群組1_P)
        SplitContainer1.Panel2.Controls.Add(檔案導入_ch)
        SplitContainer1.Panel2.Controls.Add(手工建立_ch)
        SplitContainer1.Panel2.Controls.Add(BOM表控制_dgv)
        SplitContainer1.Panel2.Controls.Add(BOM表明細_dgv)
        SplitContainer1.Panel2.Controls.Add(詳細資料2_ch)
        SplitContainer1.Panel2.Controls.Add(Label32)
        SplitContainer1.Panel2.Controls.Add(群組設定_bt)
        SplitContainer1.Panel2.Controls.Add(料號_tb)
        SplitContainer1.Panel2.Controls.Add(Label2)
        SplitContainer1.Panel2.Controls.Add(修改明細表上的材料指定_bt)
        SplitContainer1.Panel2.Controls.Add(選擇材料新增到明細表_bt)
        SplitContainer1.Panel2.Controls.Add(群組碼中_cb)
        SplitContainer1.Panel2.Controls.Add(新增資料2_bt)
        SplitContainer1.Panel2.Controls.Add(總表選擇刪除1_bt)
        SplitContainer1.Panel2.Controls.Add(新建_bt)
        SplitContainer1.Panel2.Controls.Add(排序2_bt)
        SplitContainer1.Panel2.Controls.Add(存檔_bt)
        SplitContainer1.Panel2.Controls.Add(主項目_tb)
        SplitContainer1.Panel2.Controls.Add(刪除專案_bt)
        SplitContainer1.Panel2.Controls.Add(項目_tb)
        SplitContainer1.Panel2.Controls.Add(Label5)
        SplitContainer1.Panel2.Controls.Add(Label1)
        SplitContainer1.Size = New Size(1350, 681)
        SplitContainer1.SplitterDistance = 489
        SplitContainer1.TabIndex = 1839
        ' 
        ' 物料群組1_P
        ' 
        物料群組1_P.BackColor = Color.Transparent
        物料群組1_P.BorderStyle = BorderStyle.FixedSingle
        物料群組1_P.Controls.Add(物料群組_Panel)
        物料群組1_P.Controls.Add(Label37)
        物料群組1_P.Controls.Add(Cancel_bt)
        物料群組1_P.Location = New Point(88, 195)
        物料群組1_P.Name = "物料群組1_P"
        物料群組1_P.Size = New Size(593, 329)
        物料群組1_P.TabIndex = 1866
        ' 
        ' 物料群組_Panel
        ' 
        物料群組_Panel.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        物料群組_Panel.BackColor = Color.White
        物料群組_Panel.BorderStyle = BorderStyle.Fixed3D
        物料群組_Panel.Controls.Add(說明_tb)
        物料群組_Panel.Controls.Add(不存入系統_ch)
        物料群組_Panel.Controls.Add(主項目2_tb)
        物料群組_Panel.Controls.Add(Label4)
        物料群組_Panel.Controls.Add(選路徑1_bt)
        物料群組_Panel.Controls.Add(Label3)
        物料群組_Panel.Controls.Add(路徑1_tb)
        物料群組_Panel.Location = New Point(3, 28)
        物料群組_Panel.Name = "物料群組_Panel"
        物料群組_Panel.Size = New Size(586, 297)
        物料群組_Panel.TabIndex = 1367
        ' 
        ' 說明_tb
        ' 
        說明_tb.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        說明_tb.BorderStyle = BorderStyle.FixedSingle
        說明_tb.Location = New Point(10, 58)
        說明_tb.Multiline = True
        說明_tb.Name = "說明_tb"
        說明_tb.ScrollBars = ScrollBars.Both
        說明_tb.Size = New Size(564, 232)
        說明_tb.TabIndex = 1839
        ' 
        ' 不存入系統_ch
        ' 
        不存入系統_ch.AutoSize = True
        不存入系統_ch.Location = New Point(488, 30)
        不存入系統_ch.Name = "不存入系統_ch"
        不存入系統_ch.Size = New Size(86, 20)
        不存入系統_ch.TabIndex = 1837
        不存入系統_ch.Text = "不存入系統"
        不存入系統_ch.UseVisualStyleBackColor = True
        ' 
        ' 主項目2_tb
        ' 
        主項目2_tb.BorderStyle = BorderStyle.FixedSingle
        主項目2_tb.Location = New Point(82, 29)
        主項目2_tb.Name = "主項目2_tb"
        主項目2_tb.Size = New Size(400, 23)
        主項目2_tb.TabIndex = 1816
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Location = New Point(8, 32)
        Label4.Name = "Label4"
        Label4.Size = New Size(55, 16)
        Label4.TabIndex = 1817
        Label4.Text = "項目名稱"
        Label4.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' 選路徑1_bt
        ' 
        選路徑1_bt.BackgroundImage = My.Resources.Resources.PortableComputer
        選路徑1_bt.BackgroundImageLayout = ImageLayout.Stretch
        選路徑1_bt.Location = New Point(535, 2)
        選路徑1_bt.Name = "選路徑1_bt"
        選路徑1_bt.Size = New Size(40, 26)
        選路徑1_bt.TabIndex = 13
        選路徑1_bt.UseVisualStyleBackColor = True
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(8, 7)
        Label3.Name = "Label3"
        Label3.Size = New Size(72, 16)
        Label3.TabIndex = 12
        Label3.Text = "BOM表檔案"
        ' 
        ' 路徑1_tb
        ' 
        路徑1_tb.BorderStyle = BorderStyle.FixedSingle
        路徑1_tb.Location = New Point(83, 3)
        路徑1_tb.Name = "路徑1_tb"
        路徑1_tb.Size = New Size(450, 23)
        路徑1_tb.TabIndex = 11
        ' 
        ' Label37
        ' 
        Label37.AutoSize = True
        Label37.Location = New Point(5, 7)
        Label37.Name = "Label37"
        Label37.Size = New Size(130, 16)
        Label37.TabIndex = 1375
        Label37.Text = "Excel-BOM表文件導入"
        ' 
        ' Cancel_bt
        ' 
        Cancel_bt.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Cancel_bt.BackColor = Color.FromArgb(CByte(255), CByte(128), CByte(128))
        Cancel_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        Cancel_bt.ForeColor = Color.Black
        Cancel_bt.Location = New Point(561, 2)
        Cancel_bt.Name = "Cancel_bt"
        Cancel_bt.Size = New Size(26, 26)
        Cancel_bt.TabIndex = 1374
        Cancel_bt.Text = "X"
        Cancel_bt.UseVisualStyleBackColor = False
        ' 
        ' 檔案導入_ch
        ' 
        檔案導入_ch.AutoSize = True
        檔案導入_ch.Location = New Point(54, 27)
        檔案導入_ch.Name = "檔案導入_ch"
        檔案導入_ch.Size = New Size(74, 20)
        檔案導入_ch.TabIndex = 1837
        檔案導入_ch.Text = "檔案導入"
        檔案導入_ch.UseVisualStyleBackColor = True
        ' 
        ' 手工建立_ch
        ' 
        手工建立_ch.AutoSize = True
        手工建立_ch.Checked = True
        手工建立_ch.CheckState = CheckState.Checked
        手工建立_ch.Location = New Point(54, 5)
        手工建立_ch.Name = "手工建立_ch"
        手工建立_ch.Size = New Size(74, 20)
        手工建立_ch.TabIndex = 1836
        手工建立_ch.Text = "手工建立"
        手工建立_ch.UseVisualStyleBackColor = True
        ' 
        ' 專案項目BOM表
        ' 
        AutoScaleDimensions = New SizeF(7F, 16F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1350, 681)
        Controls.Add(物料圖1_pb)
        Controls.Add(SplitContainer1)
        Controls.Add(Panel2)
        Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        Margin = New Padding(4)
        Name = "專案項目BOM表"
        Text = "專案項目BOM表"
        空間1.ResumeLayout(False)
        空間1.PerformLayout()
        CType(物料清單_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(物料規格_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        CType(DGV位置2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(DGV位置1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(BOM表控制_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(BOM表明細_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(BOM表控制1_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(BOM表明細1_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(申請數_nud, System.ComponentModel.ISupportInitialize).EndInit()
        Panel2.ResumeLayout(False)
        Panel2.PerformLayout()
        CType(物料圖1_pb, System.ComponentModel.ISupportInitialize).EndInit()
        TabControl2.ResumeLayout(False)
        TabPage1.ResumeLayout(False)
        TabPage2.ResumeLayout(False)
        TabPage2.PerformLayout()
        SplitContainer1.Panel1.ResumeLayout(False)
        SplitContainer1.Panel2.ResumeLayout(False)
        SplitContainer1.Panel2.PerformLayout()
        CType(SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        SplitContainer1.ResumeLayout(False)
        物料群組1_P.ResumeLayout(False)
        物料群組1_P.PerformLayout()
        物料群組_Panel.ResumeLayout(False)
        物料群組_Panel.PerformLayout()
        ResumeLayout(False)
    End Sub


End Class

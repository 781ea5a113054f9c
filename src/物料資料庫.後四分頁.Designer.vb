Partial Class 物料資料庫
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        資料複製_bt.Font = New System.Drawing.Font("微軟正黑體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        資料複製_bt.ForeColor = System.Drawing.Color.Blue
        資料複製_bt.Location = New System.Drawing.Point(217, 0)
        資料複製_bt.Name = "資料複製_bt"
        資料複製_bt.Size = New System.Drawing.Size(106, 40)
        資料複製_bt.TabIndex = 1394
        資料複製_bt.Text = "資料複製"
        資料複製_bt.UseVisualStyleBackColor = True
        '
        '規格庫編號5_lb
        '
        規格庫編號5_lb.AutoSize = True
        規格庫編號5_lb.Location = New System.Drawing.Point(591, -1)
        規格庫編號5_lb.Name = "規格庫編號5_lb"
        規格庫編號5_lb.Size = New System.Drawing.Size(91, 16)
        規格庫編號5_lb.TabIndex = 1390
        規格庫編號5_lb.Text = "規  格  庫  編  號"
        '
        '規格庫抬頭指定5_lb
        '
        規格庫抬頭指定5_lb.AutoSize = True
        規格庫抬頭指定5_lb.Location = New System.Drawing.Point(696, -1)
        規格庫抬頭指定5_lb.Name = "規格庫抬頭指定5_lb"
        規格庫抬頭指定5_lb.Size = New System.Drawing.Size(109, 16)
        規格庫抬頭指定5_lb.TabIndex = 1389
        規格庫抬頭指定5_lb.Text = "規 格 庫 抬 頭 指 定"
        '
        '規格庫抬頭指定4_cb
        '
        規格庫抬頭指定4_cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        規格庫抬頭指定4_cb.ForeColor = System.Drawing.Color.Blue
        規格庫抬頭指定4_cb.FormattingEnabled = True
        規格庫抬頭指定4_cb.Items.AddRange(New Object() {"中國", "台灣", "印尼"})
        規格庫抬頭指定4_cb.Location = New System.Drawing.Point(694, 16)
        規格庫抬頭指定4_cb.Name = "規格庫抬頭指定4_cb"
        規格庫抬頭指定4_cb.Size = New System.Drawing.Size(111, 24)
        規格庫抬頭指定4_cb.TabIndex = 1388
        '
        '規格庫編號4_cb
        '
        規格庫編號4_cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        規格庫編號4_cb.ForeColor = System.Drawing.Color.Blue
        規格庫編號4_cb.FormattingEnabled = True
        規格庫編號4_cb.Items.AddRange(New Object() {"SQLB03", "SQLB04", "SQLB05", "SQLB06", "SQLB07", "SQLB08"})
        規格庫編號4_cb.Location = New System.Drawing.Point(589, 16)
        規格庫編號4_cb.Name = "規格庫編號4_cb"
        規格庫編號4_cb.Size = New System.Drawing.Size(102, 24)
        規格庫編號4_cb.TabIndex = 1387
        '
        '規格庫編號4_lb
        '
        規格庫編號4_lb.AutoSize = True
        規格庫編號4_lb.Location = New System.Drawing.Point(328, -1)
        規格庫編號4_lb.Name = "規格庫編號4_lb"
        規格庫編號4_lb.Size = New System.Drawing.Size(91, 16)
        規格庫編號4_lb.TabIndex = 1386
        規格庫編號4_lb.Text = "規  格  庫  編  號"
        '
        '規格庫抬頭指定4_lb
        '
        規格庫抬頭指定4_lb.AutoSize = True
        規格庫抬頭指定4_lb.Location = New System.Drawing.Point(434, -1)
        規格庫抬頭指定4_lb.Name = "規格庫抬頭指定4_lb"
        規格庫抬頭指定4_lb.Size = New System.Drawing.Size(109, 16)
        規格庫抬頭指定4_lb.TabIndex = 1385
        規格庫抬頭指定4_lb.Text = "規 格 庫 抬 頭 指 定"
        '
        '規格庫抬頭指定3_cb
        '
        規格庫抬頭指定3_cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        規格庫抬頭指定3_cb.ForeColor = System.Drawing.Color.Blue
        規格庫抬頭指定3_cb.FormattingEnabled = True
        規格庫抬頭指定3_cb.Items.AddRange(New Object() {"中國", "台灣", "印尼"})
        規格庫抬頭指定3_cb.Location = New System.Drawing.Point(432, 15)
        規格庫抬頭指定3_cb.Name = "規格庫抬頭指定3_cb"
        規格庫抬頭指定3_cb.Size = New System.Drawing.Size(111, 24)
        規格庫抬頭指定3_cb.TabIndex = 1384
        '
        '規格庫編號3_cb
        '
        規格庫編號3_cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        規格庫編號3_cb.ForeColor = System.Drawing.Color.Blue
        規格庫編號3_cb.FormattingEnabled = True
        規格庫編號3_cb.Items.AddRange(New Object() {"SQLB03", "SQLB04", "SQLB05", "SQLB06", "SQLB07", "SQLB08"})
        規格庫編號3_cb.Location = New System.Drawing.Point(326, 15)
        規格庫編號3_cb.Name = "規格庫編號3_cb"
        規格庫編號3_cb.Size = New System.Drawing.Size(102, 24)
        規格庫編號3_cb.TabIndex = 1383
        '
        '群組碼4_lb
        '
        群組碼4_lb.AutoSize = True
        群組碼4_lb.Location = New System.Drawing.Point(1001, 45)
        群組碼4_lb.Name = "群組碼4_lb"
        群組碼4_lb.Size = New System.Drawing.Size(67, 16)
        群組碼4_lb.TabIndex = 1382
        群組碼4_lb.Text = "群    組    碼"
        '
        '物料資訊控制表2_lb
        '
        物料資訊控制表2_lb.AutoSize = True
        物料資訊控制表2_lb.Location = New System.Drawing.Point(1144, 45)
        物料資訊控制表2_lb.Name = "物料資訊控制表2_lb"
        物料資訊控制表2_lb.Size = New System.Drawing.Size(91, 16)
        物料資訊控制表2_lb.TabIndex = 1380
        物料資訊控制表2_lb.Text = "物料資訊控制表"
        '
        '物料明細3_dgv
        '
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        物料明細3_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle24
        物料明細3_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        物料明細3_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        物料明細3_dgv.BackgroundColor = System.Drawing.Color.White
        物料明細3_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        物料明細3_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料明細3_dgv.Location = New System.Drawing.Point(947, 483)
        物料明細3_dgv.Name = "物料明細3_dgv"
        物料明細3_dgv.RowHeadersWidth = 5
        物料明細3_dgv.RowTemplate.Height = 24
        物料明細3_dgv.Size = New System.Drawing.Size(947, 445)
        物料明細3_dgv.TabIndex = 1379
        '
        '物料資訊2_dgv
        '
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        物料資訊2_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle25
        物料資訊2_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        物料資訊2_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        物料資訊2_dgv.BackgroundColor = System.Drawing.Color.White
        物料資訊2_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        物料資訊2_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料資訊2_dgv.Location = New System.Drawing.Point(1095, 61)
        物料資訊2_dgv.Name = "物料資訊2_dgv"
        物料資訊2_dgv.RowHeadersWidth = 5
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        物料資訊2_dgv.RowsDefaultCellStyle = DataGridViewCellStyle26
        物料資訊2_dgv.RowTemplate.Height = 24
        物料資訊2_dgv.Size = New System.Drawing.Size(799, 423)
        物料資訊2_dgv.TabIndex = 1378
        '
        '群組碼1_lb
        '
        群組碼1_lb.AutoSize = True
        群組碼1_lb.Location = New System.Drawing.Point(48, 45)
        群組碼1_lb.Name = "群組碼1_lb"
        群組碼1_lb.Size = New System.Drawing.Size(67, 16)
        群組碼1_lb.TabIndex = 1377
        群組碼1_lb.Text = "群    組    碼"
        '
        '群組碼2_dgv
        '
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        群組碼2_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle27
        群組碼2_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        群組碼2_dgv.BackgroundColor = System.Drawing.Color.White
        群組碼2_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        群組碼2_dgv.Location = New System.Drawing.Point(2, 61)
        群組碼2_dgv.Name = "群組碼2_dgv"
        群組碼2_dgv.RowHeadersWidth = 5
        群組碼2_dgv.RowTemplate.Height = 24
        群組碼2_dgv.Size = New System.Drawing.Size(145, 423)
        群組碼2_dgv.TabIndex = 1376
        '
        '物料資訊控制表1_lb
        '
        物料資訊控制表1_lb.AutoSize = True
        物料資訊控制表1_lb.Location = New System.Drawing.Point(191, 45)
        物料資訊控制表1_lb.Name = "物料資訊控制表1_lb"
        物料資訊控制表1_lb.Size = New System.Drawing.Size(91, 16)
        物料資訊控制表1_lb.TabIndex = 1375
        物料資訊控制表1_lb.Text = "物料資訊控制表"
        '
        '物料明細2_dgv
        '
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        物料明細2_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle28
        物料明細2_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        物料明細2_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        物料明細2_dgv.BackgroundColor = System.Drawing.Color.White
        物料明細2_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        物料明細2_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料明細2_dgv.Location = New System.Drawing.Point(1, 483)
        物料明細2_dgv.Name = "物料明細2_dgv"
        物料明細2_dgv.RowHeadersWidth = 5
        物料明細2_dgv.RowTemplate.Height = 24
        物料明細2_dgv.Size = New System.Drawing.Size(947, 445)
        物料明細2_dgv.TabIndex = 1374
        '
        '物料資訊1_dgv
        '
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        物料資訊1_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle29
        物料資訊1_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        物料資訊1_dgv.BackgroundColor = System.Drawing.Color.White
        物料資訊1_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        物料資訊1_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料資訊1_dgv.Location = New System.Drawing.Point(149, 61)
        物料資訊1_dgv.Name = "物料資訊1_dgv"
        物料資訊1_dgv.RowHeadersWidth = 5
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        物料資訊1_dgv.RowsDefaultCellStyle = DataGridViewCellStyle30
        物料資訊1_dgv.RowTemplate.Height = 24
        物料資訊1_dgv.Size = New System.Drawing.Size(799, 423)
        物料資訊1_dgv.TabIndex = 1373
        '
        'Label81
        '
        Label81.AutoSize = True
        Label81.ForeColor = System.Drawing.Color.Red
        Label81.Location = New System.Drawing.Point(552, 18)
        Label81.Name = "Label81"
        Label81.Size = New System.Drawing.Size(31, 16)
        Label81.TabIndex = 1391
        Label81.Text = "--->"
        '
        '物料群組_語言3_dgv
        '
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        物料群組_語言3_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle31
        物料群組_語言3_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        物料群組_語言3_dgv.BackgroundColor = System.Drawing.Color.White
        物料群組_語言3_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        物料群組_語言3_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料群組_語言3_dgv.Location = New System.Drawing.Point(947, 61)
        物料群組_語言3_dgv.Name = "物料群組_語言3_dgv"
        物料群組_語言3_dgv.RowHeadersWidth = 5
        物料群組_語言3_dgv.RowTemplate.Height = 24
        物料群組_語言3_dgv.Size = New System.Drawing.Size(149, 423)
        物料群組_語言3_dgv.TabIndex = 1407
        '
        '群組碼3_dgv
        '
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        群組碼3_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle32
        群組碼3_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        群組碼3_dgv.BackgroundColor = System.Drawing.Color.White
        群組碼3_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        群組碼3_dgv.Location = New System.Drawing.Point(955, 61)
        群組碼3_dgv.Name = "群組碼3_dgv"
        群組碼3_dgv.RowHeadersWidth = 5
        群組碼3_dgv.RowTemplate.Height = 24
        群組碼3_dgv.Size = New System.Drawing.Size(145, 423)
        群組碼3_dgv.TabIndex = 1381
        '
        '全部選擇1_bt
        '
        全部選擇1_bt.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        全部選擇1_bt.ForeColor = System.Drawing.Color.Olive
        全部選擇1_bt.Location = New System.Drawing.Point(1, 0)
        全部選擇1_bt.Name = "全部選擇1_bt"
        全部選擇1_bt.Size = New System.Drawing.Size(107, 40)
        全部選擇1_bt.TabIndex = 1392
        全部選擇1_bt.Text = "全部選擇"
        全部選擇1_bt.UseVisualStyleBackColor = True
        '
        '全部取消1_bt
        '
        全部取消1_bt.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        全部取消1_bt.ForeColor = System.Drawing.Color.Khaki
        全部取消1_bt.Location = New System.Drawing.Point(109, 0)
        全部取消1_bt.Name = "全部取消1_bt"
        全部取消1_bt.Size = New System.Drawing.Size(107, 40)
        全部取消1_bt.TabIndex = 1393
        全部取消1_bt.Text = "全部取消"
        全部取消1_bt.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Panel2.BackColor = System.Drawing.Color.Transparent
        Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel2.Controls.Add(物料原則3_lb)
        Panel2.Controls.Add(料號原則3_tb)
        Panel2.Controls.Add(流水號1_lb)
        Panel2.Controls.Add(原始料號1_tb)
        Panel2.Location = New System.Drawing.Point(968, 0)
        Panel2.Name = "Panel2"
        Panel2.Size = New System.Drawing.Size(575, 40)
        Panel2.TabIndex = 1408
        '
        '物料原則3_lb
        '
        物料原則3_lb.AutoSize = True
        物料原則3_lb.Location = New System.Drawing.Point(3, 12)
        物料原則3_lb.Name = "物料原則3_lb"
        物料原則3_lb.Size = New System.Drawing.Size(193, 16)
        物料原則3_lb.TabIndex = 1118
        物料原則3_lb.Text = "料      號      =     物      料      原      則"
        '
        '料號原則3_tb
        '
        料號原則3_tb.Enabled = False
        料號原則3_tb.Location = New System.Drawing.Point(199, 8)
        料號原則3_tb.Name = "料號原則3_tb"
        料號原則3_tb.Size = New System.Drawing.Size(166, 23)
        料號原則3_tb.TabIndex = 1119
        '
        '流水號1_lb
        '
        流水號1_lb.AutoSize = True
        流水號1_lb.Location = New System.Drawing.Point(361, 12)
        流水號1_lb.Name = "流水號1_lb"
        流水號1_lb.Size = New System.Drawing.Size(103, 16)
        流水號1_lb.TabIndex = 1120
        流水號1_lb.Text = " +     流     水      號"
        '
        '原始料號1_tb
        '
        原始料號1_tb.Enabled = False
        原始料號1_tb.Location = New System.Drawing.Point(463, 8)
        原始料號1_tb.Name = "原始料號1_tb"
        原始料號1_tb.Size = New System.Drawing.Size(108, 23)
        原始料號1_tb.TabIndex = 1121
        原始料號1_tb.Text = "0"
        原始料號1_tb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '大間距2_ch
        '
        大間距2_ch.AutoSize = True
        大間距2_ch.Location = New System.Drawing.Point(886, 42)
        大間距2_ch.Name = "大間距2_ch"
        大間距2_ch.Size = New System.Drawing.Size(39, 20)
        大間距2_ch.TabIndex = 1402
        大間距2_ch.Text = "L3"
        大間距2_ch.UseVisualStyleBackColor = True
        '
        '中間距2_ch
        '
        中間距2_ch.AutoSize = True
        中間距2_ch.Location = New System.Drawing.Point(817, 42)
        中間距2_ch.Name = "中間距2_ch"
        中間距2_ch.Size = New System.Drawing.Size(39, 20)
        中間距2_ch.TabIndex = 1401
        中間距2_ch.Text = "L2"
        中間距2_ch.UseVisualStyleBackColor = True
        '
        '小間距2_ch
        '
        小間距2_ch.AutoSize = True
        小間距2_ch.Location = New System.Drawing.Point(748, 42)
        小間距2_ch.Name = "小間距2_ch"
        小間距2_ch.Size = New System.Drawing.Size(39, 20)
        小間距2_ch.TabIndex = 1400
        小間距2_ch.Text = "L1"
        小間距2_ch.UseVisualStyleBackColor = True
        '
        '大間距3_ch
        '
        大間距3_ch.AutoSize = True
        大間距3_ch.Location = New System.Drawing.Point(1844, 41)
        大間距3_ch.Name = "大間距3_ch"
        大間距3_ch.Size = New System.Drawing.Size(39, 20)
        大間距3_ch.TabIndex = 1405
        大間距3_ch.Text = "L3"
        大間距3_ch.UseVisualStyleBackColor = True
        '
        '中間距3_ch
        '
        中間距3_ch.AutoSize = True
        中間距3_ch.Location = New System.Drawing.Point(1775, 41)
        中間距3_ch.Name = "中間距3_ch"
        中間距3_ch.Size = New System.Drawing.Size(39, 20)
        中間距3_ch.TabIndex = 1404
        中間距3_ch.Text = "L2"
        中間距3_ch.UseVisualStyleBackColor = True
        '
        '小間距3_ch
        '
        小間距3_ch.AutoSize = True
        小間距3_ch.Location = New System.Drawing.Point(1706, 41)
        小間距3_ch.Name = "小間距3_ch"
        小間距3_ch.Size = New System.Drawing.Size(39, 20)
        小間距3_ch.TabIndex = 1403
        小間距3_ch.Text = "L1"
        小間距3_ch.UseVisualStyleBackColor = True
        '
        '物料檔案快速拷貝_tp
        '
        物料檔案快速拷貝_tp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        物料檔案快速拷貝_tp.Controls.Add(物料檔案快速拷貝_P)
        物料檔案快速拷貝_tp.Controls.Add(Label23)
        物料檔案快速拷貝_tp.Location = New System.Drawing.Point(4, 28)
        物料檔案快速拷貝_tp.Name = "物料檔案快速拷貝_tp"
        物料檔案快速拷貝_tp.Padding = New System.Windows.Forms.Padding(3)
        物料檔案快速拷貝_tp.Size = New System.Drawing.Size(1906, 939)
        物料檔案快速拷貝_tp.TabIndex = 4
        物料檔案快速拷貝_tp.Text = "物料檔案快速拷貝"
        物料檔案快速拷貝_tp.UseVisualStyleBackColor = True
        '
        '物料群組_語言4_dgv
        '
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        物料群組_語言4_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle33
        物料群組_語言4_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        物料群組_語言4_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        物料群組_語言4_dgv.BackgroundColor = System.Drawing.Color.White
        物料群組_語言4_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        物料群組_語言4_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料群組_語言4_dgv.Location = New System.Drawing.Point(3, 121)
        物料群組_語言4_dgv.Name = "物料群組_語言4_dgv"
        物料群組_語言4_dgv.RowHeadersWidth = 5
        物料群組_語言4_dgv.RowTemplate.Height = 24
        物料群組_語言4_dgv.Size = New System.Drawing.Size(145, 805)
        物料群組_語言4_dgv.TabIndex = 1387
        '
        '大間距4_ch
        '
        大間距4_ch.AutoSize = True
        大間距4_ch.BackColor = System.Drawing.Color.Transparent
        大間距4_ch.Location = New System.Drawing.Point(901, 99)
        大間距4_ch.Name = "大間距4_ch"
        大間距4_ch.Size = New System.Drawing.Size(39, 20)
        大間距4_ch.TabIndex = 1386
        大間距4_ch.Text = "L3"
        大間距4_ch.UseVisualStyleBackColor = False
        '
        '中間距4_ch
        '
        中間距4_ch.AutoSize = True
        中間距4_ch.BackColor = System.Drawing.Color.Transparent
        中間距4_ch.Location = New System.Drawing.Point(832, 99)
        中間距4_ch.Name = "中間距4_ch"
        中間距4_ch.Size = New System.Drawing.Size(39, 20)
        中間距4_ch.TabIndex = 1385
        中間距4_ch.Text = "L2"
        中間距4_ch.UseVisualStyleBackColor = False
        '
        '小間距4_ch
        '
        小間距4_ch.AutoSize = True
        小間距4_ch.BackColor = System.Drawing.Color.Transparent
        小間距4_ch.Location = New System.Drawing.Point(763, 99)
        小間距4_ch.Name = "小間距4_ch"
        小間距4_ch.Size = New System.Drawing.Size(39, 20)
        小間距4_ch.TabIndex = 1384
        小間距4_ch.Text = "L1"
        小間距4_ch.UseVisualStyleBackColor = False
        '
        '物料規格表1_lb
        '
        物料規格表1_lb.AutoSize = True
        物料規格表1_lb.BackColor = System.Drawing.Color.Transparent
        物料規格表1_lb.Location = New System.Drawing.Point(959, 102)
        物料規格表1_lb.Name = "物料規格表1_lb"
        物料規格表1_lb.Size = New System.Drawing.Size(67, 16)
        物料規格表1_lb.TabIndex = 1383
        物料規格表1_lb.Text = "物料規格表"
        '
        '原始料號2_tb
        '
        原始料號2_tb.Enabled = False
        原始料號2_tb.Location = New System.Drawing.Point(989, 145)
        原始料號2_tb.Name = "原始料號2_tb"
        原始料號2_tb.Size = New System.Drawing.Size(108, 23)
        原始料號2_tb.TabIndex = 1382
        原始料號2_tb.Text = "0"
        原始料號2_tb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        原始料號2_tb.Visible = False
        '
        '資料複製1_bt
        '
        資料複製1_bt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        資料複製1_bt.Enabled = False
        資料複製1_bt.Font = New System.Drawing.Font("微軟正黑體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        資料複製1_bt.ForeColor = System.Drawing.Color.Blue
        資料複製1_bt.Location = New System.Drawing.Point(1656, 7)
        資料複製1_bt.Name = "資料複製1_bt"
        資料複製1_bt.Size = New System.Drawing.Size(232, 111)
        資料複製1_bt.TabIndex = 1381
        資料複製1_bt.Text = "資料複製"
        資料複製1_bt.UseVisualStyleBackColor = True
        '
        '不變的資料_gb
        '
        不變的資料_gb.BackColor = System.Drawing.Color.Transparent
        不變的資料_gb.Controls.Add(單位_tb)
        不變的資料_gb.Controls.Add(單位_lb)
        不變的資料_gb.Controls.Add(圖檔編號1_lb)
        不變的資料_gb.Controls.Add(圖檔編號1_tb)
        不變的資料_gb.Controls.Add(規格庫編號6_lb)
        不變的資料_gb.Controls.Add(規格庫抬頭指定6_lb)
        不變的資料_gb.Controls.Add(規格庫抬頭指定5_cb)
        不變的資料_gb.Controls.Add(規格庫編號5_cb)
        不變的資料_gb.Controls.Add(群組碼6_tb)
        不變的資料_gb.Controls.Add(群組碼8_lb)
        不變的資料_gb.Location = New System.Drawing.Point(1275, 0)
        不變的資料_gb.Name = "不變的資料_gb"
        不變的資料_gb.Size = New System.Drawing.Size(375, 118)
        不變的資料_gb.TabIndex = 1380
        不變的資料_gb.TabStop = False
        不變的資料_gb.Text = "不變的資料"
        '
        '單位_tb
        '
        單位_tb.Enabled = False
        單位_tb.Location = New System.Drawing.Point(152, 86)
        單位_tb.Name = "單位_tb"
        單位_tb.Size = New System.Drawing.Size(87, 23)
        單位_tb.TabIndex = 1122
        '
        '單位_lb
        '
        單位_lb.AutoSize = True
        單位_lb.Location = New System.Drawing.Point(152, 70)
        單位_lb.Name = "單位_lb"
        單位_lb.Size = New System.Drawing.Size(31, 16)
        單位_lb.TabIndex = 1121
        單位_lb.Text = "單位"
        '
        '圖檔編號1_lb
        '
        圖檔編號1_lb.AutoSize = True
        圖檔編號1_lb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        圖檔編號1_lb.Location = New System.Drawing.Point(6, 69)
        圖檔編號1_lb.Name = "圖檔編號1_lb"
        圖檔編號1_lb.Size = New System.Drawing.Size(55, 16)
        圖檔編號1_lb.TabIndex = 1120
        圖檔編號1_lb.Text = "圖檔編號"
        '
        '圖檔編號1_tb
        '
        圖檔編號1_tb.Enabled = False
        圖檔編號1_tb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        圖檔編號1_tb.Location = New System.Drawing.Point(6, 86)
        圖檔編號1_tb.Name = "圖檔編號1_tb"
        圖檔編號1_tb.Size = New System.Drawing.Size(140, 23)
        圖檔編號1_tb.TabIndex = 1119
        '
        '規格庫編號6_lb
        '
        規格庫編號6_lb.AutoSize = True
        規格庫編號6_lb.Location = New System.Drawing.Point(153, 23)
        規格庫編號6_lb.Name = "規格庫編號6_lb"
        規格庫編號6_lb.Size = New System.Drawing.Size(91, 16)
        規格庫編號6_lb.TabIndex = 1118
        規格庫編號6_lb.Text = "規  格  庫  編  號"
        '
        '規格庫抬頭指定6_lb
        '
        規格庫抬頭指定6_lb.AutoSize = True
        規格庫抬頭指定6_lb.Location = New System.Drawing.Point(258, 23)
        規格庫抬頭指定6_lb.Name = "規格庫抬頭指定6_lb"
        規格庫抬頭指定6_lb.Size = New System.Drawing.Size(109, 16)
        規格庫抬頭指定6_lb.TabIndex = 1117
        規格庫抬頭指定6_lb.Text = "規 格 庫 抬 頭 指 定"
        '
        '規格庫抬頭指定5_cb
        '
        規格庫抬頭指定5_cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        規格庫抬頭指定5_cb.Enabled = False
        規格庫抬頭指定5_cb.ForeColor = System.Drawing.Color.Blue
        規格庫抬頭指定5_cb.FormattingEnabled = True
        規格庫抬頭指定5_cb.Items.AddRange(New Object() {"中國", "台灣", "印尼"})
        規格庫抬頭指定5_cb.Location = New System.Drawing.Point(261, 39)
        規格庫抬頭指定5_cb.Name = "規格庫抬頭指定5_cb"
        規格庫抬頭指定5_cb.Size = New System.Drawing.Size(107, 24)
        規格庫抬頭指定5_cb.TabIndex = 1116
        '
        '規格庫編號5_cb
        '
        規格庫編號5_cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        規格庫編號5_cb.Enabled = False
        規格庫編號5_cb.ForeColor = System.Drawing.Color.Blue
        規格庫編號5_cb.FormattingEnabled = True
        規格庫編號5_cb.Items.AddRange(New Object() {"SQLB03", "SQLB04", "SQLB05", "SQLB06", "SQLB07", "SQLB08"})
        規格庫編號5_cb.Location = New System.Drawing.Point(156, 39)
        規格庫編號5_cb.Name = "規格庫編號5_cb"
        規格庫編號5_cb.Size = New System.Drawing.Size(99, 24)
        規格庫編號5_cb.TabIndex = 1115
        '
        '群組碼6_tb
        '
        群組碼6_tb.Enabled = False
        群組碼6_tb.Location = New System.Drawing.Point(6, 39)
        群組碼6_tb.Name = "群組碼6_tb"
        群組碼6_tb.Size = New System.Drawing.Size(144, 23)
        群組碼6_tb.TabIndex = 717
        '
        '群組碼8_lb
        '
        群組碼8_lb.AutoSize = True
        群組碼8_lb.Location = New System.Drawing.Point(6, 23)
        群組碼8_lb.Name = "群組碼8_lb"
        群組碼8_lb.Size = New System.Drawing.Size(43, 16)
        群組碼8_lb.TabIndex = 716
        群組碼8_lb.Text = "群組碼"
        '
        '新的資料_gb
        '
        新的資料_gb.BackColor = System.Drawing.Color.Transparent
        新的資料_gb.Controls.Add(物料品名2_tb)
        新的資料_gb.Controls.Add(品名5_lb)
        新的資料_gb.Controls.Add(物料原則5_lb)
        新的資料_gb.Controls.Add(料號原則5_tb)
        新的資料_gb.ForeColor = System.Drawing.Color.Green
        新的資料_gb.Location = New System.Drawing.Point(636, -1)
        新的資料_gb.Name = "新的資料_gb"
        新的資料_gb.Size = New System.Drawing.Size(632, 100)
        新的資料_gb.TabIndex = 1379
        新的資料_gb.TabStop = False
        新的資料_gb.Text = "新的資料"
        '
        '物料品名2_tb
        '
        物料品名2_tb.ForeColor = System.Drawing.Color.Black
        物料品名2_tb.Location = New System.Drawing.Point(226, 35)
        物料品名2_tb.Multiline = True
        物料品名2_tb.Name = "物料品名2_tb"
        物料品名2_tb.Size = New System.Drawing.Size(400, 58)
        物料品名2_tb.TabIndex = 721
        '
        '品名5_lb
        '
        品名5_lb.AutoSize = True
        品名5_lb.Location = New System.Drawing.Point(227, 20)
        品名5_lb.Name = "品名5_lb"
        品名5_lb.Size = New System.Drawing.Size(55, 16)
        品名5_lb.TabIndex = 720
        品名5_lb.Text = "物料品名"
        '
        '物料原則5_lb
        '
        物料原則5_lb.AutoSize = True
        物料原則5_lb.Location = New System.Drawing.Point(5, 18)
        物料原則5_lb.Name = "物料原則5_lb"
        物料原則5_lb.Size = New System.Drawing.Size(55, 16)
        物料原則5_lb.TabIndex = 718
        物料原則5_lb.Text = "物料原則"
        '
        '料號原則5_tb
        '
        料號原則5_tb.ForeColor = System.Drawing.Color.Black
        料號原則5_tb.Location = New System.Drawing.Point(8, 35)
        料號原則5_tb.Name = "料號原則5_tb"
        料號原則5_tb.Size = New System.Drawing.Size(214, 23)
        料號原則5_tb.TabIndex = 719
        '
        '舊的資料_gb
        '
        舊的資料_gb.BackColor = System.Drawing.Color.Transparent
        舊的資料_gb.Controls.Add(物料品名1_tb)
        舊的資料_gb.Controls.Add(品名4_lb)
        舊的資料_gb.Controls.Add(物料原則4_lb)
        舊的資料_gb.Controls.Add(料號原則4_tb)
        舊的資料_gb.ForeColor = System.Drawing.Color.Blue
        舊的資料_gb.Location = New System.Drawing.Point(0, 0)
        舊的資料_gb.Name = "舊的資料_gb"
        舊的資料_gb.Size = New System.Drawing.Size(632, 100)
        舊的資料_gb.TabIndex = 1378
        舊的資料_gb.TabStop = False
        舊的資料_gb.Text = "舊的資料"
        '
        '物料品名1_tb
        '
        物料品名1_tb.ForeColor = System.Drawing.Color.Black
        物料品名1_tb.Location = New System.Drawing.Point(226, 34)
        物料品名1_tb.Multiline = True
        物料品名1_tb.Name = "物料品名1_tb"
        物料品名1_tb.Size = New System.Drawing.Size(400, 58)
        物料品名1_tb.TabIndex = 721
        '
        '品名4_lb
        '
        品名4_lb.AutoSize = True
        品名4_lb.Location = New System.Drawing.Point(227, 19)
        品名4_lb.Name = "品名4_lb"
        品名4_lb.Size = New System.Drawing.Size(55, 16)
        品名4_lb.TabIndex = 720
        品名4_lb.Text = "物料品名"
        '
        '物料原則4_lb
        '
        物料原則4_lb.AutoSize = True
        物料原則4_lb.Location = New System.Drawing.Point(5, 18)
        物料原則4_lb.Name = "物料原則4_lb"
        物料原則4_lb.Size = New System.Drawing.Size(55, 16)
        物料原則4_lb.TabIndex = 718
        物料原則4_lb.Text = "物料原則"
        '
        '料號原則4_tb
        '
        料號原則4_tb.ForeColor = System.Drawing.Color.Black
        料號原則4_tb.Location = New System.Drawing.Point(6, 34)
        料號原則4_tb.Name = "料號原則4_tb"
        料號原則4_tb.Size = New System.Drawing.Size(214, 23)
        料號原則4_tb.TabIndex = 719
        '
        '物料明細4_dgv
        '
        DataGridViewCellStyle34.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        物料明細4_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle34
        物料明細4_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        物料明細4_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        物料明細4_dgv.BackgroundColor = System.Drawing.Color.White
        物料明細4_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        物料明細4_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料明細4_dgv.Location = New System.Drawing.Point(962, 121)
        物料明細4_dgv.Name = "物料明細4_dgv"
        物料明細4_dgv.RowHeadersWidth = 5
        物料明細4_dgv.RowTemplate.Height = 24
        物料明細4_dgv.Size = New System.Drawing.Size(926, 805)
        物料明細4_dgv.TabIndex = 1377
        '
        '群組碼7_lb
        '
        群組碼7_lb.AutoSize = True
        群組碼7_lb.BackColor = System.Drawing.Color.Transparent
        群組碼7_lb.Location = New System.Drawing.Point(7, 102)
        群組碼7_lb.Name = "群組碼7_lb"
        群組碼7_lb.Size = New System.Drawing.Size(67, 16)
        群組碼7_lb.TabIndex = 1376
        群組碼7_lb.Text = "群    組    碼"
        '
        '群組碼4_dgv
        '
        DataGridViewCellStyle35.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        群組碼4_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle35
        群組碼4_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        群組碼4_dgv.BackgroundColor = System.Drawing.Color.White
        群組碼4_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        群組碼4_dgv.Location = New System.Drawing.Point(3, 121)
        群組碼4_dgv.Name = "群組碼4_dgv"
        群組碼4_dgv.RowHeadersWidth = 5
        群組碼4_dgv.RowTemplate.Height = 24
        群組碼4_dgv.Size = New System.Drawing.Size(145, 805)
        群組碼4_dgv.TabIndex = 1375
        '
        '物料資訊控制表3_lb
        '
        物料資訊控制表3_lb.AutoSize = True
        物料資訊控制表3_lb.BackColor = System.Drawing.Color.Transparent
        物料資訊控制表3_lb.Location = New System.Drawing.Point(150, 102)
        物料資訊控制表3_lb.Name = "物料資訊控制表3_lb"
        物料資訊控制表3_lb.Size = New System.Drawing.Size(91, 16)
        物料資訊控制表3_lb.TabIndex = 1374
        物料資訊控制表3_lb.Text = "物料資訊控制表"
        '
        '物料資訊3_dgv
        '
        DataGridViewCellStyle36.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        物料資訊3_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle36
        物料資訊3_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        物料資訊3_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        物料資訊3_dgv.BackgroundColor = System.Drawing.Color.White
        物料資訊3_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        物料資訊3_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料資訊3_dgv.Location = New System.Drawing.Point(149, 121)
        物料資訊3_dgv.Name = "物料資訊3_dgv"
        物料資訊3_dgv.RowHeadersWidth = 5
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        物料資訊3_dgv.RowsDefaultCellStyle = DataGridViewCellStyle37
        物料資訊3_dgv.RowTemplate.Height = 24
        物料資訊3_dgv.Size = New System.Drawing.Size(808, 805)
        物料資訊3_dgv.TabIndex = 1373
        '
        '報價用規格呈現控制_tp
        '
        報價用規格呈現控制_tp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        報價用規格呈現控制_tp.Controls.Add(報價用規格呈現控制_P)
        報價用規格呈現控制_tp.Controls.Add(Label16)
        報價用規格呈現控制_tp.Location = New System.Drawing.Point(4, 28)
        報價用規格呈現控制_tp.Name = "報價用規格呈現控制_tp"
        報價用規格呈現控制_tp.Padding = New System.Windows.Forms.Padding(3)
        報價用規格呈現控制_tp.Size = New System.Drawing.Size(1906, 939)
        報價用規格呈現控制_tp.TabIndex = 5
        報價用規格呈現控制_tp.Text = "報價用規格呈現控制"
        報價用規格呈現控制_tp.UseVisualStyleBackColor = True
        '
        '設定_bt
        '
        設定_bt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        設定_bt.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        設定_bt.ForeColor = System.Drawing.Color.DarkGreen
        設定_bt.Location = New System.Drawing.Point(1580, -4)
        設定_bt.Name = "設定_bt"
        設定_bt.Size = New System.Drawing.Size(155, 27)
        設定_bt.TabIndex = 1407
        設定_bt.Text = "設定 (Set Up)"
        設定_bt.UseVisualStyleBackColor = True
        '
        'SAVE_bt
        '
        SAVE_bt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        SAVE_bt.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        SAVE_bt.ForeColor = System.Drawing.Color.DarkGreen
        SAVE_bt.Location = New System.Drawing.Point(1736, -4)
        SAVE_bt.Name = "SAVE_bt"
        SAVE_bt.Size = New System.Drawing.Size(155, 27)
        SAVE_bt.TabIndex = 1406
        SAVE_bt.Text = "存檔 (SAVE)"
        SAVE_bt.UseVisualStyleBackColor = True
        '
        'S8_ch
        '
        S8_ch.AutoSize = True
        S8_ch.BackColor = System.Drawing.Color.Transparent
        S8_ch.Checked = True
        S8_ch.CheckState = System.Windows.Forms.CheckState.Checked
        S8_ch.Location = New System.Drawing.Point(1543, 2)
        S8_ch.Name = "S8_ch"
        S8_ch.Size = New System.Drawing.Size(40, 20)
        S8_ch.TabIndex = 1405
        S8_ch.Text = "S8"
        S8_ch.UseVisualStyleBackColor = False
        '
        'S7_ch
        '
        S7_ch.AutoSize = True
        S7_ch.BackColor = System.Drawing.Color.Transparent
        S7_ch.Checked = True
        S7_ch.CheckState = System.Windows.Forms.CheckState.Checked
        S7_ch.Location = New System.Drawing.Point(1504, 2)
        S7_ch.Name = "S7_ch"
        S7_ch.Size = New System.Drawing.Size(40, 20)
        S7_ch.TabIndex = 1404
        S7_ch.Text = "S7"
        S7_ch.UseVisualStyleBackColor = False
        '
        'S6_ch
        '
        S6_ch.AutoSize = True
        S6_ch.BackColor = System.Drawing.Color.Transparent
        S6_ch.Checked = True
        S6_ch.CheckState = System.Windows.Forms.CheckState.Checked
        S6_ch.Location = New System.Drawing.Point(1465, 2)
        S6_ch.Name = "S6_ch"
        S6_ch.Size = New System.Drawing.Size(40, 20)
        S6_ch.TabIndex = 1403
        S6_ch.Text = "S6"
        S6_ch.UseVisualStyleBackColor = False
        '
        'S5_ch
        '
        S5_ch.AutoSize = True
        S5_ch.BackColor = System.Drawing.Color.Transparent
        S5_ch.Checked = True
        S5_ch.CheckState = System.Windows.Forms.CheckState.Checked
        S5_ch.Location = New System.Drawing.Point(1426, 2)
        S5_ch.Name = "S5_ch"
        S5_ch.Size = New System.Drawing.Size(40, 20)
        S5_ch.TabIndex = 1402
        S5_ch.Text = "S5"
        S5_ch.UseVisualStyleBackColor = False
        '
        'S4_ch
        '
        S4_ch.AutoSize = True
        S4_ch.BackColor = System.Drawing.Color.Transparent
        S4_ch.Checked = True
        S4_ch.CheckState = System.Windows.Forms.CheckState.Checked
        S4_ch.Location = New System.Drawing.Point(1387, 2)
        S4_ch.Name = "S4_ch"
        S4_ch.Size = New System.Drawing.Size(40, 20)
        S4_ch.TabIndex = 1401
        S4_ch.Text = "S4"
        S4_ch.UseVisualStyleBackColor = False
        '
        'S3_ch
        '
        S3_ch.AutoSize = True
        S3_ch.BackColor = System.Drawing.Color.Transparent
        S3_ch.Checked = True
        S3_ch.CheckState = System.Windows.Forms.CheckState.Checked
        S3_ch.Location = New System.Drawing.Point(1348, 2)
        S3_ch.Name = "S3_ch"
        S3_ch.Size = New System.Drawing.Size(40, 20)
        S3_ch.TabIndex = 1400
        S3_ch.Text = "S3"
        S3_ch.UseVisualStyleBackColor = False
        '
        'S2_ch
        '
        S2_ch.AutoSize = True
        S2_ch.BackColor = System.Drawing.Color.Transparent
        S2_ch.Checked = True
        S2_ch.CheckState = System.Windows.Forms.CheckState.Checked
        S2_ch.Location = New System.Drawing.Point(1309, 2)
        S2_ch.Name = "S2_ch"
        S2_ch.Size = New System.Drawing.Size(40, 20)
        S2_ch.TabIndex = 1399
        S2_ch.Text = "S2"
        S2_ch.UseVisualStyleBackColor = False
        '
        'S1_ch
        '
        S1_ch.AutoSize = True
        S1_ch.BackColor = System.Drawing.Color.Transparent
        S1_ch.Checked = True
        S1_ch.CheckState = System.Windows.Forms.CheckState.Checked
        S1_ch.Location = New System.Drawing.Point(1271, 2)
        S1_ch.Name = "S1_ch"
        S1_ch.Size = New System.Drawing.Size(40, 20)
        S1_ch.TabIndex = 1398
        S1_ch.Text = "S1"
        S1_ch.UseVisualStyleBackColor = False
        '
        '物料明細5_dgv
        '
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        物料明細5_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle38
        物料明細5_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        物料明細5_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        物料明細5_dgv.BackgroundColor = System.Drawing.Color.White
        物料明細5_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        物料明細5_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料明細5_dgv.Location = New System.Drawing.Point(899, 24)
        物料明細5_dgv.Name = "物料明細5_dgv"
        物料明細5_dgv.RowHeadersWidth = 5
        物料明細5_dgv.RowTemplate.Height = 24
        物料明細5_dgv.Size = New System.Drawing.Size(993, 901)
        物料明細5_dgv.TabIndex = 1397
        '
        '大間距5_ch
        '
        大間距5_ch.AutoSize = True
        大間距5_ch.BackColor = System.Drawing.Color.Transparent
        大間距5_ch.Location = New System.Drawing.Point(855, 3)
        大間距5_ch.Name = "大間距5_ch"
        大間距5_ch.Size = New System.Drawing.Size(39, 20)
        大間距5_ch.TabIndex = 1395
        大間距5_ch.Text = "L3"
        大間距5_ch.UseVisualStyleBackColor = False
        '
        '中間距5_ch
        '
        中間距5_ch.AutoSize = True
        中間距5_ch.BackColor = System.Drawing.Color.Transparent
        中間距5_ch.Location = New System.Drawing.Point(807, 3)
        中間距5_ch.Name = "中間距5_ch"
        中間距5_ch.Size = New System.Drawing.Size(39, 20)
        中間距5_ch.TabIndex = 1394
        中間距5_ch.Text = "L2"
        中間距5_ch.UseVisualStyleBackColor = False
        '
        '小間距5_ch
        '
        小間距5_ch.AutoSize = True
        小間距5_ch.BackColor = System.Drawing.Color.Transparent
        小間距5_ch.Location = New System.Drawing.Point(756, 3)
        小間距5_ch.Name = "小間距5_ch"
        小間距5_ch.Size = New System.Drawing.Size(39, 20)
        小間距5_ch.TabIndex = 1393
        小間距5_ch.Text = "L1"
        小間距5_ch.UseVisualStyleBackColor = False
        '
        '群組碼9_lb
        '
        群組碼9_lb.AutoSize = True
        群組碼9_lb.BackColor = System.Drawing.Color.Transparent
        群組碼9_lb.Location = New System.Drawing.Point(52, 5)
        群組碼9_lb.Name = "群組碼9_lb"
        群組碼9_lb.Size = New System.Drawing.Size(67, 16)
        群組碼9_lb.TabIndex = 1392
        群組碼9_lb.Text = "群    組    碼"
        '
        '物料資訊控制表4_lb
        '
        物料資訊控制表4_lb.AutoSize = True
        物料資訊控制表4_lb.BackColor = System.Drawing.Color.Transparent
        物料資訊控制表4_lb.Location = New System.Drawing.Point(195, 5)
        物料資訊控制表4_lb.Name = "物料資訊控制表4_lb"
        物料資訊控制表4_lb.Size = New System.Drawing.Size(91, 16)
        物料資訊控制表4_lb.TabIndex = 1390
        物料資訊控制表4_lb.Text = "物料資訊控制表"
        '
        '物料資訊4_dgv
        '
        DataGridViewCellStyle39.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        物料資訊4_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle39
        物料資訊4_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        物料資訊4_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        物料資訊4_dgv.BackgroundColor = System.Drawing.Color.White
        物料資訊4_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        物料資訊4_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料資訊4_dgv.Location = New System.Drawing.Point(149, 24)
        物料資訊4_dgv.Name = "物料資訊4_dgv"
        物料資訊4_dgv.RowHeadersWidth = 5
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        物料資訊4_dgv.RowsDefaultCellStyle = DataGridViewCellStyle40
        物料資訊4_dgv.RowTemplate.Height = 24
        物料資訊4_dgv.Size = New System.Drawing.Size(748, 901)
        物料資訊4_dgv.TabIndex = 1389
        '
        '物料群組_語言5_dgv
        '
        DataGridViewCellStyle41.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        物料群組_語言5_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle41
        物料群組_語言5_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        物料群組_語言5_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        物料群組_語言5_dgv.BackgroundColor = System.Drawing.Color.White
        物料群組_語言5_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        物料群組_語言5_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料群組_語言5_dgv.Location = New System.Drawing.Point(1, 24)
        物料群組_語言5_dgv.Name = "物料群組_語言5_dgv"
        物料群組_語言5_dgv.RowHeadersWidth = 5
        物料群組_語言5_dgv.RowTemplate.Height = 24
        物料群組_語言5_dgv.Size = New System.Drawing.Size(145, 901)
        物料群組_語言5_dgv.TabIndex = 1396
        '
        '群組碼5_dgv
        '
        DataGridViewCellStyle42.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        群組碼5_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle42
        群組碼5_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        群組碼5_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        群組碼5_dgv.BackgroundColor = System.Drawing.Color.White
        群組碼5_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        群組碼5_dgv.Location = New System.Drawing.Point(1, 24)
        群組碼5_dgv.Name = "群組碼5_dgv"
        群組碼5_dgv.RowHeadersWidth = 5
        群組碼5_dgv.RowTemplate.Height = 24
        群組碼5_dgv.Size = New System.Drawing.Size(145, 901)
        群組碼5_dgv.TabIndex = 1391
        '
        'SYSTEM_tp
        '
        SYSTEM_tp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        SYSTEM_tp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        SYSTEM_tp.Controls.Add(SYSTEM_P)
        SYSTEM_tp.Controls.Add(Label15)
        SYSTEM_tp.Location = New System.Drawing.Point(4, 28)
        SYSTEM_tp.Name = "SYSTEM_tp"
        SYSTEM_tp.Padding = New System.Windows.Forms.Padding(3)
        SYSTEM_tp.RightToLeft = System.Windows.Forms.RightToLeft.No
        SYSTEM_tp.Size = New System.Drawing.Size(1906, 939)
        SYSTEM_tp.TabIndex = 6
        SYSTEM_tp.Text = "SYSTEM"
        SYSTEM_tp.UseVisualStyleBackColor = True
        '
        'PN1
        '
        PN1.ForeColor = System.Drawing.Color.Red
        PN1.Location = New System.Drawing.Point(1087, 0)
        PN1.Name = "PN1"
        PN1.Size = New System.Drawing.Size(50, 23)
        PN1.TabIndex = 776
        '
        'PN2
        '
        PN2.ForeColor = System.Drawing.Color.Green
        PN2.Location = New System.Drawing.Point(1305, 0)
        PN2.Name = "PN2"
        PN2.Size = New System.Drawing.Size(50, 23)
        PN2.TabIndex = 775
        '
        'PN3
        '
        PN3.ForeColor = System.Drawing.Color.Blue
        PN3.Location = New System.Drawing.Point(1522, 0)
        PN3.Name = "PN3"
        PN3.Size = New System.Drawing.Size(50, 23)
        PN3.TabIndex = 774
        '
        'PN4
        '
        PN4.ForeColor = System.Drawing.Color.Purple
        PN4.Location = New System.Drawing.Point(1739, 0)
        PN4.Name = "PN4"
        PN4.Size = New System.Drawing.Size(50, 23)
        PN4.TabIndex = 773
        '
        'NUD5
        '
        NUD5.ForeColor = System.Drawing.Color.Purple
        NUD5.Location = New System.Drawing.Point(1655, 0)
        NUD5.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        NUD5.Name = "NUD5"
        NUD5.Size = New System.Drawing.Size(82, 23)
        NUD5.TabIndex = 772
        NUD5.ThousandsSeparator = True
        '
        'Label10
        '
        Label10.AutoSize = True
        Label10.BackColor = System.Drawing.Color.Transparent
        Label10.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Label10.ForeColor = System.Drawing.Color.Purple
        Label10.Location = New System.Drawing.Point(1576, 4)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(79, 16)
        Label10.TabIndex = 771
        Label10.Text = "合約使用數量"
        '
        'NUD4
        '
        NUD4.ForeColor = System.Drawing.Color.Blue
        NUD4.Location = New System.Drawing.Point(1438, 0)
        NUD4.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        NUD4.Name = "NUD4"
        NUD4.Size = New System.Drawing.Size(82, 23)
        NUD4.TabIndex = 770
        NUD4.ThousandsSeparator = True
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.BackColor = System.Drawing.Color.Transparent
        Label9.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Label9.ForeColor = System.Drawing.Color.Blue
        Label9.Location = New System.Drawing.Point(1359, 4)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(79, 16)
        Label9.TabIndex = 769
        Label9.Text = "倉儲使用數量"
        '
        'NUD3
        '
        NUD3.ForeColor = System.Drawing.Color.Green
        NUD3.Location = New System.Drawing.Point(1221, 0)
        NUD3.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        NUD3.Name = "NUD3"
        NUD3.Size = New System.Drawing.Size(82, 23)
        NUD3.TabIndex = 768
        NUD3.ThousandsSeparator = True
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.BackColor = System.Drawing.Color.Transparent
        Label8.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Label8.ForeColor = System.Drawing.Color.Green
        Label8.Location = New System.Drawing.Point(1142, 4)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(79, 16)
        Label8.TabIndex = 767
        Label8.Text = "採購使用數量"
        '
        'NUD2
        '
        NUD2.ForeColor = System.Drawing.Color.Red
        NUD2.Location = New System.Drawing.Point(1003, 0)
        NUD2.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        NUD2.Name = "NUD2"
        NUD2.Size = New System.Drawing.Size(82, 23)
        NUD2.TabIndex = 766
        NUD2.ThousandsSeparator = True
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.BackColor = System.Drawing.Color.Transparent
        Label7.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Label7.ForeColor = System.Drawing.Color.Red
        Label7.Location = New System.Drawing.Point(924, 4)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(79, 16)
        Label7.TabIndex = 765
        Label7.Text = "請購使用數量"
        '
        'NUD1
        '
        NUD1.Location = New System.Drawing.Point(836, 0)
        NUD1.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        NUD1.Name = "NUD1"
        NUD1.Size = New System.Drawing.Size(82, 23)
        NUD1.TabIndex = 764
        NUD1.ThousandsSeparator = True
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.BackColor = System.Drawing.Color.Transparent
        Label6.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Label6.Location = New System.Drawing.Point(779, 4)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(55, 16)
        Label6.TabIndex = 763
        Label6.Text = "料號總數"
        '
        '料號使用_dgv
        '
        DataGridViewCellStyle43.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        料號使用_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle43
        料號使用_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        料號使用_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        料號使用_dgv.BackgroundColor = System.Drawing.Color.White
        料號使用_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        料號使用_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle44.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle44.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle44.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        料號使用_dgv.DefaultCellStyle = DataGridViewCellStyle44
        料號使用_dgv.Location = New System.Drawing.Point(934, 26)
        料號使用_dgv.Name = "料號使用_dgv"
        料號使用_dgv.RowHeadersWidth = 5
        料號使用_dgv.RowTemplate.Height = 24
        料號使用_dgv.Size = New System.Drawing.Size(686, 646)
        料號使用_dgv.TabIndex = 762
        '
        '比對9_dgv
        '
        DataGridViewCellStyle45.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        比對9_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle45
        比對9_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        比對9_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        比對9_dgv.BackgroundColor = System.Drawing.Color.White
        比對9_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        比對9_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle46.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle46.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle46.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle46.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle46.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle46.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        比對9_dgv.DefaultCellStyle = DataGridViewCellStyle46
        比對9_dgv.Location = New System.Drawing.Point(1619, 509)
        比對9_dgv.Name = "比對9_dgv"
        比對9_dgv.RowHeadersWidth = 5
        比對9_dgv.RowTemplate.Height = 24
        比對9_dgv.Size = New System.Drawing.Size(275, 163)
        比對9_dgv.TabIndex = 761
        '
        '比對8_dgv
        '
        DataGridViewCellStyle47.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        比對8_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle47
        比對8_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        比對8_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        比對8_dgv.BackgroundColor = System.Drawing.Color.White
        比對8_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        比對8_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    End Sub

End Class

Partial Class 物料資料庫
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As DataGridViewCellStyle = New DataGridViewCellStyle()
        DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = SystemColors.Window
        DataGridViewCellStyle1.Font = New Font("微軟正黑體", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle1.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = DataGridViewTriState.[True]
        Me.比對8_dgv.DefaultCellStyle = DataGridViewCellStyle1
        Me.比對8_dgv.Location = New Point(1619, 348)
        Me.比對8_dgv.Name = "比對8_dgv"
        Me.比對8_dgv.RowHeadersWidth = 5
        Me.比對8_dgv.RowTemplate.Height = 24
        Me.比對8_dgv.Size = New Size(275, 162)
        Me.比對8_dgv.TabIndex = 760
        DataGridViewCellStyle2.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.比對7_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.比對7_dgv.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Right), AnchorStyles)
        Me.比對7_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.比對7_dgv.BackgroundColor = Color.White
        Me.比對7_dgv.BorderStyle = BorderStyle.Fixed3D
        Me.比對7_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = SystemColors.Window
        DataGridViewCellStyle3.Font = New Font("微軟正黑體", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle3.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = DataGridViewTriState.[True]
        Me.比對7_dgv.DefaultCellStyle = DataGridViewCellStyle3
        Me.比對7_dgv.Location = New Point(1619, 187)
        Me.比對7_dgv.Name = "比對7_dgv"
        Me.比對7_dgv.RowHeadersWidth = 5
        Me.比對7_dgv.RowTemplate.Height = 24
        Me.比對7_dgv.Size = New Size(275, 162)
        Me.比對7_dgv.TabIndex = 759
        DataGridViewCellStyle4.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.比對6_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.比對6_dgv.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Right), AnchorStyles)
        Me.比對6_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.比對6_dgv.BackgroundColor = Color.White
        Me.比對6_dgv.BorderStyle = BorderStyle.Fixed3D
        Me.比對6_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = SystemColors.Window
        DataGridViewCellStyle5.Font = New Font("微軟正黑體", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle5.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = DataGridViewTriState.[True]
        Me.比對6_dgv.DefaultCellStyle = DataGridViewCellStyle5
        Me.比對6_dgv.Location = New Point(1619, 26)
        Me.比對6_dgv.Name = "比對6_dgv"
        Me.比對6_dgv.RowHeadersWidth = 5
        Me.比對6_dgv.RowTemplate.Height = 24
        Me.比對6_dgv.Size = New Size(275, 162)
        Me.比對6_dgv.TabIndex = 758
        DataGridViewCellStyle6.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.比對5_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.比對5_dgv.Anchor = CType((((AnchorStyles.Top Or AnchorStyles.Bottom) _
            Or AnchorStyles.Left) _
            Or AnchorStyles.Right), AnchorStyles)
        Me.比對5_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.比對5_dgv.BackgroundColor = Color.White
        Me.比對5_dgv.BorderStyle = BorderStyle.Fixed3D
        Me.比對5_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = SystemColors.Window
        DataGridViewCellStyle7.Font = New Font("微軟正黑體", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle7.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = DataGridViewTriState.[True]
        Me.比對5_dgv.DefaultCellStyle = DataGridViewCellStyle7
        Me.比對5_dgv.Location = New Point(934, 692)
        Me.比對5_dgv.Name = "比對5_dgv"
        Me.比對5_dgv.RowHeadersWidth = 5
        Me.比對5_dgv.RowTemplate.Height = 24
        Me.比對5_dgv.Size = New Size(960, 237)
        Me.比對5_dgv.TabIndex = 751
        DataGridViewCellStyle8.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.比對4_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.比對4_dgv.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) _
            Or AnchorStyles.Left), AnchorStyles)
        Me.比對4_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.比對4_dgv.BackgroundColor = Color.White
        Me.比對4_dgv.BorderStyle = BorderStyle.Fixed3D
        Me.比對4_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle9.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = SystemColors.Window
        DataGridViewCellStyle9.Font = New Font("微軟正黑體", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle9.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = DataGridViewTriState.[True]
        Me.比對4_dgv.DefaultCellStyle = DataGridViewCellStyle9
        Me.比對4_dgv.Location = New Point(1, 692)
        Me.比對4_dgv.Name = "比對4_dgv"
        Me.比對4_dgv.RowHeadersWidth = 5
        Me.比對4_dgv.RowTemplate.Height = 24
        Me.比對4_dgv.Size = New Size(934, 237)
        Me.比對4_dgv.TabIndex = 750
        DataGridViewCellStyle10.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.比對3_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.比對3_dgv.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Left) _
            Or AnchorStyles.Right), AnchorStyles)
        Me.比對3_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.比對3_dgv.BackgroundColor = Color.White
        Me.比對3_dgv.BorderStyle = BorderStyle.Fixed3D
        Me.比對3_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = SystemColors.Window
        DataGridViewCellStyle11.Font = New Font("微軟正黑體", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle11.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = DataGridViewTriState.[True]
        Me.比對3_dgv.DefaultCellStyle = DataGridViewCellStyle11
        Me.比對3_dgv.Location = New Point(1, 472)
        Me.比對3_dgv.Name = "比對3_dgv"
        Me.比對3_dgv.RowHeadersWidth = 5
        Me.比對3_dgv.RowTemplate.Height = 24
        Me.比對3_dgv.Size = New Size(934, 200)
        Me.比對3_dgv.TabIndex = 749
        DataGridViewCellStyle12.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.比對2_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.比對2_dgv.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Left) _
            Or AnchorStyles.Right), AnchorStyles)
        Me.比對2_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.比對2_dgv.BackgroundColor = Color.White
        Me.比對2_dgv.BorderStyle = BorderStyle.Fixed3D
        Me.比對2_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle13.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = SystemColors.Window
        DataGridViewCellStyle13.Font = New Font("微軟正黑體", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle13.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = DataGridViewTriState.[True]
        Me.比對2_dgv.DefaultCellStyle = DataGridViewCellStyle13
        Me.比對2_dgv.Location = New Point(1, 249)
        Me.比對2_dgv.Name = "比對2_dgv"
        Me.比對2_dgv.RowHeadersWidth = 5
        Me.比對2_dgv.RowTemplate.Height = 24
        Me.比對2_dgv.Size = New Size(934, 200)
        Me.比對2_dgv.TabIndex = 748
        DataGridViewCellStyle14.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.比對1_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.比對1_dgv.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Left) _
            Or AnchorStyles.Right), AnchorStyles)
        Me.比對1_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.比對1_dgv.BackgroundColor = Color.White
        Me.比對1_dgv.BorderStyle = BorderStyle.Fixed3D
        Me.比對1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle15.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = SystemColors.Window
        DataGridViewCellStyle15.Font = New Font("微軟正黑體", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle15.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = DataGridViewTriState.[True]
        Me.比對1_dgv.DefaultCellStyle = DataGridViewCellStyle15
        Me.比對1_dgv.Location = New Point(1, 26)
        Me.比對1_dgv.Name = "比對1_dgv"
        Me.比對1_dgv.RowHeadersWidth = 5
        Me.比對1_dgv.RowTemplate.Height = 24
        Me.比對1_dgv.Size = New Size(934, 200)
        Me.比對1_dgv.TabIndex = 747
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = Color.Transparent
        Me.Label44.Font = New Font("微軟正黑體", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(136, Byte))
        Me.Label44.Location = New Point(937, 675)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New Size(127, 16)
        Me.Label44.TabIndex = 757
        Me.Label44.Text = "邊碼表與編碼語轉比對"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = Color.Transparent
        Me.Label43.Font = New Font("微軟正黑體", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(136, Byte))
        Me.Label43.Location = New Point(-4, 675)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New Size(171, 16)
        Me.Label43.TabIndex = 756
        Me.Label43.Text = "料號差異比對(合約試算明細表)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = Color.Transparent
        Me.Label19.Font = New Font("微軟正黑體", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(136, Byte))
        Me.Label19.Location = New Point(-4, 453)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New Size(307, 16)
        Me.Label19.TabIndex = 755
        Me.Label19.Text = "物料編碼庫、物料編碼庫語傳、物料宮格表三方差異對比"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = Color.Transparent
        Me.Label18.Font = New Font("微軟正黑體", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(136, Byte))
        Me.Label18.Location = New Point(1, 230)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New Size(115, 16)
        Me.Label18.TabIndex = 754
        Me.Label18.Text = "編碼與資訊差異比對"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = Color.Transparent
        Me.Label17.Font = New Font("微軟正黑體", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(136, Byte))
        Me.Label17.Location = New Point(1, 7)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New Size(115, 16)
        Me.Label17.TabIndex = 753
        Me.Label17.Text = "圖片與編碼差異比對"
        '
        'Reset_bt
        '
        Me.Reset_bt.BackColor = Color.DimGray
        Me.Reset_bt.ForeColor = Color.White
        Me.Reset_bt.ImageAlign = ContentAlignment.MiddleRight
        Me.Reset_bt.Location = New Point(1789, -4)
        Me.Reset_bt.Name = "Reset_bt"
        Me.Reset_bt.Size = New Size(105, 30)
        Me.Reset_bt.TabIndex = 752
        Me.Reset_bt.Text = "Reset"
        Me.Reset_bt.UseVisualStyleBackColor = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "jpg"
        Me.SaveFileDialog1.SupportMultiDottedExtensions = True
        Me.SaveFileDialog1.Title = "指定檔案名稱與選擇檔案路徑"
        '
        '等待翻譯_tim
        '
        Me.等待翻譯_tim.Interval = 500
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ToolTipTitle = "illustrate"
        '
        '物料新群駔_P
        '
        Me.物料新群駔_P.Controls.Add(Me.Panel3)
        Me.物料新群駔_P.Controls.Add(Me.物料圖2_pb)
        Me.物料新群駔_P.Controls.Add(Me.新群組_dgv)
        Me.物料新群駔_P.Controls.Add(Me.刪除_bt)
        Me.物料新群駔_P.Controls.Add(Me.DC_5)
        Me.物料新群駔_P.Controls.Add(Me.修改_bt)
        Me.物料新群駔_P.Controls.Add(Me.DC_4)
        Me.物料新群駔_P.Controls.Add(Me.新增_bt)
        Me.物料新群駔_P.Controls.Add(Me.DC_3)
        Me.物料新群駔_P.Controls.Add(Me.重讀_bt)
        Me.物料新群駔_P.Controls.Add(Me.DC_2)
        Me.物料新群駔_P.Controls.Add(Me.存檔_新群_bt)
        Me.物料新群駔_P.Controls.Add(Me.DC_1)
        Me.物料新群駔_P.Controls.Add(Me.刷新_bt)
        Me.物料新群駔_P.Controls.Add(Me.DB_5)
        Me.物料新群駔_P.Controls.Add(Me.新群組編號_tb)
        Me.物料新群駔_P.Controls.Add(Me.DB_4)
        Me.物料新群駔_P.Controls.Add(Me.Label1)
        Me.物料新群駔_P.Controls.Add(Me.DB_3)
        Me.物料新群駔_P.Controls.Add(Me.Label4)
        Me.物料新群駔_P.Controls.Add(Me.DB_2)
        Me.物料新群駔_P.Controls.Add(Me.Label3)
        Me.物料新群駔_P.Controls.Add(Me.DB_1)
        Me.物料新群駔_P.Controls.Add(Me.Label2)
        Me.物料新群駔_P.Controls.Add(Me.DA_5)
        Me.物料新群駔_P.Controls.Add(Me.一般模式_cb)
        Me.物料新群駔_P.Controls.Add(Me.DA_4)
        Me.物料新群駔_P.Controls.Add(Me.編輯模式_cb)
        Me.物料新群駔_P.Controls.Add(Me.DA_3)
        Me.物料新群駔_P.Controls.Add(Me.新群組_物料_dgv)
        Me.物料新群駔_P.Controls.Add(Me.DA_2)
        Me.物料新群駔_P.Controls.Add(Me.編輯狀態_ch)
        Me.物料新群駔_P.Controls.Add(Me.DA_1)
        Me.物料新群駔_P.Dock = DockStyle.Fill
        Me.物料新群駔_P.Location = New Point(3, 3)
        Me.物料新群駔_P.Name = "物料新群駔_P"
        Me.物料新群駔_P.Size = New Size(1896, 929)
        Me.物料新群駔_P.TabIndex = 1870
        '
        '物料規格批量複製_P
        '
        Me.物料規格批量複製_P.Controls.Add(Me.物料資訊1_dgv)
        Me.物料規格批量複製_P.Controls.Add(Me.物料群組_語言2_dgv)
        Me.物料規格批量複製_P.Controls.Add(Me.全部取消2_bt)
        Me.物料規格批量複製_P.Controls.Add(Me.小間距3_ch)
        Me.物料規格批量複製_P.Controls.Add(Me.全部選擇2_bt)
        Me.物料規格批量複製_P.Controls.Add(Me.中間距3_ch)
        Me.物料規格批量複製_P.Controls.Add(Me.批量刪除_bt)
        Me.物料規格批量複製_P.Controls.Add(Me.大間距3_ch)
        Me.物料規格批量複製_P.Controls.Add(Me.群組碼5_tb)
        Me.物料規格批量複製_P.Controls.Add(Me.小間距2_ch)
        Me.物料規格批量複製_P.Controls.Add(Me.群組碼5_lb)
        Me.物料規格批量複製_P.Controls.Add(Me.中間距2_ch)
        Me.物料規格批量複製_P.Controls.Add(Me.資料複製_bt)
        Me.物料規格批量複製_P.Controls.Add(Me.大間距2_ch)
        Me.物料規格批量複製_P.Controls.Add(Me.規格庫編號5_lb)
        Me.物料規格批量複製_P.Controls.Add(Me.Panel2)
        Me.物料規格批量複製_P.Controls.Add(Me.規格庫抬頭指定5_lb)
        Me.物料規格批量複製_P.Controls.Add(Me.全部取消1_bt)
        Me.物料規格批量複製_P.Controls.Add(Me.規格庫抬頭指定4_cb)
        Me.物料規格批量複製_P.Controls.Add(Me.全部選擇1_bt)
        Me.物料規格批量複製_P.Controls.Add(Me.規格庫編號4_cb)
        Me.物料規格批量複製_P.Controls.Add(Me.物料群組_語言3_dgv)
        Me.物料規格批量複製_P.Controls.Add(Me.規格庫編號4_lb)
        Me.物料規格批量複製_P.Controls.Add(Me.Label81)
        Me.物料規格批量複製_P.Controls.Add(Me.規格庫抬頭指定4_lb)
        Me.物料規格批量複製_P.Controls.Add(Me.規格庫抬頭指定3_cb)
        Me.物料規格批量複製_P.Controls.Add(Me.物料明細2_dgv)
        Me.物料規格批量複製_P.Controls.Add(Me.規格庫編號3_cb)
        Me.物料規格批量複製_P.Controls.Add(Me.物料資訊控制表1_lb)
        Me.物料規格批量複製_P.Controls.Add(Me.群組碼4_lb)
        Me.物料規格批量複製_P.Controls.Add(Me.群組碼1_lb)
        Me.物料規格批量複製_P.Controls.Add(Me.物料資訊控制表2_lb)
        Me.物料規格批量複製_P.Controls.Add(Me.物料資訊2_dgv)
        Me.物料規格批量複製_P.Controls.Add(Me.物料明細3_dgv)
        Me.物料規格批量複製_P.Controls.Add(Me.群組碼2_dgv)
        Me.物料規格批量複製_P.Controls.Add(Me.群組碼3_dgv)
        Me.物料規格批量複製_P.Dock = DockStyle.Fill
        Me.物料規格批量複製_P.Location = New Point(3, 3)
        Me.物料規格批量複製_P.Name = "物料規格批量複製_P"
        Me.物料規格批量複製_P.Size = New Size(1896, 929)
        Me.物料規格批量複製_P.TabIndex = 1409
        '
        'Label14
        '
        Me.Label14.Dock = DockStyle.Fill
        Me.Label14.Font = New Font("微軟正黑體", 26.25!, FontStyle.Bold, GraphicsUnit.Point, CType(136, Byte))
        Me.Label14.ForeColor = Color.Red
        Me.Label14.Location = New Point(3, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New Size(1896, 929)
        Me.Label14.TabIndex = 1871
        Me.Label14.Text = "該功能只能在1920*1080的解析度中操作"
        Me.Label14.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Dock = DockStyle.Fill
        Me.Label15.Font = New Font("微軟正黑體", 26.25!, FontStyle.Bold, GraphicsUnit.Point, CType(136, Byte))
        Me.Label15.ForeColor = Color.Red
        Me.Label15.Location = New Point(3, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New Size(1896, 929)
        Me.Label15.TabIndex = 1872
        Me.Label15.Text = "該功能只能在1920*1080的解析度中操作"
        Me.Label15.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.Dock = DockStyle.Fill
        Me.Label16.Font = New Font("微軟正黑體", 26.25!, FontStyle.Bold, GraphicsUnit.Point, CType(136, Byte))
        Me.Label16.ForeColor = Color.Red
        Me.Label16.Location = New Point(3, 3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New Size(1896, 929)
        Me.Label16.TabIndex = 1872
        Me.Label16.Text = "該功能只能在1920*1080的解析度中操作"
        Me.Label16.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.Dock = DockStyle.Fill
        Me.Label23.Font = New Font("微軟正黑體", 26.25!, FontStyle.Bold, GraphicsUnit.Point, CType(136, Byte))
        Me.Label23.ForeColor = Color.Red
        Me.Label23.Location = New Point(3, 3)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New Size(1896, 929)
        Me.Label23.TabIndex = 1872
        Me.Label23.Text = "該功能只能在1920*1080的解析度中操作"
        Me.Label23.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Dock = DockStyle.Fill
        Me.Label24.Font = New Font("微軟正黑體", 26.25!, FontStyle.Bold, GraphicsUnit.Point, CType(136, Byte))
        Me.Label24.ForeColor = Color.Red
        Me.Label24.Location = New Point(3, 3)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New Size(1896, 929)
        Me.Label24.TabIndex = 1872
        Me.Label24.Text = "該功能只能在1920*1080的解析度中操作"
        Me.Label24.TextAlign = ContentAlignment.MiddleCenter
        '
        '物料檔案快速拷貝_P
        '
        Me.物料檔案快速拷貝_P.Controls.Add(Me.舊的資料_gb)
        Me.物料檔案快速拷貝_P.Controls.Add(Me.大間距4_ch)
        Me.物料檔案快速拷貝_P.Controls.Add(Me.物料資訊3_dgv)
        Me.物料檔案快速拷貝_P.Controls.Add(Me.中間距4_ch)
        Me.物料檔案快速拷貝_P.Controls.Add(Me.物料資訊控制表3_lb)
        Me.物料檔案快速拷貝_P.Controls.Add(Me.小間距4_ch)
        Me.物料檔案快速拷貝_P.Controls.Add(Me.群組碼7_lb)
        Me.物料檔案快速拷貝_P.Controls.Add(Me.物料規格表1_lb)
        Me.物料檔案快速拷貝_P.Controls.Add(Me.物料明細4_dgv)
        Me.物料檔案快速拷貝_P.Controls.Add(Me.原始料號2_tb)
        Me.物料檔案快速拷貝_P.Controls.Add(Me.新的資料_gb)
        Me.物料檔案快速拷貝_P.Controls.Add(Me.資料複製1_bt)
        Me.物料檔案快速拷貝_P.Controls.Add(Me.不變的資料_gb)
        Me.物料檔案快速拷貝_P.Controls.Add(Me.物料群組_語言4_dgv)
        Me.物料檔案快速拷貝_P.Controls.Add(Me.群組碼4_dgv)
        Me.物料檔案快速拷貝_P.Dock = DockStyle.Fill
        Me.物料檔案快速拷貝_P.Location = New Point(3, 3)
        Me.物料檔案快速拷貝_P.Name = "物料檔案快速拷貝_P"
        Me.物料檔案快速拷貝_P.Size = New Size(1896, 929)
        Me.物料檔案快速拷貝_P.TabIndex = 1873
        '
        '報價用規格呈現控制_P
        '
        Me.報價用規格呈現控制_P.Controls.Add(Me.設定_bt)
        Me.報價用規格呈現控制_P.Controls.Add(Me.物料群組_語言5_dgv)
        Me.報價用規格呈現控制_P.Controls.Add(Me.SAVE_bt)
        Me.報價用規格呈現控制_P.Controls.Add(Me.物料資訊4_dgv)
        Me.報價用規格呈現控制_P.Controls.Add(Me.S8_ch)
        Me.報價用規格呈現控制_P.Controls.Add(Me.物料資訊控制表4_lb)
        Me.報價用規格呈現控制_P.Controls.Add(Me.S7_ch)
        Me.報價用規格呈現控制_P.Controls.Add(Me.群組碼9_lb)
        Me.報價用規格呈現控制_P.Controls.Add(Me.S6_ch)
        Me.報價用規格呈現控制_P.Controls.Add(Me.小間距5_ch)
        Me.報價用規格呈現控制_P.Controls.Add(Me.S5_ch)
        Me.報價用規格呈現控制_P.Controls.Add(Me.中間距5_ch)
        Me.報價用規格呈現控制_P.Controls.Add(Me.S4_ch)
        Me.報價用規格呈現控制_P.Controls.Add(Me.大間距5_ch)
        Me.報價用規格呈現控制_P.Controls.Add(Me.S3_ch)
        Me.報價用規格呈現控制_P.Controls.Add(Me.物料明細5_dgv)
        Me.報價用規格呈現控制_P.Controls.Add(Me.S2_ch)
        Me.報價用規格呈現控制_P.Controls.Add(Me.S1_ch)
        Me.報價用規格呈現控制_P.Controls.Add(Me.群組碼5_dgv)
        Me.報價用規格呈現控制_P.Dock = DockStyle.Fill
        Me.報價用規格呈現控制_P.Location = New Point(3, 3)
        Me.報價用規格呈現控制_P.Name = "報價用規格呈現控制_P"
        Me.報價用規格呈現控制_P.Size = New Size(1896, 929)
        Me.報價用規格呈現控制_P.TabIndex = 1873
        '
        'SYSTEM_P
        '
        Me.SYSTEM_P.Controls.Add(Me.PN1)
        Me.SYSTEM_P.Controls.Add(Me.比對1_dgv)
        Me.SYSTEM_P.Controls.Add(Me.PN2)
        Me.SYSTEM_P.Controls.Add(Me.Reset_bt)
        Me.SYSTEM_P.Controls.Add(Me.PN3)
        Me.SYSTEM_P.Controls.Add(Me.Label17)
        Me.SYSTEM_P.Controls.Add(Me.PN4)
        Me.SYSTEM_P.Controls.Add(Me.Label18)
        Me.SYSTEM_P.Controls.Add(Me.NUD5)
        Me.SYSTEM_P.Controls.Add(Me.Label19)
        Me.SYSTEM_P.Controls.Add(Me.Label10)
        Me.SYSTEM_P.Controls.Add(Me.Label43)
        Me.SYSTEM_P.Controls.Add(Me.NUD4)
        Me.SYSTEM_P.Controls.Add(Me.Label44)
        Me.SYSTEM_P.Controls.Add(Me.Label9)
        Me.SYSTEM_P.Controls.Add(Me.比對2_dgv)
        Me.SYSTEM_P.Controls.Add(Me.NUD3)
        Me.SYSTEM_P.Controls.Add(Me.比對3_dgv)
        Me.SYSTEM_P.Controls.Add(Me.Label8)
        Me.SYSTEM_P.Controls.Add(Me.比對4_dgv)
        Me.SYSTEM_P.Controls.Add(Me.NUD2)
        Me.SYSTEM_P.Controls.Add(Me.比對5_dgv)
        Me.SYSTEM_P.Controls.Add(Me.Label7)
        Me.SYSTEM_P.Controls.Add(Me.比對6_dgv)
        Me.SYSTEM_P.Controls.Add(Me.NUD1)
        Me.SYSTEM_P.Controls.Add(Me.比對7_dgv)
        Me.SYSTEM_P.Controls.Add(Me.Label6)
        Me.SYSTEM_P.Controls.Add(Me.比對8_dgv)
        Me.SYSTEM_P.Controls.Add(Me.料號使用_dgv)
        Me.SYSTEM_P.Controls.Add(Me.比對9_dgv)
        Me.SYSTEM_P.Dock = DockStyle.Fill
        Me.SYSTEM_P.Location = New Point(3, 3)
        Me.SYSTEM_P.Name = "SYSTEM_P"
        Me.SYSTEM_P.Size = New Size(1896, 929)
        Me.SYSTEM_P.TabIndex = 1873
        '
        '物料資料庫
        '
        Me.AutoScaleDimensions = New SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(1914, 971)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New Font("微軟正黑體", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(136, Byte))
        Me.Margin = New Padding(4)
        Me.Name = "物料資料庫"
        Me.Text = "物料資料庫"
        Me.TabControl1.ResumeLayout(False)
        Me.物料群組_物料編碼_物料圖片_tp.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.物料編碼_dgv, ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        CType(Me.SplitContainer3, ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.變更群組_P.ResumeLayout(False)
        Me.變更群組_P.PerformLayout()
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel1.PerformLayout()
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.物料明細1_dgv, ComponentModel.ISupportInitialize).EndInit()
        Me.檔案區_P.ResumeLayout(False)
        Me.檔案區_P.PerformLayout()
        CType(Me.物料群組_語言_dgv, ComponentModel.ISupportInitialize).EndInit()
        Me.物料群組1_P.ResumeLayout(False)
        Me.物料群組1_P.PerformLayout()
        Me.物料群組_Panel.ResumeLayout(False)
        Me.物料群組_Panel.PerformLayout()
        CType(Me.群組分類_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.群組圖_pb, ComponentModel.ISupportInitialize).EndInit()
        Me.規格表頭_P.ResumeLayout(False)
        Me.規格表頭_P.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.未指定表頭_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.規格表頭_dgv, ComponentModel.ISupportInitialize).EndInit()
        Me.物料群組2_P.ResumeLayout(False)
        Me.物料群組2_P.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.物料品名_語轉_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料編碼_存_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料群組_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.語言_dgv, ComponentModel.ISupportInitialize).EndInit()
        Me.物料新群組_tp.ResumeLayout(False)
        CType(Me.物料圖2_pb, ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.新群組_物料_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.新群組_dgv, ComponentModel.ISupportInitialize).EndInit()
        Me.物料規格批量複製_tp.ResumeLayout(False)
        CType(Me.物料群組_語言2_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料明細3_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料資訊2_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.群組碼2_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料明細2_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料資訊1_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料群組_語言3_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.群組碼3_dgv, ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.物料檔案快速拷貝_tp.ResumeLayout(False)
        CType(Me.物料群組_語言4_dgv, ComponentModel.ISupportInitialize).EndInit()
        Me.不變的資料_gb.ResumeLayout(False)
        Me.不變的資料_gb.PerformLayout()
        Me.新的資料_gb.ResumeLayout(False)
        Me.新的資料_gb.PerformLayout()
        Me.舊的資料_gb.ResumeLayout(False)
        Me.舊的資料_gb.PerformLayout()
        CType(Me.物料明細4_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.群組碼4_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料資訊3_dgv, ComponentModel.ISupportInitialize).EndInit()
        Me.報價用規格呈現控制_tp.ResumeLayout(False)
        CType(Me.物料明細5_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料資訊4_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料群組_語言5_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.群組碼5_dgv, ComponentModel.ISupportInitialize).EndInit()
        Me.SYSTEM_tp.ResumeLayout(False)
        CType(Me.NUD5, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD4, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD3, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD2, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD1, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.料號使用_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.比對9_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.比對8_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.比對7_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.比對6_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.比對5_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.比對4_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.比對3_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.比對2_dgv, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.比對1_dgv, ComponentModel.ISupportInitialize).EndInit()
        Me.物料新群駔_P.ResumeLayout(False)
        Me.物料新群駔_P.PerformLayout()
        Me.物料規格批量複製_P.ResumeLayout(False)
        Me.物料規格批量複製_P.PerformLayout()
        Me.物料檔案快速拷貝_P.ResumeLayout(False)
        Me.物料檔案快速拷貝_P.PerformLayout()
        Me.報價用規格呈現控制_P.ResumeLayout(False)
        Me.報價用規格呈現控制_P.PerformLayout()
        Me.SYSTEM_P.ResumeLayout(False)
        Me.SYSTEM_P.PerformLayout()
        Me.ResumeLayout(False)

    End Sub


End Class

Partial Class 物料資料庫
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle101 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle102 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle103 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle104 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle105 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle106 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle107 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle108 As DataGridViewCellStyle = New DataGridViewCellStyle()
        ' 物料明細1_dgv (continued from InitializeComponent)
        物料明細1_dgv.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        物料明細1_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        物料明細1_dgv.BackgroundColor = Color.White
        物料明細1_dgv.BorderStyle = BorderStyle.Fixed3D
        物料明細1_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料明細1_dgv.Location = New Point(1, 243)
        物料明細1_dgv.Name = "物料明細1_dgv"
        物料明細1_dgv.Size = New Size(818, 632)
        物料明細1_dgv.TabIndex = 3001
        物料明細1_dgv.RowHeadersWidth = 5
        物料明細1_dgv.RowTemplate.Height = 24
        ' Label70
        Label70.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        Label70.Location = New Point(1, 4)
        Label70.Name = "Label70"
        Label70.Size = New Size(50, 16)
        Label70.TabIndex = 3002
        Label70.Text = "A1"
        Label70.TextAlign = ContentAlignment.MiddleRight
        ' AA1_tb
        AA1_tb.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        AA1_tb.Location = New Point(53, 2)
        AA1_tb.Multiline = True
        AA1_tb.Name = "AA1_tb"
        AA1_tb.Size = New Size(220, 51)
        AA1_tb.TabIndex = 3003
        ' Label69
        Label69.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        Label69.Location = New Point(273, 4)
        Label69.Name = "Label69"
        Label69.Size = New Size(50, 16)
        Label69.TabIndex = 3004
        Label69.Text = "A2"
        Label69.TextAlign = ContentAlignment.MiddleRight
        ' Label68
        Label68.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        Label68.Location = New Point(547, 4)
        Label68.Name = "Label68"
        Label68.Size = New Size(50, 16)
        Label68.TabIndex = 3005
        Label68.Text = "A3"
        Label68.TextAlign = ContentAlignment.MiddleRight
        ' AA3_tb
        AA3_tb.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        AA3_tb.Location = New Point(599, 2)
        AA3_tb.Multiline = True
        AA3_tb.Name = "AA3_tb"
        AA3_tb.Size = New Size(220, 51)
        AA3_tb.TabIndex = 3006
        ' AA4_tb
        AA4_tb.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        AA4_tb.Location = New Point(53, 53)
        AA4_tb.Multiline = True
        AA4_tb.Name = "AA4_tb"
        AA4_tb.Size = New Size(220, 51)
        AA4_tb.TabIndex = 3007
        ' Label65
        Label65.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        Label65.Location = New Point(547, 55)
        Label65.Name = "Label65"
        Label65.Size = New Size(50, 16)
        Label65.TabIndex = 3008
        Label65.Text = "A6"
        Label65.TextAlign = ContentAlignment.MiddleRight
        ' Label64
        Label64.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        Label64.Location = New Point(1, 106)
        Label64.Name = "Label64"
        Label64.Size = New Size(50, 16)
        Label64.TabIndex = 3009
        Label64.Text = "A7"
        Label64.TextAlign = ContentAlignment.MiddleRight
        ' AA7_tb
        AA7_tb.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        AA7_tb.Location = New Point(53, 104)
        AA7_tb.Multiline = True
        AA7_tb.Name = "AA7_tb"
        AA7_tb.Size = New Size(220, 51)
        AA7_tb.TabIndex = 3010
        ' Label63
        Label63.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        Label63.Location = New Point(273, 106)
        Label63.Name = "Label63"
        Label63.Size = New Size(50, 16)
        Label63.TabIndex = 3011
        Label63.Text = "A8"
        Label63.TextAlign = ContentAlignment.MiddleRight
        ' AA8_tb
        AA8_tb.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        AA8_tb.Location = New Point(325, 104)
        AA8_tb.Multiline = True
        AA8_tb.Name = "AA8_tb"
        AA8_tb.Size = New Size(220, 51)
        AA8_tb.TabIndex = 3012
        ' 兩碼_ch
        兩碼_ch.AutoSize = True
        兩碼_ch.Location = New Point(4, 163)
        兩碼_ch.Name = "兩碼_ch"
        兩碼_ch.TabIndex = 3013
        兩碼_ch.Text = "兩碼"
        兩碼_ch.UseVisualStyleBackColor = True
        ' 四碼_ch
        四碼_ch.AutoSize = True
        四碼_ch.Location = New Point(70, 163)
        四碼_ch.Name = "四碼_ch"
        四碼_ch.TabIndex = 3014
        四碼_ch.Text = "四碼"
        四碼_ch.UseVisualStyleBackColor = True
        ' 小間距1_ch
        小間距1_ch.AutoSize = True
        小間距1_ch.Location = New Point(2, 190)
        小間距1_ch.Name = "小間距1_ch"
        小間距1_ch.TabIndex = 3015
        小間距1_ch.Text = "L1"
        小間距1_ch.UseVisualStyleBackColor = True
        ' 中間距1_ch
        中間距1_ch.AutoSize = True
        中間距1_ch.Location = New Point(48, 190)
        中間距1_ch.Name = "中間距1_ch"
        中間距1_ch.TabIndex = 3016
        中間距1_ch.Text = "L2"
        中間距1_ch.UseVisualStyleBackColor = True
        ' 大間距1_ch
        大間距1_ch.AutoSize = True
        大間距1_ch.Location = New Point(94, 190)
        大間距1_ch.Name = "大間距1_ch"
        大間距1_ch.TabIndex = 3017
        大間距1_ch.Text = "L3"
        大間距1_ch.UseVisualStyleBackColor = True
        ' 新增物料料號_bt
        新增物料料號_bt.ForeColor = Color.DarkGreen
        新增物料料號_bt.Location = New Point(463, 186)
        新增物料料號_bt.Name = "新增物料料號_bt"
        新增物料料號_bt.Size = New Size(152, 26)
        新增物料料號_bt.TabIndex = 3018
        新增物料料號_bt.Text = "新增物料料號"
        新增物料料號_bt.UseVisualStyleBackColor = True
        ' 刪除料號_bt
        刪除料號_bt.ForeColor = Color.Red
        刪除料號_bt.Location = New Point(463, 214)
        刪除料號_bt.Name = "刪除料號_bt"
        刪除料號_bt.Size = New Size(152, 26)
        刪除料號_bt.TabIndex = 3019
        刪除料號_bt.Text = "刪除料號"
        刪除料號_bt.UseVisualStyleBackColor = True
        ' 修改物料規格_存量存檔_bt
        修改物料規格_存量存檔_bt.ForeColor = Color.Blue
        修改物料規格_存量存檔_bt.Location = New Point(617, 214)
        修改物料規格_存量存檔_bt.Name = "修改物料規格_存量存檔_bt"
        修改物料規格_存量存檔_bt.Size = New Size(202, 26)
        修改物料規格_存量存檔_bt.TabIndex = 3020
        修改物料規格_存量存檔_bt.Text = "修改物料規格/存量存檔"
        修改物料規格_存量存檔_bt.UseVisualStyleBackColor = True
        ' 檔案區_P
        檔案區_P.Controls.Add(PC_lb)
        檔案區_P.Controls.Add(讀取料夾路徑_bt)
        檔案區_P.Controls.Add(本機_wb)
        檔案區_P.Controls.Add(檔案名稱_tb)
        檔案區_P.Controls.Add(圖檔編號_lb)
        檔案區_P.Controls.Add(圖檔編號_tb)
        檔案區_P.Controls.Add(批量導入預設圖片_ch)
        檔案區_P.Controls.Add(圖檔入系統_bt)
        檔案區_P.Controls.Add(圖片修改_bt)
        檔案區_P.Controls.Add(刪除圖檔_bt)
        檔案區_P.Controls.Add(下載圖片_bt)
        檔案區_P.Controls.Add(讀取無圖片資料_bt)
        檔案區_P.Dock = DockStyle.Fill
        檔案區_P.Location = New Point(0, 0)
        檔案區_P.Name = "檔案區_P"
        檔案區_P.Size = New Size(280, 877)
        檔案區_P.TabIndex = 3021
        ' PC_lb
        PC_lb.AutoSize = True
        PC_lb.Location = New Point(2, 6)
        PC_lb.Name = "PC_lb"
        PC_lb.TabIndex = 3022
        PC_lb.Text = "本機檔案 (PC)"
        ' 讀取料夾路徑_bt
        讀取料夾路徑_bt.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        讀取料夾路徑_bt.Location = New Point(2, 24)
        讀取料夾路徑_bt.Name = "讀取料夾路徑_bt"
        讀取料夾路徑_bt.Size = New Size(276, 28)
        讀取料夾路徑_bt.TabIndex = 3023
        讀取料夾路徑_bt.Text = "讀取料夾路徑"
        讀取料夾路徑_bt.UseVisualStyleBackColor = True
        ' 本機_wb
        本機_wb.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        本機_wb.Location = New Point(2, 56)
        本機_wb.MinimumSize = New Size(20, 20)
        本機_wb.Name = "本機_wb"
        本機_wb.Size = New Size(276, 590)
        本機_wb.TabIndex = 3024
        ' 檔案名稱_tb
        檔案名稱_tb.AllowDrop = True
        檔案名稱_tb.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        檔案名稱_tb.Location = New Point(2, 650)
        檔案名稱_tb.Name = "檔案名稱_tb"
        檔案名稱_tb.Size = New Size(276, 23)
        檔案名稱_tb.TabIndex = 3025
        ' 圖檔編號_lb
        圖檔編號_lb.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        圖檔編號_lb.AutoSize = True
        圖檔編號_lb.Location = New Point(2, 682)
        圖檔編號_lb.Name = "圖檔編號_lb"
        圖檔編號_lb.TabIndex = 3026
        圖檔編號_lb.Text = "圖檔編號"
        ' 圖檔編號_tb
        圖檔編號_tb.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        圖檔編號_tb.Location = New Point(62, 678)
        圖檔編號_tb.Name = "圖檔編號_tb"
        圖檔編號_tb.Size = New Size(150, 23)
        圖檔編號_tb.TabIndex = 3027
        ' 批量導入預設圖片_ch
        批量導入預設圖片_ch.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        批量導入預設圖片_ch.AutoSize = True
        批量導入預設圖片_ch.Location = New Point(2, 706)
        批量導入預設圖片_ch.Name = "批量導入預設圖片_ch"
        批量導入預設圖片_ch.TabIndex = 3028
        批量導入預設圖片_ch.Text = "批量導入預設圖片"
        批量導入預設圖片_ch.UseVisualStyleBackColor = True
        ' 圖檔入系統_bt
        圖檔入系統_bt.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        圖檔入系統_bt.Location = New Point(2, 732)
        圖檔入系統_bt.Name = "圖檔入系統_bt"
        圖檔入系統_bt.Size = New Size(136, 30)
        圖檔入系統_bt.TabIndex = 3029
        圖檔入系統_bt.Text = "圖檔入系統"
        圖檔入系統_bt.UseVisualStyleBackColor = True
        ' 圖片修改_bt
        圖片修改_bt.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        圖片修改_bt.Location = New Point(142, 732)
        圖片修改_bt.Name = "圖片修改_bt"
        圖片修改_bt.Size = New Size(136, 30)
        圖片修改_bt.TabIndex = 3030
        圖片修改_bt.Text = "圖片修改"
        圖片修改_bt.UseVisualStyleBackColor = True
        ' 刪除圖檔_bt
        刪除圖檔_bt.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        刪除圖檔_bt.ForeColor = Color.Red
        刪除圖檔_bt.Location = New Point(2, 766)
        刪除圖檔_bt.Name = "刪除圖檔_bt"
        刪除圖檔_bt.Size = New Size(136, 30)
        刪除圖檔_bt.TabIndex = 3031
        刪除圖檔_bt.Text = "刪除圖檔"
        刪除圖檔_bt.UseVisualStyleBackColor = True
        ' 下載圖片_bt
        下載圖片_bt.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        下載圖片_bt.Location = New Point(142, 766)
        下載圖片_bt.Name = "下載圖片_bt"
        下載圖片_bt.Size = New Size(136, 30)
        下載圖片_bt.TabIndex = 3032
        下載圖片_bt.Text = "下載圖片"
        下載圖片_bt.UseVisualStyleBackColor = True
        ' 讀取無圖片資料_bt
        讀取無圖片資料_bt.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        讀取無圖片資料_bt.Location = New Point(2, 800)
        讀取無圖片資料_bt.Name = "讀取無圖片資料_bt"
        讀取無圖片資料_bt.Size = New Size(276, 30)
        讀取無圖片資料_bt.TabIndex = 3033
        讀取無圖片資料_bt.Text = "讀取無圖片資料"
        讀取無圖片資料_bt.UseVisualStyleBackColor = True
        ' 主項目1_cb
        主項目1_cb.DropDownStyle = ComboBoxStyle.DropDownList
        主項目1_cb.FormattingEnabled = True
        主項目1_cb.Items.AddRange(FH_ERP_SYS.主項清單())
        主項目1_cb.Location = New Point(2, 0)
        主項目1_cb.Name = "主項目1_cb"
        主項目1_cb.Size = New Size(172, 24)
        主項目1_cb.TabIndex = 3034
        ' 物料群組_語言_dgv
        DataGridViewCellStyle101.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(255))
        物料群組_語言_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle101
        物料群組_語言_dgv.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        物料群組_語言_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        物料群組_語言_dgv.BackgroundColor = Color.White
        物料群組_語言_dgv.BorderStyle = BorderStyle.Fixed3D
        物料群組_語言_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料群組_語言_dgv.Location = New Point(2, 50)
        物料群組_語言_dgv.Name = "物料群組_語言_dgv"
        物料群組_語言_dgv.Size = New Size(175, 879)
        物料群組_語言_dgv.TabIndex = 3035
        物料群組_語言_dgv.RowHeadersWidth = 5
        物料群組_語言_dgv.RowTemplate.Height = 24
        ' 群組碼_lb
        群組碼_lb.AutoSize = True
        群組碼_lb.Location = New Point(182, 4)
        群組碼_lb.Name = "群組碼_lb"
        群組碼_lb.TabIndex = 3036
        群組碼_lb.Text = "群組"
        ' 群組碼10_tb
        群組碼10_tb.Location = New Point(225, 0)
        群組碼10_tb.Name = "群組碼10_tb"
        群組碼10_tb.Size = New Size(220, 23)
        群組碼10_tb.TabIndex = 3037
        ' 物料原則_lb
        物料原則_lb.AutoSize = True
        物料原則_lb.Location = New Point(455, 4)
        物料原則_lb.Name = "物料原則_lb"
        物料原則_lb.TabIndex = 3038
        物料原則_lb.Text = "物料原則"
        ' 物料原則_tb
        物料原則_tb.Location = New Point(512, 0)
        物料原則_tb.Name = "物料原則_tb"
        物料原則_tb.Size = New Size(110, 23)
        物料原則_tb.TabIndex = 3039
        ' 品名1_lb
        品名1_lb.AutoSize = True
        品名1_lb.Location = New Point(632, 4)
        品名1_lb.Name = "品名1_lb"
        品名1_lb.TabIndex = 3040
        品名1_lb.Text = "品名"
        ' 品名1_tb
        品名1_tb.Location = New Point(668, 0)
        品名1_tb.Name = "品名1_tb"
        品名1_tb.Size = New Size(330, 23)
        品名1_tb.TabIndex = 3041
        ' 改料號原則_ts
        改料號原則_ts.AutoSize = True
        改料號原則_ts.Location = New Point(1010, 2)
        改料號原則_ts.Name = "改料號原則_ts"
        改料號原則_ts.TabIndex = 3042
        改料號原則_ts.Text = "改料號原則"
        改料號原則_ts.UseVisualStyleBackColor = True
        ' 批量選擇_ts
        批量選擇_ts.AutoSize = True
        批量選擇_ts.Location = New Point(1110, 2)
        批量選擇_ts.Name = "批量選擇_ts"
        批量選擇_ts.TabIndex = 3043
        批量選擇_ts.Text = "批量選擇"
        批量選擇_ts.UseVisualStyleBackColor = True
        ' 全部選擇_bt
        全部選擇_bt.Font = New Font("微軟正黑體", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        全部選擇_bt.Location = New Point(1010, 23)
        全部選擇_bt.Name = "全部選擇_bt"
        全部選擇_bt.Size = New Size(80, 27)
        全部選擇_bt.TabIndex = 3044
        全部選擇_bt.Text = "全部選擇"
        全部選擇_bt.UseVisualStyleBackColor = True
        ' 全部取消_bt
        全部取消_bt.Font = New Font("微軟正黑體", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        全部取消_bt.Location = New Point(1093, 23)
        全部取消_bt.Name = "全部取消_bt"
        全部取消_bt.Size = New Size(80, 27)
        全部取消_bt.TabIndex = 3045
        全部取消_bt.Text = "全部取消"
        全部取消_bt.UseVisualStyleBackColor = True
        ' 小間距_ch
        小間距_ch.AutoSize = True
        小間距_ch.Location = New Point(1200, 2)
        小間距_ch.Name = "小間距_ch"
        小間距_ch.TabIndex = 3046
        小間距_ch.Text = "L1"
        小間距_ch.UseVisualStyleBackColor = True
        ' 中間距_ch
        中間距_ch.AutoSize = True
        中間距_ch.Location = New Point(1245, 2)
        中間距_ch.Name = "中間距_ch"
        中間距_ch.TabIndex = 3047
        中間距_ch.Text = "L2"
        中間距_ch.UseVisualStyleBackColor = True
        ' 大間距_ch
        大間距_ch.AutoSize = True
        大間距_ch.Location = New Point(1290, 2)
        大間距_ch.Name = "大間距_ch"
        大間距_ch.TabIndex = 3048
        大間距_ch.Text = "L3"
        大間距_ch.UseVisualStyleBackColor = True
        ' 物料原則新增_tb
        物料原則新增_tb.Font = New Font("微軟正黑體", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        物料原則新增_tb.ForeColor = Color.DarkGreen
        物料原則新增_tb.Location = New Point(182, 23)
        物料原則新增_tb.Name = "物料原則新增_tb"
        物料原則新增_tb.Size = New Size(105, 27)
        物料原則新增_tb.TabIndex = 3049
        物料原則新增_tb.Text = "物料原則新增"
        物料原則新增_tb.UseVisualStyleBackColor = True
        ' 修改品名後存檔_bt
        修改品名後存檔_bt.Font = New Font("微軟正黑體", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        修改品名後存檔_bt.ForeColor = Color.Blue
        修改品名後存檔_bt.Location = New Point(290, 23)
        修改品名後存檔_bt.Name = "修改品名後存檔_bt"
        修改品名後存檔_bt.Size = New Size(115, 27)
        修改品名後存檔_bt.TabIndex = 3050
        修改品名後存檔_bt.Text = "修改品名後存檔"
        修改品名後存檔_bt.UseVisualStyleBackColor = True
        ' 物料原則刪除_tb
        物料原則刪除_tb.Font = New Font("微軟正黑體", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        物料原則刪除_tb.ForeColor = Color.Red
        物料原則刪除_tb.Location = New Point(408, 23)
        物料原則刪除_tb.Name = "物料原則刪除_tb"
        物料原則刪除_tb.Size = New Size(105, 27)
        物料原則刪除_tb.TabIndex = 3051
        物料原則刪除_tb.Text = "物料原則刪除"
        物料原則刪除_tb.UseVisualStyleBackColor = True
        ' 賦歸_bt
        賦歸_bt.Font = New Font("微軟正黑體", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        賦歸_bt.Location = New Point(516, 23)
        賦歸_bt.Name = "賦歸_bt"
        賦歸_bt.Size = New Size(60, 27)
        賦歸_bt.TabIndex = 3052
        賦歸_bt.Text = "賦歸"
        賦歸_bt.UseVisualStyleBackColor = True
        ' 關鍵字查詢_bt
        關鍵字查詢_bt.Font = New Font("微軟正黑體", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        關鍵字查詢_bt.Location = New Point(579, 23)
        關鍵字查詢_bt.Name = "關鍵字查詢_bt"
        關鍵字查詢_bt.Size = New Size(100, 27)
        關鍵字查詢_bt.TabIndex = 3053
        關鍵字查詢_bt.Text = "關鍵字查詢"
        關鍵字查詢_bt.UseVisualStyleBackColor = True
        ' 修改群組_bt
        修改群組_bt.Font = New Font("微軟正黑體", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        修改群組_bt.Location = New Point(682, 23)
        修改群組_bt.Name = "修改群組_bt"
        修改群組_bt.Size = New Size(100, 27)
        修改群組_bt.TabIndex = 3054
        修改群組_bt.Text = "物料群組"
        修改群組_bt.UseVisualStyleBackColor = True
        ' 新增圖號群組_bt
        新增圖號群組_bt.Font = New Font("微軟正黑體", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        新增圖號群組_bt.Location = New Point(785, 23)
        新增圖號群組_bt.Name = "新增圖號群組_bt"
        新增圖號群組_bt.Size = New Size(110, 27)
        新增圖號群組_bt.TabIndex = 3055
        新增圖號群組_bt.Text = "新增圖號群組"
        新增圖號群組_bt.UseVisualStyleBackColor = True
        ' 市構件_bt
        市構件_bt.Font = New Font("微軟正黑體", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        市構件_bt.Location = New Point(898, 23)
        市構件_bt.Name = "市構件_bt"
        市構件_bt.Size = New Size(100, 27)
        市構件_bt.TabIndex = 3056
        市構件_bt.Text = "市構件分類"
        市構件_bt.UseVisualStyleBackColor = True
        ' 編碼_tb
        編碼_tb.Location = New Point(1340, 0)
        編碼_tb.Name = "編碼_tb"
        編碼_tb.Size = New Size(80, 23)
        編碼_tb.TabIndex = 3057
        ' 物料群組1_P
        物料群組1_P.BorderStyle = BorderStyle.FixedSingle
        物料群組1_P.Controls.Add(物料群組_Panel)
        物料群組1_P.Controls.Add(Label37)
        物料群組1_P.Controls.Add(Cancel_bt)
        物料群組1_P.Location = New Point(348, 114)
        物料群組1_P.Name = "物料群組1_P"
        物料群組1_P.Size = New Size(1200, 700)
        物料群組1_P.TabIndex = 3058
        ' Label37
        Label37.AutoSize = True
        Label37.Location = New Point(6, 8)
        Label37.Name = "Label37"
        Label37.TabIndex = 3059
        Label37.Text = "物料群組設定"
        ' Cancel_bt
        Cancel_bt.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Cancel_bt.Location = New Point(1108, 2)
        Cancel_bt.Name = "Cancel_bt"
        Cancel_bt.Size = New Size(88, 28)
        Cancel_bt.TabIndex = 3060
        Cancel_bt.Text = "取消"
        Cancel_bt.UseVisualStyleBackColor = True
        ' 物料群組_Panel
        物料群組_Panel.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        物料群組_Panel.BorderStyle = BorderStyle.FixedSingle
        物料群組_Panel.Controls.Add(群組分類_dgv)
        物料群組_Panel.Controls.Add(主項_lb)
        物料群組_Panel.Controls.Add(主項目_cb)
        物料群組_Panel.Controls.Add(A1_lb)
        物料群組_Panel.Controls.Add(群組碼_tb)
        物料群組_Panel.Controls.Add(Label36)
        物料群組_Panel.Controls.Add(類別1_tb)
        物料群組_Panel.Controls.Add(新增群組_ts)
        物料群組_Panel.Controls.Add(修改群組_ts)
        物料群組_Panel.Controls.Add(群組新增_bt)
        物料群組_Panel.Controls.Add(群組修改_bt)
        物料群組_Panel.Controls.Add(群組刪除_bt)
        物料群組_Panel.Controls.Add(群組圖_pb)
        物料群組_Panel.Controls.Add(說明1_lb)
        物料群組_Panel.Controls.Add(檔案名稱1_tb)
        物料群組_Panel.Controls.Add(圖檔入系統1_bt)
        物料群組_Panel.Controls.Add(圖片修改1_bt)
        物料群組_Panel.Controls.Add(下載圖片1_bt)
        物料群組_Panel.Controls.Add(讀取料夾路徑1_bt)
        物料群組_Panel.Controls.Add(本機1_wb)
        物料群組_Panel.Location = New Point(2, 34)
        物料群組_Panel.Name = "物料群組_Panel"
        物料群組_Panel.Size = New Size(1194, 662)
        物料群組_Panel.TabIndex = 3061
        ' 群組分類_dgv
        DataGridViewCellStyle102.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(255))
        群組分類_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle102
        群組分類_dgv.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        群組分類_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        群組分類_dgv.BackgroundColor = Color.White
        群組分類_dgv.BorderStyle = BorderStyle.Fixed3D
        群組分類_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        群組分類_dgv.Location = New Point(2, 2)
        群組分類_dgv.Name = "群組分類_dgv"
        群組分類_dgv.Size = New Size(560, 656)
        群組分類_dgv.TabIndex = 3062
        群組分類_dgv.RowHeadersWidth = 5
        群組分類_dgv.RowTemplate.Height = 24
        ' 主項_lb
        主項_lb.AutoSize = True
        主項_lb.Location = New Point(570, 8)
        主項_lb.Name = "主項_lb"
        主項_lb.TabIndex = 3063
        主項_lb.Text = "主項目"
        ' 主項目_cb
        主項目_cb.DropDownStyle = ComboBoxStyle.DropDownList
        主項目_cb.FormattingEnabled = True
        主項目_cb.Items.AddRange(FH_ERP_SYS.主項清單())
        主項目_cb.Location = New Point(640, 4)
        主項目_cb.Name = "主項目_cb"
        主項目_cb.Size = New Size(200, 24)
        主項目_cb.TabIndex = 3064
        ' A1_lb
        A1_lb.AutoSize = True
        A1_lb.Location = New Point(570, 38)
        A1_lb.Name = "A1_lb"
        A1_lb.TabIndex = 3065
        A1_lb.Text = "群組碼"
        ' 群組碼_tb
        群組碼_tb.Location = New Point(640, 34)
        群組碼_tb.Name = "群組碼_tb"
        群組碼_tb.Size = New Size(200, 23)
        群組碼_tb.TabIndex = 3066
        ' Label36
        Label36.AutoSize = True
        Label36.Location = New Point(570, 68)
        Label36.Name = "Label36"
        Label36.TabIndex = 3067
        Label36.Text = "群組名稱"
        ' 類別1_tb
        類別1_tb.Location = New Point(640, 64)
        類別1_tb.Name = "類別1_tb"
        類別1_tb.Size = New Size(200, 23)
        類別1_tb.TabIndex = 3068
        ' 新增群組_ts
        新增群組_ts.AutoSize = True
        新增群組_ts.Location = New Point(850, 6)
        新增群組_ts.Name = "新增群組_ts"
        新增群組_ts.TabIndex = 3069
        新增群組_ts.Text = "新增群組碼"
        新增群組_ts.UseVisualStyleBackColor = True
        ' 修改群組_ts
        修改群組_ts.AutoSize = True
        修改群組_ts.Location = New Point(850, 36)
        修改群組_ts.Name = "修改群組_ts"
        修改群組_ts.TabIndex = 3070
        修改群組_ts.Text = "修改群組碼"
        修改群組_ts.UseVisualStyleBackColor = True
        ' 群組新增_bt
        群組新增_bt.ForeColor = Color.DarkGreen
        群組新增_bt.Location = New Point(570, 96)
        群組新增_bt.Name = "群組新增_bt"
        群組新增_bt.Size = New Size(100, 30)
        群組新增_bt.TabIndex = 3071
        群組新增_bt.Text = "群組新增"
        群組新增_bt.UseVisualStyleBackColor = True
        ' 群組修改_bt
        群組修改_bt.ForeColor = Color.Blue
        群組修改_bt.Location = New Point(674, 96)
        群組修改_bt.Name = "群組修改_bt"
        群組修改_bt.Size = New Size(100, 30)
        群組修改_bt.TabIndex = 3072
        群組修改_bt.Text = "群組修改"
        群組修改_bt.UseVisualStyleBackColor = True
        ' 群組刪除_bt
        群組刪除_bt.ForeColor = Color.Red
        群組刪除_bt.Location = New Point(778, 96)
        群組刪除_bt.Name = "群組刪除_bt"
        群組刪除_bt.Size = New Size(100, 30)
        群組刪除_bt.TabIndex = 3073
        群組刪除_bt.Text = "群組刪除"
        群組刪除_bt.UseVisualStyleBackColor = True
        ' 群組圖_pb
        群組圖_pb.BorderStyle = BorderStyle.FixedSingle
        群組圖_pb.Location = New Point(570, 134)
        群組圖_pb.Name = "群組圖_pb"
        群組圖_pb.Size = New Size(300, 300)
        群組圖_pb.TabIndex = 3074
        群組圖_pb.SizeMode = PictureBoxSizeMode.Zoom
        群組圖_pb.TabStop = False
        ' 說明1_lb
        說明1_lb.AutoSize = True
        說明1_lb.Location = New Point(570, 442)
        說明1_lb.Name = "說明1_lb"
        說明1_lb.TabIndex = 3075
        說明1_lb.Text = "圖片檔案拖曳到下方欄位"
        ' 檔案名稱1_tb
        檔案名稱1_tb.AllowDrop = True
        檔案名稱1_tb.Location = New Point(570, 462)
        檔案名稱1_tb.Name = "檔案名稱1_tb"
        檔案名稱1_tb.Size = New Size(300, 23)
        檔案名稱1_tb.TabIndex = 3076
        ' 圖檔入系統1_bt
        圖檔入系統1_bt.Location = New Point(570, 492)
        圖檔入系統1_bt.Name = "圖檔入系統1_bt"
        圖檔入系統1_bt.Size = New Size(148, 30)
        圖檔入系統1_bt.TabIndex = 3077
        圖檔入系統1_bt.Text = "圖檔入系統"
        圖檔入系統1_bt.UseVisualStyleBackColor = True
        ' 圖片修改1_bt
        圖片修改1_bt.Location = New Point(722, 492)
        圖片修改1_bt.Name = "圖片修改1_bt"
        圖片修改1_bt.Size = New Size(148, 30)
        圖片修改1_bt.TabIndex = 3078
        圖片修改1_bt.Text = "圖片修改"
        圖片修改1_bt.UseVisualStyleBackColor = True
        ' 下載圖片1_bt
        下載圖片1_bt.Location = New Point(570, 526)
        下載圖片1_bt.Name = "下載圖片1_bt"
        下載圖片1_bt.Size = New Size(148, 30)
        下載圖片1_bt.TabIndex = 3079
        下載圖片1_bt.Text = "下載圖片"
        下載圖片1_bt.UseVisualStyleBackColor = True
        ' 讀取料夾路徑1_bt
        讀取料夾路徑1_bt.Location = New Point(722, 526)
        讀取料夾路徑1_bt.Name = "讀取料夾路徑1_bt"
        讀取料夾路徑1_bt.Size = New Size(148, 30)
        讀取料夾路徑1_bt.TabIndex = 3080
        讀取料夾路徑1_bt.Text = "讀取料夾路徑"
        讀取料夾路徑1_bt.UseVisualStyleBackColor = True
        ' 本機1_wb
        本機1_wb.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        本機1_wb.Location = New Point(880, 2)
        本機1_wb.MinimumSize = New Size(20, 20)
        本機1_wb.Name = "本機1_wb"
        本機1_wb.Size = New Size(310, 656)
        本機1_wb.TabIndex = 3081
        ' 規格表頭_P
        規格表頭_P.BorderStyle = BorderStyle.FixedSingle
        規格表頭_P.Controls.Add(Label20)
        規格表頭_P.Controls.Add(Cancel1_bt)
        規格表頭_P.Controls.Add(Panel4)
        規格表頭_P.Controls.Add(規格表頭_dgv)
        規格表頭_P.Controls.Add(說明3_lb)
        規格表頭_P.Controls.Add(群組碼6_lb)
        規格表頭_P.Controls.Add(群組碼2_tb)
        規格表頭_P.Controls.Add(物料原則1_lb)
        規格表頭_P.Controls.Add(物料原則2_tb)
        規格表頭_P.Controls.Add(品名3_lb)
        規格表頭_P.Controls.Add(原則說明_tb)
        規格表頭_P.Controls.Add(規格庫編號3_lb)
        規格表頭_P.Controls.Add(規格庫抬頭指定3_lb)
        規格表頭_P.Controls.Add(舊的表頭_lb)
        規格表頭_P.Controls.Add(規格庫編號_cb)
        規格表頭_P.Controls.Add(規格庫抬頭指定_cb)
        規格表頭_P.Controls.Add(Label71)
        規格表頭_P.Controls.Add(新的表頭_lb)
        規格表頭_P.Controls.Add(規格庫編號1_cb)
        規格表頭_P.Controls.Add(規格庫抬頭指定1_cb)
        規格表頭_P.Controls.Add(新增物料資訊_bt)
        規格表頭_P.Controls.Add(修改物料資訊_bt)
        規格表頭_P.Controls.Add(刪除物料資訊_bt)
        規格表頭_P.Controls.Add(未指定表頭_dgv)
        規格表頭_P.Location = New Point(198, 54)
        規格表頭_P.Name = "規格表頭_P"
        規格表頭_P.Size = New Size(1500, 820)
        規格表頭_P.TabIndex = 3082
        ' Label20
        Label20.AutoSize = True
        Label20.Location = New Point(6, 8)
        Label20.Name = "Label20"
        Label20.TabIndex = 3083
        Label20.Text = "規格表頭設定 / 物料資訊控制表"
        ' Cancel1_bt
        Cancel1_bt.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Cancel1_bt.Location = New Point(1408, 2)
        Cancel1_bt.Name = "Cancel1_bt"
        Cancel1_bt.Size = New Size(88, 28)
        Cancel1_bt.TabIndex = 3084
        Cancel1_bt.Text = "取消"
        Cancel1_bt.UseVisualStyleBackColor = True
        ' Panel4
        Panel4.BorderStyle = BorderStyle.FixedSingle
        Panel4.Controls.Add(Label12)
        Panel4.Controls.Add(規格庫表頭_lb)
        Panel4.Controls.Add(規格庫抬頭指定_tb)
        Panel4.Controls.Add(Label11)
        Panel4.Controls.Add(系統語言_cb)
        Panel4.Controls.Add(Label21)
        Panel4.Controls.Add(A1_tb)
        Panel4.Controls.Add(Label22)
        Panel4.Controls.Add(A2_tb)
        Panel4.Controls.Add(Label28)
        Panel4.Controls.Add(A3_tb)
        Panel4.Controls.Add(Label29)
        Panel4.Controls.Add(A4_tb)
        Panel4.Controls.Add(Label30)
        Panel4.Controls.Add(A5_tb)
        Panel4.Controls.Add(Label31)
        Panel4.Controls.Add(A6_tb)
        Panel4.Controls.Add(Label32)
        Panel4.Controls.Add(A7_tb)
        Panel4.Controls.Add(Label33)
        Panel4.Controls.Add(A8_tb)
        Panel4.Controls.Add(規格表頭新增_tb)
        Panel4.Controls.Add(規格表頭修改_tb)
        Panel4.Controls.Add(規格表頭刪除_tb)
        Panel4.Controls.Add(Label5)
        Panel4.Controls.Add(關鍵字_tb)
        Panel4.Controls.Add(比對關鍵字_bt)
        Panel4.Location = New Point(2, 34)
        Panel4.Name = "Panel4"
        Panel4.Size = New Size(756, 200)
        Panel4.TabIndex = 3085
        ' Label12
        Label12.AutoSize = True
        Label12.Location = New Point(4, 6)
        Label12.Name = "Label12"
        Label12.TabIndex = 3086
        Label12.Text = "規格表頭"
        ' 規格庫表頭_lb
        規格庫表頭_lb.AutoSize = True
        規格庫表頭_lb.Location = New Point(4, 34)
        規格庫表頭_lb.Name = "規格庫表頭_lb"
        規格庫表頭_lb.TabIndex = 3087
        規格庫表頭_lb.Text = "規格庫抬頭指定"
        ' 規格庫抬頭指定_tb
        規格庫抬頭指定_tb.Location = New Point(110, 30)
        規格庫抬頭指定_tb.Name = "規格庫抬頭指定_tb"
        規格庫抬頭指定_tb.Size = New Size(150, 23)
        規格庫抬頭指定_tb.TabIndex = 3088
        ' Label11
        Label11.AutoSize = True
        Label11.Location = New Point(270, 34)
        Label11.Name = "Label11"
        Label11.TabIndex = 3089
        Label11.Text = "語言"
        ' 系統語言_cb
        系統語言_cb.FormattingEnabled = True
        系統語言_cb.Items.AddRange(New Object() {"繁體中文", "English", "Indonesian"})
        系統語言_cb.Location = New Point(310, 30)
        系統語言_cb.Name = "系統語言_cb"
        系統語言_cb.Size = New Size(120, 24)
        系統語言_cb.TabIndex = 3090
        ' Label21
        Label21.AutoSize = True
        Label21.Location = New Point(4, 64)
        Label21.Name = "Label21"
        Label21.TabIndex = 3091
        Label21.Text = "A1"
        ' A1_tb
        A1_tb.Location = New Point(40, 60)
        A1_tb.Name = "A1_tb"
        A1_tb.Size = New Size(140, 23)
        A1_tb.TabIndex = 3092
        ' Label22
        Label22.AutoSize = True
        Label22.Location = New Point(190, 64)
        Label22.Name = "Label22"
        Label22.TabIndex = 3093
        Label22.Text = "A2"
        ' A2_tb
        A2_tb.Location = New Point(226, 60)
        A2_tb.Name = "A2_tb"
        A2_tb.Size = New Size(140, 23)
        A2_tb.TabIndex = 3094
        ' Label28
        Label28.AutoSize = True
        Label28.Location = New Point(376, 64)
        Label28.Name = "Label28"
        Label28.TabIndex = 3095
        Label28.Text = "A3"
        ' A3_tb
        A3_tb.Location = New Point(412, 60)
        A3_tb.Name = "A3_tb"
        A3_tb.Size = New Size(140, 23)
        A3_tb.TabIndex = 3096
        ' Label29
        Label29.AutoSize = True
        Label29.Location = New Point(562, 64)
        Label29.Name = "Label29"
        Label29.TabIndex = 3097
        Label29.Text = "A4"
        ' A4_tb
        A4_tb.Location = New Point(598, 60)
        A4_tb.Name = "A4_tb"
        A4_tb.Size = New Size(140, 23)
        A4_tb.TabIndex = 3098
        ' Label30
        Label30.AutoSize = True
        Label30.Location = New Point(4, 94)
        Label30.Name = "Label30"
        Label30.TabIndex = 3099
        Label30.Text = "A5"
        ' A5_tb
        A5_tb.Location = New Point(40, 90)
        A5_tb.Name = "A5_tb"
        A5_tb.Size = New Size(140, 23)
        A5_tb.TabIndex = 3100
        ' Label31
        Label31.AutoSize = True
        Label31.Location = New Point(190, 94)
        Label31.Name = "Label31"
        Label31.TabIndex = 3101
        Label31.Text = "A6"
        ' A6_tb
        A6_tb.Location = New Point(226, 90)
        A6_tb.Name = "A6_tb"
        A6_tb.Size = New Size(140, 23)
        A6_tb.TabIndex = 3102
        ' Label32
        Label32.AutoSize = True
        Label32.Location = New Point(376, 94)
        Label32.Name = "Label32"
        Label32.TabIndex = 3103
        Label32.Text = "A7"
        ' A7_tb
        A7_tb.Location = New Point(412, 90)
        A7_tb.Name = "A7_tb"
        A7_tb.Size = New Size(140, 23)
        A7_tb.TabIndex = 3104
        ' Label33
        Label33.AutoSize = True
        Label33.Location = New Point(562, 94)
        Label33.Name = "Label33"
        Label33.TabIndex = 3105
        Label33.Text = "A8"
        ' A8_tb
        A8_tb.Location = New Point(598, 90)
        A8_tb.Name = "A8_tb"
        A8_tb.Size = New Size(140, 23)
        A8_tb.TabIndex = 3106
        ' 規格表頭新增_tb
        規格表頭新增_tb.ForeColor = Color.DarkGreen
        規格表頭新增_tb.Location = New Point(4, 124)
        規格表頭新增_tb.Name = "規格表頭新增_tb"
        規格表頭新增_tb.Size = New Size(110, 30)
        規格表頭新增_tb.TabIndex = 3107
        規格表頭新增_tb.Text = "規格表頭新增"
        規格表頭新增_tb.UseVisualStyleBackColor = True
        ' 規格表頭修改_tb
        規格表頭修改_tb.ForeColor = Color.Blue
        規格表頭修改_tb.Location = New Point(118, 124)
        規格表頭修改_tb.Name = "規格表頭修改_tb"
        規格表頭修改_tb.Size = New Size(110, 30)
        規格表頭修改_tb.TabIndex = 3108
        規格表頭修改_tb.Text = "規格表頭修改"
        規格表頭修改_tb.UseVisualStyleBackColor = True
        ' 規格表頭刪除_tb
        規格表頭刪除_tb.ForeColor = Color.Red
        規格表頭刪除_tb.Location = New Point(232, 124)
        規格表頭刪除_tb.Name = "規格表頭刪除_tb"
        規格表頭刪除_tb.Size = New Size(110, 30)
        規格表頭刪除_tb.TabIndex = 3109
        規格表頭刪除_tb.Text = "規格表頭刪除"
        規格表頭刪除_tb.UseVisualStyleBackColor = True
        ' Label5
        Label5.AutoSize = True
        Label5.Location = New Point(4, 168)
        Label5.Name = "Label5"
        Label5.TabIndex = 3110
        Label5.Text = "關鍵字"
        ' 關鍵字_tb
        關鍵字_tb.Location = New Point(60, 164)
        關鍵字_tb.Name = "關鍵字_tb"
        關鍵字_tb.Size = New Size(200, 23)
        關鍵字_tb.TabIndex = 3111
        ' 比對關鍵字_bt
        比對關鍵字_bt.Location = New Point(265, 162)
        比對關鍵字_bt.Name = "比對關鍵字_bt"
        比對關鍵字_bt.Size = New Size(100, 28)
        比對關鍵字_bt.TabIndex = 3112
        比對關鍵字_bt.Text = "比對關鍵字"
        比對關鍵字_bt.UseVisualStyleBackColor = True
        ' 規格表頭_dgv
        DataGridViewCellStyle103.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(255))
        規格表頭_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle103
        規格表頭_dgv.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        規格表頭_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        規格表頭_dgv.BackgroundColor = Color.White
        規格表頭_dgv.BorderStyle = BorderStyle.Fixed3D
        規格表頭_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        規格表頭_dgv.Location = New Point(2, 238)
        規格表頭_dgv.Name = "規格表頭_dgv"
        規格表頭_dgv.Size = New Size(756, 578)
        規格表頭_dgv.TabIndex = 3113
        規格表頭_dgv.RowHeadersWidth = 5
        規格表頭_dgv.RowTemplate.Height = 24
        ' 說明3_lb
        說明3_lb.AutoSize = True
        說明3_lb.Location = New Point(765, 38)
        說明3_lb.Name = "說明3_lb"
        說明3_lb.TabIndex = 3114
        說明3_lb.Text = "物料資訊控制表：指定物料原則的規格庫"
        ' 群組碼6_lb
        群組碼6_lb.AutoSize = True
        群組碼6_lb.Location = New Point(765, 64)
        群組碼6_lb.Name = "群組碼6_lb"
        群組碼6_lb.TabIndex = 3115
        群組碼6_lb.Text = "群組碼"
        ' 群組碼2_tb
        群組碼2_tb.Location = New Point(840, 60)
        群組碼2_tb.Name = "群組碼2_tb"
        群組碼2_tb.Size = New Size(200, 23)
        群組碼2_tb.TabIndex = 3116
        ' 物料原則1_lb
        物料原則1_lb.AutoSize = True
        物料原則1_lb.Location = New Point(1050, 64)
        物料原則1_lb.Name = "物料原則1_lb"
        物料原則1_lb.TabIndex = 3117
        物料原則1_lb.Text = "物料原則"
        ' 物料原則2_tb
        物料原則2_tb.Location = New Point(1120, 60)
        物料原則2_tb.Name = "物料原則2_tb"
        物料原則2_tb.Size = New Size(150, 23)
        物料原則2_tb.TabIndex = 3118
        ' 品名3_lb
        品名3_lb.AutoSize = True
        品名3_lb.Location = New Point(765, 94)
        品名3_lb.Name = "品名3_lb"
        品名3_lb.TabIndex = 3119
        品名3_lb.Text = "物料品名"
        ' 原則說明_tb
        原則說明_tb.Location = New Point(840, 90)
        原則說明_tb.Name = "原則說明_tb"
        原則說明_tb.Size = New Size(430, 23)
        原則說明_tb.TabIndex = 3120
        ' 規格庫編號3_lb
        規格庫編號3_lb.AutoSize = True
        規格庫編號3_lb.Location = New Point(1195, 120)
        規格庫編號3_lb.Name = "規格庫編號3_lb"
        規格庫編號3_lb.TabIndex = 3121
        規格庫編號3_lb.Text = "規格庫編號"
        ' 規格庫抬頭指定3_lb
        規格庫抬頭指定3_lb.AutoSize = True
        規格庫抬頭指定3_lb.Location = New Point(1310, 120)
        規格庫抬頭指定3_lb.Name = "規格庫抬頭指定3_lb"
        規格庫抬頭指定3_lb.TabIndex = 3122
        規格庫抬頭指定3_lb.Text = "規格庫抬頭指定"
        ' 舊的表頭_lb
        舊的表頭_lb.AutoSize = True
        舊的表頭_lb.Location = New Point(765, 144)
        舊的表頭_lb.Name = "舊的表頭_lb"
        舊的表頭_lb.TabIndex = 3123
        舊的表頭_lb.Text = "舊的表頭"
        ' 規格庫編號_cb
        規格庫編號_cb.FormattingEnabled = True
        規格庫編號_cb.Items.AddRange(New Object() {"SQLB03", "SQLB04", "SQLB05", "SQLB06", "SQLB07", "SQLB08"})
        規格庫編號_cb.Location = New Point(840, 140)
        規格庫編號_cb.Name = "規格庫編號_cb"
        規格庫編號_cb.Size = New Size(110, 24)
        規格庫編號_cb.TabIndex = 3124
        ' 規格庫抬頭指定_cb
        規格庫抬頭指定_cb.FormattingEnabled = True
        規格庫抬頭指定_cb.Location = New Point(955, 140)
        規格庫抬頭指定_cb.Name = "規格庫抬頭指定_cb"
        規格庫抬頭指定_cb.Size = New Size(130, 24)
        規格庫抬頭指定_cb.TabIndex = 3125
        ' Label71
        Label71.AutoSize = True
        Label71.Location = New Point(1090, 144)
        Label71.Name = "Label71"
        Label71.TabIndex = 3126
        Label71.Text = "--->"
        ' 新的表頭_lb
        新的表頭_lb.AutoSize = True
        新的表頭_lb.Location = New Point(1125, 144)
        新的表頭_lb.Name = "新的表頭_lb"
        新的表頭_lb.TabIndex = 3127
        新的表頭_lb.Text = "新的表頭"
        ' 規格庫編號1_cb
        規格庫編號1_cb.FormattingEnabled = True
        規格庫編號1_cb.Items.AddRange(New Object() {"SQLB03", "SQLB04", "SQLB05", "SQLB06", "SQLB07", "SQLB08"})
        規格庫編號1_cb.Location = New Point(1195, 140)
        規格庫編號1_cb.Name = "規格庫編號1_cb"
        規格庫編號1_cb.Size = New Size(110, 24)
        規格庫編號1_cb.TabIndex = 3128
        ' 規格庫抬頭指定1_cb
        規格庫抬頭指定1_cb.FormattingEnabled = True
        規格庫抬頭指定1_cb.Location = New Point(1310, 140)
        規格庫抬頭指定1_cb.Name = "規格庫抬頭指定1_cb"
        規格庫抬頭指定1_cb.Size = New Size(130, 24)
        規格庫抬頭指定1_cb.TabIndex = 3129
        ' 新增物料資訊_bt
        新增物料資訊_bt.ForeColor = Color.DarkGreen
        新增物料資訊_bt.Location = New Point(765, 178)
        新增物料資訊_bt.Name = "新增物料資訊_bt"
        新增物料資訊_bt.Size = New Size(130, 30)
        新增物料資訊_bt.TabIndex = 3130
        新增物料資訊_bt.Text = "新增物料資訊"
        新增物料資訊_bt.UseVisualStyleBackColor = True
        ' 修改物料資訊_bt
        修改物料資訊_bt.ForeColor = Color.Blue
        修改物料資訊_bt.Location = New Point(900, 178)
        修改物料資訊_bt.Name = "修改物料資訊_bt"
        修改物料資訊_bt.Size = New Size(130, 30)
        修改物料資訊_bt.TabIndex = 3131
        修改物料資訊_bt.Text = "修改物料資訊"
        修改物料資訊_bt.UseVisualStyleBackColor = True
        ' 刪除物料資訊_bt
        刪除物料資訊_bt.ForeColor = Color.Red
        刪除物料資訊_bt.Location = New Point(1035, 178)
        刪除物料資訊_bt.Name = "刪除物料資訊_bt"
        刪除物料資訊_bt.Size = New Size(130, 30)
        刪除物料資訊_bt.TabIndex = 3132
        刪除物料資訊_bt.Text = "刪除物料資訊"
        刪除物料資訊_bt.UseVisualStyleBackColor = True
        ' 未指定表頭_dgv
        DataGridViewCellStyle104.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(255))
        未指定表頭_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle104
        未指定表頭_dgv.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        未指定表頭_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        未指定表頭_dgv.BackgroundColor = Color.White
        未指定表頭_dgv.BorderStyle = BorderStyle.Fixed3D
        未指定表頭_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        未指定表頭_dgv.Location = New Point(765, 238)
        未指定表頭_dgv.Name = "未指定表頭_dgv"
        未指定表頭_dgv.Size = New Size(731, 578)
        未指定表頭_dgv.TabIndex = 3133
        未指定表頭_dgv.RowHeadersWidth = 5
        未指定表頭_dgv.RowTemplate.Height = 24
        ' 物料群組2_P
        物料群組2_P.BorderStyle = BorderStyle.FixedSingle
        物料群組2_P.Controls.Add(Label59)
        物料群組2_P.Controls.Add(Cancel2_bt)
        物料群組2_P.Controls.Add(Panel9)
        物料群組2_P.Location = New Point(598, 364)
        物料群組2_P.Name = "物料群組2_P"
        物料群組2_P.Size = New Size(700, 200)
        物料群組2_P.TabIndex = 3134
        ' Label59
        Label59.AutoSize = True
        Label59.Location = New Point(6, 8)
        Label59.Name = "Label59"
        Label59.TabIndex = 3135
        Label59.Text = "新增圖號群組"
        ' Cancel2_bt
        Cancel2_bt.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Cancel2_bt.Location = New Point(608, 2)
        Cancel2_bt.Name = "Cancel2_bt"
        Cancel2_bt.Size = New Size(88, 28)
        Cancel2_bt.TabIndex = 3136
        Cancel2_bt.Text = "取消"
        Cancel2_bt.UseVisualStyleBackColor = True
        ' Panel9
        Panel9.BorderStyle = BorderStyle.FixedSingle
        Panel9.Controls.Add(Label53)
        Panel9.Controls.Add(主項目2_cb)
        Panel9.Controls.Add(Label52)
        Panel9.Controls.Add(群組碼A_tb)
        Panel9.Controls.Add(Label50)
        Panel9.Controls.Add(主項目3_cb)
        Panel9.Controls.Add(Label49)
        Panel9.Controls.Add(群組碼B_tb)
        Panel9.Controls.Add(Label47)
        Panel9.Controls.Add(主項目4_cb)
        Panel9.Controls.Add(Label46)
        Panel9.Controls.Add(群組碼C_tb)
        Panel9.Controls.Add(Label41)
        Panel9.Controls.Add(主項目5_cb)
        Panel9.Controls.Add(Label40)
        Panel9.Controls.Add(群組碼D_tb)
        Panel9.Controls.Add(新增圖號群組A_bt)
        Panel9.Location = New Point(2, 34)
        Panel9.Name = "Panel9"
        Panel9.Size = New Size(694, 162)
        Panel9.TabIndex = 3137
        ' Label53
        Label53.AutoSize = True
        Label53.Location = New Point(6, 10)
        Label53.Name = "Label53"
        Label53.TabIndex = 3138
        Label53.Text = "主項目"
        ' 主項目2_cb
        主項目2_cb.DropDownStyle = ComboBoxStyle.DropDownList
        主項目2_cb.FormattingEnabled = True
        主項目2_cb.Items.AddRange(FH_ERP_SYS.主項清單())
        主項目2_cb.Location = New Point(60, 6)
        主項目2_cb.Name = "主項目2_cb"
        主項目2_cb.Size = New Size(150, 24)
        主項目2_cb.TabIndex = 3139
        ' Label52
        Label52.AutoSize = True
        Label52.Location = New Point(222, 10)
        Label52.Name = "Label52"
        Label52.TabIndex = 3140
        Label52.Text = "群組碼"
        ' 群組碼A_tb
        群組碼A_tb.Location = New Point(276, 6)
        群組碼A_tb.Name = "群組碼A_tb"
        群組碼A_tb.Size = New Size(280, 23)
        群組碼A_tb.TabIndex = 3141
        ' Label50
        Label50.AutoSize = True
        Label50.Location = New Point(6, 48)
        Label50.Name = "Label50"
        Label50.TabIndex = 3142
        Label50.Text = "主項目"
        ' 主項目3_cb
        主項目3_cb.DropDownStyle = ComboBoxStyle.DropDownList
        主項目3_cb.FormattingEnabled = True
        主項目3_cb.Items.AddRange(FH_ERP_SYS.主項清單())
        主項目3_cb.Location = New Point(60, 44)
        主項目3_cb.Name = "主項目3_cb"
        主項目3_cb.Size = New Size(150, 24)
        主項目3_cb.TabIndex = 3143
        ' Label49
        Label49.AutoSize = True
        Label49.Location = New Point(222, 48)
        Label49.Name = "Label49"
        Label49.TabIndex = 3144
        Label49.Text = "群組碼"
        ' 群組碼B_tb
        群組碼B_tb.Location = New Point(276, 44)
        群組碼B_tb.Name = "群組碼B_tb"
        群組碼B_tb.Size = New Size(280, 23)
        群組碼B_tb.TabIndex = 3145
        ' Label47
        Label47.AutoSize = True
        Label47.Location = New Point(6, 86)
        Label47.Name = "Label47"
        Label47.TabIndex = 3146
        Label47.Text = "主項目"
        ' 主項目4_cb
        主項目4_cb.DropDownStyle = ComboBoxStyle.DropDownList
        主項目4_cb.FormattingEnabled = True
        主項目4_cb.Items.AddRange(FH_ERP_SYS.主項清單())
        主項目4_cb.Location = New Point(60, 82)
        主項目4_cb.Name = "主項目4_cb"
        主項目4_cb.Size = New Size(150, 24)
        主項目4_cb.TabIndex = 3147
        ' Label46
        Label46.AutoSize = True
        Label46.Location = New Point(222, 86)
        Label46.Name = "Label46"
        Label46.TabIndex = 3148
        Label46.Text = "群組碼"
        ' 群組碼C_tb
        群組碼C_tb.Location = New Point(276, 82)
        群組碼C_tb.Name = "群組碼C_tb"
        群組碼C_tb.Size = New Size(280, 23)
        群組碼C_tb.TabIndex = 3149
        ' Label41
        Label41.AutoSize = True
        Label41.Location = New Point(6, 124)
        Label41.Name = "Label41"
        Label41.TabIndex = 3150
        Label41.Text = "主項目"
        ' 主項目5_cb
        主項目5_cb.DropDownStyle = ComboBoxStyle.DropDownList
        主項目5_cb.FormattingEnabled = True
        主項目5_cb.Items.AddRange(FH_ERP_SYS.主項清單())
        主項目5_cb.Location = New Point(60, 120)
        主項目5_cb.Name = "主項目5_cb"
        主項目5_cb.Size = New Size(150, 24)
        主項目5_cb.TabIndex = 3151
        ' Label40
        Label40.AutoSize = True
        Label40.Location = New Point(222, 124)
        Label40.Name = "Label40"
        Label40.TabIndex = 3152
        Label40.Text = "群組碼"
        ' 群組碼D_tb
        群組碼D_tb.Location = New Point(276, 120)
        群組碼D_tb.Name = "群組碼D_tb"
        群組碼D_tb.Size = New Size(280, 23)
        群組碼D_tb.TabIndex = 3153
        ' 新增圖號群組A_bt
        新增圖號群組A_bt.ForeColor = Color.DarkGreen
        新增圖號群組A_bt.Location = New Point(566, 6)
        新增圖號群組A_bt.Name = "新增圖號群組A_bt"
        新增圖號群組A_bt.Size = New Size(120, 138)
        新增圖號群組A_bt.TabIndex = 3154
        新增圖號群組A_bt.Text = "新增圖號群組"
        新增圖號群組A_bt.UseVisualStyleBackColor = True
        ' Panel1 holds working fields the code reads and writes; Load sends it behind Panel8
        ' Panel1
        Panel1.Controls.Add(市購新增_bt)
        Panel1.Controls.Add(關鍵字_bt)
        Panel1.Controls.Add(自動取得流水號_bt)
        Panel1.Controls.Add(翻譯_bt)
        Panel1.Controls.Add(料號tb)
        Panel1.Controls.Add(檔案路徑_be)
        Panel1.Controls.Add(檔案路徑_tb)
        Panel1.Controls.Add(料號原則_tb)
        Panel1.Controls.Add(群組碼1_tb)
        Panel1.Controls.Add(物料品名_tb)
        Panel1.Controls.Add(品名_tb)
        Panel1.Controls.Add(品名2_tb)
        Panel1.Controls.Add(品名3_tb)
        Panel1.Controls.Add(類別2_tb)
        Panel1.Controls.Add(類別3_tb)
        Panel1.Controls.Add(舊群組_cb)
        Panel1.Controls.Add(新群組_cb)
        Panel1.Controls.Add(規格庫編號2_lb)
        Panel1.Controls.Add(規格庫編號2_ch)
        Panel1.Controls.Add(規格庫抬頭指定1_lb)
        Panel1.Controls.Add(規格庫抬頭指定2_cb)
        Panel1.Controls.Add(物料品名_語轉_dgv)
        Panel1.Controls.Add(物料編碼_存_dgv)
        Panel1.Controls.Add(物料群組_dgv)
        Panel1.Controls.Add(語言_dgv)
        Panel1.Location = New Point(3, 3)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(1200, 400)
        Panel1.TabIndex = 3155
        ' 市購新增_bt
        市購新增_bt.Location = New Point(4, 2)
        市購新增_bt.Name = "市購新增_bt"
        市購新增_bt.Size = New Size(100, 30)
        市購新增_bt.TabIndex = 3156
        市購新增_bt.Text = "市購新增"
        市購新增_bt.UseVisualStyleBackColor = True
        ' 關鍵字_bt
        關鍵字_bt.Location = New Point(108, 2)
        關鍵字_bt.Name = "關鍵字_bt"
        關鍵字_bt.Size = New Size(100, 30)
        關鍵字_bt.TabIndex = 3157
        關鍵字_bt.Text = "關鍵字"
        關鍵字_bt.UseVisualStyleBackColor = True
        ' 自動取得流水號_bt
        自動取得流水號_bt.Location = New Point(212, 2)
        自動取得流水號_bt.Name = "自動取得流水號_bt"
        自動取得流水號_bt.Size = New Size(120, 30)
        自動取得流水號_bt.TabIndex = 3158
        自動取得流水號_bt.Text = "自動取得流水號"
        自動取得流水號_bt.UseVisualStyleBackColor = True
        ' 翻譯_bt
        翻譯_bt.Location = New Point(336, 2)
        翻譯_bt.Name = "翻譯_bt"
        翻譯_bt.Size = New Size(80, 30)
        翻譯_bt.TabIndex = 3159
        翻譯_bt.Text = "翻譯"
        翻譯_bt.UseVisualStyleBackColor = True
        ' 料號tb
        料號tb.Location = New Point(4, 36)
        料號tb.Name = "料號tb"
        料號tb.Size = New Size(150, 23)
        料號tb.TabIndex = 3160
        ' 檔案路徑_be
        檔案路徑_be.Location = New Point(158, 36)
        檔案路徑_be.Name = "檔案路徑_be"
        檔案路徑_be.Size = New Size(150, 23)
        檔案路徑_be.TabIndex = 3161
        ' 檔案路徑_tb
        檔案路徑_tb.Location = New Point(312, 36)
        檔案路徑_tb.Name = "檔案路徑_tb"
        檔案路徑_tb.Size = New Size(150, 23)
        檔案路徑_tb.TabIndex = 3162
        ' 料號原則_tb
        料號原則_tb.Location = New Point(466, 36)
        料號原則_tb.Name = "料號原則_tb"
        料號原則_tb.Size = New Size(150, 23)
        料號原則_tb.TabIndex = 3163
        ' 群組碼1_tb
        群組碼1_tb.Location = New Point(620, 36)
        群組碼1_tb.Name = "群組碼1_tb"
        群組碼1_tb.Size = New Size(150, 23)
        群組碼1_tb.TabIndex = 3164
        ' 物料品名_tb
        物料品名_tb.Location = New Point(4, 66)
        物料品名_tb.Name = "物料品名_tb"
        物料品名_tb.Size = New Size(150, 23)
        物料品名_tb.TabIndex = 3165
        ' 品名_tb
        品名_tb.Location = New Point(158, 66)
        品名_tb.Name = "品名_tb"
        品名_tb.Size = New Size(150, 23)
        品名_tb.TabIndex = 3166
        ' 品名2_tb
        品名2_tb.Location = New Point(312, 66)
        品名2_tb.Name = "品名2_tb"
        品名2_tb.Size = New Size(150, 23)
        品名2_tb.TabIndex = 3167
        ' 品名3_tb
        品名3_tb.Location = New Point(466, 66)
        品名3_tb.Name = "品名3_tb"
        品名3_tb.Size = New Size(150, 23)
        品名3_tb.TabIndex = 3168
        ' 類別2_tb
        類別2_tb.Location = New Point(620, 66)
        類別2_tb.Name = "類別2_tb"
        類別2_tb.Size = New Size(150, 23)
        類別2_tb.TabIndex = 3169
        ' 類別3_tb
        類別3_tb.Location = New Point(774, 66)
        類別3_tb.Name = "類別3_tb"
        類別3_tb.Size = New Size(150, 23)
        類別3_tb.TabIndex = 3170
        ' 舊群組_cb
        舊群組_cb.FormattingEnabled = True
        舊群組_cb.Location = New Point(4, 96)
        舊群組_cb.Name = "舊群組_cb"
        舊群組_cb.Size = New Size(150, 24)
        舊群組_cb.TabIndex = 3171
        ' 新群組_cb
        新群組_cb.FormattingEnabled = True
        新群組_cb.Location = New Point(158, 96)
        新群組_cb.Name = "新群組_cb"
        新群組_cb.Size = New Size(150, 24)
        新群組_cb.TabIndex = 3172
        ' 規格庫編號2_lb
        規格庫編號2_lb.AutoSize = True
        規格庫編號2_lb.Location = New Point(312, 100)
        規格庫編號2_lb.Name = "規格庫編號2_lb"
        規格庫編號2_lb.TabIndex = 3173
        規格庫編號2_lb.Text = "規格庫編號"
        ' 規格庫編號2_ch
        規格庫編號2_ch.FormattingEnabled = True
        規格庫編號2_ch.Items.AddRange(New Object() {"SQLB03", "SQLB04", "SQLB05", "SQLB06", "SQLB07", "SQLB08"})
        規格庫編號2_ch.Location = New Point(390, 96)
        規格庫編號2_ch.Name = "規格庫編號2_ch"
        規格庫編號2_ch.Size = New Size(110, 24)
        規格庫編號2_ch.TabIndex = 3174
        ' 規格庫抬頭指定1_lb
        規格庫抬頭指定1_lb.AutoSize = True
        規格庫抬頭指定1_lb.Location = New Point(510, 100)
        規格庫抬頭指定1_lb.Name = "規格庫抬頭指定1_lb"
        規格庫抬頭指定1_lb.TabIndex = 3175
        規格庫抬頭指定1_lb.Text = "規格庫抬頭指定"
        ' 規格庫抬頭指定2_cb
        規格庫抬頭指定2_cb.FormattingEnabled = True
        規格庫抬頭指定2_cb.Location = New Point(610, 96)
        規格庫抬頭指定2_cb.Name = "規格庫抬頭指定2_cb"
        規格庫抬頭指定2_cb.Size = New Size(130, 24)
        規格庫抬頭指定2_cb.TabIndex = 3176
        ' 物料品名_語轉_dgv
        DataGridViewCellStyle105.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(255))
        物料品名_語轉_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle105
        物料品名_語轉_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        物料品名_語轉_dgv.BackgroundColor = Color.White
        物料品名_語轉_dgv.BorderStyle = BorderStyle.Fixed3D
        物料品名_語轉_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料品名_語轉_dgv.Location = New Point(4, 130)
        物料品名_語轉_dgv.Name = "物料品名_語轉_dgv"
        物料品名_語轉_dgv.Size = New Size(290, 260)
        物料品名_語轉_dgv.TabIndex = 3177
        物料品名_語轉_dgv.RowHeadersWidth = 5
        物料品名_語轉_dgv.RowTemplate.Height = 24
        ' 物料編碼_存_dgv
        DataGridViewCellStyle106.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(255))
        物料編碼_存_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle106
        物料編碼_存_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        物料編碼_存_dgv.BackgroundColor = Color.White
        物料編碼_存_dgv.BorderStyle = BorderStyle.Fixed3D
        物料編碼_存_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料編碼_存_dgv.Location = New Point(298, 130)
        物料編碼_存_dgv.Name = "物料編碼_存_dgv"
        物料編碼_存_dgv.Size = New Size(290, 260)
        物料編碼_存_dgv.TabIndex = 3178
        物料編碼_存_dgv.RowHeadersWidth = 5
        物料編碼_存_dgv.RowTemplate.Height = 24
        ' 物料群組_dgv
        DataGridViewCellStyle107.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(255))
        物料群組_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle107
        物料群組_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        物料群組_dgv.BackgroundColor = Color.White
        物料群組_dgv.BorderStyle = BorderStyle.Fixed3D
        物料群組_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料群組_dgv.Location = New Point(592, 130)
        物料群組_dgv.Name = "物料群組_dgv"
        物料群組_dgv.Size = New Size(290, 260)
        物料群組_dgv.TabIndex = 3179
        物料群組_dgv.RowHeadersWidth = 5
        物料群組_dgv.RowTemplate.Height = 24
        ' 語言_dgv
        語言_dgv.Columns.AddRange(New DataGridViewColumn() {Column1, Column2})
        ' 語言_dgv
        DataGridViewCellStyle108.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(255))
        語言_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle108
        語言_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        語言_dgv.BackgroundColor = Color.White
        語言_dgv.BorderStyle = BorderStyle.Fixed3D
        語言_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        語言_dgv.Location = New Point(886, 130)
        語言_dgv.Name = "語言_dgv"
        語言_dgv.Size = New Size(290, 260)
        語言_dgv.TabIndex = 3180
        語言_dgv.RowHeadersWidth = 5
        語言_dgv.RowTemplate.Height = 24
        ' Column1
        Column1.HeaderText = "Column1"
        Column1.Name = "Column1"
        ' Column2
        Column2.HeaderText = "Column2"
        Column2.Name = "Column2"
    End Sub
End Class

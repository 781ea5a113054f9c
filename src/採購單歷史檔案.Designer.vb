Partial Public Class 採購單歷史檔案
    Inherits System.Windows.Forms.Form

    '注意: 以下為 Windows Form 設計工具所需的程序
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.公司類別_cb = New System.Windows.Forms.ComboBox()
        Me.供應商_cb = New System.Windows.Forms.ComboBox()
        Me.全部資料_cb = New System.Windows.Forms.CheckBox()
        Me.打開清單_bt = New System.Windows.Forms.Button()
        Me.轉財務單 = New System.Windows.Forms.Button()
        Me.確認列印_bt = New System.Windows.Forms.Button()
        Me.系統語言_cb = New System.Windows.Forms.ComboBox()
        Me.語轉扭_bt = New System.Windows.Forms.Button()
        Me.小間距1_ch = New System.Windows.Forms.CheckBox()
        Me.中間距1_ch = New System.Windows.Forms.CheckBox()
        Me.大間距1_ch = New System.Windows.Forms.CheckBox()
        Me.詳細資料2_ch = New System.Windows.Forms.CheckBox()
        Me.採購人員_tb = New System.Windows.Forms.TextBox()
        Me.採購日期_tb = New System.Windows.Forms.TextBox()
        Me.已核准_lb = New System.Windows.Forms.Label()
        Me.已核准_dgv = New System.Windows.Forms.DataGridView()
        Me.已作廢_lb = New System.Windows.Forms.Label()
        Me.已作廢_dgv = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.採購單號_tb = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.廠商_cb = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.地址_tb = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.電話_tb = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.傳真_tb = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.郵件_tb = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.付款條件_tb = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.需求日期_dtp = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.使用地點_tb = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.手動號碼_tb = New System.Windows.Forms.TextBox()
        Me.選擇公司_lb = New System.Windows.Forms.Label()
        Me.選擇公司_cb = New System.Windows.Forms.ComboBox()
        Me.圖片編碼_lb = New System.Windows.Forms.Label()
        Me.圖片編碼_tb = New System.Windows.Forms.TextBox()
        Me.驗證碼_lb = New System.Windows.Forms.Label()
        Me.驗證碼_tb = New System.Windows.Forms.TextBox()
        Me.總金額_lb = New System.Windows.Forms.Label()
        Me.總金額_tb = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.折扣比_tb = New System.Windows.Forms.TextBox()
        Me.折扣金額_tb = New System.Windows.Forms.TextBox()
        Me.稅金計算_ch = New System.Windows.Forms.CheckBox()
        Me.稅金比_tb = New System.Windows.Forms.TextBox()
        Me.稅金金額_tb = New System.Windows.Forms.TextBox()
        Me.供應商編碼_tb = New System.Windows.Forms.TextBox()
        Me.核對員_tb = New System.Windows.Forms.TextBox()
        Me.核對日期_tb = New System.Windows.Forms.TextBox()
        Me.詢價員_tb = New System.Windows.Forms.TextBox()
        Me.尋價日期_tb = New System.Windows.Forms.TextBox()
        Me.驗證碼1_tb = New System.Windows.Forms.TextBox()
        Me.一級簽核_lb = New System.Windows.Forms.Label()
        Me.簽名檔1_pb = New System.Windows.Forms.PictureBox()
        Me.審核日期1_tb = New System.Windows.Forms.TextBox()
        Me.二級簽核_lb = New System.Windows.Forms.Label()
        Me.簽名檔2_pb = New System.Windows.Forms.PictureBox()
        Me.審核日期2_tb = New System.Windows.Forms.TextBox()
        Me.QRCode_pb = New System.Windows.Forms.PictureBox()
        Me.QRCode2_pb = New System.Windows.Forms.PictureBox()
        Me.物料圖檔_pb = New System.Windows.Forms.PictureBox()
        Me.明細_dgv = New System.Windows.Forms.DataGridView()
        Me.明細1_dgv = New System.Windows.Forms.DataGridView()
        Me.供應商資料_dgv = New System.Windows.Forms.DataGridView()
        Me.語言_dgv = New System.Windows.Forms.DataGridView()
        Me.請購資料_dgv = New System.Windows.Forms.DataGridView()
        Me.計算分流01 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.已核准_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.已作廢_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.簽名檔1_pb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.簽名檔2_pb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QRCode_pb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QRCode2_pb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.物料圖檔_pb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.明細_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.明細1_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.供應商資料_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.語言_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.請購資料_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1580, 58)
        Me.Panel1.TabIndex = 0
        '
        '公司類別_cb
        '
        Me.公司類別_cb.FormattingEnabled = True
        Me.公司類別_cb.Items.AddRange(New Object() {"PT MIVENO INDUSTRIAL", "PT ZALRILOR"})
        Me.公司類別_cb.Location = New System.Drawing.Point(10, 17)
        Me.公司類別_cb.Name = "公司類別_cb"
        Me.公司類別_cb.Size = New System.Drawing.Size(180, 23)
        Me.公司類別_cb.TabIndex = 1
        '
        '供應商_cb
        '
        Me.供應商_cb.FormattingEnabled = True
        Me.供應商_cb.Location = New System.Drawing.Point(200, 17)
        Me.供應商_cb.Name = "供應商_cb"
        Me.供應商_cb.Size = New System.Drawing.Size(260, 23)
        Me.供應商_cb.TabIndex = 2
        '
        '全部資料_cb
        '
        Me.全部資料_cb.AutoSize = True
        Me.全部資料_cb.Text = "全部資料"
        Me.全部資料_cb.Location = New System.Drawing.Point(470, 19)
        Me.全部資料_cb.Name = "全部資料_cb"
        Me.全部資料_cb.Size = New System.Drawing.Size(80, 20)
        Me.全部資料_cb.TabIndex = 3
        Me.全部資料_cb.UseVisualStyleBackColor = True
        '
        '打開清單_bt
        '
        Me.打開清單_bt.Text = "打開清單"
        Me.打開清單_bt.Location = New System.Drawing.Point(565, 12)
        Me.打開清單_bt.Name = "打開清單_bt"
        Me.打開清單_bt.Size = New System.Drawing.Size(90, 34)
        Me.打開清單_bt.TabIndex = 4
        Me.打開清單_bt.UseVisualStyleBackColor = True
        '
        '轉財務單
        '
        Me.轉財務單.Text = "轉財務單"
        Me.轉財務單.Location = New System.Drawing.Point(660, 12)
        Me.轉財務單.Name = "轉財務單"
        Me.轉財務單.Size = New System.Drawing.Size(90, 34)
        Me.轉財務單.TabIndex = 5
        Me.轉財務單.UseVisualStyleBackColor = True
        '
        '確認列印_bt
        '
        Me.確認列印_bt.Text = "確認列印"
        Me.確認列印_bt.Location = New System.Drawing.Point(755, 12)
        Me.確認列印_bt.Name = "確認列印_bt"
        Me.確認列印_bt.Size = New System.Drawing.Size(90, 34)
        Me.確認列印_bt.TabIndex = 6
        Me.確認列印_bt.UseVisualStyleBackColor = True
        '
        '系統語言_cb
        '
        Me.系統語言_cb.FormattingEnabled = True
        Me.系統語言_cb.Items.AddRange(New Object() {"繁體中文", "Indonesian", "English"})
        Me.系統語言_cb.Location = New System.Drawing.Point(860, 17)
        Me.系統語言_cb.Name = "系統語言_cb"
        Me.系統語言_cb.Size = New System.Drawing.Size(120, 23)
        Me.系統語言_cb.TabIndex = 7
        '
        '語轉扭_bt
        '
        Me.語轉扭_bt.Text = "L"
        Me.語轉扭_bt.Location = New System.Drawing.Point(985, 14)
        Me.語轉扭_bt.Name = "語轉扭_bt"
        Me.語轉扭_bt.Size = New System.Drawing.Size(28, 28)
        Me.語轉扭_bt.TabIndex = 8
        Me.語轉扭_bt.UseVisualStyleBackColor = True
        '
        '小間距1_ch
        '
        Me.小間距1_ch.AutoSize = True
        Me.小間距1_ch.Text = "小間距"
        Me.小間距1_ch.Location = New System.Drawing.Point(1025, 19)
        Me.小間距1_ch.Name = "小間距1_ch"
        Me.小間距1_ch.Size = New System.Drawing.Size(65, 20)
        Me.小間距1_ch.TabIndex = 9
        Me.小間距1_ch.UseVisualStyleBackColor = True
        '
        '中間距1_ch
        '
        Me.中間距1_ch.AutoSize = True
        Me.中間距1_ch.Text = "中間距"
        Me.中間距1_ch.Location = New System.Drawing.Point(1095, 19)
        Me.中間距1_ch.Name = "中間距1_ch"
        Me.中間距1_ch.Size = New System.Drawing.Size(65, 20)
        Me.中間距1_ch.TabIndex = 10
        Me.中間距1_ch.UseVisualStyleBackColor = True
        '
        '大間距1_ch
        '
        Me.大間距1_ch.AutoSize = True
        Me.大間距1_ch.Text = "大間距"
        Me.大間距1_ch.Location = New System.Drawing.Point(1165, 19)
        Me.大間距1_ch.Name = "大間距1_ch"
        Me.大間距1_ch.Size = New System.Drawing.Size(65, 20)
        Me.大間距1_ch.TabIndex = 11
        Me.大間距1_ch.UseVisualStyleBackColor = True
        '
        '詳細資料2_ch
        '
        Me.詳細資料2_ch.AutoSize = True
        Me.詳細資料2_ch.Text = "詳細資料"
        Me.詳細資料2_ch.Location = New System.Drawing.Point(1235, 19)
        Me.詳細資料2_ch.Name = "詳細資料2_ch"
        Me.詳細資料2_ch.Size = New System.Drawing.Size(80, 20)
        Me.詳細資料2_ch.TabIndex = 12
        Me.詳細資料2_ch.UseVisualStyleBackColor = True
        '
        '採購人員_tb
        '
        Me.採購人員_tb.ReadOnly = True
        Me.採購人員_tb.Location = New System.Drawing.Point(1330, 17)
        Me.採購人員_tb.Name = "採購人員_tb"
        Me.採購人員_tb.Size = New System.Drawing.Size(110, 23)
        Me.採購人員_tb.TabIndex = 13
        '
        '採購日期_tb
        '
        Me.採購日期_tb.ReadOnly = True
        Me.採購日期_tb.Location = New System.Drawing.Point(1445, 17)
        Me.採購日期_tb.Name = "採購日期_tb"
        Me.採購日期_tb.Size = New System.Drawing.Size(110, 23)
        Me.採購日期_tb.TabIndex = 14
        '
        '已核准_lb
        '
        Me.已核准_lb.AutoSize = True
        Me.已核准_lb.Text = "已核准"
        Me.已核准_lb.Location = New System.Drawing.Point(10, 64)
        Me.已核准_lb.Name = "已核准_lb"
        Me.已核准_lb.Size = New System.Drawing.Size(55, 16)
        Me.已核准_lb.TabIndex = 15
        '
        '已核准_dgv
        '
        Me.已核准_dgv.AllowUserToAddRows = False
        Me.已核准_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.已核准_dgv.BackgroundColor = System.Drawing.Color.White
        Me.已核准_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.已核准_dgv.Location = New System.Drawing.Point(10, 84)
        Me.已核准_dgv.Name = "已核准_dgv"
        Me.已核准_dgv.RowHeadersWidth = 25
        Me.已核准_dgv.Size = New System.Drawing.Size(255, 560)
        Me.已核准_dgv.TabIndex = 16
        '
        '已作廢_lb
        '
        Me.已作廢_lb.AutoSize = True
        Me.已作廢_lb.Text = "已作廢"
        Me.已作廢_lb.Location = New System.Drawing.Point(10, 652)
        Me.已作廢_lb.Name = "已作廢_lb"
        Me.已作廢_lb.Size = New System.Drawing.Size(55, 16)
        Me.已作廢_lb.TabIndex = 17
        '
        '已作廢_dgv
        '
        Me.已作廢_dgv.AllowUserToAddRows = False
        Me.已作廢_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.已作廢_dgv.BackgroundColor = System.Drawing.Color.White
        Me.已作廢_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.已作廢_dgv.ReadOnly = True
        Me.已作廢_dgv.Location = New System.Drawing.Point(10, 672)
        Me.已作廢_dgv.Name = "已作廢_dgv"
        Me.已作廢_dgv.RowHeadersWidth = 25
        Me.已作廢_dgv.Size = New System.Drawing.Size(255, 258)
        Me.已作廢_dgv.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Text = "採購單號"
        Me.Label2.Location = New System.Drawing.Point(275, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 16)
        Me.Label2.TabIndex = 19
        '
        '採購單號_tb
        '
        Me.採購單號_tb.ReadOnly = True
        Me.採購單號_tb.Location = New System.Drawing.Point(350, 68)
        Me.採購單號_tb.Name = "採購單號_tb"
        Me.採購單號_tb.Size = New System.Drawing.Size(220, 23)
        Me.採購單號_tb.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Text = "廠商"
        Me.Label1.Location = New System.Drawing.Point(275, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 16)
        Me.Label1.TabIndex = 21
        '
        '廠商_cb
        '
        Me.廠商_cb.FormattingEnabled = True
        Me.廠商_cb.Location = New System.Drawing.Point(350, 98)
        Me.廠商_cb.Name = "廠商_cb"
        Me.廠商_cb.Size = New System.Drawing.Size(220, 23)
        Me.廠商_cb.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Text = "地址"
        Me.Label3.Location = New System.Drawing.Point(275, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 16)
        Me.Label3.TabIndex = 23
        '
        '地址_tb
        '
        Me.地址_tb.Location = New System.Drawing.Point(350, 128)
        Me.地址_tb.Name = "地址_tb"
        Me.地址_tb.Size = New System.Drawing.Size(220, 23)
        Me.地址_tb.TabIndex = 24
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Text = "電話"
        Me.Label6.Location = New System.Drawing.Point(275, 161)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 16)
        Me.Label6.TabIndex = 25
        '
        '電話_tb
        '
        Me.電話_tb.Location = New System.Drawing.Point(350, 158)
        Me.電話_tb.Name = "電話_tb"
        Me.電話_tb.Size = New System.Drawing.Size(220, 23)
        Me.電話_tb.TabIndex = 26
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Text = "傳真"
        Me.Label11.Location = New System.Drawing.Point(275, 191)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 16)
        Me.Label11.TabIndex = 27
        '
        '傳真_tb
        '
        Me.傳真_tb.Location = New System.Drawing.Point(350, 188)
        Me.傳真_tb.Name = "傳真_tb"
        Me.傳真_tb.Size = New System.Drawing.Size(220, 23)
        Me.傳真_tb.TabIndex = 28
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Text = "郵件"
        Me.Label7.Location = New System.Drawing.Point(275, 221)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 16)
        Me.Label7.TabIndex = 29
        '
        '郵件_tb
        '
        Me.郵件_tb.Location = New System.Drawing.Point(350, 218)
        Me.郵件_tb.Name = "郵件_tb"
        Me.郵件_tb.Size = New System.Drawing.Size(220, 23)
        Me.郵件_tb.TabIndex = 30
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Text = "付款條件"
        Me.Label10.Location = New System.Drawing.Point(275, 251)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 16)
        Me.Label10.TabIndex = 31
        '
        '付款條件_tb
        '
        Me.付款條件_tb.Location = New System.Drawing.Point(350, 248)
        Me.付款條件_tb.Name = "付款條件_tb"
        Me.付款條件_tb.Size = New System.Drawing.Size(220, 23)
        Me.付款條件_tb.TabIndex = 32
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Text = "需求日期"
        Me.Label8.Location = New System.Drawing.Point(585, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 16)
        Me.Label8.TabIndex = 33
        '
        '需求日期_dtp
        '
        Me.需求日期_dtp.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.需求日期_dtp.Location = New System.Drawing.Point(660, 68)
        Me.需求日期_dtp.Name = "需求日期_dtp"
        Me.需求日期_dtp.Size = New System.Drawing.Size(220, 23)
        Me.需求日期_dtp.TabIndex = 34
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Text = "使用地點"
        Me.Label5.Location = New System.Drawing.Point(585, 101)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 16)
        Me.Label5.TabIndex = 35
        '
        '使用地點_tb
        '
        Me.使用地點_tb.Location = New System.Drawing.Point(660, 98)
        Me.使用地點_tb.Name = "使用地點_tb"
        Me.使用地點_tb.Size = New System.Drawing.Size(220, 23)
        Me.使用地點_tb.TabIndex = 36
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Text = "手動號碼"
        Me.Label9.Location = New System.Drawing.Point(585, 131)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 16)
        Me.Label9.TabIndex = 37
        '
        '手動號碼_tb
        '
        Me.手動號碼_tb.Location = New System.Drawing.Point(660, 128)
        Me.手動號碼_tb.Name = "手動號碼_tb"
        Me.手動號碼_tb.Size = New System.Drawing.Size(220, 23)
        Me.手動號碼_tb.TabIndex = 38
        '
        '選擇公司_lb
        '
        Me.選擇公司_lb.AutoSize = True
        Me.選擇公司_lb.Text = "選擇公司"
        Me.選擇公司_lb.Location = New System.Drawing.Point(585, 161)
        Me.選擇公司_lb.Name = "選擇公司_lb"
        Me.選擇公司_lb.Size = New System.Drawing.Size(55, 16)
        Me.選擇公司_lb.TabIndex = 39
        '
        '選擇公司_cb
        '
        Me.選擇公司_cb.FormattingEnabled = True
        Me.選擇公司_cb.Items.AddRange(New Object() {"PT MIVENO INDUSTRIAL", "PT ZALRILOR"})
        Me.選擇公司_cb.Location = New System.Drawing.Point(660, 158)
        Me.選擇公司_cb.Name = "選擇公司_cb"
        Me.選擇公司_cb.Size = New System.Drawing.Size(220, 23)
        Me.選擇公司_cb.TabIndex = 40
        '
        '圖片編碼_lb
        '
        Me.圖片編碼_lb.AutoSize = True
        Me.圖片編碼_lb.Text = "圖片編碼"
        Me.圖片編碼_lb.Location = New System.Drawing.Point(585, 191)
        Me.圖片編碼_lb.Name = "圖片編碼_lb"
        Me.圖片編碼_lb.Size = New System.Drawing.Size(55, 16)
        Me.圖片編碼_lb.TabIndex = 41
        '
        '圖片編碼_tb
        '
        Me.圖片編碼_tb.ReadOnly = True
        Me.圖片編碼_tb.Location = New System.Drawing.Point(660, 188)
        Me.圖片編碼_tb.Name = "圖片編碼_tb"
        Me.圖片編碼_tb.Size = New System.Drawing.Size(220, 23)
        Me.圖片編碼_tb.TabIndex = 42
        '
        '驗證碼_lb
        '
        Me.驗證碼_lb.AutoSize = True
        Me.驗證碼_lb.Text = "驗證碼"
        Me.驗證碼_lb.Location = New System.Drawing.Point(585, 221)
        Me.驗證碼_lb.Name = "驗證碼_lb"
        Me.驗證碼_lb.Size = New System.Drawing.Size(55, 16)
        Me.驗證碼_lb.TabIndex = 43
        '
        '驗證碼_tb
        '
        Me.驗證碼_tb.ReadOnly = True
        Me.驗證碼_tb.Location = New System.Drawing.Point(660, 218)
        Me.驗證碼_tb.Name = "驗證碼_tb"
        Me.驗證碼_tb.Size = New System.Drawing.Size(220, 23)
        Me.驗證碼_tb.TabIndex = 44
        '
        '總金額_lb
        '
        Me.總金額_lb.AutoSize = True
        Me.總金額_lb.Text = "總金額"
        Me.總金額_lb.Location = New System.Drawing.Point(585, 251)
        Me.總金額_lb.Name = "總金額_lb"
        Me.總金額_lb.Size = New System.Drawing.Size(55, 16)
        Me.總金額_lb.TabIndex = 45
        '
        '總金額_tb
        '
        Me.總金額_tb.ReadOnly = True
        Me.總金額_tb.Location = New System.Drawing.Point(660, 248)
        Me.總金額_tb.Name = "總金額_tb"
        Me.總金額_tb.Size = New System.Drawing.Size(220, 23)
        Me.總金額_tb.TabIndex = 46
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Text = "折扣%"
        Me.Label12.Location = New System.Drawing.Point(895, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(55, 16)
        Me.Label12.TabIndex = 47
        '
        '折扣比_tb
        '
        Me.折扣比_tb.Location = New System.Drawing.Point(970, 68)
        Me.折扣比_tb.Name = "折扣比_tb"
        Me.折扣比_tb.Size = New System.Drawing.Size(60, 23)
        Me.折扣比_tb.TabIndex = 48
        '
        '折扣金額_tb
        '
        Me.折扣金額_tb.ReadOnly = True
        Me.折扣金額_tb.Location = New System.Drawing.Point(1035, 68)
        Me.折扣金額_tb.Name = "折扣金額_tb"
        Me.折扣金額_tb.Size = New System.Drawing.Size(135, 23)
        Me.折扣金額_tb.TabIndex = 49
        '
        '稅金計算_ch
        '
        Me.稅金計算_ch.AutoSize = True
        Me.稅金計算_ch.Text = "稅金%"
        Me.稅金計算_ch.Location = New System.Drawing.Point(895, 100)
        Me.稅金計算_ch.Name = "稅金計算_ch"
        Me.稅金計算_ch.Size = New System.Drawing.Size(60, 20)
        Me.稅金計算_ch.TabIndex = 50
        Me.稅金計算_ch.UseVisualStyleBackColor = True
        '
        '稅金比_tb
        '
        Me.稅金比_tb.Location = New System.Drawing.Point(970, 98)
        Me.稅金比_tb.Name = "稅金比_tb"
        Me.稅金比_tb.Size = New System.Drawing.Size(60, 23)
        Me.稅金比_tb.TabIndex = 51
        '
        '稅金金額_tb
        '
        Me.稅金金額_tb.ReadOnly = True
        Me.稅金金額_tb.Location = New System.Drawing.Point(1035, 98)
        Me.稅金金額_tb.Name = "稅金金額_tb"
        Me.稅金金額_tb.Size = New System.Drawing.Size(135, 23)
        Me.稅金金額_tb.TabIndex = 52
        '
        '供應商編碼_tb
        '
        Me.供應商編碼_tb.Location = New System.Drawing.Point(970, 128)
        Me.供應商編碼_tb.Name = "供應商編碼_tb"
        Me.供應商編碼_tb.Size = New System.Drawing.Size(200, 23)
        Me.供應商編碼_tb.TabIndex = 53
        '
        '核對員_tb
        '
        Me.核對員_tb.Location = New System.Drawing.Point(970, 158)
        Me.核對員_tb.Name = "核對員_tb"
        Me.核對員_tb.Size = New System.Drawing.Size(95, 23)
        Me.核對員_tb.TabIndex = 54
        '
        '核對日期_tb
        '
        Me.核對日期_tb.Location = New System.Drawing.Point(1075, 158)
        Me.核對日期_tb.Name = "核對日期_tb"
        Me.核對日期_tb.Size = New System.Drawing.Size(95, 23)
        Me.核對日期_tb.TabIndex = 55
        '
        '詢價員_tb
        '
        Me.詢價員_tb.Location = New System.Drawing.Point(970, 188)
        Me.詢價員_tb.Name = "詢價員_tb"
        Me.詢價員_tb.Size = New System.Drawing.Size(95, 23)
        Me.詢價員_tb.TabIndex = 56
        '
        '尋價日期_tb
        '
        Me.尋價日期_tb.Location = New System.Drawing.Point(1075, 188)
        Me.尋價日期_tb.Name = "尋價日期_tb"
        Me.尋價日期_tb.Size = New System.Drawing.Size(95, 23)
        Me.尋價日期_tb.TabIndex = 57
        '
        '驗證碼1_tb
        '
        Me.驗證碼1_tb.Location = New System.Drawing.Point(970, 218)
        Me.驗證碼1_tb.Name = "驗證碼1_tb"
        Me.驗證碼1_tb.Size = New System.Drawing.Size(200, 23)
        Me.驗證碼1_tb.TabIndex = 58
        '
        '一級簽核_lb
        '
        Me.一級簽核_lb.AutoSize = True
        Me.一級簽核_lb.Text = "一級簽核"
        Me.一級簽核_lb.Location = New System.Drawing.Point(1190, 64)
        Me.一級簽核_lb.Name = "一級簽核_lb"
        Me.一級簽核_lb.Size = New System.Drawing.Size(55, 16)
        Me.一級簽核_lb.TabIndex = 59
        '
        '簽名檔1_pb
        '
        Me.簽名檔1_pb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.簽名檔1_pb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.簽名檔1_pb.Location = New System.Drawing.Point(1190, 84)
        Me.簽名檔1_pb.Name = "簽名檔1_pb"
        Me.簽名檔1_pb.Size = New System.Drawing.Size(150, 90)
        Me.簽名檔1_pb.TabIndex = 60
        '
        '審核日期1_tb
        '
        Me.審核日期1_tb.ReadOnly = True
        Me.審核日期1_tb.Location = New System.Drawing.Point(1190, 180)
        Me.審核日期1_tb.Name = "審核日期1_tb"
        Me.審核日期1_tb.Size = New System.Drawing.Size(150, 23)
        Me.審核日期1_tb.TabIndex = 61
        '
        '二級簽核_lb
        '
        Me.二級簽核_lb.AutoSize = True
        Me.二級簽核_lb.Text = "二級簽核"
        Me.二級簽核_lb.Location = New System.Drawing.Point(1350, 64)
        Me.二級簽核_lb.Name = "二級簽核_lb"
        Me.二級簽核_lb.Size = New System.Drawing.Size(55, 16)
        Me.二級簽核_lb.TabIndex = 62
        '
        '簽名檔2_pb
        '
        Me.簽名檔2_pb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.簽名檔2_pb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.簽名檔2_pb.Location = New System.Drawing.Point(1350, 84)
        Me.簽名檔2_pb.Name = "簽名檔2_pb"
        Me.簽名檔2_pb.Size = New System.Drawing.Size(150, 90)
        Me.簽名檔2_pb.TabIndex = 63
        '
        '審核日期2_tb
        '
        Me.審核日期2_tb.ReadOnly = True
        Me.審核日期2_tb.Location = New System.Drawing.Point(1350, 180)
        Me.審核日期2_tb.Name = "審核日期2_tb"
        Me.審核日期2_tb.Size = New System.Drawing.Size(150, 23)
        Me.審核日期2_tb.TabIndex = 64
        '
        'QRCode_pb
        '
        Me.QRCode_pb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QRCode_pb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.QRCode_pb.Location = New System.Drawing.Point(1190, 210)
        Me.QRCode_pb.Name = "QRCode_pb"
        Me.QRCode_pb.Size = New System.Drawing.Size(80, 80)
        Me.QRCode_pb.TabIndex = 65
        '
        'QRCode2_pb
        '
        Me.QRCode2_pb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QRCode2_pb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.QRCode2_pb.Location = New System.Drawing.Point(1275, 210)
        Me.QRCode2_pb.Name = "QRCode2_pb"
        Me.QRCode2_pb.Size = New System.Drawing.Size(80, 80)
        Me.QRCode2_pb.TabIndex = 66
        '
        '物料圖檔_pb
        '
        Me.物料圖檔_pb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.物料圖檔_pb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.物料圖檔_pb.Location = New System.Drawing.Point(1360, 210)
        Me.物料圖檔_pb.Name = "物料圖檔_pb"
        Me.物料圖檔_pb.Size = New System.Drawing.Size(140, 80)
        Me.物料圖檔_pb.TabIndex = 67
        '
        '明細_dgv
        '
        Me.明細_dgv.AllowUserToAddRows = False
        Me.明細_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.明細_dgv.BackgroundColor = System.Drawing.Color.White
        Me.明細_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.明細_dgv.ReadOnly = True
        Me.明細_dgv.Location = New System.Drawing.Point(275, 300)
        Me.明細_dgv.Name = "明細_dgv"
        Me.明細_dgv.RowHeadersWidth = 25
        Me.明細_dgv.Size = New System.Drawing.Size(1290, 390)
        Me.明細_dgv.TabIndex = 68
        '
        '明細1_dgv
        '
        Me.明細1_dgv.AllowUserToAddRows = False
        Me.明細1_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.明細1_dgv.BackgroundColor = System.Drawing.Color.White
        Me.明細1_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.明細1_dgv.ReadOnly = True
        Me.明細1_dgv.Location = New System.Drawing.Point(275, 700)
        Me.明細1_dgv.Name = "明細1_dgv"
        Me.明細1_dgv.RowHeadersWidth = 25
        Me.明細1_dgv.Size = New System.Drawing.Size(640, 230)
        Me.明細1_dgv.TabIndex = 69
        '
        '供應商資料_dgv
        '
        Me.供應商資料_dgv.AllowUserToAddRows = False
        Me.供應商資料_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.供應商資料_dgv.BackgroundColor = System.Drawing.Color.White
        Me.供應商資料_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.供應商資料_dgv.ReadOnly = True
        Me.供應商資料_dgv.Location = New System.Drawing.Point(925, 700)
        Me.供應商資料_dgv.Name = "供應商資料_dgv"
        Me.供應商資料_dgv.RowHeadersWidth = 25
        Me.供應商資料_dgv.Size = New System.Drawing.Size(210, 230)
        Me.供應商資料_dgv.TabIndex = 70
        '
        '語言_dgv
        '
        Me.語言_dgv.AllowUserToAddRows = False
        Me.語言_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.語言_dgv.BackgroundColor = System.Drawing.Color.White
        Me.語言_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.語言_dgv.ReadOnly = True
        Me.語言_dgv.Location = New System.Drawing.Point(1145, 700)
        Me.語言_dgv.Name = "語言_dgv"
        Me.語言_dgv.RowHeadersWidth = 25
        Me.語言_dgv.Size = New System.Drawing.Size(205, 230)
        Me.語言_dgv.TabIndex = 71
        '
        '請購資料_dgv
        '
        Me.請購資料_dgv.AllowUserToAddRows = False
        Me.請購資料_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.請購資料_dgv.BackgroundColor = System.Drawing.Color.White
        Me.請購資料_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.請購資料_dgv.ReadOnly = True
        Me.請購資料_dgv.Location = New System.Drawing.Point(1360, 700)
        Me.請購資料_dgv.Name = "請購資料_dgv"
        Me.請購資料_dgv.RowHeadersWidth = 25
        Me.請購資料_dgv.Size = New System.Drawing.Size(205, 230)
        Me.請購資料_dgv.TabIndex = 72
        '
        '計算分流01
        '
        Me.計算分流01.Interval = 100
        '
        '採購單歷史檔案
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1580, 940)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.公司類別_cb)
        Me.Controls.Add(Me.供應商_cb)
        Me.Controls.Add(Me.全部資料_cb)
        Me.Controls.Add(Me.打開清單_bt)
        Me.Controls.Add(Me.轉財務單)
        Me.Controls.Add(Me.確認列印_bt)
        Me.Controls.Add(Me.系統語言_cb)
        Me.Controls.Add(Me.語轉扭_bt)
        Me.Controls.Add(Me.小間距1_ch)
        Me.Controls.Add(Me.中間距1_ch)
        Me.Controls.Add(Me.大間距1_ch)
        Me.Controls.Add(Me.詳細資料2_ch)
        Me.Controls.Add(Me.採購人員_tb)
        Me.Controls.Add(Me.採購日期_tb)
        Me.Controls.Add(Me.已核准_lb)
        Me.Controls.Add(Me.已核准_dgv)
        Me.Controls.Add(Me.已作廢_lb)
        Me.Controls.Add(Me.已作廢_dgv)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.採購單號_tb)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.廠商_cb)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.地址_tb)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.電話_tb)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.傳真_tb)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.郵件_tb)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.付款條件_tb)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.需求日期_dtp)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.使用地點_tb)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.手動號碼_tb)
        Me.Controls.Add(Me.選擇公司_lb)
        Me.Controls.Add(Me.選擇公司_cb)
        Me.Controls.Add(Me.圖片編碼_lb)
        Me.Controls.Add(Me.圖片編碼_tb)
        Me.Controls.Add(Me.驗證碼_lb)
        Me.Controls.Add(Me.驗證碼_tb)
        Me.Controls.Add(Me.總金額_lb)
        Me.Controls.Add(Me.總金額_tb)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.折扣比_tb)
        Me.Controls.Add(Me.折扣金額_tb)
        Me.Controls.Add(Me.稅金計算_ch)
        Me.Controls.Add(Me.稅金比_tb)
        Me.Controls.Add(Me.稅金金額_tb)
        Me.Controls.Add(Me.供應商編碼_tb)
        Me.Controls.Add(Me.核對員_tb)
        Me.Controls.Add(Me.核對日期_tb)
        Me.Controls.Add(Me.詢價員_tb)
        Me.Controls.Add(Me.尋價日期_tb)
        Me.Controls.Add(Me.驗證碼1_tb)
        Me.Controls.Add(Me.一級簽核_lb)
        Me.Controls.Add(Me.簽名檔1_pb)
        Me.Controls.Add(Me.審核日期1_tb)
        Me.Controls.Add(Me.二級簽核_lb)
        Me.Controls.Add(Me.簽名檔2_pb)
        Me.Controls.Add(Me.審核日期2_tb)
        Me.Controls.Add(Me.QRCode_pb)
        Me.Controls.Add(Me.QRCode2_pb)
        Me.Controls.Add(Me.物料圖檔_pb)
        Me.Controls.Add(Me.明細_dgv)
        Me.Controls.Add(Me.明細1_dgv)
        Me.Controls.Add(Me.供應商資料_dgv)
        Me.Controls.Add(Me.語言_dgv)
        Me.Controls.Add(Me.請購資料_dgv)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.AutoScroll = True
        Me.Name = "採購單歷史檔案"
        Me.Text = "採購單歷史檔案"
        CType(Me.已核准_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.已作廢_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.簽名檔1_pb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.簽名檔2_pb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QRCode_pb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QRCode2_pb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料圖檔_pb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.明細_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.明細1_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.供應商資料_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.語言_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.請購資料_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
        ' The grids whose queries carry a picture field get its image column under Mono too
        Mono圖片欄.補圖片欄(Me.已核准_dgv, True)
        Mono圖片欄.補圖片欄(Me.明細_dgv)
        Mono圖片欄.補圖片欄(Me.明細1_dgv)
        ' and the grids whose code hides columns share their width among the visible ones
        Mono填滿欄寬.填滿欄寬(Me.已核准_dgv)
        Mono填滿欄寬.填滿欄寬(Me.已作廢_dgv)
        Mono填滿欄寬.填滿欄寬(Me.明細_dgv)

    End Sub
End Class

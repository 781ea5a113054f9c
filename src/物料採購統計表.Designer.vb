<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 物料採購統計表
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
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.物料清單_dgv = New System.Windows.Forms.DataGridView()
        Me.採購日_dgv = New System.Windows.Forms.DataGridView()
        Me.品名_dgv = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.讀取_bt = New System.Windows.Forms.Button()
        Me.群組分類_dgv = New System.Windows.Forms.DataGridView()
        Me.繪圖1_dgv = New System.Windows.Forms.DataGridView()
        Me.數列_NUD = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.最小_NUD = New System.Windows.Forms.NumericUpDown()
        Me.最大_NUD = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.上一筆_bt = New System.Windows.Forms.Button()
        Me.下一筆_bt = New System.Windows.Forms.Button()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.清除圖表_bt = New System.Windows.Forms.Button()
        Me.採購數量_ch = New System.Windows.Forms.CheckBox()
        Me.採購平均單價_ch = New System.Windows.Forms.CheckBox()
        Me.關鍵字查詢_bt = New System.Windows.Forms.Button()
        Me.關鍵字查詢_tb = New System.Windows.Forms.TextBox()
        Me.清除查詢_bt = New System.Windows.Forms.Button()
        Me.查詢入圖_bt = New System.Windows.Forms.Button()
        Me.長條圖_ch = New System.Windows.Forms.CheckBox()
        Me.折線圖_ch = New System.Windows.Forms.CheckBox()
        Me.詳細資料2_ch = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.語轉扭_bt = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.回首頁_bt = New System.Windows.Forms.Button()
        Me.關鍵字_lb = New System.Windows.Forms.Label()
        CType(Me.物料清單_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.採購日_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.品名_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.群組分類_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.繪圖1_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.數列_NUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.最小_NUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.最大_NUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        '物料清單_dgv
        '
        Me.物料清單_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.物料清單_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.物料清單_dgv.BackgroundColor = System.Drawing.Color.White
        Me.物料清單_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.物料清單_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.物料清單_dgv.Location = New System.Drawing.Point(4, 52)
        Me.物料清單_dgv.Name = "物料清單_dgv"
        Me.物料清單_dgv.RowHeadersWidth = 5
        DataGridViewCellStyle21.Font = New System.Drawing.Font("微軟正黑體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.物料清單_dgv.RowsDefaultCellStyle = DataGridViewCellStyle21
        Me.物料清單_dgv.RowTemplate.Height = 24
        Me.物料清單_dgv.Size = New System.Drawing.Size(1345, 341)
        Me.物料清單_dgv.TabIndex = 678
        Mono填滿欄寬.填滿欄寬(Me.物料清單_dgv)
        '
        '採購日_dgv
        '
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.採購日_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle22
        Me.採購日_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.採購日_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.採購日_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.採購日_dgv.Location = New System.Drawing.Point(3, 3)
        Me.採購日_dgv.Name = "採購日_dgv"
        Me.採購日_dgv.RowHeadersWidth = 5
        DataGridViewCellStyle23.Font = New System.Drawing.Font("微軟正黑體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.採購日_dgv.RowsDefaultCellStyle = DataGridViewCellStyle23
        Me.採購日_dgv.RowTemplate.Height = 24
        Me.採購日_dgv.Size = New System.Drawing.Size(64, 57)
        Me.採購日_dgv.TabIndex = 679
        '
        '品名_dgv
        '
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.品名_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle24
        Me.品名_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.品名_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.品名_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.品名_dgv.Location = New System.Drawing.Point(73, 3)
        Me.品名_dgv.Name = "品名_dgv"
        Me.品名_dgv.RowHeadersWidth = 5
        DataGridViewCellStyle25.Font = New System.Drawing.Font("微軟正黑體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.品名_dgv.RowsDefaultCellStyle = DataGridViewCellStyle25
        Me.品名_dgv.RowTemplate.Height = 24
        Me.品名_dgv.Size = New System.Drawing.Size(64, 57)
        Me.品名_dgv.TabIndex = 680
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.讀取_bt)
        Me.Panel1.Controls.Add(Me.群組分類_dgv)
        Me.Panel1.Controls.Add(Me.繪圖1_dgv)
        Me.Panel1.Controls.Add(Me.採購日_dgv)
        Me.Panel1.Controls.Add(Me.品名_dgv)
        Me.Panel1.Controls.Add(Me.數列_NUD)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.最小_NUD)
        Me.Panel1.Controls.Add(Me.最大_NUD)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.上一筆_bt)
        Me.Panel1.Controls.Add(Me.下一筆_bt)
        Me.Panel1.Location = New System.Drawing.Point(570, 133)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(403, 140)
        Me.Panel1.TabIndex = 681
        '
        '讀取_bt
        '
        Me.讀取_bt.BackgroundImage = My.Resources.Resources.arrow_left
        Me.讀取_bt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.讀取_bt.Location = New System.Drawing.Point(283, 57)
        Me.讀取_bt.Name = "讀取_bt"
        Me.讀取_bt.Size = New System.Drawing.Size(50, 50)
        Me.讀取_bt.TabIndex = 1361
        Me.讀取_bt.UseVisualStyleBackColor = True
        '
        '群組分類_dgv
        '
        Me.群組分類_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.群組分類_dgv.Location = New System.Drawing.Point(213, 3)
        Me.群組分類_dgv.Name = "群組分類_dgv"
        Me.群組分類_dgv.RowHeadersWidth = 5
        Me.群組分類_dgv.RowTemplate.Height = 24
        Me.群組分類_dgv.Size = New System.Drawing.Size(64, 57)
        Me.群組分類_dgv.TabIndex = 1360
        '
        '繪圖1_dgv
        '
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.繪圖1_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle26
        Me.繪圖1_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.繪圖1_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.繪圖1_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.繪圖1_dgv.Location = New System.Drawing.Point(143, 3)
        Me.繪圖1_dgv.Name = "繪圖1_dgv"
        Me.繪圖1_dgv.RowHeadersWidth = 5
        DataGridViewCellStyle27.Font = New System.Drawing.Font("微軟正黑體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.繪圖1_dgv.RowsDefaultCellStyle = DataGridViewCellStyle27
        Me.繪圖1_dgv.RowTemplate.Height = 24
        Me.繪圖1_dgv.Size = New System.Drawing.Size(64, 57)
        Me.繪圖1_dgv.TabIndex = 681
        '
        '數列_NUD
        '
        Me.數列_NUD.Location = New System.Drawing.Point(222, 72)
        Me.數列_NUD.Name = "數列_NUD"
        Me.數列_NUD.Size = New System.Drawing.Size(50, 23)
        Me.數列_NUD.TabIndex = 816
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(103, 75)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 16)
        Me.Label13.TabIndex = 815
        Me.Label13.Text = "最大"
        '
        '最小_NUD
        '
        Me.最小_NUD.Location = New System.Drawing.Point(47, 72)
        Me.最小_NUD.Name = "最小_NUD"
        Me.最小_NUD.Size = New System.Drawing.Size(50, 23)
        Me.最小_NUD.TabIndex = 812
        '
        '最大_NUD
        '
        Me.最大_NUD.Location = New System.Drawing.Point(134, 72)
        Me.最大_NUD.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.最大_NUD.Name = "最大_NUD"
        Me.最大_NUD.Size = New System.Drawing.Size(50, 23)
        Me.最大_NUD.TabIndex = 813
        Me.最大_NUD.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 75)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 16)
        Me.Label12.TabIndex = 814
        Me.Label12.Text = "最小"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(190, 75)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 16)
        Me.Label14.TabIndex = 817
        Me.Label14.Text = "數列"
        '
        '上一筆_bt
        '
        Me.上一筆_bt.BackgroundImage = My.Resources.Resources.arrow_left
        Me.上一筆_bt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.上一筆_bt.Location = New System.Drawing.Point(283, 2)
        Me.上一筆_bt.Name = "上一筆_bt"
        Me.上一筆_bt.Size = New System.Drawing.Size(50, 50)
        Me.上一筆_bt.TabIndex = 823
        Me.上一筆_bt.UseVisualStyleBackColor = True
        '
        '下一筆_bt
        '
        Me.下一筆_bt.BackgroundImage = My.Resources.Resources.arrow_right
        Me.下一筆_bt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.下一筆_bt.Location = New System.Drawing.Point(335, 2)
        Me.下一筆_bt.Name = "下一筆_bt"
        Me.下一筆_bt.Size = New System.Drawing.Size(50, 50)
        Me.下一筆_bt.TabIndex = 824
        Me.下一筆_bt.UseVisualStyleBackColor = True
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(-34, 388)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(1381, 297)
        Me.Chart1.TabIndex = 799
        Me.Chart1.Text = "Chart2"
        '
        '清除圖表_bt
        '
        Me.清除圖表_bt.BackgroundImage = My.Resources.Resources.GarbageEmpty
        Me.清除圖表_bt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.清除圖表_bt.Location = New System.Drawing.Point(868, 2)
        Me.清除圖表_bt.Name = "清除圖表_bt"
        Me.清除圖表_bt.Size = New System.Drawing.Size(50, 50)
        Me.清除圖表_bt.TabIndex = 818
        Me.清除圖表_bt.UseVisualStyleBackColor = True
        '
        '採購數量_ch
        '
        Me.採購數量_ch.AutoSize = True
        Me.採購數量_ch.Location = New System.Drawing.Point(313, 28)
        Me.採購數量_ch.Name = "採購數量_ch"
        Me.採購數量_ch.Size = New System.Drawing.Size(74, 20)
        Me.採購數量_ch.TabIndex = 819
        Me.採購數量_ch.Text = "採購數量"
        Me.採購數量_ch.UseVisualStyleBackColor = True
        '
        '採購平均單價_ch
        '
        Me.採購平均單價_ch.AutoSize = True
        Me.採購平均單價_ch.Checked = True
        Me.採購平均單價_ch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.採購平均單價_ch.Location = New System.Drawing.Point(313, 6)
        Me.採購平均單價_ch.Name = "採購平均單價_ch"
        Me.採購平均單價_ch.Size = New System.Drawing.Size(98, 20)
        Me.採購平均單價_ch.TabIndex = 820
        Me.採購平均單價_ch.Text = "採購平均單價"
        Me.採購平均單價_ch.UseVisualStyleBackColor = True
        '
        '關鍵字查詢_bt
        '
        Me.關鍵字查詢_bt.BackgroundImage = My.Resources.Resources.Search
        Me.關鍵字查詢_bt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.關鍵字查詢_bt.Location = New System.Drawing.Point(715, 2)
        Me.關鍵字查詢_bt.Name = "關鍵字查詢_bt"
        Me.關鍵字查詢_bt.Size = New System.Drawing.Size(50, 50)
        Me.關鍵字查詢_bt.TabIndex = 821
        Me.關鍵字查詢_bt.UseVisualStyleBackColor = True
        '
        '關鍵字查詢_tb
        '
        Me.關鍵字查詢_tb.Location = New System.Drawing.Point(499, 26)
        Me.關鍵字查詢_tb.Name = "關鍵字查詢_tb"
        Me.關鍵字查詢_tb.Size = New System.Drawing.Size(216, 23)
        Me.關鍵字查詢_tb.TabIndex = 822
        '
        '清除查詢_bt
        '
        Me.清除查詢_bt.BackgroundImage = My.Resources.Resources.renew
        Me.清除查詢_bt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.清除查詢_bt.Location = New System.Drawing.Point(817, 2)
        Me.清除查詢_bt.Name = "清除查詢_bt"
        Me.清除查詢_bt.Size = New System.Drawing.Size(50, 50)
        Me.清除查詢_bt.TabIndex = 825
        Me.清除查詢_bt.UseVisualStyleBackColor = True
        '
        '查詢入圖_bt
        '
        Me.查詢入圖_bt.BackgroundImage = My.Resources.Resources.Bar_Chart
        Me.查詢入圖_bt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.查詢入圖_bt.Location = New System.Drawing.Point(765, 2)
        Me.查詢入圖_bt.Name = "查詢入圖_bt"
        Me.查詢入圖_bt.Size = New System.Drawing.Size(50, 50)
        Me.查詢入圖_bt.TabIndex = 826
        Me.查詢入圖_bt.UseVisualStyleBackColor = True
        '
        '長條圖_ch
        '
        Me.長條圖_ch.AutoSize = True
        Me.長條圖_ch.Checked = True
        Me.長條圖_ch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.長條圖_ch.Location = New System.Drawing.Point(931, 7)
        Me.長條圖_ch.Name = "長條圖_ch"
        Me.長條圖_ch.Size = New System.Drawing.Size(62, 20)
        Me.長條圖_ch.TabIndex = 828
        Me.長條圖_ch.Text = "長條圖"
        Me.長條圖_ch.UseVisualStyleBackColor = True
        '
        '折線圖_ch
        '
        Me.折線圖_ch.AutoSize = True
        Me.折線圖_ch.Location = New System.Drawing.Point(931, 29)
        Me.折線圖_ch.Name = "折線圖_ch"
        Me.折線圖_ch.Size = New System.Drawing.Size(62, 20)
        Me.折線圖_ch.TabIndex = 827
        Me.折線圖_ch.Text = "折線圖"
        Me.折線圖_ch.UseVisualStyleBackColor = True
        '
        '詳細資料2_ch
        '
        Me.詳細資料2_ch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.詳細資料2_ch.AutoSize = True
        Me.詳細資料2_ch.Location = New System.Drawing.Point(1273, 27)
        Me.詳細資料2_ch.Name = "詳細資料2_ch"
        Me.詳細資料2_ch.Size = New System.Drawing.Size(74, 20)
        Me.詳細資料2_ch.TabIndex = 1837
        Me.詳細資料2_ch.Text = "詳細資料"
        Me.詳細資料2_ch.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ToolTipTitle = "illustrate"
        '
        '語轉扭_bt
        '
        Me.語轉扭_bt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.語轉扭_bt.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.語轉扭_bt.ForeColor = System.Drawing.Color.Black
        Me.語轉扭_bt.Location = New System.Drawing.Point(1322, 2)
        Me.語轉扭_bt.Name = "語轉扭_bt"
        Me.語轉扭_bt.Size = New System.Drawing.Size(25, 25)
        Me.語轉扭_bt.TabIndex = 1838
        Me.語轉扭_bt.Text = "L"
        Me.語轉扭_bt.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.回首頁_bt)
        Me.Panel2.Controls.Add(Me.關鍵字_lb)
        Me.Panel2.Controls.Add(Me.語轉扭_bt)
        Me.Panel2.Controls.Add(Me.詳細資料2_ch)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.長條圖_ch)
        Me.Panel2.Controls.Add(Me.折線圖_ch)
        Me.Panel2.Controls.Add(Me.清除圖表_bt)
        Me.Panel2.Controls.Add(Me.查詢入圖_bt)
        Me.Panel2.Controls.Add(Me.採購數量_ch)
        Me.Panel2.Controls.Add(Me.清除查詢_bt)
        Me.Panel2.Controls.Add(Me.採購平均單價_ch)
        Me.Panel2.Controls.Add(Me.關鍵字查詢_bt)
        Me.Panel2.Controls.Add(Me.關鍵字查詢_tb)
        Me.Panel2.Controls.Add(Me.Chart1)
        Me.Panel2.Controls.Add(Me.物料清單_dgv)
        Me.Panel2.Location = New System.Drawing.Point(-1, -1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1350, 686)
        Me.Panel2.TabIndex = 1839
        '
        '回首頁_bt
        '
        Me.回首頁_bt.BackgroundImage = My.Resources.Resources.buy1
        Me.回首頁_bt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.回首頁_bt.Location = New System.Drawing.Point(6, 2)
        Me.回首頁_bt.Name = "回首頁_bt"
        Me.回首頁_bt.Size = New System.Drawing.Size(50, 50)
        Me.回首頁_bt.TabIndex = 1840
        Me.回首頁_bt.UseVisualStyleBackColor = True
        '
        '關鍵字_lb
        '
        Me.關鍵字_lb.AutoSize = True
        Me.關鍵字_lb.Location = New System.Drawing.Point(499, 6)
        Me.關鍵字_lb.Name = "關鍵字_lb"
        Me.關鍵字_lb.Size = New System.Drawing.Size(43, 16)
        Me.關鍵字_lb.TabIndex = 1839
        Me.關鍵字_lb.Text = "關鍵字"
        '
        '物料採購統計表
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1349, 685)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "物料採購統計表"
        Me.Text = "物料採購統計表"
        CType(Me.物料清單_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.採購日_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.品名_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.群組分類_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.繪圖1_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.數列_NUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.最小_NUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.最大_NUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents 物料清單_dgv As DataGridView
    Friend WithEvents 採購日_dgv As DataGridView
    Friend WithEvents 品名_dgv As DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents 繪圖1_dgv As DataGridView
    Friend WithEvents Chart1 As DataVisualization.Charting.Chart
    Friend WithEvents Label14 As Label
    Friend WithEvents 數列_NUD As NumericUpDown
    Friend WithEvents Label12 As Label
    Friend WithEvents 最大_NUD As NumericUpDown
    Friend WithEvents 最小_NUD As NumericUpDown
    Friend WithEvents Label13 As Label
    Friend WithEvents 清除圖表_bt As Button
    Friend WithEvents 採購數量_ch As CheckBox
    Friend WithEvents 採購平均單價_ch As CheckBox
    Friend WithEvents 關鍵字查詢_bt As Button
    Friend WithEvents 關鍵字查詢_tb As TextBox
    Friend WithEvents 上一筆_bt As Button
    Friend WithEvents 下一筆_bt As Button
    Friend WithEvents 清除查詢_bt As Button
    Friend WithEvents 查詢入圖_bt As Button
    Friend WithEvents 長條圖_ch As CheckBox
    Friend WithEvents 折線圖_ch As CheckBox
    Friend WithEvents 詳細資料2_ch As CheckBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents 語轉扭_bt As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents 關鍵字_lb As Label
    Friend WithEvents 回首頁_bt As Button
    Friend WithEvents 群組分類_dgv As DataGridView
    Friend WithEvents 讀取_bt As Button
End Class

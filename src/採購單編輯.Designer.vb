<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class 採購單編輯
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.請購單_dgv = New System.Windows.Forms.DataGridView()
        Me.已指定_ch = New System.Windows.Forms.CheckBox()
        Me.未指定_ch = New System.Windows.Forms.CheckBox()
        Me.請購資料_dgv = New System.Windows.Forms.DataGridView()
        Me.採購單_dgv = New System.Windows.Forms.DataGridView()
        Me.明細_dgv = New System.Windows.Forms.DataGridView()
        Me.歷史單價_P = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.採購單號_tb = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.手動號碼_tb = New System.Windows.Forms.TextBox()
        Me.選擇公司_cb = New System.Windows.Forms.ComboBox()
        Me.需求日期_dtp = New System.Windows.Forms.DateTimePicker()
        Me.使用地點_tb = New System.Windows.Forms.TextBox()
        Me.公司類別_cb = New System.Windows.Forms.ComboBox()
        Me.類別管理_cb = New System.Windows.Forms.ComboBox()
        Me.供應商簡稱_tb = New System.Windows.Forms.TextBox()
        Me.廠商_cb = New System.Windows.Forms.ComboBox()
        Me.供應商編碼_tb = New System.Windows.Forms.TextBox()
        Me.清空供應商_bt = New System.Windows.Forms.Button()
        Me.地址_tb = New System.Windows.Forms.TextBox()
        Me.電話_tb = New System.Windows.Forms.TextBox()
        Me.傳真_tb = New System.Windows.Forms.TextBox()
        Me.郵件_tb = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.付款條件_tb = New System.Windows.Forms.TextBox()
        Me.核對員_tb = New System.Windows.Forms.TextBox()
        Me.核對日期_tb = New System.Windows.Forms.TextBox()
        Me.詢價員_tb = New System.Windows.Forms.TextBox()
        Me.尋價日期_tb = New System.Windows.Forms.TextBox()
        Me.折扣比_tb = New System.Windows.Forms.TextBox()
        Me.折扣金額_tb = New System.Windows.Forms.TextBox()
        Me.稅金計算_ch = New System.Windows.Forms.CheckBox()
        Me.稅金比_tb = New System.Windows.Forms.TextBox()
        Me.稅金金額_tb = New System.Windows.Forms.TextBox()
        Me.總金額_tb = New System.Windows.Forms.TextBox()
        Me.生成採購單_bt = New System.Windows.Forms.Button()
        Me.列印成詢價單_bt = New System.Windows.Forms.Button()
        Me.分析工具_bt = New System.Windows.Forms.Button()
        Me.全部選擇_bt = New System.Windows.Forms.Button()
        Me.全部取消_bt = New System.Windows.Forms.Button()
        Me.單價_rb = New System.Windows.Forms.RadioButton()
        Me.日期_rb = New System.Windows.Forms.RadioButton()
        Me.小間距_ch = New System.Windows.Forms.CheckBox()
        Me.中間距_ch = New System.Windows.Forms.CheckBox()
        Me.大間距_ch = New System.Windows.Forms.CheckBox()
        Me.詳細資料2_ch = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.物料圖1_pb = New System.Windows.Forms.PictureBox()
        Me.物料圖2_pb = New System.Windows.Forms.PictureBox()
        Me.最新單價_dgv = New System.Windows.Forms.DataGridView()
        Me.料號1_tb = New System.Windows.Forms.TextBox()
        Me.品名_tb = New System.Windows.Forms.TextBox()
        Me.料號_dgv = New System.Windows.Forms.DataGridView()
        Me.價錢_dgv = New System.Windows.Forms.DataGridView()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.計算分流01 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.請購單_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.請購資料_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.採購單_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.明細_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.歷史單價_P.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.物料圖1_pb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.物料圖2_pb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.最新單價_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.料號_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.價錢_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.請購單_dgv)
        Me.SplitContainer1.Panel1.Controls.Add(Me.已指定_ch)
        Me.SplitContainer1.Panel1.Controls.Add(Me.未指定_ch)
        Me.SplitContainer1.Panel1.Controls.Add(Me.請購資料_dgv)
        Me.SplitContainer1.Panel1.Controls.Add(Me.採購單_dgv)
        Me.SplitContainer1.Panel2.Controls.Add(Me.明細_dgv)
        Me.SplitContainer1.Panel2.Controls.Add(Me.歷史單價_P)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel3)
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Size = New System.Drawing.Size(1500, 900)
        Me.SplitContainer1.SplitterDistance = 330
        '
        '請購單_dgv
        '
        Me.請購單_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.請購單_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.請購單_dgv.ReadOnly = True
        Me.請購單_dgv.Location = New System.Drawing.Point(3, 3)
        Me.請購單_dgv.Name = "請購單_dgv"
        Me.請購單_dgv.Size = New System.Drawing.Size(324, 380)
        '
        '已指定_ch
        '
        Me.已指定_ch.AutoSize = True
        Me.已指定_ch.Location = New System.Drawing.Point(3, 388)
        Me.已指定_ch.Name = "已指定_ch"
        Me.已指定_ch.Size = New System.Drawing.Size(110, 20)
        Me.已指定_ch.Text = "已指定供應商"
        Me.已指定_ch.Checked = True
        '
        '未指定_ch
        '
        Me.未指定_ch.AutoSize = True
        Me.未指定_ch.Location = New System.Drawing.Point(120, 388)
        Me.未指定_ch.Name = "未指定_ch"
        Me.未指定_ch.Size = New System.Drawing.Size(110, 20)
        Me.未指定_ch.Text = "未指定供應商"
        '
        '請購資料_dgv
        '
        Me.請購資料_dgv.Location = New System.Drawing.Point(240, 388)
        Me.請購資料_dgv.Name = "請購資料_dgv"
        Me.請購資料_dgv.Size = New System.Drawing.Size(80, 20)
        Me.請購資料_dgv.Visible = False
        '
        '採購單_dgv
        '
        Me.採購單_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.採購單_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.採購單_dgv.ReadOnly = True
        Me.採購單_dgv.Location = New System.Drawing.Point(3, 412)
        Me.採購單_dgv.Name = "採購單_dgv"
        Me.採購單_dgv.Size = New System.Drawing.Size(324, 485)
        '
        '明細_dgv
        '
        Me.明細_dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.明細_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.明細_dgv.Location = New System.Drawing.Point(0, 200)
        Me.明細_dgv.Name = "明細_dgv"
        Me.明細_dgv.Size = New System.Drawing.Size(1166, 420)
        '
        '歷史單價_P
        '
        Me.歷史單價_P.Controls.Add(Me.料號1_tb)
        Me.歷史單價_P.Controls.Add(Me.品名_tb)
        Me.歷史單價_P.Controls.Add(Me.料號_dgv)
        Me.歷史單價_P.Controls.Add(Me.價錢_dgv)
        Me.歷史單價_P.Controls.Add(Me.Chart1)
        Me.歷史單價_P.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.歷史單價_P.Location = New System.Drawing.Point(0, 620)
        Me.歷史單價_P.Name = "歷史單價_P"
        Me.歷史單價_P.Size = New System.Drawing.Size(1166, 280)
        Me.歷史單價_P.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.採購單號_tb)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.手動號碼_tb)
        Me.Panel3.Controls.Add(Me.選擇公司_cb)
        Me.Panel3.Controls.Add(Me.需求日期_dtp)
        Me.Panel3.Controls.Add(Me.使用地點_tb)
        Me.Panel3.Controls.Add(Me.公司類別_cb)
        Me.Panel3.Controls.Add(Me.類別管理_cb)
        Me.Panel3.Controls.Add(Me.供應商簡稱_tb)
        Me.Panel3.Controls.Add(Me.廠商_cb)
        Me.Panel3.Controls.Add(Me.供應商編碼_tb)
        Me.Panel3.Controls.Add(Me.清空供應商_bt)
        Me.Panel3.Controls.Add(Me.地址_tb)
        Me.Panel3.Controls.Add(Me.電話_tb)
        Me.Panel3.Controls.Add(Me.傳真_tb)
        Me.Panel3.Controls.Add(Me.郵件_tb)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.付款條件_tb)
        Me.Panel3.Controls.Add(Me.核對員_tb)
        Me.Panel3.Controls.Add(Me.核對日期_tb)
        Me.Panel3.Controls.Add(Me.詢價員_tb)
        Me.Panel3.Controls.Add(Me.尋價日期_tb)
        Me.Panel3.Controls.Add(Me.折扣比_tb)
        Me.Panel3.Controls.Add(Me.折扣金額_tb)
        Me.Panel3.Controls.Add(Me.稅金計算_ch)
        Me.Panel3.Controls.Add(Me.稅金比_tb)
        Me.Panel3.Controls.Add(Me.稅金金額_tb)
        Me.Panel3.Controls.Add(Me.總金額_tb)
        Me.Panel3.Controls.Add(Me.生成採購單_bt)
        Me.Panel3.Controls.Add(Me.列印成詢價單_bt)
        Me.Panel3.Controls.Add(Me.分析工具_bt)
        Me.Panel3.Controls.Add(Me.全部選擇_bt)
        Me.Panel3.Controls.Add(Me.全部取消_bt)
        Me.Panel3.Controls.Add(Me.單價_rb)
        Me.Panel3.Controls.Add(Me.日期_rb)
        Me.Panel3.Controls.Add(Me.小間距_ch)
        Me.Panel3.Controls.Add(Me.中間距_ch)
        Me.Panel3.Controls.Add(Me.大間距_ch)
        Me.Panel3.Controls.Add(Me.詳細資料2_ch)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.物料圖1_pb)
        Me.Panel3.Controls.Add(Me.物料圖2_pb)
        Me.Panel3.Controls.Add(Me.最新單價_dgv)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1166, 200)
        '
        '採購單號_tb
        '
        Me.採購單號_tb.Location = New System.Drawing.Point(5, 6)
        Me.採購單號_tb.Name = "採購單號_tb"
        Me.採購單號_tb.Size = New System.Drawing.Size(210, 23)
        Me.ToolTip1.SetToolTip(Me.採購單號_tb, "採購單號")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(225, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 17)
        Me.Label9.Text = "手動號碼"
        '
        '手動號碼_tb
        '
        Me.手動號碼_tb.Location = New System.Drawing.Point(290, 6)
        Me.手動號碼_tb.Name = "手動號碼_tb"
        Me.手動號碼_tb.Size = New System.Drawing.Size(120, 23)
        '
        '選擇公司_cb
        '
        Me.選擇公司_cb.Items.AddRange(New Object() {"PT MIVENO INDUSTRIAL", "PT ZALRILOR"})
        Me.選擇公司_cb.Location = New System.Drawing.Point(420, 6)
        Me.選擇公司_cb.Name = "選擇公司_cb"
        Me.選擇公司_cb.Size = New System.Drawing.Size(190, 23)
        Me.ToolTip1.SetToolTip(Me.選擇公司_cb, "選擇公司")
        '
        '需求日期_dtp
        '
        Me.需求日期_dtp.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.需求日期_dtp.Location = New System.Drawing.Point(620, 6)
        Me.需求日期_dtp.Name = "需求日期_dtp"
        Me.需求日期_dtp.Size = New System.Drawing.Size(130, 23)
        Me.ToolTip1.SetToolTip(Me.需求日期_dtp, "需求日期")
        '
        '使用地點_tb
        '
        Me.使用地點_tb.Location = New System.Drawing.Point(760, 6)
        Me.使用地點_tb.Name = "使用地點_tb"
        Me.使用地點_tb.Size = New System.Drawing.Size(180, 23)
        Me.ToolTip1.SetToolTip(Me.使用地點_tb, "使用地點")
        '
        '公司類別_cb
        '
        Me.公司類別_cb.Items.AddRange(New Object() {"全部"})
        Me.公司類別_cb.Location = New System.Drawing.Point(5, 34)
        Me.公司類別_cb.Name = "公司類別_cb"
        Me.公司類別_cb.Size = New System.Drawing.Size(90, 23)
        Me.ToolTip1.SetToolTip(Me.公司類別_cb, "公司類別")
        '
        '類別管理_cb
        '
        Me.類別管理_cb.Location = New System.Drawing.Point(100, 34)
        Me.類別管理_cb.Name = "類別管理_cb"
        Me.類別管理_cb.Size = New System.Drawing.Size(150, 23)
        Me.ToolTip1.SetToolTip(Me.類別管理_cb, "供應商類別")
        '
        '供應商簡稱_tb
        '
        Me.供應商簡稱_tb.Location = New System.Drawing.Point(255, 34)
        Me.供應商簡稱_tb.Name = "供應商簡稱_tb"
        Me.供應商簡稱_tb.Size = New System.Drawing.Size(60, 23)
        Me.ToolTip1.SetToolTip(Me.供應商簡稱_tb, "供應商簡稱")
        '
        '廠商_cb
        '
        Me.廠商_cb.Location = New System.Drawing.Point(320, 34)
        Me.廠商_cb.Name = "廠商_cb"
        Me.廠商_cb.Size = New System.Drawing.Size(290, 23)
        Me.ToolTip1.SetToolTip(Me.廠商_cb, "供應商")
        '
        '供應商編碼_tb
        '
        Me.供應商編碼_tb.Location = New System.Drawing.Point(620, 34)
        Me.供應商編碼_tb.Name = "供應商編碼_tb"
        Me.供應商編碼_tb.Size = New System.Drawing.Size(130, 23)
        Me.ToolTip1.SetToolTip(Me.供應商編碼_tb, "供應商編碼")
        '
        '清空供應商_bt
        '
        Me.清空供應商_bt.Location = New System.Drawing.Point(760, 33)
        Me.清空供應商_bt.Name = "清空供應商_bt"
        Me.清空供應商_bt.Size = New System.Drawing.Size(100, 25)
        Me.清空供應商_bt.Text = "清空供應商"
        '
        '地址_tb
        '
        Me.地址_tb.Location = New System.Drawing.Point(5, 62)
        Me.地址_tb.Name = "地址_tb"
        Me.地址_tb.Size = New System.Drawing.Size(400, 23)
        Me.ToolTip1.SetToolTip(Me.地址_tb, "地址")
        '
        '電話_tb
        '
        Me.電話_tb.Location = New System.Drawing.Point(410, 62)
        Me.電話_tb.Name = "電話_tb"
        Me.電話_tb.Size = New System.Drawing.Size(170, 23)
        Me.ToolTip1.SetToolTip(Me.電話_tb, "電話")
        '
        '傳真_tb
        '
        Me.傳真_tb.Location = New System.Drawing.Point(585, 62)
        Me.傳真_tb.Name = "傳真_tb"
        Me.傳真_tb.Size = New System.Drawing.Size(165, 23)
        Me.ToolTip1.SetToolTip(Me.傳真_tb, "傳真")
        '
        '郵件_tb
        '
        Me.郵件_tb.Location = New System.Drawing.Point(760, 62)
        Me.郵件_tb.Name = "郵件_tb"
        Me.郵件_tb.Size = New System.Drawing.Size(180, 23)
        Me.ToolTip1.SetToolTip(Me.郵件_tb, "郵件")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 93)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 17)
        Me.Label10.Text = "付款條件"
        '
        '付款條件_tb
        '
        Me.付款條件_tb.Location = New System.Drawing.Point(70, 90)
        Me.付款條件_tb.Name = "付款條件_tb"
        Me.付款條件_tb.Size = New System.Drawing.Size(335, 23)
        '
        '核對員_tb
        '
        Me.核對員_tb.Location = New System.Drawing.Point(410, 90)
        Me.核對員_tb.Name = "核對員_tb"
        Me.核對員_tb.Size = New System.Drawing.Size(85, 23)
        Me.ToolTip1.SetToolTip(Me.核對員_tb, "核對員")
        '
        '核對日期_tb
        '
        Me.核對日期_tb.Location = New System.Drawing.Point(500, 90)
        Me.核對日期_tb.Name = "核對日期_tb"
        Me.核對日期_tb.Size = New System.Drawing.Size(80, 23)
        Me.ToolTip1.SetToolTip(Me.核對日期_tb, "核對日期")
        '
        '詢價員_tb
        '
        Me.詢價員_tb.Location = New System.Drawing.Point(585, 90)
        Me.詢價員_tb.Name = "詢價員_tb"
        Me.詢價員_tb.Size = New System.Drawing.Size(80, 23)
        Me.ToolTip1.SetToolTip(Me.詢價員_tb, "詢價員")
        '
        '尋價日期_tb
        '
        Me.尋價日期_tb.Location = New System.Drawing.Point(670, 90)
        Me.尋價日期_tb.Name = "尋價日期_tb"
        Me.尋價日期_tb.Size = New System.Drawing.Size(80, 23)
        Me.ToolTip1.SetToolTip(Me.尋價日期_tb, "尋價日期")
        '
        '折扣比_tb
        '
        Me.折扣比_tb.Location = New System.Drawing.Point(5, 118)
        Me.折扣比_tb.Name = "折扣比_tb"
        Me.折扣比_tb.Size = New System.Drawing.Size(50, 23)
        Me.折扣比_tb.Text = "0"
        Me.ToolTip1.SetToolTip(Me.折扣比_tb, "折扣比 %")
        '
        '折扣金額_tb
        '
        Me.折扣金額_tb.Location = New System.Drawing.Point(60, 118)
        Me.折扣金額_tb.Name = "折扣金額_tb"
        Me.折扣金額_tb.Size = New System.Drawing.Size(100, 23)
        Me.ToolTip1.SetToolTip(Me.折扣金額_tb, "折扣金額")
        '
        '稅金計算_ch
        '
        Me.稅金計算_ch.AutoSize = True
        Me.稅金計算_ch.Location = New System.Drawing.Point(170, 120)
        Me.稅金計算_ch.Name = "稅金計算_ch"
        Me.稅金計算_ch.Size = New System.Drawing.Size(90, 20)
        Me.稅金計算_ch.Text = "稅金計算"
        '
        '稅金比_tb
        '
        Me.稅金比_tb.Location = New System.Drawing.Point(265, 118)
        Me.稅金比_tb.Name = "稅金比_tb"
        Me.稅金比_tb.Size = New System.Drawing.Size(50, 23)
        Me.稅金比_tb.Text = "10"
        Me.ToolTip1.SetToolTip(Me.稅金比_tb, "稅金比 %")
        '
        '稅金金額_tb
        '
        Me.稅金金額_tb.Location = New System.Drawing.Point(320, 118)
        Me.稅金金額_tb.Name = "稅金金額_tb"
        Me.稅金金額_tb.Size = New System.Drawing.Size(100, 23)
        Me.ToolTip1.SetToolTip(Me.稅金金額_tb, "稅金金額")
        '
        '總金額_tb
        '
        Me.總金額_tb.Location = New System.Drawing.Point(425, 118)
        Me.總金額_tb.Name = "總金額_tb"
        Me.總金額_tb.Size = New System.Drawing.Size(150, 23)
        Me.ToolTip1.SetToolTip(Me.總金額_tb, "總金額")
        '
        '生成採購單_bt
        '
        Me.生成採購單_bt.Location = New System.Drawing.Point(5, 145)
        Me.生成採購單_bt.Name = "生成採購單_bt"
        Me.生成採購單_bt.Size = New System.Drawing.Size(100, 27)
        Me.生成採購單_bt.Text = "單據存檔"
        '
        '列印成詢價單_bt
        '
        Me.列印成詢價單_bt.Location = New System.Drawing.Point(110, 145)
        Me.列印成詢價單_bt.Name = "列印成詢價單_bt"
        Me.列印成詢價單_bt.Size = New System.Drawing.Size(100, 27)
        Me.列印成詢價單_bt.Text = "列印成詢價單"
        '
        '分析工具_bt
        '
        Me.分析工具_bt.Location = New System.Drawing.Point(215, 145)
        Me.分析工具_bt.Name = "分析工具_bt"
        Me.分析工具_bt.Size = New System.Drawing.Size(100, 27)
        Me.分析工具_bt.Text = "價格分析"
        '
        '全部選擇_bt
        '
        Me.全部選擇_bt.Location = New System.Drawing.Point(320, 145)
        Me.全部選擇_bt.Name = "全部選擇_bt"
        Me.全部選擇_bt.Size = New System.Drawing.Size(90, 27)
        Me.全部選擇_bt.Text = "全部選擇"
        '
        '全部取消_bt
        '
        Me.全部取消_bt.Location = New System.Drawing.Point(415, 145)
        Me.全部取消_bt.Name = "全部取消_bt"
        Me.全部取消_bt.Size = New System.Drawing.Size(90, 27)
        Me.全部取消_bt.Text = "全部取消"
        '
        '單價_rb
        '
        Me.單價_rb.AutoSize = True
        Me.單價_rb.Location = New System.Drawing.Point(520, 149)
        Me.單價_rb.Name = "單價_rb"
        Me.單價_rb.Size = New System.Drawing.Size(90, 20)
        Me.單價_rb.Text = "加權平均"
        '
        '日期_rb
        '
        Me.日期_rb.AutoSize = True
        Me.日期_rb.Location = New System.Drawing.Point(615, 149)
        Me.日期_rb.Name = "日期_rb"
        Me.日期_rb.Size = New System.Drawing.Size(90, 20)
        Me.日期_rb.Text = "最近日期"
        '
        '小間距_ch
        '
        Me.小間距_ch.AutoSize = True
        Me.小間距_ch.Location = New System.Drawing.Point(5, 176)
        Me.小間距_ch.Name = "小間距_ch"
        Me.小間距_ch.Size = New System.Drawing.Size(70, 20)
        Me.小間距_ch.Text = "小間距"
        '
        '中間距_ch
        '
        Me.中間距_ch.AutoSize = True
        Me.中間距_ch.Location = New System.Drawing.Point(80, 176)
        Me.中間距_ch.Name = "中間距_ch"
        Me.中間距_ch.Size = New System.Drawing.Size(70, 20)
        Me.中間距_ch.Text = "中間距"
        '
        '大間距_ch
        '
        Me.大間距_ch.AutoSize = True
        Me.大間距_ch.Location = New System.Drawing.Point(155, 176)
        Me.大間距_ch.Name = "大間距_ch"
        Me.大間距_ch.Size = New System.Drawing.Size(70, 20)
        Me.大間距_ch.Text = "大間距"
        '
        '詳細資料2_ch
        '
        Me.詳細資料2_ch.AutoSize = True
        Me.詳細資料2_ch.Location = New System.Drawing.Point(230, 176)
        Me.詳細資料2_ch.Name = "詳細資料2_ch"
        Me.詳細資料2_ch.Size = New System.Drawing.Size(80, 20)
        Me.詳細資料2_ch.Text = "詳細資料"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(320, 179)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 17)
        Me.Label4.Text = ""
        '
        '物料圖1_pb
        '
        Me.物料圖1_pb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.物料圖1_pb.Location = New System.Drawing.Point(945, 6)
        Me.物料圖1_pb.Name = "物料圖1_pb"
        Me.物料圖1_pb.Size = New System.Drawing.Size(105, 105)
        '
        '物料圖2_pb
        '
        Me.物料圖2_pb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.物料圖2_pb.Location = New System.Drawing.Point(1055, 6)
        Me.物料圖2_pb.Name = "物料圖2_pb"
        Me.物料圖2_pb.Size = New System.Drawing.Size(105, 105)
        '
        '最新單價_dgv
        '
        Me.最新單價_dgv.ReadOnly = True
        Me.最新單價_dgv.Location = New System.Drawing.Point(945, 115)
        Me.最新單價_dgv.Name = "最新單價_dgv"
        Me.最新單價_dgv.Size = New System.Drawing.Size(215, 80)
        '
        '料號1_tb
        '
        Me.料號1_tb.Location = New System.Drawing.Point(5, 5)
        Me.料號1_tb.Name = "料號1_tb"
        Me.料號1_tb.Size = New System.Drawing.Size(200, 23)
        Me.ToolTip1.SetToolTip(Me.料號1_tb, "料號")
        '
        '品名_tb
        '
        Me.品名_tb.Location = New System.Drawing.Point(210, 5)
        Me.品名_tb.Name = "品名_tb"
        Me.品名_tb.Size = New System.Drawing.Size(350, 23)
        Me.ToolTip1.SetToolTip(Me.品名_tb, "品名")
        '
        '料號_dgv
        '
        Me.料號_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.料號_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.料號_dgv.ReadOnly = True
        Me.料號_dgv.Location = New System.Drawing.Point(5, 33)
        Me.料號_dgv.Name = "料號_dgv"
        Me.料號_dgv.Size = New System.Drawing.Size(450, 240)
        '
        '價錢_dgv
        '
        Me.價錢_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.價錢_dgv.ReadOnly = True
        Me.價錢_dgv.Location = New System.Drawing.Point(460, 33)
        Me.價錢_dgv.Name = "價錢_dgv"
        Me.價錢_dgv.Size = New System.Drawing.Size(200, 240)
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart1.Location = New System.Drawing.Point(665, 5)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(495, 270)
        '
        'ToolTip1
        '
        '
        '計算分流01
        '
        Me.計算分流01.Interval = 100
        '
        '採購單編輯
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1500, 900)
        Me.Text = "採購單編輯"
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Name = "採購單編輯"
        CType(Me.價錢_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.料號_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.最新單價_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料圖2_pb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料圖1_pb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.歷史單價_P.ResumeLayout(False)
        Me.歷史單價_P.PerformLayout()
        CType(Me.明細_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.採購單_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.請購資料_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.請購單_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        ' The grids whose queries carry a picture field get its image column under Mono too
        Mono圖片欄.補圖片欄(明細_dgv)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label4 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents 中間距_ch As CheckBox
    Friend WithEvents 使用地點_tb As TextBox
    Friend WithEvents 供應商簡稱_tb As TextBox
    Friend WithEvents 供應商編碼_tb As TextBox
    Friend WithEvents 傳真_tb As TextBox
    Friend WithEvents 價錢_dgv As DataGridView
    Friend WithEvents 分析工具_bt As Button
    Friend WithEvents 列印成詢價單_bt As Button
    Friend WithEvents 單價_rb As RadioButton
    Friend WithEvents 地址_tb As TextBox
    Friend WithEvents 大間距_ch As CheckBox
    Friend WithEvents 尋價日期_tb As TextBox
    Friend WithEvents 小間距_ch As CheckBox
    Friend WithEvents 廠商_cb As ComboBox
    Friend WithEvents 折扣比_tb As TextBox
    Friend WithEvents 折扣金額_tb As TextBox
    Friend WithEvents 採購單號_tb As TextBox
    Friend WithEvents 料號1_tb As TextBox
    Friend WithEvents 料號_dgv As DataGridView
    Friend WithEvents 日期_rb As RadioButton
    Friend WithEvents 明細_dgv As DataGridView
    Friend WithEvents 核對員_tb As TextBox
    Friend WithEvents 核對日期_tb As TextBox
    Friend WithEvents 歷史單價_P As Panel
    Friend WithEvents 清空供應商_bt As Button
    Friend WithEvents 物料圖1_pb As PictureBox
    Friend WithEvents 物料圖2_pb As PictureBox
    Friend WithEvents 生成採購單_bt As Button
    Friend WithEvents 稅金比_tb As TextBox
    Friend WithEvents 稅金計算_ch As CheckBox
    Friend WithEvents 稅金金額_tb As TextBox
    Friend WithEvents 總金額_tb As TextBox
    Friend WithEvents 詢價員_tb As TextBox
    Friend WithEvents 請購單_dgv As DataGridView
    Friend WithEvents 選擇公司_cb As ComboBox
    Friend WithEvents 郵件_tb As TextBox
    Friend WithEvents 電話_tb As TextBox
    Friend WithEvents 需求日期_dtp As DateTimePicker
    Friend WithEvents 類別管理_cb As ComboBox
    Friend WithEvents 全部選擇_bt As Button
    Friend WithEvents 全部取消_bt As Button

    ''' <summary>
    ''' 新項次/NUM1 number the order lines; 物料規格 is the joined spec text of the current line.
    ''' </summary>
    Dim 新項次 As String
    Dim NUM1 As Integer
    Dim 物料規格 As String
    Dim 已超出 As Boolean
    ''' <summary>
    ''' 採購選擇: "A" = a requisition was picked (save creates a new order), "B" = an order was picked
    ''' (save updates it). QQQ1..QQQ3 = the picked requisition's number, approver and approval date.
    ''' </summary>
    Dim 採購選擇 As String
    Dim QQQ1, QQQ2, QQQ3 As String
End Class

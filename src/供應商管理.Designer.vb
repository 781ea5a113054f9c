<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class 供應商管理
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.關鍵字_tb = New System.Windows.Forms.TextBox()
        Me.查詢_bt = New System.Windows.Forms.Button()
        Me.新增_bt = New System.Windows.Forms.Button()
        Me.修改_bt = New System.Windows.Forms.Button()
        Me.刪除_bt = New System.Windows.Forms.Button()
        Me.供應商清單_dgv = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.供應商編號_tb = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.類別_cb = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.供應商簡稱_tb = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.公司名_tb = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.地址_tb = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.電話1_tb = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.電話2_tb = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.電話3_tb = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.傳真1_tb = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.傳真2_tb = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.傳真3_tb = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.付款條件_tb = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.支付對象_tb = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.銀行名稱_tb = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.銀行帳號_tb = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.銀行支行_tb = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.聯繫人1_tb = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.職稱1_tb = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.聯繫電話1_tb = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.信箱1_tb = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.聯繫人2_tb = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.職稱2_tb = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.聯繫電話2_tb = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.信箱2_tb = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.聯繫人3_tb = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.職稱3_tb = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.聯繫電話3_tb = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.信箱3_tb = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.料號_tb = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.單價_tb = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.產品備註_tb = New System.Windows.Forms.TextBox()
        Me.產品存檔_bt = New System.Windows.Forms.Button()
        Me.產品清單_dgv = New System.Windows.Forms.DataGridView()
        CType(Me.供應商清單_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.產品清單_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Text = "關鍵字"
        Me.Label1.Location = New System.Drawing.Point(10, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 16)
        Me.Label1.TabIndex = 0
        '
        '關鍵字_tb
        '
        Me.關鍵字_tb.Location = New System.Drawing.Point(70, 10)
        Me.關鍵字_tb.Name = "關鍵字_tb"
        Me.關鍵字_tb.Size = New System.Drawing.Size(200, 23)
        Me.關鍵字_tb.TabIndex = 1
        '
        '查詢_bt
        '
        Me.查詢_bt.Text = "查詢"
        Me.查詢_bt.Location = New System.Drawing.Point(280, 6)
        Me.查詢_bt.Name = "查詢_bt"
        Me.查詢_bt.Size = New System.Drawing.Size(70, 30)
        Me.查詢_bt.TabIndex = 2
        Me.查詢_bt.UseVisualStyleBackColor = True
        '
        '新增_bt
        '
        Me.新增_bt.Text = "新增"
        Me.新增_bt.Location = New System.Drawing.Point(360, 6)
        Me.新增_bt.Name = "新增_bt"
        Me.新增_bt.Size = New System.Drawing.Size(70, 30)
        Me.新增_bt.TabIndex = 3
        Me.新增_bt.UseVisualStyleBackColor = True
        '
        '修改_bt
        '
        Me.修改_bt.Text = "修改"
        Me.修改_bt.Location = New System.Drawing.Point(440, 6)
        Me.修改_bt.Name = "修改_bt"
        Me.修改_bt.Size = New System.Drawing.Size(70, 30)
        Me.修改_bt.TabIndex = 4
        Me.修改_bt.UseVisualStyleBackColor = True
        '
        '刪除_bt
        '
        Me.刪除_bt.Text = "刪除"
        Me.刪除_bt.Location = New System.Drawing.Point(520, 6)
        Me.刪除_bt.Name = "刪除_bt"
        Me.刪除_bt.Size = New System.Drawing.Size(70, 30)
        Me.刪除_bt.TabIndex = 5
        Me.刪除_bt.UseVisualStyleBackColor = True
        '
        '供應商清單_dgv
        '
        Me.供應商清單_dgv.AllowUserToAddRows = False
        Me.供應商清單_dgv.BackgroundColor = System.Drawing.Color.White
        Me.供應商清單_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.供應商清單_dgv.ReadOnly = True
        Me.供應商清單_dgv.Location = New System.Drawing.Point(10, 45)
        Me.供應商清單_dgv.Name = "供應商清單_dgv"
        Me.供應商清單_dgv.RowHeadersWidth = 25
        Me.供應商清單_dgv.Size = New System.Drawing.Size(700, 845)
        Me.供應商清單_dgv.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Text = "供應商編號"
        Me.Label2.Location = New System.Drawing.Point(720, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 16)
        Me.Label2.TabIndex = 7
        '
        '供應商編號_tb
        '
        Me.供應商編號_tb.ReadOnly = True
        Me.供應商編號_tb.Location = New System.Drawing.Point(800, 45)
        Me.供應商編號_tb.Name = "供應商編號_tb"
        Me.供應商編號_tb.Size = New System.Drawing.Size(250, 23)
        Me.供應商編號_tb.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Text = "類別"
        Me.Label3.Location = New System.Drawing.Point(720, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 16)
        Me.Label3.TabIndex = 9
        '
        '類別_cb
        '
        Me.類別_cb.FormattingEnabled = True
        Me.類別_cb.Location = New System.Drawing.Point(800, 73)
        Me.類別_cb.Name = "類別_cb"
        Me.類別_cb.Size = New System.Drawing.Size(250, 23)
        Me.類別_cb.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Text = "類別編碼"
        Me.Label4.Location = New System.Drawing.Point(720, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 16)
        Me.Label4.TabIndex = 11
        '
        '供應商簡稱_tb
        '
        Me.供應商簡稱_tb.ReadOnly = True
        Me.供應商簡稱_tb.Location = New System.Drawing.Point(800, 101)
        Me.供應商簡稱_tb.Name = "供應商簡稱_tb"
        Me.供應商簡稱_tb.Size = New System.Drawing.Size(250, 23)
        Me.供應商簡稱_tb.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Text = "公司名"
        Me.Label5.Location = New System.Drawing.Point(720, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 16)
        Me.Label5.TabIndex = 13
        '
        '公司名_tb
        '
        Me.公司名_tb.Location = New System.Drawing.Point(800, 129)
        Me.公司名_tb.Name = "公司名_tb"
        Me.公司名_tb.Size = New System.Drawing.Size(250, 23)
        Me.公司名_tb.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Text = "地址"
        Me.Label6.Location = New System.Drawing.Point(720, 160)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 16)
        Me.Label6.TabIndex = 15
        '
        '地址_tb
        '
        Me.地址_tb.Location = New System.Drawing.Point(800, 157)
        Me.地址_tb.Name = "地址_tb"
        Me.地址_tb.Size = New System.Drawing.Size(250, 23)
        Me.地址_tb.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Text = "電話1"
        Me.Label7.Location = New System.Drawing.Point(720, 188)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 16)
        Me.Label7.TabIndex = 17
        '
        '電話1_tb
        '
        Me.電話1_tb.Location = New System.Drawing.Point(800, 185)
        Me.電話1_tb.Name = "電話1_tb"
        Me.電話1_tb.Size = New System.Drawing.Size(250, 23)
        Me.電話1_tb.TabIndex = 18
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Text = "電話2"
        Me.Label8.Location = New System.Drawing.Point(720, 216)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 16)
        Me.Label8.TabIndex = 19
        '
        '電話2_tb
        '
        Me.電話2_tb.Location = New System.Drawing.Point(800, 213)
        Me.電話2_tb.Name = "電話2_tb"
        Me.電話2_tb.Size = New System.Drawing.Size(250, 23)
        Me.電話2_tb.TabIndex = 20
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Text = "電話3"
        Me.Label9.Location = New System.Drawing.Point(720, 244)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 16)
        Me.Label9.TabIndex = 21
        '
        '電話3_tb
        '
        Me.電話3_tb.Location = New System.Drawing.Point(800, 241)
        Me.電話3_tb.Name = "電話3_tb"
        Me.電話3_tb.Size = New System.Drawing.Size(250, 23)
        Me.電話3_tb.TabIndex = 22
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Text = "傳真1"
        Me.Label10.Location = New System.Drawing.Point(720, 272)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 16)
        Me.Label10.TabIndex = 23
        '
        '傳真1_tb
        '
        Me.傳真1_tb.Location = New System.Drawing.Point(800, 269)
        Me.傳真1_tb.Name = "傳真1_tb"
        Me.傳真1_tb.Size = New System.Drawing.Size(250, 23)
        Me.傳真1_tb.TabIndex = 24
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Text = "傳真2"
        Me.Label11.Location = New System.Drawing.Point(720, 300)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 16)
        Me.Label11.TabIndex = 25
        '
        '傳真2_tb
        '
        Me.傳真2_tb.Location = New System.Drawing.Point(800, 297)
        Me.傳真2_tb.Name = "傳真2_tb"
        Me.傳真2_tb.Size = New System.Drawing.Size(250, 23)
        Me.傳真2_tb.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Text = "傳真3"
        Me.Label12.Location = New System.Drawing.Point(720, 328)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(55, 16)
        Me.Label12.TabIndex = 27
        '
        '傳真3_tb
        '
        Me.傳真3_tb.Location = New System.Drawing.Point(800, 325)
        Me.傳真3_tb.Name = "傳真3_tb"
        Me.傳真3_tb.Size = New System.Drawing.Size(250, 23)
        Me.傳真3_tb.TabIndex = 28
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Text = "付款條件"
        Me.Label13.Location = New System.Drawing.Point(720, 356)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 16)
        Me.Label13.TabIndex = 29
        '
        '付款條件_tb
        '
        Me.付款條件_tb.Location = New System.Drawing.Point(800, 353)
        Me.付款條件_tb.Name = "付款條件_tb"
        Me.付款條件_tb.Size = New System.Drawing.Size(250, 23)
        Me.付款條件_tb.TabIndex = 30
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Text = "支付對象"
        Me.Label14.Location = New System.Drawing.Point(720, 384)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 16)
        Me.Label14.TabIndex = 31
        '
        '支付對象_tb
        '
        Me.支付對象_tb.Location = New System.Drawing.Point(800, 381)
        Me.支付對象_tb.Name = "支付對象_tb"
        Me.支付對象_tb.Size = New System.Drawing.Size(250, 23)
        Me.支付對象_tb.TabIndex = 32
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Text = "銀行名稱"
        Me.Label15.Location = New System.Drawing.Point(720, 412)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 16)
        Me.Label15.TabIndex = 33
        '
        '銀行名稱_tb
        '
        Me.銀行名稱_tb.Location = New System.Drawing.Point(800, 409)
        Me.銀行名稱_tb.Name = "銀行名稱_tb"
        Me.銀行名稱_tb.Size = New System.Drawing.Size(250, 23)
        Me.銀行名稱_tb.TabIndex = 34
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Text = "銀行帳號"
        Me.Label16.Location = New System.Drawing.Point(720, 440)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 16)
        Me.Label16.TabIndex = 35
        '
        '銀行帳號_tb
        '
        Me.銀行帳號_tb.Location = New System.Drawing.Point(800, 437)
        Me.銀行帳號_tb.Name = "銀行帳號_tb"
        Me.銀行帳號_tb.Size = New System.Drawing.Size(250, 23)
        Me.銀行帳號_tb.TabIndex = 36
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Text = "銀行支行"
        Me.Label17.Location = New System.Drawing.Point(720, 468)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 16)
        Me.Label17.TabIndex = 37
        '
        '銀行支行_tb
        '
        Me.銀行支行_tb.Location = New System.Drawing.Point(800, 465)
        Me.銀行支行_tb.Name = "銀行支行_tb"
        Me.銀行支行_tb.Size = New System.Drawing.Size(250, 23)
        Me.銀行支行_tb.TabIndex = 38
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Text = "聯繫人1"
        Me.Label18.Location = New System.Drawing.Point(1070, 48)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(55, 16)
        Me.Label18.TabIndex = 39
        '
        '聯繫人1_tb
        '
        Me.聯繫人1_tb.Location = New System.Drawing.Point(1150, 45)
        Me.聯繫人1_tb.Name = "聯繫人1_tb"
        Me.聯繫人1_tb.Size = New System.Drawing.Size(330, 23)
        Me.聯繫人1_tb.TabIndex = 40
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Text = "職稱1"
        Me.Label19.Location = New System.Drawing.Point(1070, 76)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 16)
        Me.Label19.TabIndex = 41
        '
        '職稱1_tb
        '
        Me.職稱1_tb.Location = New System.Drawing.Point(1150, 73)
        Me.職稱1_tb.Name = "職稱1_tb"
        Me.職稱1_tb.Size = New System.Drawing.Size(330, 23)
        Me.職稱1_tb.TabIndex = 42
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Text = "聯繫電話1"
        Me.Label20.Location = New System.Drawing.Point(1070, 104)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(55, 16)
        Me.Label20.TabIndex = 43
        '
        '聯繫電話1_tb
        '
        Me.聯繫電話1_tb.Location = New System.Drawing.Point(1150, 101)
        Me.聯繫電話1_tb.Name = "聯繫電話1_tb"
        Me.聯繫電話1_tb.Size = New System.Drawing.Size(330, 23)
        Me.聯繫電話1_tb.TabIndex = 44
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Text = "信箱1"
        Me.Label21.Location = New System.Drawing.Point(1070, 132)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(55, 16)
        Me.Label21.TabIndex = 45
        '
        '信箱1_tb
        '
        Me.信箱1_tb.Location = New System.Drawing.Point(1150, 129)
        Me.信箱1_tb.Name = "信箱1_tb"
        Me.信箱1_tb.Size = New System.Drawing.Size(330, 23)
        Me.信箱1_tb.TabIndex = 46
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Text = "聯繫人2"
        Me.Label22.Location = New System.Drawing.Point(1070, 160)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(55, 16)
        Me.Label22.TabIndex = 47
        '
        '聯繫人2_tb
        '
        Me.聯繫人2_tb.Location = New System.Drawing.Point(1150, 157)
        Me.聯繫人2_tb.Name = "聯繫人2_tb"
        Me.聯繫人2_tb.Size = New System.Drawing.Size(330, 23)
        Me.聯繫人2_tb.TabIndex = 48
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Text = "職稱2"
        Me.Label23.Location = New System.Drawing.Point(1070, 188)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(55, 16)
        Me.Label23.TabIndex = 49
        '
        '職稱2_tb
        '
        Me.職稱2_tb.Location = New System.Drawing.Point(1150, 185)
        Me.職稱2_tb.Name = "職稱2_tb"
        Me.職稱2_tb.Size = New System.Drawing.Size(330, 23)
        Me.職稱2_tb.TabIndex = 50
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Text = "聯繫電話2"
        Me.Label24.Location = New System.Drawing.Point(1070, 216)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(55, 16)
        Me.Label24.TabIndex = 51
        '
        '聯繫電話2_tb
        '
        Me.聯繫電話2_tb.Location = New System.Drawing.Point(1150, 213)
        Me.聯繫電話2_tb.Name = "聯繫電話2_tb"
        Me.聯繫電話2_tb.Size = New System.Drawing.Size(330, 23)
        Me.聯繫電話2_tb.TabIndex = 52
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Text = "信箱2"
        Me.Label25.Location = New System.Drawing.Point(1070, 244)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(55, 16)
        Me.Label25.TabIndex = 53
        '
        '信箱2_tb
        '
        Me.信箱2_tb.Location = New System.Drawing.Point(1150, 241)
        Me.信箱2_tb.Name = "信箱2_tb"
        Me.信箱2_tb.Size = New System.Drawing.Size(330, 23)
        Me.信箱2_tb.TabIndex = 54
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Text = "聯繫人3"
        Me.Label26.Location = New System.Drawing.Point(1070, 272)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(55, 16)
        Me.Label26.TabIndex = 55
        '
        '聯繫人3_tb
        '
        Me.聯繫人3_tb.Location = New System.Drawing.Point(1150, 269)
        Me.聯繫人3_tb.Name = "聯繫人3_tb"
        Me.聯繫人3_tb.Size = New System.Drawing.Size(330, 23)
        Me.聯繫人3_tb.TabIndex = 56
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Text = "職稱3"
        Me.Label27.Location = New System.Drawing.Point(1070, 300)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(55, 16)
        Me.Label27.TabIndex = 57
        '
        '職稱3_tb
        '
        Me.職稱3_tb.Location = New System.Drawing.Point(1150, 297)
        Me.職稱3_tb.Name = "職稱3_tb"
        Me.職稱3_tb.Size = New System.Drawing.Size(330, 23)
        Me.職稱3_tb.TabIndex = 58
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Text = "聯繫電話3"
        Me.Label28.Location = New System.Drawing.Point(1070, 328)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(55, 16)
        Me.Label28.TabIndex = 59
        '
        '聯繫電話3_tb
        '
        Me.聯繫電話3_tb.Location = New System.Drawing.Point(1150, 325)
        Me.聯繫電話3_tb.Name = "聯繫電話3_tb"
        Me.聯繫電話3_tb.Size = New System.Drawing.Size(330, 23)
        Me.聯繫電話3_tb.TabIndex = 60
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Text = "信箱3"
        Me.Label29.Location = New System.Drawing.Point(1070, 356)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(55, 16)
        Me.Label29.TabIndex = 61
        '
        '信箱3_tb
        '
        Me.信箱3_tb.Location = New System.Drawing.Point(1150, 353)
        Me.信箱3_tb.Name = "信箱3_tb"
        Me.信箱3_tb.Size = New System.Drawing.Size(330, 23)
        Me.信箱3_tb.TabIndex = 62
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Text = "料號"
        Me.Label30.Location = New System.Drawing.Point(720, 524)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(55, 16)
        Me.Label30.TabIndex = 63
        '
        '料號_tb
        '
        Me.料號_tb.Location = New System.Drawing.Point(800, 521)
        Me.料號_tb.Name = "料號_tb"
        Me.料號_tb.Size = New System.Drawing.Size(200, 23)
        Me.料號_tb.TabIndex = 64
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Text = "單價"
        Me.Label31.Location = New System.Drawing.Point(1010, 524)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(55, 16)
        Me.Label31.TabIndex = 65
        '
        '單價_tb
        '
        Me.單價_tb.Location = New System.Drawing.Point(1070, 521)
        Me.單價_tb.Name = "單價_tb"
        Me.單價_tb.Size = New System.Drawing.Size(100, 23)
        Me.單價_tb.TabIndex = 66
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Text = "備註"
        Me.Label32.Location = New System.Drawing.Point(1180, 524)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(55, 16)
        Me.Label32.TabIndex = 67
        '
        '產品備註_tb
        '
        Me.產品備註_tb.Location = New System.Drawing.Point(1230, 521)
        Me.產品備註_tb.Name = "產品備註_tb"
        Me.產品備註_tb.Size = New System.Drawing.Size(170, 23)
        Me.產品備註_tb.TabIndex = 68
        '
        '產品存檔_bt
        '
        Me.產品存檔_bt.Text = "存檔"
        Me.產品存檔_bt.Location = New System.Drawing.Point(1410, 517)
        Me.產品存檔_bt.Name = "產品存檔_bt"
        Me.產品存檔_bt.Size = New System.Drawing.Size(70, 30)
        Me.產品存檔_bt.TabIndex = 69
        Me.產品存檔_bt.UseVisualStyleBackColor = True
        '
        '產品清單_dgv
        '
        Me.產品清單_dgv.AllowUserToAddRows = False
        Me.產品清單_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.產品清單_dgv.BackgroundColor = System.Drawing.Color.White
        Me.產品清單_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.產品清單_dgv.ReadOnly = True
        Me.產品清單_dgv.Location = New System.Drawing.Point(720, 556)
        Me.產品清單_dgv.Name = "產品清單_dgv"
        Me.產品清單_dgv.RowHeadersWidth = 25
        Me.產品清單_dgv.Size = New System.Drawing.Size(770, 334)
        Me.產品清單_dgv.TabIndex = 70
        '
        '供應商管理
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1500, 900)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.關鍵字_tb)
        Me.Controls.Add(Me.查詢_bt)
        Me.Controls.Add(Me.新增_bt)
        Me.Controls.Add(Me.修改_bt)
        Me.Controls.Add(Me.刪除_bt)
        Me.Controls.Add(Me.供應商清單_dgv)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.供應商編號_tb)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.類別_cb)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.供應商簡稱_tb)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.公司名_tb)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.地址_tb)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.電話1_tb)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.電話2_tb)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.電話3_tb)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.傳真1_tb)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.傳真2_tb)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.傳真3_tb)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.付款條件_tb)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.支付對象_tb)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.銀行名稱_tb)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.銀行帳號_tb)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.銀行支行_tb)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.聯繫人1_tb)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.職稱1_tb)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.聯繫電話1_tb)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.信箱1_tb)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.聯繫人2_tb)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.職稱2_tb)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.聯繫電話2_tb)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.信箱2_tb)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.聯繫人3_tb)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.職稱3_tb)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.聯繫電話3_tb)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.信箱3_tb)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.料號_tb)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.單價_tb)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.產品備註_tb)
        Me.Controls.Add(Me.產品存檔_bt)
        Me.Controls.Add(Me.產品清單_dgv)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Name = "供應商管理"
        Me.Text = "供應商管理"
        CType(Me.供應商清單_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.產品清單_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents 關鍵字_tb As TextBox
    Friend WithEvents 查詢_bt As Button
    Friend WithEvents 新增_bt As Button
    Friend WithEvents 修改_bt As Button
    Friend WithEvents 刪除_bt As Button
    Friend WithEvents 供應商清單_dgv As DataGridView
    Friend WithEvents Label2 As Label
    Friend WithEvents 供應商編號_tb As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents 類別_cb As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents 供應商簡稱_tb As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents 公司名_tb As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents 地址_tb As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents 電話1_tb As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents 電話2_tb As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents 電話3_tb As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents 傳真1_tb As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents 傳真2_tb As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents 傳真3_tb As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents 付款條件_tb As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents 支付對象_tb As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents 銀行名稱_tb As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents 銀行帳號_tb As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents 銀行支行_tb As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents 聯繫人1_tb As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents 職稱1_tb As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents 聯繫電話1_tb As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents 信箱1_tb As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents 聯繫人2_tb As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents 職稱2_tb As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents 聯繫電話2_tb As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents 信箱2_tb As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents 聯繫人3_tb As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents 職稱3_tb As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents 聯繫電話3_tb As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents 信箱3_tb As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents 料號_tb As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents 單價_tb As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents 產品備註_tb As TextBox
    Friend WithEvents 產品存檔_bt As Button
    Friend WithEvents 產品清單_dgv As DataGridView
End Class
